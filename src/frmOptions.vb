' Options dialog that shows two shared settings as switch buttons, writes them back on save and
' then runs the main form's refresh handler.
Option Explicit On
Option Infer Off

Imports W10MPCL.MultiLanguage

Public Class frmOptions
    Public Shared objfrmMain As frmMain

    Private Sub frmOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MultiLanguage()
        ' The switches start from the shared settings, so the dialog reopens showing whatever was
        ' last saved.
        sbHideMicrosoft.Value = HideMicrosoftApps
        sbShowRuntime.Value = ShowMicrosoftRuntime
    End Sub

    Private Sub MultiLanguage()
        ' The designer texts are already English, so the lookups run only for other languages.
        If Not CurrentLanguage = LanguageType.EN_US.ToString Then
            ComponentUpdateLangText(Me, 136)
            ComponentUpdateLangText(lblShowSystemComponents, 1486)
            ComponentUpdateLangText(lblHideMicrosoft, 1487)

            ' Switch buttons use their own helper, which takes no text index.
            SwitchButtonUpdateLangText(sbShowRuntime)
            SwitchButtonUpdateLangText(sbHideMicrosoft)

            ComponentUpdateLangText(btnXSave, 47)
            ComponentUpdateLangText(btnXCancel, 54)
        End If
    End Sub

    Private Sub btnXSave_Click(sender As Object, e As EventArgs) Handles btnXSave.Click
        ' The settings are assigned before the refresh handler is called, so that handler runs
        ' with the new values already in place.
        ShowMicrosoftRuntime = sbShowRuntime.Value
        HideMicrosoftApps = sbHideMicrosoft.Value

        ' frmMain sets objfrmMain before it shows this dialog.
        objfrmMain.btiRefresh_Click(Nothing, Nothing)
        Me.Close()
    End Sub

    Private Sub btnXCancel_Click(sender As Object, e As EventArgs) Handles btnXCancel.Click
        ' Closing without assigning leaves both shared settings unchanged.
        Me.Close()
    End Sub

End Class
