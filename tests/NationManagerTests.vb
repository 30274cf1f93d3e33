''' <summary>The Nation Manager's jobs (2 to 9 and 11), driven through its buttons and dialogs.</summary>
Public Class NationManagerTests

    ''' <summary>
    ''' xUnit makes a new instance of this class for each Fact, so the settings are in place even
    ''' for Nations built outside Ui.Run, as in RewardCitizensComeOnlyForAReward.
    ''' </summary>
    Public Sub New()
        ' Before any Nation takes its default flag from the settings.
        Ui.UseProgramSettings()
    End Sub

    ''' <summary>
    ''' Eight hex digits of a fresh Guid give each test its own name, and so its own file on the FTP
    ''' server. Funds 10,000 and Population 100 are the base the worked numbers below start from.
    ''' </summary>
    Private Shared Function TestNation() As Nation
        Return New Nation With {.Name = "Test" & Guid.NewGuid().ToString("N").Substring(0, 8), .CurrencyName = "Zloty",
                                .Funds = 10000, .Population = 100}
    End Function

    ''' <summary>Opens the Nation Manager on nation as SignIn does, runs body, then closes it.</summary>
    Private Shared Sub Manage(ByVal nation As Nation, ByVal body As Action(Of Ui, NationManager))
        Ui.Run(Sub(ui)
                   CurrentNation = nation
                   Global.Nations.My.MyProject.Forms.SignIn.NationName.Text = nation.Name
                   Dim manager As NationManager = Global.Nations.My.MyProject.Forms.NationManager
                   ' Show returns at once, unlike the ShowDialog in SignIn, so body runs while the
                   ' manager is open. The dialogs its clicks open are answered by steps queued on
                   ' ui beforehand.
                   manager.Show()
                   body(ui, manager)
                   manager.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub DailyLoginGivesTheGiftTakesTheLoanChargeAndFillsTheStats()
        Dim nation As Nation = TestNation()
        nation.Debt = 1000
        nation.LoansOutTotal = 1000
        nation.WarStats.DoWar = False
        Manage(nation, Sub(ui, manager)
                           ' The daily gift is either 1,000,000 Zlotys or 1000 citizens, and the
                           ' test cannot pick it, so it reads the announcement and expects the
                           ' matching numbers. 10,000 less the 10 Zloty loan charge gives 9,990,
                           ' or 1,009,990 with the money. The population of 100 either stays or
                           ' becomes 1,100.
                           Dim fundsGift As Boolean = manager.GiftAnnounce.Text.Contains("1,000,000 Zlotys")
                           Dim funds As String = If(fundsGift, "1,009,990", "9,990")
                           Assert.Equal(If(fundsGift, 1009990, 9990), nation.Funds)
                           Assert.Equal(If(fundsGift, 100, 1100), nation.Population)
                           ' The 10 charged also comes off the debt: 1,000 becomes 990.
                           Assert.Equal(990, nation.Debt)
                           Assert.Equal("Funds:  " & funds & " Zlotys.", manager.FundsStat.Text)
                           Assert.Equal("Population: " & If(fundsGift, "100", "1,100") & ".", manager.PopStat.Text)
                           ' With DoWar False the dashboard shows Neutral twice, and the War tab
                           ' is left out of the tabs below.
                           Assert.Equal("War level: Neutral (Neutral)", manager.WarStat.Text)
                           ' Recent holds one line per event, joined by CrLf, in this order: the
                           ' gift, the arrivals (0 here, as TestNation sets no RewardForCitizens),
                           ' the day's gain and the day's loss.
                           Assert.Equal({"Your nation received " & If(fundsGift, "1,000,000 Zlotys", "1000 new citizens"),
                                         "0 new citizens arrived.",
                                         "Your nation gained " & If(fundsGift, "1,000,000", "0") & " Zlotys today.",
                                         "Your nation lost 10 Zlotys today."}, manager.Recent.Text.Split({vbCrLf}, StringSplitOptions.None))
                           Assert.Equal("Your nation currently has " & funds & " Zlotys.", manager.FundAnnounce.Text)
                           ' PopWarning lies on the People tab, and a WinForms control reports
                           ' Visible as False while its tab page is not shown, so the tab is
                           ' selected first.
                           manager.Tabs.SelectedTab = manager.PeopleTab
                           Assert.True(manager.PopWarning.Visible)
                           Assert.False(manager.Tabs.TabPages.Contains(manager.WarTab))
                           ' TestNation sets no FlagLoc, so a flag here is the default one from
                           ' the program's settings.
                           Assert.NotNull(manager.Flag.Image)
                           Assert.Equal(nation.AnthemLoc.AbsoluteUri, manager.Anthem.URL)
                       End Sub)

        ' The last of a loan partly paid back: the charge takes only the 5 still owed.
        nation = TestNation()
        nation.Debt = 5
        nation.LoansOutTotal = 1000
        Manage(nation, Sub(ui, manager) Assert.EndsWith("Your nation lost 5 Zlotys today.", manager.Recent.Text))
        ' Once the debt reaches 0, LoansOutTotal is cleared as well. Funds end at 10,000 - 5 =
        ' 9,995, or 1,009,995 after the money gift.
        Assert.Equal(New Double() {0, 0}, {nation.Debt, nation.LoansOutTotal})
        Assert.Contains(nation.Funds, {9995.0, 1009995})
    End Sub

    <Fact>
    Public Sub RewardCitizensComeOnlyForAReward()
        ' A new nation's first login: no funds and no reward.
        Dim nation As New Nation
        nation.AddRewardCitizens()
        Assert.Equal(0, nation.Population)

        ' Random(1) is seeded, so the number of arrivals is the same on every run.
        nation = New Nation With {.Funds = 200, .RewardForCitizens = 10, .r = New Random(1)}
        nation.AddRewardCitizens()
        ' At most what the funds pay for: 200 at 10 each.
        Assert.InRange(nation.Population, 1, 20)
        ' Each arrival is paid the reward from the funds: 7 arrivals, say, leave 200 - 70 = 130.
        Assert.Equal(200 - 10 * nation.Population, nation.Funds)

        ' A large reward, and funds that pay for 3.5 citizens: 3 come and the funds stay above 0.
        nation = New Nation With {.Funds = 350000, .RewardForCitizens = 100000, .r = New Random(1)}
        nation.AddRewardCitizens()
        ' 3.5 is rounded down: 3 x 100,000 = 300,000 is paid, leaving 50,000.
        Assert.Equal(New Double() {3, 50000}, {nation.Population, nation.Funds})
    End Sub

    <Fact>
    Public Sub HiringCitizensCosts5000EachAndRefusesBadAnswers()
        Manage(TestNation(), Sub(ui, manager)
                                 Dim funds As Double = CurrentNation.Funds
                                 Dim population As Double = CurrentNation.Population
                                 manager.Tabs.SelectedTab = manager.PeopleTab
                                 ' The answer is queued before the click because PerformClick
                                 ' opens the input dialog and returns only after the handler ends.
                                 ui.Type("2")
                                 manager.HirePeople.PerformClick()
                                 Assert.Equal(population + 2, CurrentNation.Population)
                                 ' Two citizens at 5,000 each cost 10,000, the whole of
                                 ' TestNation's funds, so funds are 0 from here on.
                                 Assert.Equal(funds - 10000, CurrentNation.Funds)
                                 Assert.Equal("Population: " & manager.AddCommas(population + 2) & ".", manager.PopStat.Text)

                                 ' With 0 funds, 500000 citizens at 5,000 each cannot be paid: the
                                 ' refusal is dismissed and the handler ends. "many" is refused as
                                 ' no number, a second input dialog then opens, and the last step
                                 ' closes it as a Cancel.
                                 ui.Type("500000")
                                 ui.Dismiss()
                                 manager.HirePeople.PerformClick()
                                 ui.Type("many")
                                 ui.Dismiss()
                                 ui.OnNextWindow(Sub(f) f.Close())
                                 manager.HirePeople.PerformClick()
                                 Assert.Equal({"You do not have enough money to hire this many citizens.",
                                               "Invalid value. Please enter a number."}, ui.Messages)
                                 ' Neither refusal changed the nation; the numbers are still those
                                 ' after the first hire.
                                 Assert.Equal(population + 2, CurrentNation.Population)
                                 Assert.Equal(funds - 10000, CurrentNation.Funds)
                             End Sub)
    End Sub

    <Fact>
    Public Sub OfferingARewardSetsAndShowsIt()
        Manage(TestNation(), Sub(ui, manager)
                                 manager.Tabs.SelectedTab = manager.PeopleTab
                                 ui.Type("1500")
                                 manager.OfferRewardPopulation.PerformClick()
                                 Assert.Equal(1500, CurrentNation.RewardForCitizens)
                                 Assert.EndsWith("The current reward for moving is 1,500 Zlotys.", manager.OfferRewardDescriptor.Text)

                                 ' A bad answer, then Cancel: the reward stays.
                                 ui.Type("lots")
                                 ui.Dismiss()
                                 ui.OnNextWindow(Sub(f) f.Close())
                                 manager.OfferRewardPopulation.PerformClick()
                                 Assert.Equal(1500, CurrentNation.RewardForCitizens)
                             End Sub)
    End Sub

    <Fact>
    Public Sub LoanTakenAndPaidBackInFullEndsTheCharge()
        Manage(TestNation(), Sub(ui, manager)
                                 Dim funds As Double = CurrentNation.Funds
                                 manager.Tabs.SelectedTab = manager.MoneyTab
                                 ' Paying 2,000,000 with only 10,000 in funds and no loan gives
                                 ' the first message checked below.
                                 ui.Type("2000000")
                                 ui.Dismiss()
                                 manager.Button1.PerformClick()
                                 ui.Type("5000")
                                 manager.LoanButton.PerformClick()
                                 ' A 5,000 loan adds to funds, debt and LoansOutTotal alike, so
                                 ' funds go from 10,000 to 15,000.
                                 Assert.Equal(New Double() {funds + 5000, 5000, 5000}, {CurrentNation.Funds, CurrentNation.Debt, CurrentNation.LoansOutTotal})

                                 ui.Type("2000")
                                 manager.Button1.PerformClick()
                                 ' Paying 2,000 brings funds to 13,000 and debt to 3,000, but
                                 ' LoansOutTotal keeps the 5,000 borrowed until the debt is
                                 ' cleared.
                                 Assert.Equal(New Double() {funds + 3000, 3000, 5000}, {CurrentNation.Funds, CurrentNation.Debt, CurrentNation.LoansOutTotal})

                                 ui.Type("3500")
                                 ui.Dismiss()
                                 manager.Button1.PerformClick()
                                 ' The second message comes from paying 3,500 with 13,000 in funds
                                 ' but only 3,000 owed.
                                 Assert.Equal({"You do not have enough money to pay this much.", "You do not owe this much."}, ui.Messages)
                                 ui.Type("3000")
                                 manager.Button1.PerformClick()
                                 ' The last 3,000 clears the debt, and LoansOutTotal falls to 0
                                 ' with it.
                                 Assert.Equal(New Double() {funds, 0, 0}, {CurrentNation.Funds, CurrentNation.Debt, CurrentNation.LoansOutTotal})
                                 ' The first two DebtHistory entries come from the login. Each
                                 ' successful loan or payment adds one more, and the refused
                                 ' payments add none.
                                 Assert.Equal({5000.0, 3000, 0}, CurrentNation.DebtHistory.Skip(2))
                                 Assert.EndsWith("is 0 Zlotys", manager.Label5.Text)
                             End Sub)
    End Sub

    <Fact>
    Public Sub ChartSeriesHoldTheHistories()
        Manage(TestNation(), Sub(ui, manager)
                                 manager.Tabs.SelectedTab = manager.MoneyTab
                                 ui.Type("5000")
                                 manager.LoanButton.PerformClick()
                                 Dim points As Func(Of String, IEnumerable(Of Double)) = Function(name As String) manager.Chart.Series(name).Points.Select(Function(p) p.YValue)
                                 Assert.Equal(CurrentNation.PopulationHistory, points("Population"))
                                 Assert.Equal(CurrentNation.GDPHistory, points("GDP"))
                                 Assert.Equal(CurrentNation.DebtHistory, points("Debt"))
                                 Assert.Equal(CurrentNation.WarLevelHistory, points("WarLevel"))
                                 Assert.Equal(CurrentNation.NukeHistory, points("Nukes"))
                                 ' The last Debt point being 5,000 shows the chart was refilled
                                 ' after the loan, not only when the manager opened.
                                 Assert.Equal(5000.0, points("Debt").Last())
                             End Sub)
    End Sub

    <Fact>
    Public Sub FlagChangesOnlyToAnImageThatLoads()
        Manage(TestNation(), Sub(ui, manager)
                                 Dim image As Drawing.Image = manager.Flag.Image
                                 ui.Type("http://127.0.0.1:8765/flag.png?changed")
                                 manager.ChangeFlag.PerformClick()
                                 Assert.Equal("http://127.0.0.1:8765/flag.png?changed", CurrentNation.FlagLoc.AbsoluteUri)
                                 Assert.NotSame(image, manager.Flag.Image)

                                 image = manager.Flag.Image
                                 ' A file the server does not have fails to download. The error is
                                 ' dismissed, and a second prompt is closed as in the hiring test.
                                 ui.Type("http://127.0.0.1:8765/missing.png")
                                 ui.Dismiss()
                                 ui.OnNextWindow(Sub(f) f.Close())
                                 manager.ChangeFlag.PerformClick()
                                 Assert.StartsWith("Error loading flag. ", ui.Messages.Single())
                                 Assert.Equal("http://127.0.0.1:8765/flag.png?changed", CurrentNation.FlagLoc.AbsoluteUri)
                                 ' The failed load left both the address and the very same image
                                 ' object in place.
                                 Assert.Same(image, manager.Flag.Image)
                             End Sub)
    End Sub

    <Fact>
    Public Sub AnthemTakesTheAddressGiven()
        Manage(TestNation(), Sub(ui, manager)
                                 ui.Type("http://127.0.0.1:8765/anthem.mp3")
                                 manager.ChangeAnthem.PerformClick()
                                 Assert.Equal("http://127.0.0.1:8765/anthem.mp3", CurrentNation.AnthemLoc.AbsoluteUri)
                                 Assert.Equal("http://127.0.0.1:8765/anthem.mp3", manager.Anthem.URL)

                                 ' Text that is no address is refused with an error like the
                                 ' flag's, and the player keeps the address it had.
                                 ui.Type("not an address")
                                 ui.Dismiss()
                                 ui.OnNextWindow(Sub(f) f.Close())
                                 manager.ChangeAnthem.PerformClick()
                                 Assert.StartsWith("Error loading anthem. ", ui.Messages.Single())
                                 Assert.Equal("http://127.0.0.1:8765/anthem.mp3", manager.Anthem.URL)
                             End Sub)
    End Sub

    <Fact>
    Public Sub WarStatusIsShownOnTheWarTabAndDashboard()
        Dim nation As Nation = TestNation()
        ' As NationTests reads them back, the first argument is Agility and the fifth is
        ' NukePlants. Agility 600 with Experience, Strength and Defense at 0 shows as Weakling
        ' (Weak).
        nation.WarStats = New WarStatus(600, 0, 0, 0, 300, 0)
        Manage(nation, Sub(ui, manager)
                           ' DoWar is not set False here, unlike in the first test, so the War tab
                           ' is kept.
                           Assert.True(manager.Tabs.TabPages.Contains(manager.WarTab))
                           Assert.Equal("War level: Weakling (Weak)", manager.WarStat.Text)
                           Assert.StartsWith("WarLevel: Weakling" & vbCrLf & "Experience: 0", manager.Label9.Text)
                           ' Nukes stays 0 beside 300 plants because this nation never went
                           ' through LoadFromXML, where the plants' daily warheads are counted.
                           Assert.EndsWith("Nukes: 0" & vbCrLf & "Nuke Plants: 300", manager.Label9.Text)
                       End Sub)
    End Sub

End Class
