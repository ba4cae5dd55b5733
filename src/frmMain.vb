' Lists the current user's app packages in a ListView and uninstalls the chosen ones. Display and
' filter settings live in shared fields that load reads and the toolbar buttons change. Each
' refresh rebuilds the items from PackageManager and then reapplies the stored sort. Uninstalling
' removes each chosen package by its full name and then refreshes.
Option Explicit On
Option Infer Off

Imports Windows.ApplicationModel
Imports Windows.Management.Deployment

Public Class frmMain

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = appTitle
        lvApps.CheckBoxes = isSelectMode
        btiUninstall.Enabled = Not isSecurityLockMode
        ApplyView()
        ' An empty colour means none was chosen, so the ListView keeps its default background.
        If Not BackgroundColor.IsEmpty Then lvApps.BackColor = BackgroundColor
        btiRefresh_Click(Nothing, Nothing)
    End Sub

    Public Sub btiRefresh_Click(sender As Object, e As EventArgs) Handles btiRefresh.Click
        lvApps.Items.Clear()
        ' An empty user security ID asks PackageManager for the current user's packages.
        For Each app As Package In New PackageManager().FindPackagesForUser("")
            ' This is a case-sensitive prefix test on the publisher name, so "Microsoft
            ' Corporation" counts.
            Dim isMicrosoft As Boolean = app.PublisherDisplayName.StartsWith("Microsoft")
            If app.IsFramework AndAlso Not ShowMicrosoftRuntime Then Continue For
            ' WinUtilitiesMode lists the Windows utilities, Microsoft's apps, alone.
            If If(isWinUtilitiesMode, Not isMicrosoft, HideMicrosoftApps AndAlso isMicrosoft) Then Continue For
            ' The package full name stored here is the text that uninstall later hands to
            ' RemovePackageAsync.
            lvApps.Items.Add(New ListViewItem({app.DisplayName, app.PublisherDisplayName, app.Id.FullName}))
        Next
        SortList()
    End Sub

    Private Async Sub btiUninstall_Click(sender As Object, e As EventArgs) Handles btiUninstall.Click
        ' Both item collections implement IList, which If() needs as a common type. Select mode
        ' acts on checked items, otherwise on highlighted ones.
        Dim apps As IList = If(isSelectMode, CType(lvApps.CheckedItems, IList), lvApps.SelectedItems)
        If apps.Count = 0 Then
            MessageBox.Show("Please select an app to uninstall.", appTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf MessageBox.Show("Uninstall " & apps.Count & " app(s)?", appTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Dim manager As New PackageManager
            For Each app As ListViewItem In apps
                Try
                    ' Removals run one at a time. A failure shows its message and the loop goes on
                    ' to the next app.
                    Await manager.RemovePackageAsync(app.SubItems(chPackage.Index).Text)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, appTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Next
            ' Reloading only after the loop keeps the items being iterated in place.
            btiRefresh_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btiView_Click(sender As Object, e As EventArgs) Handles btiView.Click
        ' The mode steps through three values and wraps, so 2 becomes (2 + 1) Mod 3 = 0.
        ListViewMode = (ListViewMode + 1) Mod 3
        ApplyView()
    End Sub

    Private Sub ApplyView()
        ' Enum.Parse also accepts numeric text, so a mode of 1 parses to View.Details.
        lvApps.View = [Enum].Parse(GetType(View), ListViewMode.ToString)
    End Sub

    Private Sub btiBackgroundColor_Click(sender As Object, e As EventArgs) Handles btiBackgroundColor.Click
        If cdBackground.ShowDialog(Me) = DialogResult.OK Then
            BackgroundColor = cdBackground.Color
            lvApps.BackColor = BackgroundColor
        End If
    End Sub

    Private Sub lvApps_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvApps.ColumnClick
        ' The test runs before SortColumnID changes. A second click on the same column while
        ' ascending turns the sort descending, and any other click sorts ascending.
        LastSortOrder = If(e.Column = SortColumnID AndAlso LastSortOrder = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
        SortColumnID = e.Column
        SortList()
    End Sub

    ' Sorts by the stored column's text; SortOrder.None leaves the order as listed.
    Private Sub SortList()
        If LastSortOrder = SortOrder.None Then Return
        Dim column As Integer = SortColumnID
        Dim sign As Integer = If(LastSortOrder = SortOrder.Descending, -1, 1)
        ' Assigning a new sorter makes the ListView re-sort. A sign of -1 flips String.Compare, so
        ' "B" comes before "A".
        lvApps.ListViewItemSorter = Comparer(Of Object).Create(Function(x, y) sign * String.Compare(x.SubItems(column).Text, y.SubItems(column).Text))
    End Sub

    Private Sub btiOptions_Click(sender As Object, e As EventArgs) Handles btiOptions.Click
        ' This is set before the dialog is built, so frmOptions holds this window. Using disposes
        ' the dialog once ShowDialog returns.
        frmOptions.objfrmMain = Me
        Using options As New frmOptions
            options.ShowDialog(Me)
        End Using
    End Sub

End Class
