''' <summary>
''' Loads the rules text from the application's resources into a text box on open, and the Close
''' button dismisses it.
''' </summary>
Public Class Help

    Private Sub Help_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TxtRules.Text = My.Resources.WkeRulesShanghai
    End Sub

    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub

End Class
