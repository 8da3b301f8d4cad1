Public Class InputBox

    ' Shows aPrompt and waits. InputBoxString receives the text on OK, and "" on Annuler or
    ' when the window is closed.
    Public Sub Start(ByVal aPrompt As String)
        LabelPrompt.Text = aPrompt
        InputBoxString = ""
        ShowDialog()
    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        InputBoxString = TextBoxInput.Text
        Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Close()
    End Sub

End Class
