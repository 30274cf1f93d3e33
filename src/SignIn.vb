Imports Utilities.FTP
Public Class SignIn

    Private Sub SignInButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SignInButton.Click
        'Fetch the saved Nation from the FTP server, if there is one
        Dim loc As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "signin.xml"
        Dim ftp As New FTPclient(My.Settings.FtpServer, "FTP_USER", "FTP_PASSWORD")
        If ftp.Download("Nations/" & NationName.Text & ".xml", loc) Then
            Dim saved As New Nation
            saved.LoadFromXML(loc)
            If saved.Password <> Password.Text Then NewNationWizard.CritMsg("Wrong password for " & NationName.Text & ".") : Return
            CurrentNation = saved
        Else
            CurrentNation = New Nation With {.Name = NationName.Text, .Password = Password.Text}
        End If

        ' The Nation Manager reads NationName when it backs up, so this form stays until it closes.
        Me.Hide()
        NationManager.ShowDialog()
        Me.Close()
    End Sub
End Class
