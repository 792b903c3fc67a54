''' <summary>
''' Shows text in txtCodeOut for the user to copy: btnCopy places the whole text on the clipboard,
''' and OK sets an OK result and closes the dialog.
''' </summary>
Public Class PreviewCode

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        Clipboard.SetText(Me.txtCodeOut.Text)
    End Sub
End Class
