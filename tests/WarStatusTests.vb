''' <summary>Job 11: the threat bands that the War tab and Dashboard show, and nukes from nuke plants.</summary>
Public Class WarStatusTests

    <Fact>
    Public Sub ThreatBandsAgreeInAllThreeForms()
        ' The score is the four skills, plus 1 while at war.
        For Each band In {(499, ThreatType.NotReady, "Not ready"), (500, ThreatType.Weakling, "Weak"),
                          (1999, ThreatType.Weakling, "Weak"), (2000, ThreatType.SmallThreat, "Small threat"),
                          (5000, ThreatType.MediumThreat, "Medium threat"), (10000, ThreatType.HighThreat, "High threat")}
            Dim war As New WarStatus(band.Item1, 0, 0, 0, 0, 0)
            Assert.Equal(band.Item2, war.GetThreat())
            Assert.Equal(band.Item3, war.GetThreat(False))
            Assert.Equal(band.Item1 + 1, war.GetThreat(0))
        Next
    End Sub

    <Fact>
    Public Sub PeaceIsNeutralHoweverStrong()
        Dim war As New WarStatus(50000, 0, 0, 0, 0, 0) With {.DoWar = False}
        Assert.Equal(ThreatType.Neutral, war.GetThreat())
        Assert.Equal("Neutral", war.GetThreat(False))
    End Sub

    <Fact>
    Public Sub NukePlantsBuildNukesByTheDay()
        ' 300 plants make three warheads a day, from the nation's age on.
        Dim war As New WarStatus(0, 0, 0, 0, 300, 2)
        Assert.Equal(6, war.Nukes)
        war.Update(1)
        Assert.Equal(9, war.Nukes)

        ' 50 plants make half a warhead a day, which is kept until it makes a whole one.
        war = New WarStatus(0, 0, 0, 0, 50, 1)
        Assert.Equal(New Object() {0, 0.5F}, {war.Nukes, war.PercentOfCurrentNuke})
        war.Update(1)
        Assert.Equal(New Object() {1, 0.0F}, {war.Nukes, war.PercentOfCurrentNuke})
    End Sub

End Class
