''' <summary>
''' Lets the user replace the current nation's flag or anthem address; the shared DialogSubject
''' value chooses which one. When shown, the form fills the placeholders in its title and label,
''' then moves the text box to sit 5 pixels after the label's right edge. On any error it shows a
''' message and returns before DialogDone is set, so the form stays open.
''' </summary>
Public Class ChangeFlagOrAnthem

    Private Sub Change_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Change.Click
        Select Case DialogSubject
            Case "Flag"
                Try
                    ' The image is only used as a load check: if this throws, FlagLoc keeps its
                    ' old value.
                    Dim bitmapImage As Bitmap = NewNationWizard.GetOnlineImage(Me.NewVal.Text)
                    bitmapImage.Dispose()

                    CurrentNation.FlagLoc = New Uri(Me.NewVal.Text)


                Catch ex As Exception
                    NewNationWizard.CritMsg("Error loading flag. " & ex.Message)
                    Exit Sub
                End Try

            Case "Anthem"

                Try
                    CurrentNation.AnthemLoc = New Uri(Me.NewVal.Text)

                Catch ex As Exception
                    NewNationWizard.CritMsg("Error loading anthem. " & ex.Message)
                    Exit Sub
                End Try

        End Select
        DialogDone = True
        Me.Close()
    End Sub

    Private Sub ChangeFlagOrAnthem_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Text = String.Format(Me.Text, DialogSubject)
        Me.Label1.Text = String.Format(Me.Label1.Text, DialogSubject)
        Me.NewVal.Location = New System.Drawing.Point(Me.Label1.Location.X + Me.Label1.Width + 5, Me.NewVal.Location.Y)
    End Sub
End Class
