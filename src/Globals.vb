' Holds the values shared between dialogs and the single current Nation, with the Nation type that
' keeps a state's names, money, population, war stats and per-turn history lists. WriteToXML
' writes all of that to a temporary XML file under the user's application data folder, then
' reloads it into the caller's document. LoadFromXML reads the same element names back through
' GetValueFromXML, so the two lists of names must stay in step. History lists travel as
' comma-joined text through ListToString and StringToList, while Give and AddRewardCitizens change
' Funds and Population in place.
Imports System.Xml
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms

''' <summary>
''' The untyped Dialog globals pass values between the dialogs: DialogSubject names what is asked
''' for or changed, DialogPrompt is the prompt, DialogAnswer receives the typed text, and DialogDone
''' is set True when a dialog's button completes.
''' </summary>
Module Communications

    ''' <summary>
    ''' With no As clause each of these is an Object, so any kind of value can be stored and read
    ''' back.
    ''' </summary>
    Public DialogSubject, DialogPrompt, DialogAnswer, DialogDone
    ''' <summary>
    ''' There is one shared Nation: the dialogs write into it directly, and LoadFromXML overwrites
    ''' its fields in place.
    ''' </summary>
    Public CurrentNation As New Nation

End Module

#Region "NationClass"

Public Class Nation

    ''Private instance vars
    Private p_Name As String = "The Lame-O Republic of Dulland"
    Private p_Funds As Double = 0
    Private p_WarStatus As WarStatus = WarStatus.EmptyWarStat
    Private p_Debt As Double = 0

#Region "Public Attributes"

    Public AnimalName As String = "Duck"
    Public AnthemLoc As Uri = New Uri("http://lcweb2.loc.gov/natlib/ihas/service/ssbanner/100000222/100000222.mp3")
    Public CurrencyName As String = "Qetuo"
    ''' <summary>
    ''' The Uri is built from the saved setting when each Nation is created, so a setting that is
    ''' not an absolute URI makes construction throw.
    ''' </summary>
    Public FlagLoc As Uri = New Uri(My.Settings.DefaultFlag)
    Public FoundedDate As Date = Today
    Public Founder As String = "Lamer T. Hanyou"
    Public Password As String = "password"
    Public Population As Double = 0
    Public Motto As String = "We eat cheese"
    Public RewardForCitizens As Integer = 0
    ''' <summary>
    ''' This one generator per nation supplies the random share used in AddRewardCitizens.
    ''' </summary>
    Public r As New Random

    ''' <summary>
    ''' Each history list is saved and restored as a single comma-joined element, not one element
    ''' per entry.
    ''' </summary>
    Public PopulationHistory As New List(Of Double)
    Public GDPHistory As New List(Of Double)
    Public DebtHistory As New List(Of Double)
    Public WarLevelHistory As New List(Of Double)
    Public NukeHistory As New List(Of Double)
    Public LoansOutTotal As Double = 0

#End Region

#Region "Properties"

    Public Property Name() As String
        Set(ByVal value As String)
            p_Name = value
        End Set
        Get
            Return p_Name
        End Get
    End Property

    Property Debt() As Double
        Set(ByVal value As Double)
            p_Debt = value
            ' A debt at or below 0 clears the loans total.
            If p_Debt <= 0 Then LoansOutTotal = 0 'reset loans out
        End Set
        Get
            Return p_Debt
        End Get
    End Property

    Property Funds() As Double
        Get
            Return p_Funds
        End Get
        Set(ByVal value As Double)
            p_Funds = value
        End Set
    End Property

    Property WarStats() As WarStatus
        Get
            Return p_WarStatus
        End Get
        Set(ByVal value As WarStatus)
            p_WarStatus = value
        End Set
    End Property

#End Region

#Region "Functions/Subs"


    Sub WriteToXML(ByRef Doc As System.Xml.XmlDocument)
        ' A leftover temp file is removed first, so the writer starts from an empty file.
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "temp.xml") Then My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "temp.xml")

        Dim writer As New Xml.XmlTextWriter(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "temp.xml", System.Text.Encoding.UTF8)

        writer.WriteStartDocument()
        ' The caller's existing document content is written first, ahead of the Nation element.
        Doc.WriteTo(writer)
        writer.WriteStartElement("Nation")
        writer.WriteElementString("Name", Me.Name.ToString)
        writer.WriteElementString("Animal", Me.AnimalName.ToString)
        writer.WriteElementString("Anthem", Me.AnthemLoc.AbsoluteUri)
        writer.WriteElementString("CurrencyName", Me.CurrencyName.ToString)
        writer.WriteElementString("Flag", Me.FlagLoc.AbsoluteUri)
        ' Dates and numbers are written with the current culture's ToString, and LoadFromXML
        ' parses them back under the current culture, so a file reads back as written only under
        ' the same culture settings.
        writer.WriteElementString("FoundedDate", Me.FoundedDate.ToString)
        writer.WriteElementString("Founder", Me.Founder.ToString)
        writer.WriteElementString("Funds", Me.Funds.ToString)
        writer.WriteElementString("Password", Me.Password.ToString)
        writer.WriteElementString("Population", Me.Population.ToString)
        writer.WriteElementString("Motto", Me.Motto.ToString)
        writer.WriteElementString("RewardForCitizens", Me.RewardForCitizens.ToString)

        'lists
        writer.WriteElementString("PopHistory", ListToString(Me.PopulationHistory))
        writer.WriteElementString("GDPHistory", ListToString(Me.GDPHistory))
        writer.WriteElementString("WarLevelHistory", ListToString(Me.WarLevelHistory))
        writer.WriteElementString("NukeHistory", ListToString(Me.NukeHistory))

        writer.WriteElementString("Debt", Me.Debt.ToString)
        writer.WriteElementString("DebtHistory", ListToString(Me.DebtHistory))
        writer.WriteElementString("LoansOutTotal", Me.LoansOutTotal.ToString)

        writer.WriteStartElement("WarStatus")
        writer.WriteElementString("Strength", Me.WarStats.Strength.ToString)
        writer.WriteElementString("Experience", Me.WarStats.Experience.ToString)
        writer.WriteElementString("Agility", Me.WarStats.Agility.ToString)
        writer.WriteElementString("Defense", Me.WarStats.Defense.ToString)
        writer.WriteElementString("Nukes", Me.WarStats.Nukes.ToString)
        writer.WriteElementString("NukePlants", Me.WarStats.NukePlants.ToString)
        writer.WriteElementString("Stealth", Me.WarStats.Stealth.ToString)
        writer.WriteElementString("DoWar", Me.WarStats.DoWar.ToString)
        writer.WriteEndElement()

        writer.WriteEndElement()
        writer.WriteEndDocument()
        writer.Close()
        ' The written file replaces the contents of Doc, which is how the caller receives the
        ' result.
        Doc.Load(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "temp.xml")
        writer = Nothing


    End Sub

    ''' <summary>
    ''' Loc is ByRef, and Visual Basic does not allow a ByRef parameter inside a lambda, so it is
    ''' copied into LocCopy for the lambda to capture.
    ''' </summary>
    Sub LoadFromXML(ByRef Loc As String)
        Dim LocCopy As String = Loc
        Dim getvFromXML = Function(WhichProperty As String) NewNationWizard.GetValueFromXML(WhichProperty, LocCopy)

        Me.Name = getvFromXML("Name")
        Me.AnimalName = getvFromXML("Animal")
        Me.AnthemLoc = New Uri(getvFromXML("Anthem"))
        Me.CurrencyName = getvFromXML("CurrencyName")
        Me.FlagLoc = New Uri(getvFromXML("Flag"))

        Me.FoundedDate = Date.Parse(getvFromXML("FoundedDate"))
        Me.Founder = getvFromXML("Founder")
        Me.Funds = getvFromXML("Funds")
        Me.Motto = getvFromXML("Motto")
        Me.Password = getvFromXML("Password")
        Me.Population = getvFromXML("Population")
        Me.RewardForCitizens = getvFromXML("RewardForCitizens")

        'Lists
        Me.PopulationHistory = StringToList(getvFromXML("PopHistory"))
        Me.GDPHistory = StringToList(getvFromXML("GDPHistory"))
        Me.WarLevelHistory = StringToList(getvFromXML("WarLevelHistory"))
        Me.NukeHistory = StringToList(getvFromXML("NukeHistory"))

        ' Debt goes through its property, which zeroes LoansOutTotal when debt is 0 or less.
        ' LoansOutTotal is therefore read afterwards so that the loaded total is kept.
        Me.Debt = getvFromXML("Debt")
        Me.DebtHistory = StringToList(getvFromXML("DebtHistory"))
        Me.LoansOutTotal = getvFromXML("LoansOutTotal")

        With Me.WarStats
            .Agility = getvFromXML("Agility")
            .Defense = getvFromXML("Defense")
            .Experience = getvFromXML("Experience")
            .NukePlants = getvFromXML("NukePlants")
            .Nukes = getvFromXML("Nukes")
            .Stealth = getvFromXML("Stealth")
            .Strength = getvFromXML("Strength")
            .DoWar = getvFromXML("DoWar")
            .Update(1)
        End With
    End Sub

    ''' <summary>
    ''' Gift is a name and a whole number separated by a space, e.g. "Population 200" adds 200 to
    ''' Population. Unknown names are ignored, a missing number throws an index error, and a
    ''' non-integer throws a format error.
    ''' </summary>
    Public Sub Give(ByVal Gift As String)
        Dim sArr() As String = Gift.Split(" ")
        Dim what As String = sArr(0)
        Dim amount As Integer = Integer.Parse(sArr(1))

        Select Case what
            Case "Funds"
                Funds += amount
            Case "Population"
                Population += amount
        End Select

    End Sub

    Public Sub AddRewardCitizens()
        ' This takes a random share of the reward squared, rounded. For example, a reward of 10
        ' and a draw of 0.37 give 37. It is kept as a Double, which a large reward cannot overflow.
        Dim newCitizens As Double = System.Math.Round(r.NextDouble * System.Math.Pow(RewardForCitizens, 2))

        ' This caps new citizens at the whole number that Funds can pay. For example, funds of 35
        ' at a reward of 10 allow 3 citizens, costing 30. With a reward of 0 no citizen comes, and
        ' there is no share to take (0/0 would be NaN).
        If RewardForCitizens <> 0 Then newCitizens = System.Math.Min(System.Math.Truncate(Funds / RewardForCitizens), newCitizens)
        ' Population and Funds are rounded to whole numbers after each change.
        Population += newCitizens
        Population = System.Math.Round(Population, 0)
        ' Each new citizen costs one reward. Because of the cap, Funds cannot fall below zero here
        ' when it starts at zero or more and the reward is positive.
        Funds -= RewardForCitizens * newCitizens
        Funds = System.Math.Round(Funds, 0)
    End Sub

    ''' <summary>
    ''' Joins the values with commas, e.g. {1.5, 2, 3} gives "1.5,2,3". An empty list gives Nothing,
    ''' which StringToList reads back as an empty list because Visual Basic treats Nothing as equal
    ''' to "".
    ''' </summary>
    Function ListToString(ByVal List As List(Of Double)) As String
        If List.Count <= 0 Then Return Nothing
        Dim newStr As String = List(0)
        If List.Count = 1 Then Return newStr
        For i As Integer = 1 To List.Count - 1
            newStr &= "," & List(i).ToString
        Next
        Return newStr
    End Function

    ''' <summary>
    ''' Splits on commas and parses each piece, so an element written by ListToString rebuilds the
    ''' same list. A blank piece, such as from ",,", makes Double.Parse throw.
    ''' </summary>
    Function StringToList(ByVal Str As String) As List(Of Double)
        Dim newList As New List(Of Double)
        If Str = "" Then Return newList 'if empty, return empty list
        Dim sArr() As String = Str.Split(",")
        For Each s As String In sArr
            newList.Add(Double.Parse(s))
        Next
        Return newList
    End Function

#End Region

End Class

#End Region
