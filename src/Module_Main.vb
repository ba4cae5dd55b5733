' Reads one optional startup argument into public mode flags, then starts the main form. The flags
' are set before startup, so the form can read them.
Imports W10MPCL
Module Module_Main
    Public isSelectMode As Boolean = False
    Public isWinUtilitiesMode As Boolean = False
    Public isSecurityLockMode As Boolean = False
    <STAThread>
    Public Sub Main(ComArg() As String)
        ' Any other argument count, or a name that matches no mode, leaves every flag False.
        If ComArg.Length = 1 Then
            Select Case ComArg(0)
                Case PublicEnum.EnumBootArg.SelectMode.ToString
                    isSelectMode = True
                Case PublicEnum.EnumBootArg.WinUtilitiesMode.ToString
                    isWinUtilitiesMode = True
                Case PublicEnum.EnumBootArg.SecurityLockMode.ToString
                    isSecurityLockMode = True
            End Select
        End If
        W10MPCL.FormSetting.SubMainStart(Of frmMain)()
    End Sub

End Module
