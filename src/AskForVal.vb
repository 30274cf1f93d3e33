Public Class AskForVal

    Private Sub AskForVal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' val_5 stays False unless OK is clicked, so closing the window any other way leaves it
        ' False.
        val_5 = False
        Me.Text = String.Format(Me.Text, val_1)
        Me.Label.Text = String.Format(Me.Label.Text, val_2)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        val_4 = Me.TextBox1.Text
        val_5 = True
        Me.Close()
    End Sub
End Class
