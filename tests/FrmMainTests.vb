''' <summary>
''' Runs xUnit tests that drive frmMain and frmOptions, with a fresh instance for each test. The
''' constructor gives each test its own copy of the WindowsApps fixture folder, named through
''' WINDOWSAPPS, and clears the stored settings and modes. A WinForms timer ticks only while a
''' message loop runs, so it handles modal dialogs and Application.Run. On each tick it either feeds
''' the newest form to the next queued answer or closes it. Tests enqueue answers before the click
''' that opens a dialog.
''' </summary>
Public Class FrmMainTests
    Implements IDisposable
    ''' <summary>
    ''' A random folder keeps uninstall tests from deleting packages that other tests rely on.
    ''' </summary>
    Private ReadOnly apps As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly seen As New List(Of String)
    Private WithEvents dialogTimer As New Timer With {.Interval = 100, .Enabled = True}
    Private window As frmMain

    Public Sub New()
        ' Deletions then touch only this copy, never the fixture beside the test binaries.
        FileIO.FileSystem.CopyDirectory(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WindowsApps"), apps)
        ' Each new PackageManager reads this variable when it is constructed, so it must be set
        ' before any window opens.
        Environment.SetEnvironmentVariable("WINDOWSAPPS", apps)
        ' Passing False means a missing key raises no error. Settings saved by an earlier test
        ' don't carry over.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(configKeyName, False)
        ' The shared fields outlive a test instance. With ascending order, the expected lists read
        ' alphabetically.
        LastSortOrder = SortOrder.Ascending
        isSelectMode = False : isWinUtilitiesMode = False : isSecurityLockMode = False
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dialogTimer.Dispose()
        window?.Dispose()
        IO.Directory.Delete(apps, True)
    End Sub

    ' Hands the newest form to the next queued answer, else closes it if modal; notes the buttons of each modal one.
    Private Sub dialogTimer_Tick(sender As Object, e As EventArgs) Handles dialogTimer.Tick
        ' OpenForms keeps opening order, so the last entry is the form shown most recently.
        Dim dialog As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        ' This records the button texts joined by "/", e.g. "Yes/No" for a confirmation.
        If dialog.Modal Then seen.Add(String.Join("/", dialog.Controls.OfType(Of Button).Select(Function(b) b.Text)))
        ' With nothing queued, a modal form is closed so the test doesn't hang. A non-modal window
        ' is left open.
        If answers.Count > 0 Then answers.Dequeue()(dialog) Else If dialog.Modal Then dialog.Close()
    End Sub

    Private Function Listed() As String
        ' The item Text is the display name, and an empty list gives "".
        Return String.Join(",", window.lvApps.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Function

    Private Function Open() As frmMain
        window?.Dispose()
        window = New frmMain
        ' Show raises Load, which fills the list before Open returns. Calling Open again imitates
        ' a restart.
        window.Show()
        Return window
    End Function

    Private Function Start(ParamArray args() As String) As String
        isSelectMode = False : isWinUtilitiesMode = False : isSecurityLockMode = False
        Dim state As String = Nothing
        answers.Enqueue(Sub(form)
                            window = form
                            ' The result reads "names|CheckBoxes|Uninstall enabled", e.g. "Windows
                            ' Calculator|False|True".
                            state = Listed() & "|" & window.lvApps.CheckBoxes & "|" & window.btiUninstall.Enabled
                            ' Closing the form lets Main's run return. The state stays Nothing if
                            ' this answer never ran.
                            form.Close()
                        End Sub)
        Module_Main.Main(args)
        Return state
    End Function

    <Fact>
    Public Sub BootArgumentSelectsMode()
        Const plain As String = "Contoso Notes,Windows Calculator|False|True"
        Assert.Equal(plain, Start())
        Assert.Equal("Contoso Notes,Windows Calculator|True|True", Start("SelectMode"))
        Assert.Equal("Windows Calculator|False|True", Start("WinUtilitiesMode"))
        Assert.Equal("Contoso Notes,Windows Calculator|False|False", Start("SecurityLockMode"))
        ' Per these cases, two arguments together or a lower-case name leave the plain mode.
        Assert.Equal(plain, Start("SelectMode", "SecurityLockMode"))
        Assert.Equal(plain, Start("selectmode"))
    End Sub

    <Fact>
    Public Sub OptionsShowStoredSettingsAndSaveRefreshesTheList()
        HideMicrosoftApps = True
        Open()
        Assert.Equal("Contoso Notes", Listed())
        Dim shown As String = Nothing
        answers.Enqueue(Sub(options As frmOptions)
                            shown = options.sbHideMicrosoft.Value & "|" & options.sbShowRuntime.Value
                            options.sbHideMicrosoft.Value = False
                            options.sbShowRuntime.Value = True
                            options.btnXSave.PerformClick()
                        End Sub)
        window.btiOptions.PerformClick()
        Assert.Equal("True|False", shown)
        ' Showing frameworks now adds the runtime, and unhiding Microsoft adds Calculator.
        Assert.Equal("Contoso Notes,Microsoft Visual C++ Runtime,Windows Calculator", Listed())
        answers.Enqueue(Sub(options As frmOptions)
                            options.sbShowRuntime.Value = False
                            options.btnXCancel.PerformClick()
                        End Sub)
        window.btiOptions.PerformClick()
        ' Cancel must keep the values saved before, despite the switch change.
        Assert.True(ShowMicrosoftRuntime And Not HideMicrosoftApps)
    End Sub

    <Fact>
    Public Sub OptionsShowChineseTextsUnderChineseCulture()
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("zh-CN")
        Using options As New frmOptions
            ' Show is non-modal, so no timer answer is needed. Load swaps in the language texts.
            options.Show()
            Assert.Equal("选项|保存|关", options.Text & "|" & options.btnXSave.Text & "|" & options.sbShowRuntime.Text)
        End Using
        Threading.Thread.CurrentThread.CurrentUICulture = Globalization.CultureInfo.InvariantCulture
    End Sub

    <Fact>
    Public Sub UninstallRemovesTheChosenApps()
        ' With nothing selected this produces the first "OK" box, which the timer closes.
        Open().btiUninstall.PerformClick()
        window.lvApps.Items(0).Selected = True
        window.lvApps.Items(1).Selected = True
        ' The first item's folder is removed ahead of time so its uninstall fails, giving the
        ' second "OK" box.
        IO.Directory.Delete(IO.Path.Combine(apps, window.lvApps.Items(0).SubItems(2).Text), True)
        answers.Enqueue(Sub(dialog) dialog.AcceptButton.PerformClick())
        window.btiUninstall.PerformClick()
        Assert.Equal({"OK", "Yes/No", "OK"}, seen)
        Assert.Equal("", Listed())
        ' Only the runtime's folder is left, since as a framework it was never listed.
        Assert.Single(IO.Directory.GetDirectories(apps))
    End Sub

    <Fact>
    Public Sub SelectModeUninstallsTheCheckedApps()
        isSelectMode = True
        ' In ascending order item 1 is Windows Calculator, so only Contoso Notes should remain.
        Open().lvApps.Items(1).Checked = True
        answers.Enqueue(Sub(dialog) dialog.AcceptButton.PerformClick())
        window.btiUninstall.PerformClick()
        Assert.Equal("Contoso Notes", Listed())
    End Sub

    <Fact>
    Public Sub ViewSortAndColourSurviveARestart()
        Open().btiView.PerformClick()
        answers.Enqueue(Sub(dialog) dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick())
        window.cdBackground.Color = Drawing.Color.Red
        window.btiBackgroundColor.PerformClick()
        ' OnColumnClick is protected, so reflection raises ColumnClick. Clicking column 0 while it
        ' is ascending turns the sort descending.
        GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(window.lvApps, {New ColumnClickEventArgs(0)})
        Open()
        ' A colour rebuilt from an ARGB value is named by its hex text, "ffff0000" for red,
        ' whereas Color.Red is named "Red".
        Assert.Equal("Windows Calculator,Contoso Notes|List|ffff0000", Listed() & "|" & window.lvApps.View.ToString & "|" & window.lvApps.BackColor.Name)
    End Sub
End Class
