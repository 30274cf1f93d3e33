''' <summary>
''' Holds a combatant's four stats plus a nuclear stockpile that grows from its plants by a fraction
''' of a warhead per day, and ranks the whole into threat bands. The constructor sets the stats and
''' plants, then calls Update with the age in days to seed the stockpile. Nukes shows only whole
''' warheads while p_Nukes keeps the partial one. The three GetThreat overloads compute the same sum
''' and differ only in what they return.
''' </summary>
Public Enum ThreatType
    Neutral = -1
    NotReady = 0
    Weakling = 1
    SmallThreat = 2
    MediumThreat = 3
    HighThreat = 4
End Enum
Public Class WarStatus

    Private p_Strength As Double
    Private p_Experience As Double
    Private p_Agility As Double
    Private p_Defense As Double
    Private p_Nukes As Double
    Private p_NukePlants As Integer

    Private p_Stealth As Double
    Public DoWar As Boolean

    Public Property Stealth As Double
        Get
            Return p_Stealth
        End Get
        Set(value As Double)
            p_Stealth = value
        End Set
    End Property
    Public Property Strength As Double
        Get
            Return p_Strength
        End Get
        Set(value As Double)
            p_Strength = value
        End Set
    End Property
    Public Property Experience As Double
        Get
            Return p_Experience
        End Get
        Set(value As Double)
            p_Experience = value
        End Set
    End Property
    Public Property Agility As Double
        Get
            Return p_Agility
        End Get
        Set(value As Double)
            p_Agility = value
        End Set
    End Property
    Public Property Defense As Double
        Get
            Return p_Defense
        End Get
        Set(value As Double)
            p_Defense = value
        End Set
    End Property
    Public Property Nukes As Integer
        Get
            ' Floor drops the partial warhead, so a stockpile of 2.7 reads as 2.
            Return Math.Floor(p_Nukes)
        End Get
        Set(value As Integer)
            ' Me.Nukes is read before the assignment, so it gives the old whole count and decimals
            ' is the partial progress; with 2.7 stored, setting 5 stores 5.7.
            Dim decimals As Double = p_Nukes - Me.Nukes
            p_Nukes = value + decimals
        End Set
    End Property
    Public ReadOnly Property PercentOfCurrentNuke As Single
        Get
            Dim decimals As Double = p_Nukes - Me.Nukes

            ' Keeps two decimals of the partial warhead, e.g. 2.7345 stored gives 73.45, rounded
            ' to 73, so 0.73.
            Return Math.Round(decimals * 100) / 100
        End Get
    End Property
    Public Property NukePlants As Integer
        Get
            Return p_NukePlants
        End Get
        Set(value As Integer)
            p_NukePlants = value
        End Set
    End Property

    ''' <summary>
    ''' Each plant adds a hundredth of a warhead per day; 3 plants over 50 days add 1.5.
    ''' </summary>
    Public Sub Update(ByVal Days As Integer)
        ' The day's output goes into p_Nukes whole, so progress below one warhead is kept.
        p_Nukes += Me.NukePlants / 100 * Days
    End Sub

    Public Sub New(ByVal xAgility As Double, _
                   ByVal xExperience As Double, _
                   ByVal xStrength As Double, _
                   ByVal xDefense As Double, _
                   ByVal xNukeFactories As Integer, _
                   ByVal AgeInDays As Double)
        DoWar = True
        Agility = xAgility
        Experience = xExperience
        Strength = xStrength
        Defense = xDefense
        NukePlants = xNukeFactories
        ' This must come after NukePlants is set, because Update reads it for the rate. AgeInDays
        ' is narrowed to Integer on this call.
        Update(AgeInDays)

    End Sub

    Public Shared Function EmptyWarStat() As WarStatus
        ' DoWar is still True here, so the empty status ranks as NotReady (sum 1), not Neutral.
        EmptyWarStat = New WarStatus(0, 0, 0, 0, 0, 0)
    End Function


    ''' <summary>
    ''' Returns a code corresponding to the threat level
    ''' </summary>
    Public Function GetThreat() As ThreatType
        ' Only the partial warhead counts, scaled to 0–99; whole warheads add nothing. Stats of
        ' 500 each with 0.5 of a warhead give 2000 + 50 + 1 = 2051, which is SmallThreat.
        Dim Threat As Double = Agility + Experience + Strength + Defense + PercentOfCurrentNuke * 100 + BoolToInt(DoWar)
        ' Checked after the sum, so DoWar False gives Neutral whatever the stats.
        If DoWar = False Then
            Return ThreatType.Neutral
        ElseIf Threat <= 500 Then
            Return ThreatType.NotReady
        ElseIf Threat > 500 AndAlso Threat <= 2000 Then
            Return ThreatType.Weakling
        ElseIf Threat > 2000 AndAlso Threat <= 5000 Then
            Return ThreatType.SmallThreat
        ElseIf Threat > 5000 AndAlso Threat <= 10000 Then
            Return ThreatType.MediumThreat
        Else
            Return ThreatType.HighThreat
        End If
    End Function
    ''' <summary>
    ''' Returns text corresponding to the threat level
    ''' </summary>
    Public Function GetThreat(ByVal useless As Boolean) As String
        ' Uses the same sum and bands as the enum version, mapped to display text.
        Dim Threat As Double = Agility + Experience + Strength + Defense + PercentOfCurrentNuke * 100 + BoolToInt(DoWar)
        If DoWar = False Then
            Return "Neutral"
        ElseIf Threat <= 500 Then
            Return "Not ready"
        ElseIf Threat > 500 AndAlso Threat <= 2000 Then
            Return "Weak"
        ElseIf Threat > 2000 AndAlso Threat <= 5000 Then
            Return "Small threat"
        ElseIf Threat > 5000 AndAlso Threat <= 10000 Then
            Return "Medium threat"
        Else
            Return "High threat"
        End If
    End Function

    ''' <summary>
    ''' Returns the numeric threat value
    ''' </summary>
    Public Function GetThreat(ByVal useless As Integer) As Integer
        Dim Threat As Double = Agility + Experience + Strength + Defense + PercentOfCurrentNuke * 100 + BoolToInt(DoWar)
        ' CInt rounds halves to even and throws OverflowException past the Integer range.
        Return CInt(Threat)
    End Function

    ''' <summary>
    ''' No return type is declared, so the result is Object and the sums above convert it late.
    ''' </summary>
    Public Function BoolToInt(ByVal Bool As Boolean)
        If Bool Then
            Return 1
        Else
            Return 0
        End If
    End Function

End Class
