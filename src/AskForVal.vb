Public Class AskForVal

    Private Sub AskForVal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' DialogDone stays False unless OK is clicked, so closing the window any other way leaves
        ' it False.
        DialogDone = False
        Me.Text = String.Format(Me.Text, DialogSubject)
        Me.Label.Text = String.Format(Me.Label.Text, DialogPrompt)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DialogAnswer = Me.TextBox1.Text
        DialogDone = True
        Me.Close()
    End Sub
End Class
