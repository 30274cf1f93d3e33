''' <summary>Job 1 (sign in / start) and job 10 (backup to the FTP server).</summary>
Public Class SignInTests

    ''' <summary>
    ''' Eight hex digits of a new Guid give a name no earlier run has saved, so the first sign-in
    ''' with it takes the new-nation branch.
    ''' </summary>
    Private Shared Function NewName() As String
        Return "Test" & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ''' <summary>Fills in the start screen (My.Forms' SignIn, as the program shows it) and clicks Sign in.</summary>
    Private Shared Function SignIn(ByVal name As String, ByVal password As String) As SignIn
        Dim form As SignIn = Global.Nations.My.MyProject.Forms.SignIn
        form.Show()
        form.NationName.Text = name
        form.Password.Text = password
        ' PerformClick runs the whole handler, ShowDialog included, and returns only after the
        ' manager has closed. Any step that deals with the manager must be queued before this
        ' call.
        form.SignInButton.PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub NewNationOpensTheManagerAndIsBackedUpOnClosing()
        Dim name As String = NewName()
        Ui.Run(Sub(ui)
                   Dim tabs As Integer = 0
                   ui.OnNextWindow(Sub(f)
                                       tabs = DirectCast(f, NationManager).Tabs.TabCount
                                       f.Close()
                                   End Sub)
                   Dim form As SignIn = SignIn(name, "pw")
                   Assert.Equal(5, tabs)
                   Assert.Equal(name, CurrentNation.Name)
                   ' The handler closes the form once ShowDialog returns, and closing a form
                   ' opened with Show disposes it.
                   Assert.True(form.IsDisposed)
               End Sub)
        ' This is read after Run has ended, so the file found is the one written while the manager
        ' closed.
        Dim saved As Nation = Ui.SavedNation(name)
        Assert.Equal(name, saved.Name)
        Assert.Equal("pw", saved.Password)
    End Sub

    <Fact>
    Public Sub SavedNationIsLoadedBehindItsPassword()
        Dim name As String = NewName()
        Ui.Run(Sub(ui)
                   ui.OnNextWindow(Sub(f) f.Close())
                   ' This first Run only creates the saved nation; its manager is closed at once.
                   SignIn(name, "secret")
               End Sub)
        Ui.Run(Sub(ui)
                   ' CurrentNation still holds the nation from the first Run. Resetting it lets
                   ' the check below show that the wrong password left it untouched.
                   CurrentNation = New Nation
                   ui.Dismiss()
                   Dim form As SignIn = SignIn(name, "wrong")
                   Assert.Equal("Wrong password for " & name & ".", ui.Messages.Single())
                   Assert.NotEqual(name, CurrentNation.Name)
                   ' On a wrong password the handler returns before Hide, so the form stays up for
                   ' another try.
                   Assert.True(form.Visible)

                   Dim history As Integer = 0
                   ui.OnNextWindow(Sub(f)
                                       history = CurrentNation.PopulationHistory.Count
                                       f.Close()
                                   End Sub)
                   form.Password.Text = "secret"
                   form.SignInButton.PerformClick()
                   Assert.Equal(name, CurrentNation.Name)
                   ' The first login left two entries, the second adds two more.
                   Assert.Equal(4, history)
               End Sub)
    End Sub

    <Fact>
    Public Sub TimedBackupGoesUnderTheNationsName()
        Dim name As String = NewName()
        Dim savedBeforeClosing As Nation = Nothing
        Ui.Run(Sub(ui)
                   ui.OnNextWindow(Sub(f)
                                       Dim manager = DirectCast(f, NationManager)
                                       manager.Timer.Stop()
                                       ' The timer ticks twice: the second tick comes while the first backup still runs.
                                       Dim tick = GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                       ' Timer.OnTick is protected, so it is reached by
                                       ' reflection. It raises Tick at once, without waiting for
                                       ' the interval.
                                       tick.Invoke(manager.Timer, {EventArgs.Empty})
                                       tick.Invoke(manager.Timer, {EventArgs.Empty})
                                       ' Pumping messages lets the BackgroundWorker's completion
                                       ' run on this thread. The ten-second limit ends the loop
                                       ' even if the worker stays busy.
                                       Dim until As Date = Now.AddSeconds(10)
                                       Do While manager.BackgroundWorker.IsBusy AndAlso Now < until
                                           Application.DoEvents()
                                       Loop
                                       ' This is read before closing, so what is found comes from
                                       ' the timed backup and not from the one made on closing.
                                       savedBeforeClosing = Ui.SavedNation(name)
                                       f.Close()
                                   End Sub)
                   SignIn(name, "pw")
               End Sub)
        Assert.NotNull(savedBeforeClosing)
        Assert.Equal(name, savedBeforeClosing.Name)
    End Sub

End Class
