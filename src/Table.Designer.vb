Partial Class Table
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Table))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.GameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GameStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewGamesWonStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterYourNamePleaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterWestNamePleaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterNorthNamePleaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterEastNamePleaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SlowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MediumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FastToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnimationSoundOnOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnimationOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnimationOnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoundOnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoundOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TSRoundNo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSRndDetails = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSPointsHand = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSCardsHand = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSPlayingNow = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSDeSelectRaised = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FramScore = New System.Windows.Forms.GroupBox()
        Me.CmdSaveExit = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Button()
        Me.NextRound = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Button()
        Me.LblWhoWon = New System.Windows.Forms.Label()
        Me.LblEscoreTotal = New System.Windows.Forms.Label()
        Me.LblEscore7 = New System.Windows.Forms.Label()
        Me.LblEscore6 = New System.Windows.Forms.Label()
        Me.LblEscore5 = New System.Windows.Forms.Label()
        Me.LblEscore4 = New System.Windows.Forms.Label()
        Me.LblEscore3 = New System.Windows.Forms.Label()
        Me.LblEscore2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Button()
        Me.LblEscore1 = New System.Windows.Forms.Label()
        Me.LblEscoring = New System.Windows.Forms.Label()
        Me.LblNscoreTotal = New System.Windows.Forms.Label()
        Me.LblNscore7 = New System.Windows.Forms.Label()
        Me.LblNscore6 = New System.Windows.Forms.Label()
        Me.LblNscore5 = New System.Windows.Forms.Label()
        Me.LblNscore4 = New System.Windows.Forms.Label()
        Me.LblNscore3 = New System.Windows.Forms.Label()
        Me.LblNscore2 = New System.Windows.Forms.Label()
        Me.LblNscore1 = New System.Windows.Forms.Label()
        Me.LblNscoring = New System.Windows.Forms.Label()
        Me.LblWscoreTotal = New System.Windows.Forms.Label()
        Me.LblWscore7 = New System.Windows.Forms.Label()
        Me.LblWscore6 = New System.Windows.Forms.Label()
        Me.LblWscore5 = New System.Windows.Forms.Label()
        Me.LblWscore4 = New System.Windows.Forms.Label()
        Me.LblWscore3 = New System.Windows.Forms.Label()
        Me.LblWscore2 = New System.Windows.Forms.Label()
        Me.LblWscore1 = New System.Windows.Forms.Label()
        Me.LblWscoring = New System.Windows.Forms.Label()
        Me.LblPscoreTotal = New System.Windows.Forms.Label()
        Me.LblPscore7 = New System.Windows.Forms.Label()
        Me.LblPscore6 = New System.Windows.Forms.Label()
        Me.LblPscore5 = New System.Windows.Forms.Label()
        Me.LblPscore4 = New System.Windows.Forms.Label()
        Me.LblPscore3 = New System.Windows.Forms.Label()
        Me.LblPscore2 = New System.Windows.Forms.Label()
        Me.LblPscore1 = New System.Windows.Forms.Label()
        Me.LblPScoring = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LblRnd1 = New System.Windows.Forms.Label()
        Me.FramStats = New System.Windows.Forms.GroupBox()
        Me.CmdReset = New System.Windows.Forms.Button()
        Me.CmdSet = New System.Windows.Forms.Button()
        Me.LblPercentE = New System.Windows.Forms.Label()
        Me.LblGamesE = New System.Windows.Forms.Label()
        Me.LblNumWonE = New System.Windows.Forms.Label()
        Me.LblPercentN = New System.Windows.Forms.Label()
        Me.LblGamesN = New System.Windows.Forms.Label()
        Me.LblNumWonN = New System.Windows.Forms.Label()
        Me.LblPercentW = New System.Windows.Forms.Label()
        Me.LblGamesW = New System.Windows.Forms.Label()
        Me.LblNumWonW = New System.Windows.Forms.Label()
        Me.LblPercentP = New System.Windows.Forms.Label()
        Me.LblGamesP = New System.Windows.Forms.Label()
        Me.LblNumWonP = New System.Windows.Forms.Label()
        Me.LblWonP = New System.Windows.Forms.Label()
        Me.LblNumPlayed = New System.Windows.Forms.Label()
        Me.LblTotalPlayed = New System.Windows.Forms.Label()
        Me.FramJoker = New System.Windows.Forms.GroupBox()
        Me.GBoxTricks = New System.Windows.Forms.GroupBox()
        Me.RBVKing = New System.Windows.Forms.RadioButton()
        Me.RBV7 = New System.Windows.Forms.RadioButton()
        Me.RBV8 = New System.Windows.Forms.RadioButton()
        Me.RBV9 = New System.Windows.Forms.RadioButton()
        Me.RBV10 = New System.Windows.Forms.RadioButton()
        Me.RBVJack = New System.Windows.Forms.RadioButton()
        Me.RBVQueen = New System.Windows.Forms.RadioButton()
        Me.RBV6 = New System.Windows.Forms.RadioButton()
        Me.RBV5 = New System.Windows.Forms.RadioButton()
        Me.RBV4 = New System.Windows.Forms.RadioButton()
        Me.RBV3 = New System.Windows.Forms.RadioButton()
        Me.RBV2 = New System.Windows.Forms.RadioButton()
        Me.RBVAce = New System.Windows.Forms.RadioButton()
        Me.CmdCancel = New System.Windows.Forms.Button()
        Me.CmdJoker = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RBNoSuit = New System.Windows.Forms.RadioButton()
        Me.RBHearts = New System.Windows.Forms.RadioButton()
        Me.RBSpades = New System.Windows.Forms.RadioButton()
        Me.RBClubs = New System.Windows.Forms.RadioButton()
        Me.RBDiamonds = New System.Windows.Forms.RadioButton()
        Me.CmdTakeBack = New System.Windows.Forms.Button()
        Me.CmdStock = New System.Windows.Forms.Button()
        Me.CmdDiscard = New System.Windows.Forms.Button()
        Me.CmdMayI = New System.Windows.Forms.Button()
        Me.CmdPass = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LblStock = New System.Windows.Forms.Label()
        Me.BtnSortSuits = New System.Windows.Forms.Button()
        Me.BtnSortSets = New System.Windows.Forms.Button()
        Me.LblPname = New System.Windows.Forms.Label()
        Me.LblBots = New System.Windows.Forms.Label()
        Me.LblDiscard = New System.Windows.Forms.Label()
        Me.FramLatestPoints = New System.Windows.Forms.GroupBox()
        Me.LblToRnd = New System.Windows.Forms.Label()
        Me.LblEpoints = New System.Windows.Forms.Label()
        Me.LblNpoints = New System.Windows.Forms.Label()
        Me.LblWpoints = New System.Windows.Forms.Label()
        Me.LblPpoints = New System.Windows.Forms.Label()
        Me.LblWname = New System.Windows.Forms.Label()
        Me.LblNname = New System.Windows.Forms.Label()
        Me.LblEname = New System.Windows.Forms.Label()
        Me.LblHandE = New System.Windows.Forms.Label()
        Me.LblHandN = New System.Windows.Forms.Label()
        Me.LblCardsW = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.FramScore.SuspendLayout()
        Me.FramStats.SuspendLayout()
        Me.FramJoker.SuspendLayout()
        Me.GBoxTricks.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.FramLatestPoints.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Cyan
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GameToolStripMenuItem, Me.HelpToolStripMenuItem, Me.GameStatisticsToolStripMenuItem, Me.AboutToolStripMenuItem, Me.OptionsToolStripMenuItem1, Me.ToolStripMenuItem1, Me.SpeedToolStripMenuItem, Me.AnimationSoundOnOffToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(674, 24)
        Me.MenuStrip1.TabIndex = 452
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'GameToolStripMenuItem
        '
        Me.GameToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.LoadToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.GameToolStripMenuItem.Name = "GameToolStripMenuItem"
        Me.GameToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.GameToolStripMenuItem.Text = "Game"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'LoadToolStripMenuItem
        '
        Me.LoadToolStripMenuItem.Name = "LoadToolStripMenuItem"
        Me.LoadToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.LoadToolStripMenuItem.Text = "Load"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.HelpToolStripMenuItem.Text = "Help - F1"
        '
        'GameStatisticsToolStripMenuItem
        '
        Me.GameStatisticsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewGamesWonStatisticsToolStripMenuItem})
        Me.GameStatisticsToolStripMenuItem.Name = "GameStatisticsToolStripMenuItem"
        Me.GameStatisticsToolStripMenuItem.Size = New System.Drawing.Size(99, 20)
        Me.GameStatisticsToolStripMenuItem.Text = "Game Statistics"
        '
        'ViewGamesWonStatisticsToolStripMenuItem
        '
        Me.ViewGamesWonStatisticsToolStripMenuItem.Name = "ViewGamesWonStatisticsToolStripMenuItem"
        Me.ViewGamesWonStatisticsToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ViewGamesWonStatisticsToolStripMenuItem.Text = "View Games Won Statistics"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'OptionsToolStripMenuItem1
        '
        Me.OptionsToolStripMenuItem1.AutoToolTip = True
        Me.OptionsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnterYourNamePleaseToolStripMenuItem, Me.EnterWestNamePleaseToolStripMenuItem, Me.EnterNorthNamePleaseToolStripMenuItem, Me.EnterEastNamePleaseToolStripMenuItem})
        Me.OptionsToolStripMenuItem1.Name = "OptionsToolStripMenuItem1"
        Me.OptionsToolStripMenuItem1.Size = New System.Drawing.Size(100, 20)
        Me.OptionsToolStripMenuItem1.Text = "Change Names"
        Me.OptionsToolStripMenuItem1.ToolTipText = "Change Names"
        '
        'EnterYourNamePleaseToolStripMenuItem
        '
        Me.EnterYourNamePleaseToolStripMenuItem.Name = "EnterYourNamePleaseToolStripMenuItem"
        Me.EnterYourNamePleaseToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.EnterYourNamePleaseToolStripMenuItem.Text = "Enter your name please"
        '
        'EnterWestNamePleaseToolStripMenuItem
        '
        Me.EnterWestNamePleaseToolStripMenuItem.Name = "EnterWestNamePleaseToolStripMenuItem"
        Me.EnterWestNamePleaseToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.EnterWestNamePleaseToolStripMenuItem.Text = "Enter West name -Male voice"
        '
        'EnterNorthNamePleaseToolStripMenuItem
        '
        Me.EnterNorthNamePleaseToolStripMenuItem.Name = "EnterNorthNamePleaseToolStripMenuItem"
        Me.EnterNorthNamePleaseToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.EnterNorthNamePleaseToolStripMenuItem.Text = "Enter North name - Female voice"
        '
        'EnterEastNamePleaseToolStripMenuItem
        '
        Me.EnterEastNamePleaseToolStripMenuItem.Name = "EnterEastNamePleaseToolStripMenuItem"
        Me.EnterEastNamePleaseToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.EnterEastNamePleaseToolStripMenuItem.Text = "Enter East name -Female voice"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(12, 20)
        '
        'SpeedToolStripMenuItem
        '
        Me.SpeedToolStripMenuItem.AutoToolTip = True
        Me.SpeedToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SpeedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SlowToolStripMenuItem, Me.MediumToolStripMenuItem, Me.FastToolStripMenuItem})
        Me.SpeedToolStripMenuItem.Name = "SpeedToolStripMenuItem"
        Me.SpeedToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.SpeedToolStripMenuItem.Text = "Speed"
        Me.SpeedToolStripMenuItem.ToolTipText = "Click to change speed of game"
        '
        'SlowToolStripMenuItem
        '
        Me.SlowToolStripMenuItem.Name = "SlowToolStripMenuItem"
        Me.SlowToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.SlowToolStripMenuItem.Text = "Slow"
        '
        'MediumToolStripMenuItem
        '
        Me.MediumToolStripMenuItem.Name = "MediumToolStripMenuItem"
        Me.MediumToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.MediumToolStripMenuItem.Text = "Medium"
        '
        'FastToolStripMenuItem
        '
        Me.FastToolStripMenuItem.Name = "FastToolStripMenuItem"
        Me.FastToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.FastToolStripMenuItem.Text = "Fast"
        '
        'AnimationSoundOnOffToolStripMenuItem
        '
        Me.AnimationSoundOnOffToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnimationOffToolStripMenuItem, Me.AnimationOnToolStripMenuItem, Me.SoundOnToolStripMenuItem, Me.SoundOffToolStripMenuItem})
        Me.AnimationSoundOnOffToolStripMenuItem.Name = "AnimationSoundOnOffToolStripMenuItem"
        Me.AnimationSoundOnOffToolStripMenuItem.Size = New System.Drawing.Size(155, 20)
        Me.AnimationSoundOnOffToolStripMenuItem.Text = "Animation/Sound-On Off"
        '
        'AnimationOffToolStripMenuItem
        '
        Me.AnimationOffToolStripMenuItem.Name = "AnimationOffToolStripMenuItem"
        Me.AnimationOffToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.AnimationOffToolStripMenuItem.Text = "Animation Off"
        '
        'AnimationOnToolStripMenuItem
        '
        Me.AnimationOnToolStripMenuItem.Name = "AnimationOnToolStripMenuItem"
        Me.AnimationOnToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.AnimationOnToolStripMenuItem.Text = "Animation On"
        '
        'SoundOnToolStripMenuItem
        '
        Me.SoundOnToolStripMenuItem.Name = "SoundOnToolStripMenuItem"
        Me.SoundOnToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.SoundOnToolStripMenuItem.Text = "Sound On"
        '
        'SoundOffToolStripMenuItem
        '
        Me.SoundOffToolStripMenuItem.Name = "SoundOffToolStripMenuItem"
        Me.SoundOffToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.SoundOffToolStripMenuItem.Text = "Sound Off"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.SteelBlue
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSRoundNo, Me.TSRndDetails, Me.TSPointsHand, Me.TSCardsHand, Me.TSPlayingNow, Me.TSDeSelectRaised})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 588)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(674, 24)
        Me.StatusStrip1.TabIndex = 453
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TSRoundNo
        '
        Me.TSRoundNo.AutoToolTip = True
        Me.TSRoundNo.BackColor = System.Drawing.Color.Cyan
        Me.TSRoundNo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.TSRoundNo.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.TSRoundNo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSRoundNo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TSRoundNo.ForeColor = System.Drawing.Color.Black
        Me.TSRoundNo.Name = "TSRoundNo"
        Me.TSRoundNo.Size = New System.Drawing.Size(72, 19)
        Me.TSRoundNo.Text = "Round No. "
        Me.TSRoundNo.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.TSRoundNo.ToolTipText = "Show the current round of 7 being played"
        '
        'TSRndDetails
        '
        Me.TSRndDetails.AutoToolTip = True
        Me.TSRndDetails.BackColor = System.Drawing.Color.Cyan
        Me.TSRndDetails.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.TSRndDetails.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.TSRndDetails.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSRndDetails.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TSRndDetails.ForeColor = System.Drawing.Color.Black
        Me.TSRndDetails.Name = "TSRndDetails"
        Me.TSRndDetails.Size = New System.Drawing.Size(168, 19)
        Me.TSRndDetails.Text = "The Current Round Contract"
        Me.TSRndDetails.ToolTipText = "Gives details of current conract being played"
        '
        'TSPointsHand
        '
        Me.TSPointsHand.AutoToolTip = True
        Me.TSPointsHand.BackColor = System.Drawing.Color.Cyan
        Me.TSPointsHand.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.TSPointsHand.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.TSPointsHand.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TSPointsHand.ForeColor = System.Drawing.Color.Black
        Me.TSPointsHand.Name = "TSPointsHand"
        Me.TSPointsHand.Size = New System.Drawing.Size(103, 19)
        Me.TSPointsHand.Text = "Points your hand"
        '
        'TSCardsHand
        '
        Me.TSCardsHand.AutoToolTip = True
        Me.TSCardsHand.BackColor = System.Drawing.Color.Cyan
        Me.TSCardsHand.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.TSCardsHand.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.TSCardsHand.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSCardsHand.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TSCardsHand.ForeColor = System.Drawing.Color.Black
        Me.TSCardsHand.Name = "TSCardsHand"
        Me.TSCardsHand.Size = New System.Drawing.Size(122, 19)
        Me.TSCardsHand.Text = "Number Cards Hand"
        '
        'TSPlayingNow
        '
        Me.TSPlayingNow.AutoToolTip = True
        Me.TSPlayingNow.BackColor = System.Drawing.Color.Cyan
        Me.TSPlayingNow.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.TSPlayingNow.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.TSPlayingNow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSPlayingNow.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TSPlayingNow.ForeColor = System.Drawing.Color.Black
        Me.TSPlayingNow.Name = "TSPlayingNow"
        Me.TSPlayingNow.Size = New System.Drawing.Size(79, 19)
        Me.TSPlayingNow.Text = "Playing Now"
        '
        'TSDeSelectRaised
        '
        Me.TSDeSelectRaised.BackColor = System.Drawing.Color.DarkOrange
        Me.TSDeSelectRaised.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.TSDeSelectRaised.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSDeSelectRaised.Name = "TSDeSelectRaised"
        Me.TSDeSelectRaised.Size = New System.Drawing.Size(92, 19)
        Me.TSDeSelectRaised.Text = "De-Select cards"
        Me.TSDeSelectRaised.ToolTipText = "Click to click cards raised or use the sort buttons"
        '
        'FramScore
        '
        Me.FramScore.BackColor = System.Drawing.Color.Black
        Me.FramScore.Controls.Add(Me.CmdSaveExit)
        Me.FramScore.Controls.Add(Me.Label11)
        Me.FramScore.Controls.Add(Me.NextRound)
        Me.FramScore.Controls.Add(Me.Label10)
        Me.FramScore.Controls.Add(Me.LblWhoWon)
        Me.FramScore.Controls.Add(Me.LblEscoreTotal)
        Me.FramScore.Controls.Add(Me.LblEscore7)
        Me.FramScore.Controls.Add(Me.LblEscore6)
        Me.FramScore.Controls.Add(Me.LblEscore5)
        Me.FramScore.Controls.Add(Me.LblEscore4)
        Me.FramScore.Controls.Add(Me.LblEscore3)
        Me.FramScore.Controls.Add(Me.LblEscore2)
        Me.FramScore.Controls.Add(Me.Label1)
        Me.FramScore.Controls.Add(Me.LblEscore1)
        Me.FramScore.Controls.Add(Me.LblEscoring)
        Me.FramScore.Controls.Add(Me.LblNscoreTotal)
        Me.FramScore.Controls.Add(Me.LblNscore7)
        Me.FramScore.Controls.Add(Me.LblNscore6)
        Me.FramScore.Controls.Add(Me.LblNscore5)
        Me.FramScore.Controls.Add(Me.LblNscore4)
        Me.FramScore.Controls.Add(Me.LblNscore3)
        Me.FramScore.Controls.Add(Me.LblNscore2)
        Me.FramScore.Controls.Add(Me.LblNscore1)
        Me.FramScore.Controls.Add(Me.LblNscoring)
        Me.FramScore.Controls.Add(Me.LblWscoreTotal)
        Me.FramScore.Controls.Add(Me.LblWscore7)
        Me.FramScore.Controls.Add(Me.LblWscore6)
        Me.FramScore.Controls.Add(Me.LblWscore5)
        Me.FramScore.Controls.Add(Me.LblWscore4)
        Me.FramScore.Controls.Add(Me.LblWscore3)
        Me.FramScore.Controls.Add(Me.LblWscore2)
        Me.FramScore.Controls.Add(Me.LblWscore1)
        Me.FramScore.Controls.Add(Me.LblWscoring)
        Me.FramScore.Controls.Add(Me.LblPscoreTotal)
        Me.FramScore.Controls.Add(Me.LblPscore7)
        Me.FramScore.Controls.Add(Me.LblPscore6)
        Me.FramScore.Controls.Add(Me.LblPscore5)
        Me.FramScore.Controls.Add(Me.LblPscore4)
        Me.FramScore.Controls.Add(Me.LblPscore3)
        Me.FramScore.Controls.Add(Me.LblPscore2)
        Me.FramScore.Controls.Add(Me.LblPscore1)
        Me.FramScore.Controls.Add(Me.LblPScoring)
        Me.FramScore.Controls.Add(Me.Label48)
        Me.FramScore.Controls.Add(Me.Label19)
        Me.FramScore.Controls.Add(Me.Label18)
        Me.FramScore.Controls.Add(Me.Label17)
        Me.FramScore.Controls.Add(Me.Label16)
        Me.FramScore.Controls.Add(Me.Label15)
        Me.FramScore.Controls.Add(Me.Label14)
        Me.FramScore.Controls.Add(Me.LblRnd1)
        Me.FramScore.Font = New System.Drawing.Font("Verdana", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.FramScore.ForeColor = System.Drawing.Color.White
        Me.FramScore.Location = New System.Drawing.Point(161, 148)
        Me.FramScore.Name = "FramScore"
        Me.FramScore.Size = New System.Drawing.Size(452, 321)
        Me.FramScore.TabIndex = 454
        Me.FramScore.TabStop = False
        Me.FramScore.Text = "Current Game Scores- push with mouse to move around"
        Me.FramScore.Visible = False
        '
        'CmdSaveExit
        '
        Me.CmdSaveExit.AutoSize = True
        Me.CmdSaveExit.BackColor = System.Drawing.Color.MediumBlue
        Me.CmdSaveExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdSaveExit.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSaveExit.ForeColor = System.Drawing.Color.Aqua
        Me.CmdSaveExit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdSaveExit.Location = New System.Drawing.Point(200, 288)
        Me.CmdSaveExit.Name = "CmdSaveExit"
        Me.CmdSaveExit.Size = New System.Drawing.Size(109, 27)
        Me.CmdSaveExit.TabIndex = 118
        Me.CmdSaveExit.Text = "Save and Exit"
        Me.CmdSaveExit.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.LightCoral
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(614, -1)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 25)
        Me.Label11.TabIndex = 388
        Me.Label11.Text = "Meld11"
        Me.Label11.UseVisualStyleBackColor = False
        '
        'NextRound
        '
        Me.NextRound.BackColor = System.Drawing.Color.MediumBlue
        Me.NextRound.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NextRound.Font = New System.Drawing.Font("Verdana", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NextRound.ForeColor = System.Drawing.Color.Aqua
        Me.NextRound.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NextRound.Location = New System.Drawing.Point(88, 288)
        Me.NextRound.Name = "NextRound"
        Me.NextRound.Size = New System.Drawing.Size(108, 27)
        Me.NextRound.TabIndex = 117
        Me.NextRound.Text = "Next Round"
        Me.NextRound.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.LightCoral
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(541, -1)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 25)
        Me.Label10.TabIndex = 387
        Me.Label10.Text = "Meld10"
        Me.Label10.UseVisualStyleBackColor = False
        '
        'LblWhoWon
        '
        Me.LblWhoWon.AutoSize = True
        Me.LblWhoWon.BackColor = System.Drawing.Color.Black
        Me.LblWhoWon.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblWhoWon.ForeColor = System.Drawing.Color.White
        Me.LblWhoWon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWhoWon.Location = New System.Drawing.Point(11, 261)
        Me.LblWhoWon.Name = "LblWhoWon"
        Me.LblWhoWon.Size = New System.Drawing.Size(76, 18)
        Me.LblWhoWon.TabIndex = 116
        Me.LblWhoWon.Text = "Who won"
        '
        'LblEscoreTotal
        '
        Me.LblEscoreTotal.AutoSize = True
        Me.LblEscoreTotal.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscoreTotal.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblEscoreTotal.ForeColor = System.Drawing.Color.Black
        Me.LblEscoreTotal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscoreTotal.Location = New System.Drawing.Point(368, 230)
        Me.LblEscoreTotal.Name = "LblEscoreTotal"
        Me.LblEscoreTotal.Size = New System.Drawing.Size(17, 16)
        Me.LblEscoreTotal.TabIndex = 115
        Me.LblEscoreTotal.Text = "0"
        '
        'LblEscore7
        '
        Me.LblEscore7.AutoSize = True
        Me.LblEscore7.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscore7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblEscore7.ForeColor = System.Drawing.Color.Black
        Me.LblEscore7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscore7.Location = New System.Drawing.Point(368, 195)
        Me.LblEscore7.Name = "LblEscore7"
        Me.LblEscore7.Size = New System.Drawing.Size(17, 16)
        Me.LblEscore7.TabIndex = 115
        Me.LblEscore7.Text = "0"
        '
        'LblEscore6
        '
        Me.LblEscore6.AutoSize = True
        Me.LblEscore6.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscore6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblEscore6.ForeColor = System.Drawing.Color.Black
        Me.LblEscore6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscore6.Location = New System.Drawing.Point(369, 172)
        Me.LblEscore6.Name = "LblEscore6"
        Me.LblEscore6.Size = New System.Drawing.Size(17, 16)
        Me.LblEscore6.TabIndex = 115
        Me.LblEscore6.Text = "0"
        '
        'LblEscore5
        '
        Me.LblEscore5.AutoSize = True
        Me.LblEscore5.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscore5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblEscore5.ForeColor = System.Drawing.Color.Black
        Me.LblEscore5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscore5.Location = New System.Drawing.Point(369, 148)
        Me.LblEscore5.Name = "LblEscore5"
        Me.LblEscore5.Size = New System.Drawing.Size(17, 16)
        Me.LblEscore5.TabIndex = 115
        Me.LblEscore5.Text = "0"
        '
        'LblEscore4
        '
        Me.LblEscore4.AutoSize = True
        Me.LblEscore4.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscore4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblEscore4.ForeColor = System.Drawing.Color.Black
        Me.LblEscore4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscore4.Location = New System.Drawing.Point(368, 123)
        Me.LblEscore4.Name = "LblEscore4"
        Me.LblEscore4.Size = New System.Drawing.Size(17, 16)
        Me.LblEscore4.TabIndex = 115
        Me.LblEscore4.Text = "0"
        '
        'LblEscore3
        '
        Me.LblEscore3.AutoSize = True
        Me.LblEscore3.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscore3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblEscore3.ForeColor = System.Drawing.Color.Black
        Me.LblEscore3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscore3.Location = New System.Drawing.Point(369, 97)
        Me.LblEscore3.Name = "LblEscore3"
        Me.LblEscore3.Size = New System.Drawing.Size(17, 16)
        Me.LblEscore3.TabIndex = 115
        Me.LblEscore3.Text = "0"
        '
        'LblEscore2
        '
        Me.LblEscore2.AutoSize = True
        Me.LblEscore2.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscore2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblEscore2.ForeColor = System.Drawing.Color.Black
        Me.LblEscore2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscore2.Location = New System.Drawing.Point(369, 72)
        Me.LblEscore2.Name = "LblEscore2"
        Me.LblEscore2.Size = New System.Drawing.Size(17, 16)
        Me.LblEscore2.TabIndex = 115
        Me.LblEscore2.Text = "0"
        '
        'Label1
        '
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(-116, -1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 25)
        Me.Label1.TabIndex = 378
        Me.Label1.Text = "Meld1"
        Me.Label1.UseVisualStyleBackColor = False
        '
        'LblEscore1
        '
        Me.LblEscore1.AutoSize = True
        Me.LblEscore1.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscore1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblEscore1.ForeColor = System.Drawing.Color.Black
        Me.LblEscore1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscore1.Location = New System.Drawing.Point(369, 47)
        Me.LblEscore1.Name = "LblEscore1"
        Me.LblEscore1.Size = New System.Drawing.Size(17, 16)
        Me.LblEscore1.TabIndex = 115
        Me.LblEscore1.Text = "0"
        '
        'LblEscoring
        '
        Me.LblEscoring.AutoSize = True
        Me.LblEscoring.BackColor = System.Drawing.Color.LightCoral
        Me.LblEscoring.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEscoring.ForeColor = System.Drawing.Color.Black
        Me.LblEscoring.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEscoring.Location = New System.Drawing.Point(371, 19)
        Me.LblEscoring.Name = "LblEscoring"
        Me.LblEscoring.Size = New System.Drawing.Size(42, 18)
        Me.LblEscoring.TabIndex = 115
        Me.LblEscoring.Text = "East"
        '
        'LblNscoreTotal
        '
        Me.LblNscoreTotal.AutoSize = True
        Me.LblNscoreTotal.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscoreTotal.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblNscoreTotal.ForeColor = System.Drawing.Color.Black
        Me.LblNscoreTotal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscoreTotal.Location = New System.Drawing.Point(277, 231)
        Me.LblNscoreTotal.Name = "LblNscoreTotal"
        Me.LblNscoreTotal.Size = New System.Drawing.Size(17, 16)
        Me.LblNscoreTotal.TabIndex = 115
        Me.LblNscoreTotal.Text = "0"
        '
        'LblNscore7
        '
        Me.LblNscore7.AutoSize = True
        Me.LblNscore7.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscore7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblNscore7.ForeColor = System.Drawing.Color.Black
        Me.LblNscore7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscore7.Location = New System.Drawing.Point(279, 195)
        Me.LblNscore7.Name = "LblNscore7"
        Me.LblNscore7.Size = New System.Drawing.Size(17, 16)
        Me.LblNscore7.TabIndex = 115
        Me.LblNscore7.Text = "0"
        '
        'LblNscore6
        '
        Me.LblNscore6.AutoSize = True
        Me.LblNscore6.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscore6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblNscore6.ForeColor = System.Drawing.Color.Black
        Me.LblNscore6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscore6.Location = New System.Drawing.Point(279, 172)
        Me.LblNscore6.Name = "LblNscore6"
        Me.LblNscore6.Size = New System.Drawing.Size(17, 16)
        Me.LblNscore6.TabIndex = 115
        Me.LblNscore6.Text = "0"
        '
        'LblNscore5
        '
        Me.LblNscore5.AutoSize = True
        Me.LblNscore5.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscore5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblNscore5.ForeColor = System.Drawing.Color.Black
        Me.LblNscore5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscore5.Location = New System.Drawing.Point(279, 148)
        Me.LblNscore5.Name = "LblNscore5"
        Me.LblNscore5.Size = New System.Drawing.Size(17, 16)
        Me.LblNscore5.TabIndex = 115
        Me.LblNscore5.Text = "0"
        '
        'LblNscore4
        '
        Me.LblNscore4.AutoSize = True
        Me.LblNscore4.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscore4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblNscore4.ForeColor = System.Drawing.Color.Black
        Me.LblNscore4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscore4.Location = New System.Drawing.Point(279, 123)
        Me.LblNscore4.Name = "LblNscore4"
        Me.LblNscore4.Size = New System.Drawing.Size(17, 16)
        Me.LblNscore4.TabIndex = 115
        Me.LblNscore4.Text = "0"
        '
        'LblNscore3
        '
        Me.LblNscore3.AutoSize = True
        Me.LblNscore3.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscore3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblNscore3.ForeColor = System.Drawing.Color.Black
        Me.LblNscore3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscore3.Location = New System.Drawing.Point(279, 97)
        Me.LblNscore3.Name = "LblNscore3"
        Me.LblNscore3.Size = New System.Drawing.Size(17, 16)
        Me.LblNscore3.TabIndex = 115
        Me.LblNscore3.Text = "0"
        '
        'LblNscore2
        '
        Me.LblNscore2.AutoSize = True
        Me.LblNscore2.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscore2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblNscore2.ForeColor = System.Drawing.Color.Black
        Me.LblNscore2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscore2.Location = New System.Drawing.Point(279, 72)
        Me.LblNscore2.Name = "LblNscore2"
        Me.LblNscore2.Size = New System.Drawing.Size(17, 16)
        Me.LblNscore2.TabIndex = 115
        Me.LblNscore2.Text = "0"
        '
        'LblNscore1
        '
        Me.LblNscore1.AutoSize = True
        Me.LblNscore1.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscore1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblNscore1.ForeColor = System.Drawing.Color.Black
        Me.LblNscore1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscore1.Location = New System.Drawing.Point(279, 47)
        Me.LblNscore1.Name = "LblNscore1"
        Me.LblNscore1.Size = New System.Drawing.Size(17, 16)
        Me.LblNscore1.TabIndex = 115
        Me.LblNscore1.Text = "0"
        '
        'LblNscoring
        '
        Me.LblNscoring.AutoSize = True
        Me.LblNscoring.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNscoring.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblNscoring.ForeColor = System.Drawing.Color.Black
        Me.LblNscoring.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNscoring.Location = New System.Drawing.Point(280, 19)
        Me.LblNscoring.Name = "LblNscoring"
        Me.LblNscoring.Size = New System.Drawing.Size(50, 18)
        Me.LblNscoring.TabIndex = 115
        Me.LblNscoring.Text = "North"
        '
        'LblWscoreTotal
        '
        Me.LblWscoreTotal.AutoSize = True
        Me.LblWscoreTotal.BackColor = System.Drawing.Color.Cyan
        Me.LblWscoreTotal.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblWscoreTotal.ForeColor = System.Drawing.Color.Black
        Me.LblWscoreTotal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscoreTotal.Location = New System.Drawing.Point(187, 231)
        Me.LblWscoreTotal.Name = "LblWscoreTotal"
        Me.LblWscoreTotal.Size = New System.Drawing.Size(17, 16)
        Me.LblWscoreTotal.TabIndex = 115
        Me.LblWscoreTotal.Text = "0"
        '
        'LblWscore7
        '
        Me.LblWscore7.AutoSize = True
        Me.LblWscore7.BackColor = System.Drawing.Color.Cyan
        Me.LblWscore7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblWscore7.ForeColor = System.Drawing.Color.Black
        Me.LblWscore7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscore7.Location = New System.Drawing.Point(186, 195)
        Me.LblWscore7.Name = "LblWscore7"
        Me.LblWscore7.Size = New System.Drawing.Size(17, 16)
        Me.LblWscore7.TabIndex = 115
        Me.LblWscore7.Text = "0"
        '
        'LblWscore6
        '
        Me.LblWscore6.AutoSize = True
        Me.LblWscore6.BackColor = System.Drawing.Color.Cyan
        Me.LblWscore6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblWscore6.ForeColor = System.Drawing.Color.Black
        Me.LblWscore6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscore6.Location = New System.Drawing.Point(186, 172)
        Me.LblWscore6.Name = "LblWscore6"
        Me.LblWscore6.Size = New System.Drawing.Size(17, 16)
        Me.LblWscore6.TabIndex = 115
        Me.LblWscore6.Text = "0"
        '
        'LblWscore5
        '
        Me.LblWscore5.AutoSize = True
        Me.LblWscore5.BackColor = System.Drawing.Color.Cyan
        Me.LblWscore5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblWscore5.ForeColor = System.Drawing.Color.Black
        Me.LblWscore5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscore5.Location = New System.Drawing.Point(186, 148)
        Me.LblWscore5.Name = "LblWscore5"
        Me.LblWscore5.Size = New System.Drawing.Size(17, 16)
        Me.LblWscore5.TabIndex = 115
        Me.LblWscore5.Text = "0"
        '
        'LblWscore4
        '
        Me.LblWscore4.AutoSize = True
        Me.LblWscore4.BackColor = System.Drawing.Color.Cyan
        Me.LblWscore4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblWscore4.ForeColor = System.Drawing.Color.Black
        Me.LblWscore4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscore4.Location = New System.Drawing.Point(186, 123)
        Me.LblWscore4.Name = "LblWscore4"
        Me.LblWscore4.Size = New System.Drawing.Size(17, 16)
        Me.LblWscore4.TabIndex = 115
        Me.LblWscore4.Text = "0"
        '
        'LblWscore3
        '
        Me.LblWscore3.AutoSize = True
        Me.LblWscore3.BackColor = System.Drawing.Color.Cyan
        Me.LblWscore3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblWscore3.ForeColor = System.Drawing.Color.Black
        Me.LblWscore3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscore3.Location = New System.Drawing.Point(186, 97)
        Me.LblWscore3.Name = "LblWscore3"
        Me.LblWscore3.Size = New System.Drawing.Size(17, 16)
        Me.LblWscore3.TabIndex = 115
        Me.LblWscore3.Text = "0"
        '
        'LblWscore2
        '
        Me.LblWscore2.AutoSize = True
        Me.LblWscore2.BackColor = System.Drawing.Color.Cyan
        Me.LblWscore2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblWscore2.ForeColor = System.Drawing.Color.Black
        Me.LblWscore2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscore2.Location = New System.Drawing.Point(186, 72)
        Me.LblWscore2.Name = "LblWscore2"
        Me.LblWscore2.Size = New System.Drawing.Size(17, 16)
        Me.LblWscore2.TabIndex = 115
        Me.LblWscore2.Text = "0"
        '
        'LblWscore1
        '
        Me.LblWscore1.AutoSize = True
        Me.LblWscore1.BackColor = System.Drawing.Color.Cyan
        Me.LblWscore1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblWscore1.ForeColor = System.Drawing.Color.Black
        Me.LblWscore1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscore1.Location = New System.Drawing.Point(186, 47)
        Me.LblWscore1.Name = "LblWscore1"
        Me.LblWscore1.Size = New System.Drawing.Size(17, 16)
        Me.LblWscore1.TabIndex = 115
        Me.LblWscore1.Text = "0"
        '
        'LblWscoring
        '
        Me.LblWscoring.AutoSize = True
        Me.LblWscoring.BackColor = System.Drawing.Color.Cyan
        Me.LblWscoring.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblWscoring.ForeColor = System.Drawing.Color.Black
        Me.LblWscoring.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWscoring.Location = New System.Drawing.Point(190, 19)
        Me.LblWscoring.Name = "LblWscoring"
        Me.LblWscoring.Size = New System.Drawing.Size(47, 18)
        Me.LblWscoring.TabIndex = 115
        Me.LblWscoring.Text = "West"
        '
        'LblPscoreTotal
        '
        Me.LblPscoreTotal.AutoSize = True
        Me.LblPscoreTotal.BackColor = System.Drawing.Color.LawnGreen
        Me.LblPscoreTotal.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblPscoreTotal.ForeColor = System.Drawing.Color.Black
        Me.LblPscoreTotal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPscoreTotal.Location = New System.Drawing.Point(85, 231)
        Me.LblPscoreTotal.Name = "LblPscoreTotal"
        Me.LblPscoreTotal.Size = New System.Drawing.Size(17, 16)
        Me.LblPscoreTotal.TabIndex = 115
        Me.LblPscoreTotal.Text = "0"
        '
        'LblPscore7
        '
        Me.LblPscore7.AutoSize = True
        Me.LblPscore7.BackColor = System.Drawing.Color.LawnGreen
        Me.LblPscore7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblPscore7.ForeColor = System.Drawing.Color.Black
        Me.LblPscore7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPscore7.Location = New System.Drawing.Point(85, 195)
        Me.LblPscore7.Name = "LblPscore7"
        Me.LblPscore7.Size = New System.Drawing.Size(17, 16)
        Me.LblPscore7.TabIndex = 115
        Me.LblPscore7.Text = "0"
        '
        'LblPscore6
        '
        Me.LblPscore6.AutoSize = True
        Me.LblPscore6.BackColor = System.Drawing.Color.LawnGreen
        Me.LblPscore6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblPscore6.ForeColor = System.Drawing.Color.Black
        Me.LblPscore6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPscore6.Location = New System.Drawing.Point(86, 172)
        Me.LblPscore6.Name = "LblPscore6"
        Me.LblPscore6.Size = New System.Drawing.Size(17, 16)
        Me.LblPscore6.TabIndex = 115
        Me.LblPscore6.Text = "0"
        '
        'LblPscore5
        '
        Me.LblPscore5.AutoSize = True
        Me.LblPscore5.BackColor = System.Drawing.Color.LawnGreen
        Me.LblPscore5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblPscore5.ForeColor = System.Drawing.Color.Black
        Me.LblPscore5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPscore5.Location = New System.Drawing.Point(87, 148)
        Me.LblPscore5.Name = "LblPscore5"
        Me.LblPscore5.Size = New System.Drawing.Size(17, 16)
        Me.LblPscore5.TabIndex = 115
        Me.LblPscore5.Text = "0"
        '
        'LblPscore4
        '
        Me.LblPscore4.AutoSize = True
        Me.LblPscore4.BackColor = System.Drawing.Color.LawnGreen
        Me.LblPscore4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblPscore4.ForeColor = System.Drawing.Color.Black
        Me.LblPscore4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPscore4.Location = New System.Drawing.Point(87, 123)
        Me.LblPscore4.Name = "LblPscore4"
        Me.LblPscore4.Size = New System.Drawing.Size(17, 16)
        Me.LblPscore4.TabIndex = 115
        Me.LblPscore4.Text = "0"
        '
        'LblPscore3
        '
        Me.LblPscore3.AutoSize = True
        Me.LblPscore3.BackColor = System.Drawing.Color.LawnGreen
        Me.LblPscore3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblPscore3.ForeColor = System.Drawing.Color.Black
        Me.LblPscore3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPscore3.Location = New System.Drawing.Point(87, 97)
        Me.LblPscore3.Name = "LblPscore3"
        Me.LblPscore3.Size = New System.Drawing.Size(17, 16)
        Me.LblPscore3.TabIndex = 115
        Me.LblPscore3.Text = "0"
        '
        'LblPscore2
        '
        Me.LblPscore2.AutoSize = True
        Me.LblPscore2.BackColor = System.Drawing.Color.LawnGreen
        Me.LblPscore2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblPscore2.ForeColor = System.Drawing.Color.Black
        Me.LblPscore2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPscore2.Location = New System.Drawing.Point(89, 72)
        Me.LblPscore2.Name = "LblPscore2"
        Me.LblPscore2.Size = New System.Drawing.Size(17, 16)
        Me.LblPscore2.TabIndex = 115
        Me.LblPscore2.Text = "0"
        '
        'LblPscore1
        '
        Me.LblPscore1.AutoSize = True
        Me.LblPscore1.BackColor = System.Drawing.Color.LawnGreen
        Me.LblPscore1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.LblPscore1.ForeColor = System.Drawing.Color.Black
        Me.LblPscore1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPscore1.Location = New System.Drawing.Point(89, 47)
        Me.LblPscore1.Name = "LblPscore1"
        Me.LblPscore1.Size = New System.Drawing.Size(17, 16)
        Me.LblPscore1.TabIndex = 115
        Me.LblPscore1.Text = "0"
        '
        'LblPScoring
        '
        Me.LblPScoring.AutoSize = True
        Me.LblPScoring.BackColor = System.Drawing.Color.LawnGreen
        Me.LblPScoring.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPScoring.ForeColor = System.Drawing.Color.Black
        Me.LblPScoring.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPScoring.Location = New System.Drawing.Point(88, 19)
        Me.LblPScoring.Name = "LblPScoring"
        Me.LblPScoring.Size = New System.Drawing.Size(56, 18)
        Me.LblPScoring.TabIndex = 115
        Me.LblPScoring.Text = "Player"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Red
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label48.Location = New System.Drawing.Point(12, 226)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(55, 18)
        Me.Label48.TabIndex = 115
        Me.Label48.Text = "TOTAL"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label19.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Yellow
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(11, 193)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(68, 18)
        Me.Label19.TabIndex = 115
        Me.Label19.Text = "Round 7"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Yellow
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(11, 170)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(68, 18)
        Me.Label18.TabIndex = 115
        Me.Label18.Text = "Round 6"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label17.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Yellow
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(11, 146)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(68, 18)
        Me.Label17.TabIndex = 115
        Me.Label17.Text = "Round 5"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label16.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Yellow
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(11, 121)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(68, 18)
        Me.Label16.TabIndex = 115
        Me.Label16.Text = "Round 4"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Yellow
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(11, 97)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(68, 18)
        Me.Label15.TabIndex = 115
        Me.Label15.Text = "Round 3"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Yellow
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(11, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 18)
        Me.Label14.TabIndex = 115
        Me.Label14.Text = "Round 2"
        '
        'LblRnd1
        '
        Me.LblRnd1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRnd1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRnd1.ForeColor = System.Drawing.Color.Yellow
        Me.LblRnd1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblRnd1.Location = New System.Drawing.Point(11, 47)
        Me.LblRnd1.Name = "LblRnd1"
        Me.LblRnd1.Size = New System.Drawing.Size(68, 18)
        Me.LblRnd1.TabIndex = 115
        Me.LblRnd1.Text = "Round 1 "
        '
        'FramStats
        '
        Me.FramStats.BackColor = System.Drawing.Color.DarkBlue
        Me.FramStats.Controls.Add(Me.CmdReset)
        Me.FramStats.Controls.Add(Me.CmdSet)
        Me.FramStats.Controls.Add(Me.LblPercentE)
        Me.FramStats.Controls.Add(Me.LblGamesE)
        Me.FramStats.Controls.Add(Me.LblNumWonE)
        Me.FramStats.Controls.Add(Me.LblPercentN)
        Me.FramStats.Controls.Add(Me.LblGamesN)
        Me.FramStats.Controls.Add(Me.LblNumWonN)
        Me.FramStats.Controls.Add(Me.LblPercentW)
        Me.FramStats.Controls.Add(Me.LblGamesW)
        Me.FramStats.Controls.Add(Me.LblNumWonW)
        Me.FramStats.Controls.Add(Me.LblPercentP)
        Me.FramStats.Controls.Add(Me.LblGamesP)
        Me.FramStats.Controls.Add(Me.LblNumWonP)
        Me.FramStats.Controls.Add(Me.LblWonP)
        Me.FramStats.Controls.Add(Me.LblNumPlayed)
        Me.FramStats.Controls.Add(Me.LblTotalPlayed)
        Me.FramStats.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.FramStats.ForeColor = System.Drawing.Color.Cyan
        Me.FramStats.Location = New System.Drawing.Point(232, 246)
        Me.FramStats.Name = "FramStats"
        Me.FramStats.Size = New System.Drawing.Size(321, 170)
        Me.FramStats.TabIndex = 494
        Me.FramStats.TabStop = False
        Me.FramStats.Text = "Games Played Statistics"
        Me.FramStats.Visible = False
        '
        'CmdReset
        '
        Me.CmdReset.BackColor = System.Drawing.Color.Yellow
        Me.CmdReset.ForeColor = System.Drawing.Color.Black
        Me.CmdReset.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdReset.Location = New System.Drawing.Point(156, 144)
        Me.CmdReset.Name = "CmdReset"
        Me.CmdReset.Size = New System.Drawing.Size(96, 25)
        Me.CmdReset.TabIndex = 17
        Me.CmdReset.Text = "R&eset"
        Me.CmdReset.UseVisualStyleBackColor = False
        '
        'CmdSet
        '
        Me.CmdSet.BackColor = System.Drawing.Color.Yellow
        Me.CmdSet.ForeColor = System.Drawing.Color.Black
        Me.CmdSet.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdSet.Location = New System.Drawing.Point(33, 145)
        Me.CmdSet.Name = "CmdSet"
        Me.CmdSet.Size = New System.Drawing.Size(96, 25)
        Me.CmdSet.TabIndex = 16
        Me.CmdSet.Text = "&Finished"
        Me.CmdSet.UseVisualStyleBackColor = False
        '
        'LblPercentE
        '
        Me.LblPercentE.AutoSize = True
        Me.LblPercentE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPercentE.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPercentE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPercentE.Location = New System.Drawing.Point(265, 116)
        Me.LblPercentE.Name = "LblPercentE"
        Me.LblPercentE.Size = New System.Drawing.Size(18, 16)
        Me.LblPercentE.TabIndex = 15
        Me.LblPercentE.Text = "0"
        '
        'LblGamesE
        '
        Me.LblGamesE.AutoSize = True
        Me.LblGamesE.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblGamesE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblGamesE.Location = New System.Drawing.Point(11, 118)
        Me.LblGamesE.Name = "LblGamesE"
        Me.LblGamesE.Size = New System.Drawing.Size(90, 14)
        Me.LblGamesE.TabIndex = 14
        Me.LblGamesE.Text = "Games Won " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LblNumWonE
        '
        Me.LblNumWonE.AutoSize = True
        Me.LblNumWonE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNumWonE.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblNumWonE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNumWonE.Location = New System.Drawing.Point(208, 115)
        Me.LblNumWonE.Name = "LblNumWonE"
        Me.LblNumWonE.Size = New System.Drawing.Size(18, 16)
        Me.LblNumWonE.TabIndex = 13
        Me.LblNumWonE.Text = "0"
        '
        'LblPercentN
        '
        Me.LblPercentN.AutoSize = True
        Me.LblPercentN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPercentN.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPercentN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPercentN.Location = New System.Drawing.Point(265, 93)
        Me.LblPercentN.Name = "LblPercentN"
        Me.LblPercentN.Size = New System.Drawing.Size(18, 16)
        Me.LblPercentN.TabIndex = 12
        Me.LblPercentN.Text = "0"
        '
        'LblGamesN
        '
        Me.LblGamesN.AutoSize = True
        Me.LblGamesN.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblGamesN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblGamesN.Location = New System.Drawing.Point(11, 93)
        Me.LblGamesN.Name = "LblGamesN"
        Me.LblGamesN.Size = New System.Drawing.Size(90, 14)
        Me.LblGamesN.TabIndex = 11
        Me.LblGamesN.Text = "Games Won "
        '
        'LblNumWonN
        '
        Me.LblNumWonN.AutoSize = True
        Me.LblNumWonN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNumWonN.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblNumWonN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNumWonN.Location = New System.Drawing.Point(208, 93)
        Me.LblNumWonN.Name = "LblNumWonN"
        Me.LblNumWonN.Size = New System.Drawing.Size(18, 16)
        Me.LblNumWonN.TabIndex = 10
        Me.LblNumWonN.Text = "0"
        '
        'LblPercentW
        '
        Me.LblPercentW.AutoSize = True
        Me.LblPercentW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPercentW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPercentW.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPercentW.Location = New System.Drawing.Point(265, 66)
        Me.LblPercentW.Name = "LblPercentW"
        Me.LblPercentW.Size = New System.Drawing.Size(18, 16)
        Me.LblPercentW.TabIndex = 9
        Me.LblPercentW.Text = "0"
        '
        'LblGamesW
        '
        Me.LblGamesW.AutoSize = True
        Me.LblGamesW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblGamesW.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblGamesW.Location = New System.Drawing.Point(11, 68)
        Me.LblGamesW.Name = "LblGamesW"
        Me.LblGamesW.Size = New System.Drawing.Size(86, 14)
        Me.LblGamesW.TabIndex = 8
        Me.LblGamesW.Text = "Games Won"
        '
        'LblNumWonW
        '
        Me.LblNumWonW.AutoSize = True
        Me.LblNumWonW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNumWonW.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblNumWonW.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNumWonW.Location = New System.Drawing.Point(208, 66)
        Me.LblNumWonW.Name = "LblNumWonW"
        Me.LblNumWonW.Size = New System.Drawing.Size(18, 16)
        Me.LblNumWonW.TabIndex = 7
        Me.LblNumWonW.Text = "0"
        '
        'LblPercentP
        '
        Me.LblPercentP.AutoSize = True
        Me.LblPercentP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPercentP.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblPercentP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPercentP.Location = New System.Drawing.Point(265, 38)
        Me.LblPercentP.Name = "LblPercentP"
        Me.LblPercentP.Size = New System.Drawing.Size(18, 16)
        Me.LblPercentP.TabIndex = 6
        Me.LblPercentP.Text = "0"
        '
        'LblGamesP
        '
        Me.LblGamesP.AutoSize = True
        Me.LblGamesP.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblGamesP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblGamesP.Location = New System.Drawing.Point(11, 40)
        Me.LblGamesP.Name = "LblGamesP"
        Me.LblGamesP.Size = New System.Drawing.Size(90, 14)
        Me.LblGamesP.TabIndex = 4
        Me.LblGamesP.Text = "Games Won "
        '
        'LblNumWonP
        '
        Me.LblNumWonP.AutoSize = True
        Me.LblNumWonP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNumWonP.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblNumWonP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNumWonP.Location = New System.Drawing.Point(208, 38)
        Me.LblNumWonP.Name = "LblNumWonP"
        Me.LblNumWonP.Size = New System.Drawing.Size(18, 16)
        Me.LblNumWonP.TabIndex = 3
        Me.LblNumWonP.Text = "0"
        '
        'LblWonP
        '
        Me.LblWonP.AutoSize = True
        Me.LblWonP.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblWonP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWonP.Location = New System.Drawing.Point(6, 33)
        Me.LblWonP.Name = "LblWonP"
        Me.LblWonP.Size = New System.Drawing.Size(0, 14)
        Me.LblWonP.TabIndex = 2
        '
        'LblNumPlayed
        '
        Me.LblNumPlayed.AutoSize = True
        Me.LblNumPlayed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNumPlayed.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblNumPlayed.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNumPlayed.Location = New System.Drawing.Point(240, 16)
        Me.LblNumPlayed.Name = "LblNumPlayed"
        Me.LblNumPlayed.Size = New System.Drawing.Size(18, 16)
        Me.LblNumPlayed.TabIndex = 1
        Me.LblNumPlayed.Text = "0"
        '
        'LblTotalPlayed
        '
        Me.LblTotalPlayed.AutoSize = True
        Me.LblTotalPlayed.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblTotalPlayed.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblTotalPlayed.Location = New System.Drawing.Point(6, 18)
        Me.LblTotalPlayed.Name = "LblTotalPlayed"
        Me.LblTotalPlayed.Size = New System.Drawing.Size(157, 14)
        Me.LblTotalPlayed.TabIndex = 0
        Me.LblTotalPlayed.Text = "Number Games Played"
        '
        'FramJoker
        '
        Me.FramJoker.BackColor = System.Drawing.Color.LightSteelBlue
        Me.FramJoker.Controls.Add(Me.GBoxTricks)
        Me.FramJoker.Controls.Add(Me.CmdCancel)
        Me.FramJoker.Controls.Add(Me.CmdJoker)
        Me.FramJoker.Controls.Add(Me.GroupBox1)
        Me.FramJoker.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.FramJoker.Location = New System.Drawing.Point(361, 147)
        Me.FramJoker.Name = "FramJoker"
        Me.FramJoker.Size = New System.Drawing.Size(285, 308)
        Me.FramJoker.TabIndex = 495
        Me.FramJoker.TabStop = False
        Me.FramJoker.Text = "Choose your suit and value for Joker"
        Me.ToolTip1.SetToolTip(Me.FramJoker, "You can move around with the mouse")
        Me.FramJoker.Visible = False
        '
        'GBoxTricks
        '
        Me.GBoxTricks.Controls.Add(Me.RBVKing)
        Me.GBoxTricks.Controls.Add(Me.RBV7)
        Me.GBoxTricks.Controls.Add(Me.RBV8)
        Me.GBoxTricks.Controls.Add(Me.RBV9)
        Me.GBoxTricks.Controls.Add(Me.RBV10)
        Me.GBoxTricks.Controls.Add(Me.RBVJack)
        Me.GBoxTricks.Controls.Add(Me.RBVQueen)
        Me.GBoxTricks.Controls.Add(Me.RBV6)
        Me.GBoxTricks.Controls.Add(Me.RBV5)
        Me.GBoxTricks.Controls.Add(Me.RBV4)
        Me.GBoxTricks.Controls.Add(Me.RBV3)
        Me.GBoxTricks.Controls.Add(Me.RBV2)
        Me.GBoxTricks.Controls.Add(Me.RBVAce)
        Me.GBoxTricks.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.GBoxTricks.Location = New System.Drawing.Point(15, 21)
        Me.GBoxTricks.Name = "GBoxTricks"
        Me.GBoxTricks.Size = New System.Drawing.Size(245, 148)
        Me.GBoxTricks.TabIndex = 5
        Me.GBoxTricks.TabStop = False
        Me.GBoxTricks.Text = "Click card value"
        '
        'RBVKing
        '
        Me.RBVKing.AutoSize = True
        Me.RBVKing.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBVKing.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBVKing.Location = New System.Drawing.Point(83, 119)
        Me.RBVKing.Name = "RBVKing"
        Me.RBVKing.Size = New System.Drawing.Size(52, 19)
        Me.RBVKing.TabIndex = 1
        Me.RBVKing.TabStop = True
        Me.RBVKing.Text = "King"
        Me.RBVKing.UseVisualStyleBackColor = True
        '
        'RBV7
        '
        Me.RBV7.AutoSize = True
        Me.RBV7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV7.Location = New System.Drawing.Point(7, 71)
        Me.RBV7.Name = "RBV7"
        Me.RBV7.Size = New System.Drawing.Size(60, 19)
        Me.RBV7.TabIndex = 0
        Me.RBV7.TabStop = True
        Me.RBV7.Text = "Seven "
        Me.RBV7.UseVisualStyleBackColor = True
        '
        'RBV8
        '
        Me.RBV8.AutoSize = True
        Me.RBV8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV8.Location = New System.Drawing.Point(83, 71)
        Me.RBV8.Name = "RBV8"
        Me.RBV8.Size = New System.Drawing.Size(57, 19)
        Me.RBV8.TabIndex = 0
        Me.RBV8.TabStop = True
        Me.RBV8.Text = "Eight "
        Me.RBV8.UseVisualStyleBackColor = True
        '
        'RBV9
        '
        Me.RBV9.AutoSize = True
        Me.RBV9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV9.Location = New System.Drawing.Point(144, 71)
        Me.RBV9.Name = "RBV9"
        Me.RBV9.Size = New System.Drawing.Size(54, 19)
        Me.RBV9.TabIndex = 0
        Me.RBV9.TabStop = True
        Me.RBV9.Text = "Nine "
        Me.RBV9.UseVisualStyleBackColor = True
        '
        'RBV10
        '
        Me.RBV10.AutoSize = True
        Me.RBV10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV10.Location = New System.Drawing.Point(7, 94)
        Me.RBV10.Name = "RBV10"
        Me.RBV10.Size = New System.Drawing.Size(48, 19)
        Me.RBV10.TabIndex = 0
        Me.RBV10.TabStop = True
        Me.RBV10.Text = "Ten "
        Me.RBV10.UseVisualStyleBackColor = True
        '
        'RBVJack
        '
        Me.RBVJack.AutoSize = True
        Me.RBVJack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBVJack.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBVJack.Location = New System.Drawing.Point(83, 94)
        Me.RBVJack.Name = "RBVJack"
        Me.RBVJack.Size = New System.Drawing.Size(52, 19)
        Me.RBVJack.TabIndex = 0
        Me.RBVJack.TabStop = True
        Me.RBVJack.Text = "Jack"
        Me.RBVJack.UseVisualStyleBackColor = True
        '
        'RBVQueen
        '
        Me.RBVQueen.AutoSize = True
        Me.RBVQueen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBVQueen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBVQueen.Location = New System.Drawing.Point(144, 97)
        Me.RBVQueen.Name = "RBVQueen"
        Me.RBVQueen.Size = New System.Drawing.Size(61, 19)
        Me.RBVQueen.TabIndex = 0
        Me.RBVQueen.TabStop = True
        Me.RBVQueen.Text = "Queen"
        Me.RBVQueen.UseVisualStyleBackColor = True
        '
        'RBV6
        '
        Me.RBV6.AutoSize = True
        Me.RBV6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV6.Location = New System.Drawing.Point(144, 46)
        Me.RBV6.Name = "RBV6"
        Me.RBV6.Size = New System.Drawing.Size(46, 19)
        Me.RBV6.TabIndex = 0
        Me.RBV6.TabStop = True
        Me.RBV6.Text = "Six "
        Me.RBV6.UseVisualStyleBackColor = True
        '
        'RBV5
        '
        Me.RBV5.AutoSize = True
        Me.RBV5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV5.Location = New System.Drawing.Point(83, 46)
        Me.RBV5.Name = "RBV5"
        Me.RBV5.Size = New System.Drawing.Size(50, 19)
        Me.RBV5.TabIndex = 0
        Me.RBV5.TabStop = True
        Me.RBV5.Text = "Five "
        Me.RBV5.UseVisualStyleBackColor = True
        '
        'RBV4
        '
        Me.RBV4.AutoSize = True
        Me.RBV4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV4.Location = New System.Drawing.Point(7, 46)
        Me.RBV4.Name = "RBV4"
        Me.RBV4.Size = New System.Drawing.Size(54, 19)
        Me.RBV4.TabIndex = 0
        Me.RBV4.TabStop = True
        Me.RBV4.Text = "Four "
        Me.RBV4.UseVisualStyleBackColor = True
        '
        'RBV3
        '
        Me.RBV3.AutoSize = True
        Me.RBV3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV3.Location = New System.Drawing.Point(144, 21)
        Me.RBV3.Name = "RBV3"
        Me.RBV3.Size = New System.Drawing.Size(61, 19)
        Me.RBV3.TabIndex = 0
        Me.RBV3.TabStop = True
        Me.RBV3.Text = "Three "
        Me.RBV3.UseVisualStyleBackColor = True
        '
        'RBV2
        '
        Me.RBV2.AutoSize = True
        Me.RBV2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBV2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBV2.Location = New System.Drawing.Point(83, 21)
        Me.RBV2.Name = "RBV2"
        Me.RBV2.Size = New System.Drawing.Size(49, 19)
        Me.RBV2.TabIndex = 0
        Me.RBV2.TabStop = True
        Me.RBV2.Text = "Two "
        Me.RBV2.UseVisualStyleBackColor = True
        '
        'RBVAce
        '
        Me.RBVAce.AutoSize = True
        Me.RBVAce.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBVAce.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBVAce.Location = New System.Drawing.Point(7, 21)
        Me.RBVAce.Name = "RBVAce"
        Me.RBVAce.Size = New System.Drawing.Size(46, 19)
        Me.RBVAce.TabIndex = 0
        Me.RBVAce.TabStop = True
        Me.RBVAce.Text = "Ace"
        Me.RBVAce.UseVisualStyleBackColor = True
        '
        'CmdCancel
        '
        Me.CmdCancel.BackColor = System.Drawing.Color.Gold
        Me.CmdCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdCancel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmdCancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdCancel.Location = New System.Drawing.Point(18, 284)
        Me.CmdCancel.Name = "CmdCancel"
        Me.CmdCancel.Size = New System.Drawing.Size(87, 23)
        Me.CmdCancel.TabIndex = 8
        Me.CmdCancel.Text = "Cancel"
        Me.CmdCancel.UseVisualStyleBackColor = False
        '
        'CmdJoker
        '
        Me.CmdJoker.BackColor = System.Drawing.Color.Gold
        Me.CmdJoker.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdJoker.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdJoker.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmdJoker.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdJoker.Location = New System.Drawing.Point(173, 284)
        Me.CmdJoker.Name = "CmdJoker"
        Me.CmdJoker.Size = New System.Drawing.Size(87, 23)
        Me.CmdJoker.TabIndex = 7
        Me.CmdJoker.Text = "O.K"
        Me.CmdJoker.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBNoSuit)
        Me.GroupBox1.Controls.Add(Me.RBHearts)
        Me.GroupBox1.Controls.Add(Me.RBSpades)
        Me.GroupBox1.Controls.Add(Me.RBClubs)
        Me.GroupBox1.Controls.Add(Me.RBDiamonds)
        Me.GroupBox1.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.GroupBox1.Location = New System.Drawing.Point(15, 175)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(245, 109)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Click suit for Runs"
        '
        'RBNoSuit
        '
        Me.RBNoSuit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RBNoSuit.Font = New System.Drawing.Font("Times New Roman", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.RBNoSuit.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBNoSuit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBNoSuit.Location = New System.Drawing.Point(4, 73)
        Me.RBNoSuit.Name = "RBNoSuit"
        Me.RBNoSuit.Size = New System.Drawing.Size(235, 30)
        Me.RBNoSuit.TabIndex = 1
        Me.RBNoSuit.TabStop = True
        Me.RBNoSuit.Text = "NO SUIT - for Joker in Set only"
        Me.RBNoSuit.UseVisualStyleBackColor = True
        '
        'RBHearts
        '
        Me.RBHearts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBHearts.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RBHearts.Image = CType(resources.GetObject("RBHearts.Image"), System.Drawing.Image)
        Me.RBHearts.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBHearts.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBHearts.Location = New System.Drawing.Point(7, 46)
        Me.RBHearts.Name = "RBHearts"
        Me.RBHearts.Size = New System.Drawing.Size(117, 19)
        Me.RBHearts.TabIndex = 0
        Me.RBHearts.TabStop = True
        Me.RBHearts.Text = "Hearts"
        Me.RBHearts.UseVisualStyleBackColor = True
        '
        'RBSpades
        '
        Me.RBSpades.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBSpades.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RBSpades.Image = CType(resources.GetObject("RBSpades.Image"), System.Drawing.Image)
        Me.RBSpades.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBSpades.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBSpades.Location = New System.Drawing.Point(131, 46)
        Me.RBSpades.Name = "RBSpades"
        Me.RBSpades.Size = New System.Drawing.Size(101, 19)
        Me.RBSpades.TabIndex = 0
        Me.RBSpades.TabStop = True
        Me.RBSpades.Text = "Spades"
        Me.RBSpades.UseVisualStyleBackColor = True
        '
        'RBClubs
        '
        Me.RBClubs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBClubs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RBClubs.Image = CType(resources.GetObject("RBClubs.Image"), System.Drawing.Image)
        Me.RBClubs.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBClubs.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBClubs.Location = New System.Drawing.Point(131, 21)
        Me.RBClubs.Name = "RBClubs"
        Me.RBClubs.Size = New System.Drawing.Size(101, 19)
        Me.RBClubs.TabIndex = 0
        Me.RBClubs.TabStop = True
        Me.RBClubs.Text = "Clubs"
        Me.RBClubs.UseVisualStyleBackColor = True
        '
        'RBDiamonds
        '
        Me.RBDiamonds.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.RBDiamonds.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBDiamonds.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RBDiamonds.Image = CType(resources.GetObject("RBDiamonds.Image"), System.Drawing.Image)
        Me.RBDiamonds.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBDiamonds.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RBDiamonds.Location = New System.Drawing.Point(7, 21)
        Me.RBDiamonds.Name = "RBDiamonds"
        Me.RBDiamonds.Size = New System.Drawing.Size(117, 19)
        Me.RBDiamonds.TabIndex = 0
        Me.RBDiamonds.TabStop = True
        Me.RBDiamonds.Text = "Diamonds"
        Me.RBDiamonds.UseVisualStyleBackColor = True
        '
        'CmdTakeBack
        '
        Me.CmdTakeBack.AutoSize = True
        Me.CmdTakeBack.BackColor = System.Drawing.Color.Black
        Me.CmdTakeBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdTakeBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CmdTakeBack.ForeColor = System.Drawing.Color.White
        Me.CmdTakeBack.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdTakeBack.Location = New System.Drawing.Point(543, 466)
        Me.CmdTakeBack.Name = "CmdTakeBack"
        Me.CmdTakeBack.Size = New System.Drawing.Size(116, 23)
        Me.CmdTakeBack.TabIndex = 501
        Me.CmdTakeBack.Text = "Take Back Melds"
        Me.CmdTakeBack.UseVisualStyleBackColor = False
        Me.CmdTakeBack.Visible = False
        '
        'CmdStock
        '
        Me.CmdStock.BackColor = System.Drawing.Color.Black
        Me.CmdStock.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmdStock.ForeColor = System.Drawing.Color.White
        Me.CmdStock.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdStock.Location = New System.Drawing.Point(298, 486)
        Me.CmdStock.Name = "CmdStock"
        Me.CmdStock.Size = New System.Drawing.Size(133, 23)
        Me.CmdStock.TabIndex = 499
        Me.CmdStock.Text = "Take Stoc&k Card"
        Me.ToolTip1.SetToolTip(Me.CmdStock, "Click here to take a stock card")
        Me.CmdStock.UseVisualStyleBackColor = False
        Me.CmdStock.Visible = False
        '
        'CmdDiscard
        '
        Me.CmdDiscard.BackColor = System.Drawing.Color.Black
        Me.CmdDiscard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdDiscard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmdDiscard.ForeColor = System.Drawing.Color.White
        Me.CmdDiscard.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdDiscard.Location = New System.Drawing.Point(434, 486)
        Me.CmdDiscard.Name = "CmdDiscard"
        Me.CmdDiscard.Size = New System.Drawing.Size(133, 23)
        Me.CmdDiscard.TabIndex = 500
        Me.CmdDiscard.Text = "Take &Discard Card"
        Me.ToolTip1.SetToolTip(Me.CmdDiscard, "Click here to take a the Upcard of Discard")
        Me.CmdDiscard.UseVisualStyleBackColor = False
        Me.CmdDiscard.Visible = False
        '
        'CmdMayI
        '
        Me.CmdMayI.BackColor = System.Drawing.Color.Black
        Me.CmdMayI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdMayI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmdMayI.ForeColor = System.Drawing.Color.White
        Me.CmdMayI.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdMayI.Location = New System.Drawing.Point(217, 486)
        Me.CmdMayI.Name = "CmdMayI"
        Me.CmdMayI.Size = New System.Drawing.Size(75, 23)
        Me.CmdMayI.TabIndex = 498
        Me.CmdMayI.Text = "&MAY I"
        Me.ToolTip1.SetToolTip(Me.CmdMayI, "Click to take the discard card")
        Me.CmdMayI.UseVisualStyleBackColor = False
        Me.CmdMayI.Visible = False
        '
        'CmdPass
        '
        Me.CmdPass.BackColor = System.Drawing.Color.Black
        Me.CmdPass.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmdPass.ForeColor = System.Drawing.Color.White
        Me.CmdPass.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdPass.Location = New System.Drawing.Point(136, 486)
        Me.CmdPass.Name = "CmdPass"
        Me.CmdPass.Size = New System.Drawing.Size(75, 23)
        Me.CmdPass.TabIndex = 497
        Me.CmdPass.Text = "&PASS"
        Me.ToolTip1.SetToolTip(Me.CmdPass, "Click to Pass on a May I")
        Me.CmdPass.UseVisualStyleBackColor = False
        Me.CmdPass.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 50
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 50
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 10
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'LblStock
        '
        Me.LblStock.AutoSize = True
        Me.LblStock.BackColor = System.Drawing.Color.Wheat
        Me.LblStock.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblStock.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblStock.Location = New System.Drawing.Point(-1, 504)
        Me.LblStock.Name = "LblStock"
        Me.LblStock.Size = New System.Drawing.Size(60, 17)
        Me.LblStock.TabIndex = 504
        Me.LblStock.Text = "In Stock"
        Me.ToolTip1.SetToolTip(Me.LblStock, "Number of cards in Stock Pile")
        '
        'BtnSortSuits
        '
        Me.BtnSortSuits.BackColor = System.Drawing.Color.Moccasin
        Me.BtnSortSuits.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSortSuits.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSortSuits.Location = New System.Drawing.Point(-1, 541)
        Me.BtnSortSuits.Name = "BtnSortSuits"
        Me.BtnSortSuits.Size = New System.Drawing.Size(90, 22)
        Me.BtnSortSuits.TabIndex = 502
        Me.BtnSortSuits.Text = "S&ort Suits"
        Me.ToolTip1.SetToolTip(Me.BtnSortSuits, "Click to sort your cards into suits. Use to De-select cards raised.")
        Me.BtnSortSuits.UseVisualStyleBackColor = False
        '
        'BtnSortSets
        '
        Me.BtnSortSets.BackColor = System.Drawing.Color.Moccasin
        Me.BtnSortSets.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSortSets.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSortSets.Location = New System.Drawing.Point(-1, 563)
        Me.BtnSortSets.Name = "BtnSortSets"
        Me.BtnSortSets.Size = New System.Drawing.Size(90, 22)
        Me.BtnSortSets.TabIndex = 501
        Me.BtnSortSets.Text = "Sort S&ets"
        Me.ToolTip1.SetToolTip(Me.BtnSortSets, "Click to sort your cards into Sets. Use to De-select cards raised.")
        Me.BtnSortSets.UseVisualStyleBackColor = False
        '
        'LblPname
        '
        Me.LblPname.AutoSize = True
        Me.LblPname.BackColor = System.Drawing.Color.LawnGreen
        Me.LblPname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblPname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPname.Location = New System.Drawing.Point(-1, 521)
        Me.LblPname.Name = "LblPname"
        Me.LblPname.Size = New System.Drawing.Size(91, 17)
        Me.LblPname.TabIndex = 503
        Me.LblPname.Text = "Player Name"
        Me.ToolTip1.SetToolTip(Me.LblPname, "Your name")
        '
        'LblBots
        '
        Me.LblBots.AutoSize = True
        Me.LblBots.BackColor = System.Drawing.Color.Blue
        Me.LblBots.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblBots.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblBots.ForeColor = System.Drawing.Color.Cyan
        Me.LblBots.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblBots.Location = New System.Drawing.Point(122, 472)
        Me.LblBots.Name = "LblBots"
        Me.LblBots.Size = New System.Drawing.Size(197, 17)
        Me.LblBots.TabIndex = 505
        Me.LblBots.Text = "General information and help"
        Me.LblBots.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.LblBots, "Genral Help and instructions")
        '
        'LblDiscard
        '
        Me.LblDiscard.AutoSize = True
        Me.LblDiscard.BackColor = System.Drawing.Color.DarkOrange
        Me.LblDiscard.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDiscard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblDiscard.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblDiscard.Location = New System.Drawing.Point(459, 127)
        Me.LblDiscard.Name = "LblDiscard"
        Me.LblDiscard.Size = New System.Drawing.Size(58, 17)
        Me.LblDiscard.TabIndex = 507
        Me.LblDiscard.Text = "Discard"
        Me.ToolTip1.SetToolTip(Me.LblDiscard, "Number of card in Discard")
        '
        'FramLatestPoints
        '
        Me.FramLatestPoints.BackColor = System.Drawing.Color.LightGray
        Me.FramLatestPoints.Controls.Add(Me.LblToRnd)
        Me.FramLatestPoints.Controls.Add(Me.LblEpoints)
        Me.FramLatestPoints.Controls.Add(Me.LblNpoints)
        Me.FramLatestPoints.Controls.Add(Me.LblWpoints)
        Me.FramLatestPoints.Controls.Add(Me.LblPpoints)
        Me.FramLatestPoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.FramLatestPoints.ForeColor = System.Drawing.Color.Black
        Me.FramLatestPoints.Location = New System.Drawing.Point(563, 27)
        Me.FramLatestPoints.Name = "FramLatestPoints"
        Me.FramLatestPoints.Size = New System.Drawing.Size(108, 117)
        Me.FramLatestPoints.TabIndex = 506
        Me.FramLatestPoints.TabStop = False
        Me.FramLatestPoints.Text = "Penalty Points"
        '
        'LblToRnd
        '
        Me.LblToRnd.AutoSize = True
        Me.LblToRnd.BackColor = System.Drawing.Color.Wheat
        Me.LblToRnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblToRnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblToRnd.ForeColor = System.Drawing.Color.Black
        Me.LblToRnd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblToRnd.Location = New System.Drawing.Point(6, 90)
        Me.LblToRnd.Name = "LblToRnd"
        Me.LblToRnd.Size = New System.Drawing.Size(100, 15)
        Me.LblToRnd.TabIndex = 98
        Me.LblToRnd.Text = "To Round No. 0"
        '
        'LblEpoints
        '
        Me.LblEpoints.AutoSize = True
        Me.LblEpoints.BackColor = System.Drawing.Color.Coral
        Me.LblEpoints.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblEpoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblEpoints.ForeColor = System.Drawing.Color.Black
        Me.LblEpoints.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEpoints.Location = New System.Drawing.Point(6, 71)
        Me.LblEpoints.Name = "LblEpoints"
        Me.LblEpoints.Size = New System.Drawing.Size(84, 15)
        Me.LblEpoints.TabIndex = 97
        Me.LblEpoints.Text = "East Points 0"
        '
        'LblNpoints
        '
        Me.LblNpoints.AutoSize = True
        Me.LblNpoints.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNpoints.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNpoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblNpoints.ForeColor = System.Drawing.Color.Yellow
        Me.LblNpoints.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNpoints.Location = New System.Drawing.Point(6, 53)
        Me.LblNpoints.Name = "LblNpoints"
        Me.LblNpoints.Size = New System.Drawing.Size(90, 15)
        Me.LblNpoints.TabIndex = 96
        Me.LblNpoints.Text = "North Points 0"
        '
        'LblWpoints
        '
        Me.LblWpoints.AutoSize = True
        Me.LblWpoints.BackColor = System.Drawing.Color.Cyan
        Me.LblWpoints.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblWpoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblWpoints.ForeColor = System.Drawing.Color.Black
        Me.LblWpoints.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWpoints.Location = New System.Drawing.Point(6, 35)
        Me.LblWpoints.Name = "LblWpoints"
        Me.LblWpoints.Size = New System.Drawing.Size(88, 15)
        Me.LblWpoints.TabIndex = 95
        Me.LblWpoints.Text = "West Points 0"
        '
        'LblPpoints
        '
        Me.LblPpoints.AutoSize = True
        Me.LblPpoints.BackColor = System.Drawing.Color.LawnGreen
        Me.LblPpoints.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPpoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LblPpoints.ForeColor = System.Drawing.Color.Black
        Me.LblPpoints.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPpoints.Location = New System.Drawing.Point(6, 16)
        Me.LblPpoints.Name = "LblPpoints"
        Me.LblPpoints.Size = New System.Drawing.Size(94, 15)
        Me.LblPpoints.TabIndex = 94
        Me.LblPpoints.Text = "Player Points 0"
        '
        'LblWname
        '
        Me.LblWname.AutoSize = True
        Me.LblWname.BackColor = System.Drawing.Color.Cyan
        Me.LblWname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblWname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblWname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWname.Location = New System.Drawing.Point(21, 28)
        Me.LblWname.Name = "LblWname"
        Me.LblWname.Size = New System.Drawing.Size(82, 17)
        Me.LblWname.TabIndex = 508
        Me.LblWname.Text = "West Name"
        '
        'LblNname
        '
        Me.LblNname.AutoSize = True
        Me.LblNname.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblNname.ForeColor = System.Drawing.Color.Black
        Me.LblNname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNname.Location = New System.Drawing.Point(156, 27)
        Me.LblNname.Name = "LblNname"
        Me.LblNname.Size = New System.Drawing.Size(86, 17)
        Me.LblNname.TabIndex = 509
        Me.LblNname.Text = "North Name"
        '
        'LblEname
        '
        Me.LblEname.AutoSize = True
        Me.LblEname.BackColor = System.Drawing.Color.LightCoral
        Me.LblEname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblEname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblEname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEname.Location = New System.Drawing.Point(320, 27)
        Me.LblEname.Name = "LblEname"
        Me.LblEname.Size = New System.Drawing.Size(79, 17)
        Me.LblEname.TabIndex = 510
        Me.LblEname.Text = "East Name"
        '
        'LblHandE
        '
        Me.LblHandE.AutoSize = True
        Me.LblHandE.BackColor = System.Drawing.Color.Wheat
        Me.LblHandE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblHandE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblHandE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblHandE.Location = New System.Drawing.Point(320, 129)
        Me.LblHandE.Name = "LblHandE"
        Me.LblHandE.Size = New System.Drawing.Size(95, 15)
        Me.LblHandE.TabIndex = 511
        Me.LblHandE.Text = "No Cards Hand"
        '
        'LblHandN
        '
        Me.LblHandN.AutoSize = True
        Me.LblHandN.BackColor = System.Drawing.Color.Wheat
        Me.LblHandN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblHandN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblHandN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblHandN.Location = New System.Drawing.Point(156, 129)
        Me.LblHandN.Name = "LblHandN"
        Me.LblHandN.Size = New System.Drawing.Size(130, 15)
        Me.LblHandN.TabIndex = 512
        Me.LblHandN.Text = "No Cards Hand North"
        '
        'LblCardsW
        '
        Me.LblCardsW.AutoSize = True
        Me.LblCardsW.BackColor = System.Drawing.Color.Wheat
        Me.LblCardsW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCardsW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblCardsW.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblCardsW.Location = New System.Drawing.Point(12, 130)
        Me.LblCardsW.Name = "LblCardsW"
        Me.LblCardsW.Size = New System.Drawing.Size(128, 15)
        Me.LblCardsW.TabIndex = 513
        Me.LblCardsW.Text = "No Cards Hand West"
        '
        'PictureBox1
        '
        Me.PictureBox1.Enabled = False
        Me.PictureBox1.Image = My.Resources.Resources.Back1
        Me.PictureBox1.Location = New System.Drawing.Point(85, 282)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(55, 73)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 514
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Tag = ""
        Me.PictureBox1.Visible = False
        '
        'Table
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(780, 612)
        Me.Controls.Add(Me.FramStats)
        Me.Controls.Add(Me.FramLatestPoints)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LblCardsW)
        Me.Controls.Add(Me.CmdTakeBack)
        Me.Controls.Add(Me.LblHandN)
        Me.Controls.Add(Me.LblHandE)
        Me.Controls.Add(Me.LblEname)
        Me.Controls.Add(Me.LblNname)
        Me.Controls.Add(Me.LblWname)
        Me.Controls.Add(Me.LblDiscard)
        Me.Controls.Add(Me.LblBots)
        Me.Controls.Add(Me.LblStock)
        Me.Controls.Add(Me.LblPname)
        Me.Controls.Add(Me.BtnSortSuits)
        Me.Controls.Add(Me.BtnSortSets)
        Me.Controls.Add(Me.CmdStock)
        Me.Controls.Add(Me.CmdDiscard)
        Me.Controls.Add(Me.CmdMayI)
        Me.Controls.Add(Me.CmdPass)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.FramScore)
        Me.Controls.Add(Me.FramJoker)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Table"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calinfornia Rummy"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.FramScore.ResumeLayout(False)
        Me.FramScore.PerformLayout()
        Me.FramStats.ResumeLayout(False)
        Me.FramStats.PerformLayout()
        Me.FramJoker.ResumeLayout(False)
        Me.GBoxTricks.ResumeLayout(False)
        Me.GBoxTricks.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.FramLatestPoints.ResumeLayout(False)
        Me.FramLatestPoints.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
