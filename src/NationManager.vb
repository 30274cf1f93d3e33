Imports System.Xml
Imports System.Text
Imports Utilities.FTP
''' <summary>
''' Holds one nation's daily dashboard. Loading applies the day's gift, arrival rewards and loan
''' charge, then records history points. Clicks change the flag, anthem, reward, hires and loans,
''' and the nation is uploaded as XML on a timer and when the form closes.
''' </summary>
Public Class NationManager
    ''' <summary>
    ''' Gifts and GiftAnnouncements are parallel lists, so index i of one pairs with index i of the
    ''' other. Load also treats index 0 as the funds gift when it totals FundsGained.
    ''' </summary>
    Dim Gifts As New List(Of String)(New String() {"Funds +1000000", "Population +1000"})
    Dim GiftAnnouncements As New List(Of String)(New String() {"1,000,000 {0}s", "1000 new citizens"})
    Dim r As New Random
    ''' <summary>
    ''' Load adds exactly four entries, in this order: gift, arrivals, funds gained, funds lost. The
    ''' Recent label reads items 0 to 3 by position.
    ''' </summary>
    Dim News As New List(Of String)


    Public WithEvents p As Process

    Public IsMyHelpFileOpen As Boolean = False

    ''' <summary>
    ''' Serialises CurrentNation to tmp.xml in the user's application data folder, deletes the
    ''' remote copy, then uploads the file as Nations/&lt;name&gt;.xml. It runs on the UI thread, so
    ''' closing waits for the upload to finish.
    ''' </summary>
    Private Sub NationManager_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Backup the Nation to the FTP server
        Dim doc As New XmlDocument
        CurrentNation.WriteToXML(doc)
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "tmp.xml") Then My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "tmp.xml")
        Dim xmlfile As New XmlTextWriter(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "tmp.xml", Encoding.UTF8)
        doc.WriteTo(xmlfile)
        ' Closing the writer flushes the XML and releases the file so the upload can read it.
        xmlfile.Close()
        Dim ftp As New FTPclient(My.Settings.FtpServer, "FTP_USER", "FTP_PASSWORD")
        ' The nation name comes from the sign-in form's text box, so the remote file name matches
        ' the name the user signed in with.
        ftp.FtpDelete("Nations/" & SignIn.NationName.Text & ".xml")
        ftp.Upload(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "tmp.xml", "Nations/" & SignIn.NationName.Text & ".xml")
    End Sub

    ''' <summary>
    ''' Applies one day's changes in a fixed order: gift, population reward, loan charge, rounding,
    ''' history snapshots and charts. It then fills each label by formatting the {0}-style
    ''' placeholders already in its designer text, which is why later handlers rebuild those texts
    ''' from literals.
    ''' </summary>
    Private Sub NationManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Chart.Width = 415
        Chart.Height = 332

        'Overhead
        Dim FundsGained As Double = 0
        Dim FundsLost As Double = 0

        '---GIFT
        Dim ChosenGift As Integer = r.Next(Gifts.Count) 'The random gift index
        ' With currency "Dollar", announcement 0 becomes "1,000,000 Dollars". Announcement 1 has
        ' no placeholder, so the currency argument is ignored.
        Dim ChosenGiftAnnouncement As String = String.Format(GiftAnnouncements(ChosenGift), CurrentNation.CurrencyName)

        GiftAnnounce.Text = String.Format(GiftAnnounce.Text, ChosenGiftAnnouncement) 'Setting message
        CurrentNation.Give(Gifts(ChosenGift)) 'Gifting
        News.Add("Your nation received " & ChosenGiftAnnouncement)
        ' The gift is applied from its text, so the money gain is counted here by index instead.
        ' It only matches while index 0 stays the funds gift.
        If ChosenGift = 0 Then FundsGained += 1000000 'Hardcoding the money addition for money stats

        '---END GIFT
        '---POPULATION REWARDS
        CurrentNation.PopulationHistory.Add(CurrentNation.Population)
        ' Each load adds two population points, three GDP points (before rewards, after rewards,
        ' after the loan charge) and two debt points, so the chart series grow at different rates.
        CurrentNation.GDPHistory.Add(CurrentNation.Funds)
        Dim prevpop As Double = CurrentNation.Population
        CurrentNation.AddRewardCitizens()
        News.Add((CurrentNation.Population - prevpop).ToString & " new citizens arrived.") 'Update the news for rewards
        ' Arrivals are costed at the current reward rate. For example, 200 new citizens at a
        ' reward of 50 add 10,000 to FundsLost.
        FundsLost += (CurrentNation.Population - prevpop) * CurrentNation.RewardForCitizens

        '---END POPULATION REWARDS
        '---LOAN DEBT
        CurrentNation.PopulationHistory.Add(CurrentNation.Population)
        CurrentNation.GDPHistory.Add(CurrentNation.Funds)
        ' 1% of the loans is charged, but never more than is still owed.
        Dim charge As Double = Math.Min(CurrentNation.LoansOutTotal * 0.01, Math.Max(CurrentNation.Debt, 0))
        FundsLost += charge
        CurrentNation.Funds -= charge
        CurrentNation.Debt -= charge
        ' A charge larger than the funds moves the shortfall back onto the debt. For example,
        ' Funds of -200 become 0 and Debt rises by 200.
        If CurrentNation.Funds < 0 Then
            CurrentNation.Debt -= CurrentNation.Funds
            CurrentNation.Funds = 0
        End If
        CurrentNation.GDPHistory.Add(CurrentNation.Funds)
        CurrentNation.DebtHistory.Add(CurrentNation.Debt)


        ' The warning appears at 500,000 citizens or fewer.
        If CurrentNation.Population <= 500000 Then
            PopWarning.Visible = True
        End If

        'END MONEY CHANGES
        CurrentNation.Funds = Math.Round(CurrentNation.Funds)
        CurrentNation.WarLevelHistory.Add(CurrentNation.WarStats.GetThreat)
        CurrentNation.NukeHistory.Add(CurrentNation.WarStats.Nukes)
        CurrentNation.DebtHistory.Add(CurrentNation.Debt)
        SetUpCharts()

        ' A gain of 1000000 is shown as "1,000,000" by AddCommas.
        News.Add("Your nation gained " + AddCommas(FundsGained.ToString) + " " + CurrentNation.CurrencyName + "s today.")
        News.Add("Your nation lost " + AddCommas(FundsLost.ToString) + " " + CurrentNation.CurrencyName + "s today.")


        'Populate stats and News
        FundsStat.Text = String.Format(FundsStat.Text, AddCommas(CurrentNation.Funds.ToString), CurrentNation.CurrencyName)
        PopStat.Text = String.Format(PopStat.Text, AddCommas(Trim(CurrentNation.Population.ToString)))
        ' GetThreat is read twice, once without an argument and once with False, to fill the two
        ' placeholders.
        WarStat.Text = String.Format(WarStat.Text, CurrentNation.WarStats.GetThreat, CurrentNation.WarStats.GetThreat(False))

        PopulationAnnounce.Text = String.Format(PopulationAnnounce.Text, AddCommas(Trim(Str(CurrentNation.Population))))
        HirePeople.Text = String.Format(HirePeople.Text, CurrentNation.Name)
        HirePeopleDescriptor.Text = String.Format(HirePeopleDescriptor.Text, CurrentNation.CurrencyName)
        OfferRewardPopulation.Text = String.Format(OfferRewardPopulation.Text, CurrentNation.Name)
        OfferRewardDescriptor.Text = String.Format(OfferRewardDescriptor.Text, AddCommas(Trim(Str(CurrentNation.RewardForCitizens))), CurrentNation.CurrencyName)

        NationName.Text = String.Format(NationName.Text, CurrentNation.Name)
        NationMotto.Text = String.Format(NationMotto.Text, CurrentNation.Motto)


        ' Indexes 0 to 3 must exist, so the four News.Add calls above must all run before this
        ' line.
        Recent.Text = String.Format(Recent.Text, News.Item(0), News.Item(1), News.Item(2), News.Item(3))

        'MOney stats
        Label5.Text = String.Format(Label5.Text, CurrentNation.Debt, CurrentNation.CurrencyName)
        FundAnnounce.Text = String.Format(FundAnnounce.Text, AddCommas(CurrentNation.Funds), CurrentNation.CurrencyName)


        Label9.Text = String.Format(Label9.Text, CurrentNation.WarStats.GetThreat, CurrentNation.WarStats.Experience, CurrentNation.WarStats.Strength, CurrentNation.WarStats.Agility, CurrentNation.WarStats.Stealth, CurrentNation.WarStats.Nukes, CurrentNation.WarStats.NukePlants)

        ' When the nation does not take part in war, the war tab is disposed and removed, so its
        ' statistics are never shown.
        If Not CurrentNation.WarStats.DoWar Then
            WarTab.Dispose()
            Controls.Remove(WarTab)
        End If

        Flag.Image = NewNationWizard.GetOnlineImage(CurrentNation.FlagLoc.AbsoluteUri)
        Anthem.URL = CurrentNation.AnthemLoc.AbsoluteUri
    End Sub
    ''' <summary>
    ''' Inserts commas into the whole-number part of a numeric string. Strings of three characters
    ''' or fewer come back trimmed only.
    ''' </summary>
    Public Function AddCommas(ByVal Str As String)
        Str = Trim(Str)
        If Str.Length <= 3 Then Return Str
        ' Commas group the whole digits only: a sign and a decimal part are left as they are.
        Dim wholeEnd As Integer = If(Str.Contains("."), Str.IndexOf("."), Str.Length)
        ' The loop steps downward so that each insert leaves the earlier positions unchanged.
        ' "1234567" gets a comma at 4, then at 1, giving "1,234,567". For "-1234.5" the loop runs
        ' once, at 2, giving "-1,234.5". For "-123" the start is below the end, so nothing is
        ' inserted.
        For i = wholeEnd - 3 To If(Str.StartsWith("-"), 2, 1) Step -3
            Str = Str.Insert(i, ",")
        Next
        Return Str
    End Function
    ''' <summary>
    ''' DialogSubject and DialogDone are shared with the dialog. DialogDone is reset first so that
    ''' an earlier success cannot count for this dialog. After a success, the flag is reloaded from
    ''' CurrentNation.FlagLoc.
    ''' </summary>
    Private Sub ChangeFlag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeFlag.Click
        DialogSubject = "Flag"
        DialogDone = False

        Call New ChangeFlagOrAnthem().ShowDialog()
        If DialogDone Then
            ' The old flag is released only once the new one has loaded.
            Dim oldFlag As Image = Flag.Image
            Flag.Image = NewNationWizard.GetOnlineImage(CurrentNation.FlagLoc.AbsoluteUri)
            oldFlag.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Works like the flag change, but the anthem player only needs its URL reset.
    ''' </summary>
    Private Sub ChangeAnthem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeAnthem.Click
        DialogSubject = "Anthem"
        DialogDone = False

        Call New ChangeFlagOrAnthem().ShowDialog()
        If DialogDone Then Anthem.URL = CurrentNation.AnthemLoc.AbsoluteUri
    End Sub
    ''' <summary>
    ''' Does the same backup as closing the form, with the same temp file path, but takes the nation
    ''' name from the worker's argument, which Timer_Tick supplies.
    ''' </summary>
    Private Sub BackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker.DoWork
        'Backup the Nation to the FTP server
        Dim doc As New XmlDocument
        CurrentNation.WriteToXML(doc)
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "tmp.xml") Then My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "tmp.xml")
        Dim xmlfile As New XmlTextWriter(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "tmp.xml", Encoding.UTF8)
        doc.WriteTo(xmlfile)
        xmlfile.Close()
        Dim ftp As New FTPclient(My.Settings.FtpServer, "FTP_USER", "FTP_PASSWORD")
        ftp.FtpDelete("Nations/" & e.Argument & ".xml")
        ftp.Upload(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "tmp.xml", "Nations/" & e.Argument & ".xml")
    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        ' The worker's thread has its own SignIn default instance, so the name is handed over from here.
        ' A backup still running when the timer ticks again is left to finish; the next tick backs up.
        If Not BackgroundWorker.IsBusy Then BackgroundWorker.RunWorkerAsync(SignIn.NationName.Text)
    End Sub

    ''' <summary>
    ''' Asks until a non-negative whole number is entered or the dialog is cancelled. Either way the
    ''' loop ends and the descriptor is refreshed.
    ''' </summary>
    Private Sub OfferRewardPopulation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OfferRewardPopulation.Click
        Dim reward As Integer
        Do
            DialogSubject = "Offer reward"
            DialogPrompt = "How much should new citizens be rewarded?"
            Call New AskForVal().ShowDialog()
            If DialogDone = False Then Exit Do

            ' Parsed apart from the nation, so that a bad answer and then Cancel keep the old reward.
            If Integer.TryParse(DialogAnswer, reward) AndAlso reward >= 0 Then CurrentNation.RewardForCitizens = reward : Exit Do Else NewNationWizard.CritMsg("Invalid value. Please enter a number.")
        Loop

        ' The descriptor text is rebuilt from a literal because Load already replaced the
        ' placeholders in the designer text.
        OfferRewardDescriptor.Text = String.Format("If you offer a reward for people who move to your" & vbNewLine & _
                                                   "country, you will only pay a set amount per new citizen." & vbNewLine & _
                                                   "The more the reward, the more people will move to your" & vbNewLine & _
                                                   "country. This is very cheap, but it may not be as effective" & vbNewLine & _
                                                   "as hiring people to move to your country. " & vbNewLine & _
                                                   "The current reward for moving is {0} {1}s.", AddCommas(Trim(Str(CurrentNation.RewardForCitizens))), CurrentNation.CurrencyName)
    End Sub

    ''' <summary>
    ''' Each hired citizen costs 5,000, so hiring 100 needs at least 500,000 in funds. Cancelling
    ''' exits the whole handler, so the labels are left unchanged.
    ''' </summary>
    Private Sub HirePeople_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HirePeople.Click
        Dim tohire As Integer
        Do
            tohire = 0
            DialogSubject = "Hire citizens"
            DialogPrompt = "How many citizens would you like to hire?"
            Call New AskForVal().ShowDialog()
            If DialogDone = False Then Exit Sub

            If Not Integer.TryParse(DialogAnswer, tohire) OrElse tohire < 0 Then NewNationWizard.CritMsg("Invalid value. Please enter a number.") Else Exit Do

        Loop
        ' 5000.0 keeps the cost a Double: an Integer product overflows from 429,497 citizens.
        If CurrentNation.Funds < tohire * 5000.0 Then NewNationWizard.CritMsg("You do not have enough money to hire this many citizens.") : Return
        CurrentNation.Population += tohire
        CurrentNation.Funds -= tohire * 5000.0
        ' These three labels are rebuilt from literal templates, since their original placeholders
        ' were used up in Load.
        PopulationAnnounce.Text = String.Format("Your population is currently at {0}.", AddCommas(Str(CurrentNation.Population)))
        PopStat.Text = String.Format("Population: {0}.", AddCommas(Str(CurrentNation.Population)))
        FundsStat.Text = String.Format("Funds:  {0} {1}s.", AddCommas(Str(CurrentNation.Funds)), CurrentNation.CurrencyName)
    End Sub

    ''' <summary>
    ''' A loan raises Funds, Debt and LoansOutTotal by the same amount. LoansOutTotal is not reduced
    ''' anywhere in this class, so the daily 1% charge at load stays based on every loan taken,
    ''' capped by what is still owed. For example, a 100,000 loan is charged 1,000 a day.
    ''' </summary>
    Private Sub LoanButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoanButton.Click
        Dim toadd As Integer
        Do
            toadd = 0
            DialogSubject = "Take out a loan"
            DialogPrompt = "How much money would you like to loan?"
            Call New AskForVal().ShowDialog()
            If DialogDone = False Then Exit Sub

            If Not Integer.TryParse(DialogAnswer, toadd) OrElse toadd < 0 Then NewNationWizard.CritMsg("Invalid value. Please enter a number.") Else Exit Do

        Loop
        CurrentNation.Funds += toadd
        CurrentNation.Debt += toadd
        CurrentNation.LoansOutTotal += toadd
        Label5.Text = String.Format("Use this option to pay" & vbNewLine & _
                                           "back part of your loan." & vbNewLine & _
                                           "1% of the loan is payed" & vbNewLine & _
                                           "automatically at startup." & vbNewLine & _
                                           "The current amount owed" & vbNewLine & _
                                           "is {0} {1}s", CurrentNation.Debt, CurrentNation.CurrencyName)
        ' A debt point is added and the charts are redrawn so the new loan shows at once.
        CurrentNation.DebtHistory.Add(CurrentNation.Debt)
        SetUpCharts()
    End Sub
    ''' <summary>
    ''' Clears the five named series and replots each history list, using the list index as x. The
    ''' series names must match those defined on the chart.
    ''' </summary>
    Sub SetUpCharts()
        Chart.Series("Population").Points.Clear()
        Chart.Series("GDP").Points.Clear()
        Chart.Series("Debt").Points.Clear()
        Chart.Series("WarLevel").Points.Clear()
        Chart.Series("Nukes").Points.Clear()


        Dim i As Integer = 0
        For Each pop As Double In CurrentNation.PopulationHistory
            Chart.Series("Population").Points.AddXY(i, pop)
            i += 1
        Next
        i = 0
        For Each gdp As Double In CurrentNation.GDPHistory
            Chart.Series("GDP").Points.AddXY(i, gdp)
            i += 1
        Next
        i = 0
        For Each debt As Double In CurrentNation.DebtHistory
            Chart.Series("Debt").Points.AddXY(i, debt)
            i += 1
        Next
        i = 0
        For Each level As Double In CurrentNation.WarLevelHistory
            Chart.Series("WarLevel").Points.AddXY(i, level)
            i += 1
        Next
        i = 0
        For Each nukes As Double In CurrentNation.NukeHistory
            Chart.Series("Nukes").Points.AddXY(i, nukes)
            i += 1
        Next
        ' Negative GDP entries are dropped only after plotting, so they appear in this drawing but
        ' not on the next redraw. The loop runs backwards so that RemoveAt does not shift entries
        ' it has not checked yet.
        For i = CurrentNation.GDPHistory.Count - 1 To 0 Step -1
            If CurrentNation.GDPHistory.Item(i) < 0 Then CurrentNation.GDPHistory.RemoveAt(i)
        Next
    End Sub

    ''' <summary>
    ''' Repays part of the debt from funds. The amount must fit both checks, so with 2,000 owed a
    ''' payment of 3,000 is refused even if funds allow it. LoansOutTotal is left unchanged.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim toadd As Integer
        Do
            toadd = 0
            DialogSubject = "Repay loan"
            DialogPrompt = "How much money would you like to pay?"
            Call New AskForVal().ShowDialog()
            If DialogDone = False Then Exit Sub

            If Not Integer.TryParse(DialogAnswer, toadd) OrElse toadd < 0 Then NewNationWizard.CritMsg("Invalid value. Please enter a number.") Else Exit Do

        Loop
        ' The funds check comes first, so a payment that fails both checks shows the funds
        ' message.
        If CurrentNation.Funds < toadd Then NewNationWizard.CritMsg("You do not have enough money to pay this much.") : Return
        If CurrentNation.Debt < toadd Then NewNationWizard.CritMsg("You do not owe this much.") : Return
        CurrentNation.Funds -= toadd
        CurrentNation.Debt -= toadd
        Label5.Text = String.Format("Use this option to pay" & vbNewLine & _
                                           "back part of your loan." & vbNewLine & _
                                           "1% of the loan is payed" & vbNewLine & _
                                           "automatically at startup." & vbNewLine & _
                                           "The current amount owed" & vbNewLine & _
                                           "is {0} {1}s", CurrentNation.Debt, CurrentNation.CurrencyName)
        CurrentNation.DebtHistory.Add(CurrentNation.Debt)
        SetUpCharts()
    End Sub

End Class
