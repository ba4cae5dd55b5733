' Keeps application-wide settings as properties backed by values under a per-user registry key.
' Every read goes to the registry and every write stores at once, with no cached copy. String,
' DWORD and Boolean helpers from the shared library convert the values, and each getter passes a
' fallback value.
Imports Microsoft.Win32
Imports W10MPCL
Module Module_Other
    Public appTitle As String = My.Application.Info.Title
    Public configKeyName As String = W10MPCL.SoftwareInfo.SubProgramRegistryConfigKey
    Public Property ListViewMode As ViewMode
        Get
            ' Matches the stored text against the enum names, because the setter writes
            ' value.ToString. An empty, missing or unrecognised string yields LargeIcon.
            Select Case W10MPCL.OperateRegistry.REG_SZ_GetValue(Registry.CurrentUser, configKeyName, "ListViewMode", "")
                Case "Details"
                    Return ViewMode.Details
                Case "List"
                    Return ViewMode.List
                Case Else
                    Return ViewMode.LargeIcon
            End Select
        End Get
        Set(value As ViewMode)
            W10MPCL.OperateRegistry.REG_SZ_SetValue(Registry.CurrentUser, configKeyName, "ListViewMode", value.ToString, False)
        End Set
    End Property
    ''' <summary>
    ''' The member names double as the stored registry strings, so renaming one would leave saved
    ''' settings unrecognised.
    ''' </summary>
    Public Enum ViewMode
        LargeIcon
        List
        Details
    End Enum
    Public Property SortColumnID As Integer
        Get
            Return W10MPCL.OperateRegistry.REG_DWORD_GetValue(Registry.CurrentUser, configKeyName, "SortColumnID", 0)
        End Get
        Set(value As Integer)
            W10MPCL.OperateRegistry.REG_DWORD_SetValue(Registry.CurrentUser, configKeyName, "SortColumnID", value, -2)
        End Set
    End Property
    Public Property LastSortOrder As System.Windows.Forms.SortOrder
        Get
            ' The stored integer is cast to SortOrder with no range check. The fallback 0 is
            ' SortOrder.None, and 1 and 2 are Ascending and Descending.
            Return CType(W10MPCL.OperateRegistry.REG_DWORD_GetValue(Registry.CurrentUser, configKeyName, "LastSortOrder", 0), System.Windows.Forms.SortOrder)
        End Get
        Set(value As System.Windows.Forms.SortOrder)
            W10MPCL.OperateRegistry.REG_DWORD_SetValue(Registry.CurrentUser, configKeyName, "LastSortOrder", value, -2)
        End Set
    End Property
    Public Property ShowMicrosoftRuntime As Boolean
        Get
            Return W10MPCL.OperateRegistry.REG_DWORD_Boolean_GetValue(Registry.CurrentUser, configKeyName, "ShowMicrosoftRuntime", False, False)
        End Get
        Set(value As Boolean)
            W10MPCL.OperateRegistry.REG_DWORD_Boolean_SetValue(Registry.CurrentUser, configKeyName, "ShowMicrosoftRuntime", value, True, False)
        End Set
    End Property
    Public Property HideMicrosoftApps As Boolean
        Get
            Return W10MPCL.OperateRegistry.REG_DWORD_Boolean_GetValue(Registry.CurrentUser, configKeyName, "HideMicrosoftApps", False, False)
        End Get
        Set(value As Boolean)
            W10MPCL.OperateRegistry.REG_DWORD_Boolean_SetValue(Registry.CurrentUser, configKeyName, "HideMicrosoftApps", value, True, False)
        End Set
    End Property
    Public Property BackgroundColor As System.Drawing.Color
        Get
            ' -2 marks "no stored color". In that case the getter returns Nothing, which for a
            ' Color structure is Color.Empty.
            Dim Argb As Integer = W10MPCL.OperateRegistry.REG_DWORD_GetValue(Registry.CurrentUser, configKeyName, "BackgroundColor", -2)
            If Argb = -2 Then
                Return Nothing
            Else
                Return System.Drawing.Color.FromArgb(Argb)
            End If
        End Get
        Set(value As System.Drawing.Color)
            ' ToArgb packs alpha, red, green and blue into one signed integer, so opaque colors
            ' are negative. For example, Color.Red is stored as -65536 and rebuilt through
            ' FromArgb.
            W10MPCL.OperateRegistry.REG_DWORD_SetValue(Registry.CurrentUser, configKeyName, "BackgroundColor", value.ToArgb, -2)
        End Set
    End Property
End Module
