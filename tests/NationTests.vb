''' <summary>The XML round trip that sign-in and backup rest on.</summary>
Public Class NationTests

    <Fact>
    Public Sub WriteToXmlThenLoadFromXmlKeepsTheNation()
        Dim nation As New Nation With {.Name = "Ruritania", .Password = "pw", .Funds = 1234.5, .Population = 777,
                                       .RewardForCitizens = 12, .Motto = "Onward", .Debt = 500, .LoansOutTotal = 1000,
                                       .FlagLoc = New Uri("http://127.0.0.1/f.png")}
        ' The 2.5 checks that history entries keep their fraction through the XML text.
        nation.PopulationHistory.AddRange({1, 2.5})
        nation.DebtHistory.Add(500)
        ' The first five constructor arguments come back below as Agility, Experience, Strength,
        ' Defense and NukePlants. DoWar is set after construction, so the file itself must carry
        ' False.
        nation.WarStats = New WarStatus(10, 20, 30, 40, 200, 0) With {.DoWar = False}

        Dim doc As New Xml.XmlDocument
        nation.WriteToXML(doc)
        ' GetTempFileName creates an empty file, which doc.Save then overwrites.
        Dim loc As String = IO.Path.GetTempFileName()
        doc.Save(loc)
        Dim loaded As New Nation
        loaded.LoadFromXML(loc)

        Assert.Equal(New Object() {"Ruritania", "pw", 1234.5, 777.0, 12, "Onward", 500.0, 1000.0, "http://127.0.0.1/f.png"},
                     New Object() {loaded.Name, loaded.Password, loaded.Funds, loaded.Population, loaded.RewardForCitizens,
                                   loaded.Motto, loaded.Debt, loaded.LoansOutTotal, loaded.FlagLoc.AbsoluteUri})
        Assert.Equal({1, 2.5}, loaded.PopulationHistory)
        ' Nothing was added to GDPHistory, so an empty list must survive the trip without gaining
        ' entries.
        Assert.Empty(loaded.GDPHistory)
        Assert.Equal({500.0}, loaded.DebtHistory)
        Assert.Equal(New Object() {10.0, 20.0, 30.0, 40.0, 200, False},
                     New Object() {loaded.WarStats.Agility, loaded.WarStats.Experience, loaded.WarStats.Strength,
                                   loaded.WarStats.Defense, loaded.WarStats.NukePlants, loaded.WarStats.DoWar})
        ' Loading counts one day of the nuke plants' work: 200 plants make two warheads.
        Assert.Equal(2, loaded.WarStats.Nukes)
    End Sub

End Class
