' Stand-in for W10MPCL, the maker's shared library, which no package registry serves:
' only the members that the program calls, written from its callers.
Imports Microsoft.Win32

Namespace W10MPCL
    Public Module PublicEnum
        Public Enum EnumBootArg
            SelectMode
            WinUtilitiesMode
            SecurityLockMode
        End Enum
    End Module

    Public Module FormSetting
        Public Sub SubMainStart(Of T As {Form, New})()
            Application.EnableVisualStyles()
            Application.Run(New T)
        End Sub
    End Module

    Public Module SoftwareInfo
        Public ReadOnly Property SubProgramRegistryConfigKey As String
            Get
                Return "Software\W10MPCL\" & If(Reflection.Assembly.GetEntryAssembly(), Reflection.Assembly.GetCallingAssembly()).GetName().Name
            End Get
        End Property
    End Module

    ' Settings under a subkey of root; a getter returns its default when the key or value is missing.
    Public Module OperateRegistry
        Private Function GetValue(root As RegistryKey, subKey As String, name As String, defaultValue As Object) As Object
            Using key As RegistryKey = root.OpenSubKey(subKey)
                Return If(key Is Nothing, defaultValue, key.GetValue(name, defaultValue))
            End Using
        End Function

        Private Sub SetValue(root As RegistryKey, subKey As String, name As String, value As Object, kind As RegistryValueKind, delete As Boolean)
            Using key As RegistryKey = root.CreateSubKey(subKey)
                If delete Then key.DeleteValue(name, False) Else key.SetValue(name, value, kind)
            End Using
        End Sub

        Public Function REG_SZ_GetValue(root As RegistryKey, subKey As String, name As String, defaultValue As String) As String
            Return GetValue(root, subKey, name, defaultValue)
        End Function

        Public Sub REG_SZ_SetValue(root As RegistryKey, subKey As String, name As String, value As String, deleteWhenEmpty As Boolean)
            SetValue(root, subKey, name, value, RegistryValueKind.String, deleteWhenEmpty AndAlso value = "")
        End Sub

        Public Function REG_DWORD_GetValue(root As RegistryKey, subKey As String, name As String, defaultValue As Integer) As Integer
            Return GetValue(root, subKey, name, defaultValue)
        End Function

        Public Sub REG_DWORD_SetValue(root As RegistryKey, subKey As String, name As String, value As Integer, deleteWhenValue As Integer)
            SetValue(root, subKey, name, value, RegistryValueKind.DWord, value = deleteWhenValue)
        End Sub

        ' Stored as 1 or 0; invert swaps the meaning of the stored value.
        Public Function REG_DWORD_Boolean_GetValue(root As RegistryKey, subKey As String, name As String, defaultValue As Boolean, invert As Boolean) As Boolean
            Dim stored As Object = GetValue(root, subKey, name, Nothing)
            Return If(stored Is Nothing, defaultValue, (CInt(stored) <> 0) Xor invert)
        End Function

        Public Sub REG_DWORD_Boolean_SetValue(root As RegistryKey, subKey As String, name As String, value As Boolean, deleteWhenFalse As Boolean, invert As Boolean)
            SetValue(root, subKey, name, If(value Xor invert, 1, 0), RegistryValueKind.DWord, deleteWhenFalse AndAlso Not value)
        End Sub
    End Module

    ' Texts of other languages come from Language\<LanguageType>.txt beside the program, as lines id=text.
    Public Module MultiLanguage
        Public Enum LanguageType
            EN_US
            ZH_CN
        End Enum

        Private Function LanguageFile(language As String) As String
            Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Language", language & ".txt")
        End Function

        Public ReadOnly Property CurrentLanguage As String
            Get
                Dim language As String = Globalization.CultureInfo.CurrentUICulture.Name.Replace("-", "_").ToUpperInvariant()
                Return If(IO.File.Exists(LanguageFile(language)), language, LanguageType.EN_US.ToString)
            End Get
        End Property

        Private Function LangText(id As String, text As String) As String
            Dim file As String = LanguageFile(CurrentLanguage)
            If IO.File.Exists(file) Then
                For Each line As String In IO.File.ReadAllLines(file)
                    If line.StartsWith(id & "=") Then Return line.Substring(id.Length + 1)
                Next
            End If
            Return text
        End Function

        Public Sub ComponentUpdateLangText(component As Control, id As Integer)
            component.Text = LangText(id, component.Text)
        End Sub

        Public Sub SwitchButtonUpdateLangText(switchButton As DevComponents.DotNetBar.Controls.SwitchButton)
            switchButton.OnText = LangText("On", switchButton.OnText)
            switchButton.OffText = LangText("Off", switchButton.OffText)
        End Sub
    End Module
End Namespace
