<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NationManager
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NationManager))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Tabs = New System.Windows.Forms.TabControl()
        Me.Dashboard = New System.Windows.Forms.TabPage()
        Me.Recent = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.WarStat = New System.Windows.Forms.Label()
        Me.PopStat = New System.Windows.Forms.Label()
        Me.FundsStat = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GiftAnnounce = New System.Windows.Forms.Label()
        Me.PeopleTab = New System.Windows.Forms.TabPage()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.OfferRewardDescriptor = New System.Windows.Forms.Label()
        Me.OfferRewardPopulation = New System.Windows.Forms.Button()
        Me.HirePeopleDescriptor = New System.Windows.Forms.Label()
        Me.HirePeople = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PopWarning = New System.Windows.Forms.Label()
        Me.PopulationAnnounce = New System.Windows.Forms.Label()
        Me.ChartTab = New System.Windows.Forms.TabPage()
        Me.Chart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.MoneyTab = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LoanButton = New System.Windows.Forms.Button()
        Me.FundAnnounce = New System.Windows.Forms.Label()
        Me.WarTab = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ChangeFlag = New System.Windows.Forms.Button()
        Me.ChangeAnthem = New System.Windows.Forms.Button()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.NationName = New System.Windows.Forms.Label()
        Me.NationMotto = New System.Windows.Forms.Label()
        Me.Anthem = New AxWMPLib.AxWindowsMediaPlayer()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Flag = New System.Windows.Forms.PictureBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Tabs.SuspendLayout()
        Me.Dashboard.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PeopleTab.SuspendLayout()
        Me.ChartTab.SuspendLayout()
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MoneyTab.SuspendLayout()
        Me.WarTab.SuspendLayout()
        CType(Me.Anthem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Flag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Tabs
        '
        Me.Tabs.Controls.Add(Me.Dashboard)
        Me.Tabs.Controls.Add(Me.PeopleTab)
        Me.Tabs.Controls.Add(Me.ChartTab)
        Me.Tabs.Controls.Add(Me.MoneyTab)
        Me.Tabs.Controls.Add(Me.WarTab)
        Me.Tabs.ImageList = Me.ImageList1
        Me.Tabs.Location = New System.Drawing.Point(0, 165)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedIndex = 0
        Me.Tabs.Size = New System.Drawing.Size(561, 427)
        Me.Tabs.TabIndex = 0
        '
        'Dashboard
        '
        Me.Dashboard.Controls.Add(Me.Recent)
        Me.Dashboard.Controls.Add(Me.Label2)
        Me.Dashboard.Controls.Add(Me.WarStat)
        Me.Dashboard.Controls.Add(Me.PopStat)
        Me.Dashboard.Controls.Add(Me.FundsStat)
        Me.Dashboard.Controls.Add(Me.Label1)
        Me.Dashboard.Controls.Add(Me.PictureBox1)
        Me.Dashboard.Controls.Add(Me.GiftAnnounce)
        Me.Dashboard.ImageIndex = 0
        Me.Dashboard.Location = New System.Drawing.Point(4, 39)
        Me.Dashboard.Name = "Dashboard"
        Me.Dashboard.Padding = New System.Windows.Forms.Padding(3)
        Me.Dashboard.Size = New System.Drawing.Size(553, 384)
        Me.Dashboard.TabIndex = 0
        Me.Dashboard.Text = "Dashboard"
        Me.Dashboard.UseVisualStyleBackColor = True
        '
        'Recent
        '
        Me.Recent.AutoSize = True
        Me.Recent.Location = New System.Drawing.Point(12, 182)
        Me.Recent.Name = "Recent"
        Me.Recent.Size = New System.Drawing.Size(21, 52)
        Me.Recent.TabIndex = 8
        Me.Recent.Text = "{0}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{1}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{2}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{3}"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 158)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(173, 20)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Recent Happenings:"
        '
        'WarStat
        '
        Me.WarStat.AutoSize = True
        Me.WarStat.Location = New System.Drawing.Point(9, 128)
        Me.WarStat.Name = "WarStat"
        Me.WarStat.Size = New System.Drawing.Size(95, 13)
        Me.WarStat.TabIndex = 6
        Me.WarStat.Text = "War level: {0} ({1})"
        '
        'PopStat
        '
        Me.PopStat.AutoSize = True
        Me.PopStat.Location = New System.Drawing.Point(9, 115)
        Me.PopStat.Name = "PopStat"
        Me.PopStat.Size = New System.Drawing.Size(80, 13)
        Me.PopStat.TabIndex = 5
        Me.PopStat.Text = "Population: {0}."
        '
        'FundsStat
        '
        Me.FundsStat.AutoSize = True
        Me.FundsStat.Location = New System.Drawing.Point(9, 102)
        Me.FundsStat.Name = "FundsStat"
        Me.FundsStat.Size = New System.Drawing.Size(84, 13)
        Me.FundsStat.TabIndex = 3
        Me.FundsStat.Text = "Funds:  {0} {1}s."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(174, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(205, 37)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Nation Stats"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Gift
        Me.PictureBox1.Location = New System.Drawing.Point(6, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'GiftAnnounce
        '
        Me.GiftAnnounce.AutoSize = True
        Me.GiftAnnounce.Location = New System.Drawing.Point(37, 12)
        Me.GiftAnnounce.Name = "GiftAnnounce"
        Me.GiftAnnounce.Size = New System.Drawing.Size(251, 13)
        Me.GiftAnnounce.TabIndex = 0
        Me.GiftAnnounce.Text = "As a gift for logging in today, you have received {0}."
        '
        'PeopleTab
        '
        Me.PeopleTab.Controls.Add(Me.Label7)
        Me.PeopleTab.Controls.Add(Me.OfferRewardDescriptor)
        Me.PeopleTab.Controls.Add(Me.OfferRewardPopulation)
        Me.PeopleTab.Controls.Add(Me.HirePeopleDescriptor)
        Me.PeopleTab.Controls.Add(Me.HirePeople)
        Me.PeopleTab.Controls.Add(Me.Label4)
        Me.PeopleTab.Controls.Add(Me.PopWarning)
        Me.PeopleTab.Controls.Add(Me.PopulationAnnounce)
        Me.PeopleTab.ImageIndex = 1
        Me.PeopleTab.Location = New System.Drawing.Point(4, 39)
        Me.PeopleTab.Name = "PeopleTab"
        Me.PeopleTab.Padding = New System.Windows.Forms.Padding(3)
        Me.PeopleTab.Size = New System.Drawing.Size(553, 384)
        Me.PeopleTab.TabIndex = 1
        Me.PeopleTab.Text = "People"
        Me.PeopleTab.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 180)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(529, 65)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'OfferRewardDescriptor
        '
        Me.OfferRewardDescriptor.AutoSize = True
        Me.OfferRewardDescriptor.Location = New System.Drawing.Point(262, 101)
        Me.OfferRewardDescriptor.Name = "OfferRewardDescriptor"
        Me.OfferRewardDescriptor.Size = New System.Drawing.Size(276, 78)
        Me.OfferRewardDescriptor.TabIndex = 6
        Me.OfferRewardDescriptor.Text = resources.GetString("OfferRewardDescriptor.Text")
        '
        'OfferRewardPopulation
        '
        Me.OfferRewardPopulation.Location = New System.Drawing.Point(265, 70)
        Me.OfferRewardPopulation.Name = "OfferRewardPopulation"
        Me.OfferRewardPopulation.Size = New System.Drawing.Size(242, 23)
        Me.OfferRewardPopulation.TabIndex = 5
        Me.OfferRewardPopulation.Text = "Offer a reward for moving to {0}."
        Me.OfferRewardPopulation.UseVisualStyleBackColor = True
        '
        'HirePeopleDescriptor
        '
        Me.HirePeopleDescriptor.AutoSize = True
        Me.HirePeopleDescriptor.Location = New System.Drawing.Point(10, 101)
        Me.HirePeopleDescriptor.Name = "HirePeopleDescriptor"
        Me.HirePeopleDescriptor.Size = New System.Drawing.Size(213, 52)
        Me.HirePeopleDescriptor.TabIndex = 4
        Me.HirePeopleDescriptor.Text = "If you hire people to come into your country," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "you will pay 5,000" & _
            " {0}s per citizen.  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This will cost" & _
            "a lot of money, but it is very " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "effective."
        '
        'HirePeople
        '
        Me.HirePeople.Location = New System.Drawing.Point(10, 71)
        Me.HirePeople.Name = "HirePeople"
        Me.HirePeople.Size = New System.Drawing.Size(233, 23)
        Me.HirePeople.TabIndex = 3
        Me.HirePeople.Text = "Hire people to move to {0}."
        Me.HirePeople.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(213, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Things you can do to raise your population: "
        '
        'PopWarning
        '
        Me.PopWarning.AutoSize = True
        Me.PopWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PopWarning.ForeColor = System.Drawing.Color.Red
        Me.PopWarning.Location = New System.Drawing.Point(7, 20)
        Me.PopWarning.Name = "PopWarning"
        Me.PopWarning.Size = New System.Drawing.Size(261, 13)
        Me.PopWarning.TabIndex = 1
        Me.PopWarning.Text = "Note: Your population is lower than average."
        Me.PopWarning.Visible = False
        '
        'PopulationAnnounce
        '
        Me.PopulationAnnounce.AutoSize = True
        Me.PopulationAnnounce.Location = New System.Drawing.Point(7, 7)
        Me.PopulationAnnounce.Name = "PopulationAnnounce"
        Me.PopulationAnnounce.Size = New System.Drawing.Size(166, 13)
        Me.PopulationAnnounce.TabIndex = 0
        Me.PopulationAnnounce.Text = "Your population is currently at {0}."
        '
        'ChartTab
        '
        Me.ChartTab.Controls.Add(Me.Chart)
        Me.ChartTab.ImageIndex = 2
        Me.ChartTab.Location = New System.Drawing.Point(4, 39)
        Me.ChartTab.Name = "ChartTab"
        Me.ChartTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ChartTab.Size = New System.Drawing.Size(553, 384)
        Me.ChartTab.TabIndex = 2
        Me.ChartTab.Text = "Chart"
        Me.ChartTab.UseVisualStyleBackColor = True
        '
        'Chart
        '
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 75.0!
        ChartArea1.Position.Width = 25.0!
        ChartArea1.Position.X = 3.0!
        ChartArea2.Name = "ChartArea2"
        ChartArea2.Position.Auto = False
        ChartArea2.Position.Height = 75.0!
        ChartArea2.Position.Width = 25.0!
        ChartArea2.Position.X = 25.0!
        ChartArea3.Name = "ChartArea3"
        ChartArea3.Position.Auto = False
        ChartArea3.Position.Height = 75.0!
        ChartArea3.Position.Width = 25.0!
        ChartArea3.Position.X = 50.0!
        ChartArea4.Name = "ChartArea4"
        ChartArea4.Position.Auto = False
        ChartArea4.Position.Height = 75.0!
        ChartArea4.Position.Width = 25.0!
        ChartArea4.Position.X = 75.0!
        ChartArea5.Name = "ChartArea5"
        ChartArea5.Position.Auto = False
        ChartArea5.Position.Height = 25.0!
        ChartArea5.Position.Width = 100.0!
        ChartArea5.Position.Y = 75.0!
        Me.Chart.ChartAreas.Add(ChartArea1)
        Me.Chart.ChartAreas.Add(ChartArea2)
        Me.Chart.ChartAreas.Add(ChartArea3)
        Me.Chart.ChartAreas.Add(ChartArea4)
        Me.Chart.ChartAreas.Add(ChartArea5)
        Me.Chart.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Name = "Legend"
        Me.Chart.Legends.Add(Legend1)
        Me.Chart.Location = New System.Drawing.Point(3, 3)
        Me.Chart.Name = "Chart"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Area
        Series1.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Series1.Legend = "Legend"
        Series1.Name = "Population"
        Series1.YValuesPerPoint = 4
        Series2.ChartArea = "ChartArea2"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Area
        Series2.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Series2.Legend = "Legend"
        Series2.Name = "GDP"
        Series3.ChartArea = "ChartArea5"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Area
        Series3.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Series3.Legend = "Legend"
        Series3.Name = "Debt"
        Series4.ChartArea = "ChartArea3"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Area
        Series4.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series4.Legend = "Legend"
        Series4.LegendText = "War Level"
        Series4.Name = "WarLevel"
        Series5.ChartArea = "ChartArea4"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Area
        Series5.Color = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Series5.Legend = "Legend"
        Series5.LegendText = "WMD's"
        Series5.Name = "Nukes"
        Me.Chart.Series.Add(Series1)
        Me.Chart.Series.Add(Series2)
        Me.Chart.Series.Add(Series3)
        Me.Chart.Series.Add(Series4)
        Me.Chart.Series.Add(Series5)
        Me.Chart.Size = Me.Size
        Me.Chart.TabIndex = 11
        '
        'MoneyTab
        '
        Me.MoneyTab.Controls.Add(Me.Label6)
        Me.MoneyTab.Controls.Add(Me.Label5)
        Me.MoneyTab.Controls.Add(Me.Button1)
        Me.MoneyTab.Controls.Add(Me.Label3)
        Me.MoneyTab.Controls.Add(Me.LoanButton)
        Me.MoneyTab.Controls.Add(Me.FundAnnounce)
        Me.MoneyTab.ImageIndex = 3
        Me.MoneyTab.Location = New System.Drawing.Point(4, 39)
        Me.MoneyTab.Name = "MoneyTab"
        Me.MoneyTab.Size = New System.Drawing.Size(553, 384)
        Me.MoneyTab.TabIndex = 3
        Me.MoneyTab.Text = "Money"
        Me.MoneyTab.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 164)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(429, 52)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(212, 77)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(129, 78)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Use this option to pay" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "back part of your loan." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1% o" & _
            "f the loan is payed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "automatically at startup." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The current amount owed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "is {0} {1}s"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(225, 47)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(93, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Pay back loan"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(158, 78)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "If you take a loan out from the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IUB (International United" & _
            " Bank)," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "you will receive a set amount of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "money for your nation" & _
            ".  You will" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "have to pay back at least 1% " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of the loan per " & _
            "login."
        '
        'LoanButton
        '
        Me.LoanButton.Location = New System.Drawing.Point(33, 47)
        Me.LoanButton.Name = "LoanButton"
        Me.LoanButton.Size = New System.Drawing.Size(114, 23)
        Me.LoanButton.TabIndex = 1
        Me.LoanButton.Text = "Take out a loan"
        Me.LoanButton.UseVisualStyleBackColor = True
        '
        'FundAnnounce
        '
        Me.FundAnnounce.AutoSize = True
        Me.FundAnnounce.Location = New System.Drawing.Point(8, 16)
        Me.FundAnnounce.Name = "FundAnnounce"
        Me.FundAnnounce.Size = New System.Drawing.Size(166, 13)
        Me.FundAnnounce.TabIndex = 0
        Me.FundAnnounce.Text = "Your nation currently has {0} {1}s."
        '
        'WarTab
        '
        Me.WarTab.Controls.Add(Me.Label10)
        Me.WarTab.Controls.Add(Me.Button2)
        Me.WarTab.Controls.Add(Me.Label9)
        Me.WarTab.Controls.Add(Me.Label8)
        Me.WarTab.ImageIndex = 4
        Me.WarTab.Location = New System.Drawing.Point(4, 39)
        Me.WarTab.Name = "WarTab"
        Me.WarTab.Padding = New System.Windows.Forms.Padding(3)
        Me.WarTab.Size = New System.Drawing.Size(553, 384)
        Me.WarTab.TabIndex = 4
        Me.WarTab.Text = "War"
        Me.WarTab.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 31)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 91)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "WarLevel: {0}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Experience: {1}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Stren" & _
            "gth: {2}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Agility: {3}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Stealth: {4}" & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nukes: {5}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Nuke Pl" & _
            "ants: {6}"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Current Stats:"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "dashicon.png")
        Me.ImageList1.Images.SetKeyName(1, "people.png")
        Me.ImageList1.Images.SetKeyName(2, "chart 01.png")
        Me.ImageList1.Images.SetKeyName(3, "Money.png")
        Me.ImageList1.Images.SetKeyName(4, "bombico.png")
        '
        'ChangeFlag
        '
        Me.ChangeFlag.Location = New System.Drawing.Point(444, 176)
        Me.ChangeFlag.Name = "ChangeFlag"
        Me.ChangeFlag.Size = New System.Drawing.Size(102, 23)
        Me.ChangeFlag.TabIndex = 10
        Me.ChangeFlag.Text = "Change Flag..."
        Me.ChangeFlag.UseVisualStyleBackColor = True
        '
        'ChangeAnthem
        '
        Me.ChangeAnthem.Location = New System.Drawing.Point(444, 147)
        Me.ChangeAnthem.Name = "ChangeAnthem"
        Me.ChangeAnthem.Size = New System.Drawing.Size(102, 23)
        Me.ChangeAnthem.TabIndex = 11
        Me.ChangeAnthem.Text = "Change Anthem..."
        Me.ChangeAnthem.UseVisualStyleBackColor = True
        '
        'Timer
        '
        Me.Timer.Enabled = True
        Me.Timer.Interval = 120000
        '
        'BackgroundWorker
        '
        '
        'NationName
        '
        Me.NationName.AutoSize = True
        Me.NationName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NationName.Location = New System.Drawing.Point(160, 2)
        Me.NationName.Name = "NationName"
        Me.NationName.Size = New System.Drawing.Size(31, 20)
        Me.NationName.TabIndex = 12
        Me.NationName.Text = "{0}"
        '
        'NationMotto
        '
        Me.NationMotto.AutoSize = True
        Me.NationMotto.Location = New System.Drawing.Point(160, 22)
        Me.NationMotto.Name = "NationMotto"
        Me.NationMotto.Size = New System.Drawing.Size(31, 13)
        Me.NationMotto.TabIndex = 13
        Me.NationMotto.Text = """{0}"""
        '
        'Anthem
        '
        Me.Anthem.Enabled = True
        Me.Anthem.Location = New System.Drawing.Point(4, 108)
        Me.Anthem.Name = "Anthem"
        Me.Anthem.OcxState = CType(resources.GetObject("Anthem.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Anthem.Size = New System.Drawing.Size(553, 33)
        Me.Anthem.TabIndex = 9
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\Documents and Settings\User\My Documents\Help projects\Nations\Nations.chm"
        '
        'Flag
        '
        Me.Flag.Location = New System.Drawing.Point(4, 2)
        Me.Flag.Name = "Flag"
        Me.Flag.Size = New System.Drawing.Size(150, 100)
        Me.Flag.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Flag.TabIndex = 8
        Me.Flag.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(24, 168)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(143, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Open the War Manager"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(24, 134)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(168, 20)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "You are at war with:"
        '
        'NationManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(558, 589)
        Me.Controls.Add(Me.NationMotto)
        Me.Controls.Add(Me.NationName)
        Me.Controls.Add(Me.ChangeAnthem)
        Me.Controls.Add(Me.ChangeFlag)
        Me.Controls.Add(Me.Anthem)
        Me.Controls.Add(Me.Flag)
        Me.Controls.Add(Me.Tabs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TableOfContents)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "NationManager"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.ShowInTaskbar = False
        Me.Text = "Nation Manager"
        Me.Tabs.ResumeLayout(False)
        Me.Dashboard.ResumeLayout(False)
        Me.Dashboard.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PeopleTab.ResumeLayout(False)
        Me.PeopleTab.PerformLayout()
        Me.ChartTab.ResumeLayout(False)
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MoneyTab.ResumeLayout(False)
        Me.MoneyTab.PerformLayout()
        Me.WarTab.ResumeLayout(False)
        Me.WarTab.PerformLayout()
        CType(Me.Anthem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Flag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents Dashboard As System.Windows.Forms.TabPage
    Friend WithEvents GiftAnnounce As System.Windows.Forms.Label
    Friend WithEvents PeopleTab As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents FundsStat As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WarStat As System.Windows.Forms.Label
    Friend WithEvents PopStat As System.Windows.Forms.Label
    Friend WithEvents Anthem As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents Flag As System.Windows.Forms.PictureBox
    Friend WithEvents ChangeFlag As System.Windows.Forms.Button
    Friend WithEvents ChangeAnthem As System.Windows.Forms.Button
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents OfferRewardDescriptor As System.Windows.Forms.Label
    Friend WithEvents OfferRewardPopulation As System.Windows.Forms.Button
    Friend WithEvents HirePeopleDescriptor As System.Windows.Forms.Label
    Friend WithEvents HirePeople As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PopWarning As System.Windows.Forms.Label
    Friend WithEvents PopulationAnnounce As System.Windows.Forms.Label
    Friend WithEvents NationName As System.Windows.Forms.Label
    Friend WithEvents NationMotto As System.Windows.Forms.Label
    Friend WithEvents Recent As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea
    Friend WithEvents ChartTab As System.Windows.Forms.TabPage
    Friend WithEvents Chart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents MoneyTab As System.Windows.Forms.TabPage
    Friend WithEvents FundAnnounce As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LoanButton As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents WarTab As System.Windows.Forms.TabPage
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button

End Class
