<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblShowSystemComponents = New System.Windows.Forms.Label()
        Me.sbShowRuntime = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.lblHideMicrosoft = New System.Windows.Forms.Label()
        Me.sbHideMicrosoft = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.btnXCancel = New DevComponents.DotNetBar.ButtonX()
        Me.btnXSave = New DevComponents.DotNetBar.ButtonX()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.btnXSave)
        Me.Panel1.Controls.Add(Me.btnXCancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 350)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(603, 48)
        Me.Panel1.TabIndex = 0
        '
        'lblShowSystemComponents
        '
        Me.lblShowSystemComponents.AutoSize = True
        Me.lblShowSystemComponents.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblShowSystemComponents.Location = New System.Drawing.Point(121, 44)
        Me.lblShowSystemComponents.Name = "lblShowSystemComponents"
        Me.lblShowSystemComponents.Size = New System.Drawing.Size(206, 15)
        Me.lblShowSystemComponents.TabIndex = 9
        Me.lblShowSystemComponents.Text = "Show Windows Runtime components"
        '
        'sbShowRuntime
        '
        Me.sbShowRuntime.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sbShowRuntime.Location = New System.Drawing.Point(29, 39)
        Me.sbShowRuntime.Name = "sbShowRuntime"
        Me.sbShowRuntime.Size = New System.Drawing.Size(82, 25)
        Me.sbShowRuntime.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.sbShowRuntime.TabIndex = 8
        '
        'lblHideMicrosoft
        '
        Me.lblHideMicrosoft.AutoSize = True
        Me.lblHideMicrosoft.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblHideMicrosoft.Location = New System.Drawing.Point(122, 91)
        Me.lblHideMicrosoft.Name = "lblHideMicrosoft"
        Me.lblHideMicrosoft.Size = New System.Drawing.Size(180, 15)
        Me.lblHideMicrosoft.TabIndex = 7
        Me.lblHideMicrosoft.Text = "Hide Windows apps of Microsoft"
        '
        'sbHideMicrosoft
        '
        Me.sbHideMicrosoft.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sbHideMicrosoft.Location = New System.Drawing.Point(29, 86)
        Me.sbHideMicrosoft.Name = "sbHideMicrosoft"
        Me.sbHideMicrosoft.Size = New System.Drawing.Size(82, 25)
        Me.sbHideMicrosoft.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.sbHideMicrosoft.TabIndex = 6
        '
        'btnXCancel
        '
        Me.btnXCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnXCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange
        Me.btnXCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnXCancel.Location = New System.Drawing.Point(505, 7)
        Me.btnXCancel.Name = "btnXCancel"
        Me.btnXCancel.Size = New System.Drawing.Size(92, 34)
        Me.btnXCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnXCancel.TabIndex = 0
        Me.btnXCancel.Text = "Cancel"
        '
        'btnXSave
        '
        Me.btnXSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnXSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Orange
        Me.btnXSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnXSave.Location = New System.Drawing.Point(405, 7)
        Me.btnXSave.Name = "btnXSave"
        Me.btnXSave.Size = New System.Drawing.Size(92, 34)
        Me.btnXSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btnXSave.TabIndex = 1
        Me.btnXSave.Text = "Save"
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnXSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.CancelButton = Me.btnXCancel
        Me.ClientSize = New System.Drawing.Size(603, 398)
        Me.Controls.Add(Me.lblShowSystemComponents)
        Me.Controls.Add(Me.sbShowRuntime)
        Me.Controls.Add(Me.lblHideMicrosoft)
        Me.Controls.Add(Me.sbHideMicrosoft)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblShowSystemComponents As System.Windows.Forms.Label
    Friend WithEvents sbShowRuntime As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents lblHideMicrosoft As System.Windows.Forms.Label
    Friend WithEvents sbHideMicrosoft As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents btnXSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnXCancel As DevComponents.DotNetBar.ButtonX
End Class
