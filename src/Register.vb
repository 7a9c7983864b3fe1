''' <summary>
''' Closes this dialog when its Close button is clicked.
''' </summary>
Public Class Register

    Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClose.Click
        Me.Close()
    End Sub

End Class
