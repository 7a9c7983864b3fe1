<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Register
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblUnregistered = New System.Windows.Forms.Label()
        Me.CmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblUnregistered
        '
        Me.LblUnregistered.Location = New System.Drawing.Point(12, 12)
        Me.LblUnregistered.Name = "LblUnregistered"
        Me.LblUnregistered.Size = New System.Drawing.Size(296, 60)
        Me.LblUnregistered.Text = "This copy of California Rummy is unregistered."
        Me.LblUnregistered.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmdClose
        '
        Me.CmdClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.CmdClose.Location = New System.Drawing.Point(122, 80)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(75, 25)
        Me.CmdClose.Text = "Close"
        '
        'Register
        '
        Me.AcceptButton = Me.CmdClose
        Me.ClientSize = New System.Drawing.Size(320, 117)
        Me.Controls.Add(Me.LblUnregistered)
        Me.Controls.Add(Me.CmdClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "Register"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Unregistered copy"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LblUnregistered As System.Windows.Forms.Label
    Friend WithEvents CmdClose As System.Windows.Forms.Button

End Class
