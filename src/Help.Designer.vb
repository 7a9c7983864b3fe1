<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Help
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TxtRules = New System.Windows.Forms.TextBox()
        Me.CmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TxtRules
        '
        Me.TxtRules.Location = New System.Drawing.Point(12, 12)
        Me.TxtRules.Multiline = True
        Me.TxtRules.Name = "TxtRules"
        Me.TxtRules.ReadOnly = True
        Me.TxtRules.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtRules.Size = New System.Drawing.Size(560, 400)
        Me.TxtRules.TabIndex = 1
        '
        'CmdClose
        '
        Me.CmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdClose.Location = New System.Drawing.Point(497, 420)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(75, 25)
        Me.CmdClose.TabIndex = 0
        Me.CmdClose.Text = "Close"
        '
        'Help
        '
        Me.CancelButton = Me.CmdClose
        Me.ClientSize = New System.Drawing.Size(584, 457)
        Me.Controls.Add(Me.TxtRules)
        Me.Controls.Add(Me.CmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Help"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "California Rummy - Rules"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxtRules As System.Windows.Forms.TextBox
    Friend WithEvents CmdClose As System.Windows.Forms.Button

End Class
