<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.barMain = New DevComponents.DotNetBar.Bar()
        Me.btiRefresh = New DevComponents.DotNetBar.ButtonItem()
        Me.btiUninstall = New DevComponents.DotNetBar.ButtonItem()
        Me.btiView = New DevComponents.DotNetBar.ButtonItem()
        Me.btiBackgroundColor = New DevComponents.DotNetBar.ButtonItem()
        Me.btiOptions = New DevComponents.DotNetBar.ButtonItem()
        Me.lvApps = New System.Windows.Forms.ListView()
        Me.chName = New System.Windows.Forms.ColumnHeader()
        Me.chPublisher = New System.Windows.Forms.ColumnHeader()
        Me.chPackage = New System.Windows.Forms.ColumnHeader()
        Me.cdBackground = New System.Windows.Forms.ColorDialog()
        Me.SuspendLayout()
        Me.barMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btiRefresh, Me.btiUninstall, Me.btiView, Me.btiBackgroundColor, Me.btiOptions})
        Me.btiRefresh.Text = "Refresh"
        Me.btiUninstall.Text = "Uninstall"
        Me.btiView.Text = "View"
        Me.btiBackgroundColor.Text = "Background Color"
        Me.btiOptions.Text = "Options"
        Me.lvApps.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chPublisher, Me.chPackage})
        Me.lvApps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvApps.FullRowSelect = True
        Me.chName.Text = "Name"
        Me.chPublisher.Text = "Publisher"
        Me.chPackage.Text = "Package"
        Me.ClientSize = New System.Drawing.Size(760, 480)
        Me.Controls.Add(Me.lvApps)
        Me.Controls.Add(Me.barMain)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents barMain As DevComponents.DotNetBar.Bar
    Friend WithEvents btiRefresh As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btiUninstall As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btiView As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btiBackgroundColor As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btiOptions As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents lvApps As System.Windows.Forms.ListView
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPublisher As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPackage As System.Windows.Forms.ColumnHeader
    Friend WithEvents cdBackground As System.Windows.Forms.ColorDialog
End Class
