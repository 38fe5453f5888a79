Partial Class Table
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Table))
        Me.LblBots = New System.Windows.Forms.Label()
        Me.LblGenInfo = New System.Windows.Forms.Label()
        Me.LblP = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.GameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GameStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewGamesWonStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterYourNamePleaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterWestNamePleaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterNorthNamePleaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterEastNamePleaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NormalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FastToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SlowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TSRoundNo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSRndDetails = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSPointsHand = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSCardsHand = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSPlayingNow = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdStock = New System.Windows.Forms.Button()
        Me.CmdDiscard = New System.Windows.Forms.Button()
        Me.CmdMayI = New System.Windows.Forms.Button()
        Me.CmdPass = New System.Windows.Forms.Button()
        Me.LblCardsW = New System.Windows.Forms.Label()
        Me.LblHandN = New System.Windows.Forms.Label()
        Me.LblHandE = New System.Windows.Forms.Label()
        Me.CmdTakeBack = New System.Windows.Forms.Button()
        Me.LblWname = New System.Windows.Forms.Label()
        Me.LblNname = New System.Windows.Forms.Label()
        Me.LblEname = New System.Windows.Forms.Label()
        Me.LblPname = New System.Windows.Forms.Label()
        Me.LblStock = New System.Windows.Forms.Label()
        Me.BtnSortSets = New System.Windows.Forms.Button()
        Me.BtnSortSuits = New System.Windows.Forms.Button()
        Me.FramLatestPoints = New System.Windows.Forms.GroupBox()
        Me.LblToRnd = New System.Windows.Forms.Label()
        Me.LblEpoints = New System.Windows.Forms.Label()
        Me.LblNpoints = New System.Windows.Forms.Label()
        Me.LblWpoints = New System.Windows.Forms.Label()
        Me.LblPpoints = New System.Windows.Forms.Label()
        Me.LblDiscard = New System.Windows.Forms.Label()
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
        Me.LblDisCardName = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.FramLatestPoints.SuspendLayout()
        Me.FramStats.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblBots
        '
        Me.LblBots.AutoSize = True
        Me.LblBots.BackColor = System.Drawing.Color.Transparent
        Me.LblBots.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblBots.ForeColor = System.Drawing.Color.Gold
        Me.LblBots.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblBots.Location = New System.Drawing.Point(153, 154)
        Me.LblBots.Name = "LblBots"
        Me.LblBots.Size = New System.Drawing.Size(286, 15)
        Me.LblBots.TabIndex = 364
        Me.LblBots.Text = "Label to give information on the bots moves"
        Me.ToolTip1.SetToolTip(Me.LblBots, "Here you will see the other players moves")
        '
        'LblGenInfo
        '
        Me.LblGenInfo.BackColor = System.Drawing.Color.Transparent
        Me.LblGenInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblGenInfo.ForeColor = System.Drawing.Color.Violet
        Me.LblGenInfo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblGenInfo.Location = New System.Drawing.Point(142, 24)
        Me.LblGenInfo.Name = "LblGenInfo"
        Me.LblGenInfo.Padding = New System.Windows.Forms.Padding(2)
        Me.LblGenInfo.Size = New System.Drawing.Size(120, 109)
        Me.LblGenInfo.TabIndex = 366
        Me.LblGenInfo.Text = "General Information"
        Me.ToolTip1.SetToolTip(Me.LblGenInfo, "Here is general information of what is going on")
        '
        'LblP
        '
        Me.LblP.AutoSize = True
        Me.LblP.BackColor = System.Drawing.Color.Transparent
        Me.LblP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblP.ForeColor = System.Drawing.Color.Yellow
        Me.LblP.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblP.Location = New System.Drawing.Point(126, 514)
        Me.LblP.Name = "LblP"
        Me.LblP.Size = New System.Drawing.Size(226, 15)
        Me.LblP.TabIndex = 383
        Me.LblP.Text = "Label to give instructions to player"
        Me.ToolTip1.SetToolTip(Me.LblP, "Here you receive instructions")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GameToolStripMenuItem, Me.HelpToolStripMenuItem, Me.GameStatisticsToolStripMenuItem, Me.AboutToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 384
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
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnterYourNamePleaseToolStripMenuItem, Me.EnterWestNamePleaseToolStripMenuItem, Me.EnterNorthNamePleaseToolStripMenuItem, Me.EnterEastNamePleaseToolStripMenuItem, Me.SpeedToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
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
        Me.EnterWestNamePleaseToolStripMenuItem.Text = "Enter West name -Female voice"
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
        Me.EnterEastNamePleaseToolStripMenuItem.Text = "Enter East name -Male voice"
        '
        'SpeedToolStripMenuItem
        '
        Me.SpeedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NormalToolStripMenuItem, Me.FastToolStripMenuItem, Me.SlowToolStripMenuItem})
        Me.SpeedToolStripMenuItem.Name = "SpeedToolStripMenuItem"
        Me.SpeedToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.SpeedToolStripMenuItem.Text = "Speed"
        '
        'NormalToolStripMenuItem
        '
        Me.NormalToolStripMenuItem.Name = "NormalToolStripMenuItem"
        Me.NormalToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.NormalToolStripMenuItem.Text = "Normal"
        '
        'FastToolStripMenuItem
        '
        Me.FastToolStripMenuItem.Name = "FastToolStripMenuItem"
        Me.FastToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.FastToolStripMenuItem.Text = "Fast"
        '
        'SlowToolStripMenuItem
        '
        Me.SlowToolStripMenuItem.Name = "SlowToolStripMenuItem"
        Me.SlowToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.SlowToolStripMenuItem.Text = "Slow"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(12, 20)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSRoundNo, Me.TSRndDetails, Me.TSPointsHand, Me.TSCardsHand, Me.TSPlayingNow, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 647)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 24)
        Me.StatusStrip1.TabIndex = 385
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TSRoundNo
        '
        Me.TSRoundNo.AutoToolTip = True
        Me.TSRoundNo.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSRoundNo.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.TSRoundNo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSRoundNo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TSRoundNo.Name = "TSRoundNo"
        Me.TSRoundNo.Size = New System.Drawing.Size(72, 19)
        Me.TSRoundNo.Text = "Round No. "
        Me.TSRoundNo.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.TSRoundNo.ToolTipText = "Show the current round of 7 being played"
        '
        'TSRndDetails
        '
        Me.TSRndDetails.AutoToolTip = True
        Me.TSRndDetails.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSRndDetails.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.TSRndDetails.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSRndDetails.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TSRndDetails.Name = "TSRndDetails"
        Me.TSRndDetails.Size = New System.Drawing.Size(168, 19)
        Me.TSRndDetails.Text = "The Current Round Contract"
        Me.TSRndDetails.ToolTipText = "Gives details of current conract being played"
        '
        'TSPointsHand
        '
        Me.TSPointsHand.AutoToolTip = True
        Me.TSPointsHand.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSPointsHand.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.TSPointsHand.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TSPointsHand.Name = "TSPointsHand"
        Me.TSPointsHand.Size = New System.Drawing.Size(103, 19)
        Me.TSPointsHand.Text = "Points your hand"
        '
        'TSCardsHand
        '
        Me.TSCardsHand.AutoToolTip = True
        Me.TSCardsHand.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSCardsHand.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.TSCardsHand.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSCardsHand.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TSCardsHand.Name = "TSCardsHand"
        Me.TSCardsHand.Size = New System.Drawing.Size(122, 19)
        Me.TSCardsHand.Text = "Number Cards Hand"
        '
        'TSPlayingNow
        '
        Me.TSPlayingNow.AutoToolTip = True
        Me.TSPlayingNow.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.TSPlayingNow.BorderStyle = System.Windows.Forms.Border3DStyle.RaisedOuter
        Me.TSPlayingNow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TSPlayingNow.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TSPlayingNow.Name = "TSPlayingNow"
        Me.TSPlayingNow.Size = New System.Drawing.Size(79, 19)
        Me.TSPlayingNow.Text = "Playing Now"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.PeachPuff
        Me.ToolStripStatusLabel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(92, 19)
        Me.ToolStripStatusLabel1.Text = "De-Select cards"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 3500
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 20
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.UseAnimation = False
        '
        'CmdStock
        '
        Me.CmdStock.BackColor = System.Drawing.Color.LightCoral
        Me.CmdStock.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmdStock.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdStock.Location = New System.Drawing.Point(295, 534)
        Me.CmdStock.Name = "CmdStock"
        Me.CmdStock.Size = New System.Drawing.Size(133, 23)
        Me.CmdStock.TabIndex = 395
        Me.CmdStock.Text = "Take Stoc&k Card"
        Me.ToolTip1.SetToolTip(Me.CmdStock, "Click to take Stock card")
        Me.CmdStock.UseVisualStyleBackColor = False
        Me.CmdStock.Visible = False
        '
        'CmdDiscard
        '
        Me.CmdDiscard.BackColor = System.Drawing.Color.LightCoral
        Me.CmdDiscard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdDiscard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmdDiscard.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdDiscard.Location = New System.Drawing.Point(434, 534)
        Me.CmdDiscard.Name = "CmdDiscard"
        Me.CmdDiscard.Size = New System.Drawing.Size(133, 23)
        Me.CmdDiscard.TabIndex = 396
        Me.CmdDiscard.Text = "Take &Discard Card"
        Me.ToolTip1.SetToolTip(Me.CmdDiscard, "Click to take Discard card")
        Me.CmdDiscard.UseVisualStyleBackColor = False
        Me.CmdDiscard.Visible = False
        '
        'CmdMayI
        '
        Me.CmdMayI.BackColor = System.Drawing.Color.LightCoral
        Me.CmdMayI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdMayI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmdMayI.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdMayI.Location = New System.Drawing.Point(214, 534)
        Me.CmdMayI.Name = "CmdMayI"
        Me.CmdMayI.Size = New System.Drawing.Size(75, 23)
        Me.CmdMayI.TabIndex = 394
        Me.CmdMayI.Text = "&MAY I"
        Me.ToolTip1.SetToolTip(Me.CmdMayI, "Click to take Discard and Stock card")
        Me.CmdMayI.UseVisualStyleBackColor = False
        Me.CmdMayI.Visible = False
        '
        'CmdPass
        '
        Me.CmdPass.BackColor = System.Drawing.Color.LightCoral
        Me.CmdPass.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.CmdPass.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdPass.Location = New System.Drawing.Point(133, 534)
        Me.CmdPass.Name = "CmdPass"
        Me.CmdPass.Size = New System.Drawing.Size(75, 23)
        Me.CmdPass.TabIndex = 393
        Me.CmdPass.Text = "&PASS"
        Me.ToolTip1.SetToolTip(Me.CmdPass, "Click to Pass on May I")
        Me.CmdPass.UseVisualStyleBackColor = False
        Me.CmdPass.Visible = False
        '
        'LblCardsW
        '
        Me.LblCardsW.AutoSize = True
        Me.LblCardsW.BackColor = System.Drawing.Color.Wheat
        Me.LblCardsW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCardsW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblCardsW.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblCardsW.Location = New System.Drawing.Point(2, 130)
        Me.LblCardsW.Name = "LblCardsW"
        Me.LblCardsW.Size = New System.Drawing.Size(128, 15)
        Me.LblCardsW.TabIndex = 397
        Me.LblCardsW.Text = "No Cards Hand West"
        Me.ToolTip1.SetToolTip(Me.LblCardsW, "Number of cards in Hand West")
        Me.LblCardsW.Visible = False
        '
        'LblHandN
        '
        Me.LblHandN.AutoSize = True
        Me.LblHandN.BackColor = System.Drawing.Color.Wheat
        Me.LblHandN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblHandN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblHandN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblHandN.Location = New System.Drawing.Point(282, 130)
        Me.LblHandN.Name = "LblHandN"
        Me.LblHandN.Size = New System.Drawing.Size(130, 15)
        Me.LblHandN.TabIndex = 398
        Me.LblHandN.Text = "No Cards Hand North"
        Me.ToolTip1.SetToolTip(Me.LblHandN, "in Hand North")
        Me.LblHandN.Visible = False
        '
        'LblHandE
        '
        Me.LblHandE.AutoSize = True
        Me.LblHandE.BackColor = System.Drawing.Color.Wheat
        Me.LblHandE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblHandE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblHandE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblHandE.Location = New System.Drawing.Point(597, 130)
        Me.LblHandE.Name = "LblHandE"
        Me.LblHandE.Size = New System.Drawing.Size(95, 15)
        Me.LblHandE.TabIndex = 399
        Me.LblHandE.Text = "No Cards Hand"
        Me.ToolTip1.SetToolTip(Me.LblHandE, "in Hand East")
        Me.LblHandE.Visible = False
        '
        'CmdTakeBack
        '
        Me.CmdTakeBack.AutoSize = True
        Me.CmdTakeBack.BackColor = System.Drawing.Color.Red
        Me.CmdTakeBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdTakeBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CmdTakeBack.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CmdTakeBack.Location = New System.Drawing.Point(1, 146)
        Me.CmdTakeBack.Name = "CmdTakeBack"
        Me.CmdTakeBack.Size = New System.Drawing.Size(116, 32)
        Me.CmdTakeBack.TabIndex = 415
        Me.CmdTakeBack.Text = "Take Back Melds"
        Me.ToolTip1.SetToolTip(Me.CmdTakeBack, "Click here to take back meld made")
        Me.CmdTakeBack.UseVisualStyleBackColor = False
        Me.CmdTakeBack.Visible = False
        '
        'LblWname
        '
        Me.LblWname.AutoSize = True
        Me.LblWname.BackColor = System.Drawing.Color.Cyan
        Me.LblWname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblWname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblWname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblWname.Location = New System.Drawing.Point(0, 24)
        Me.LblWname.Name = "LblWname"
        Me.LblWname.Size = New System.Drawing.Size(82, 17)
        Me.LblWname.TabIndex = 386
        Me.LblWname.Text = "West Name"
        '
        'LblNname
        '
        Me.LblNname.AutoSize = True
        Me.LblNname.BackColor = System.Drawing.Color.SkyBlue
        Me.LblNname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblNname.ForeColor = System.Drawing.Color.Yellow
        Me.LblNname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblNname.Location = New System.Drawing.Point(264, 24)
        Me.LblNname.Name = "LblNname"
        Me.LblNname.Size = New System.Drawing.Size(86, 17)
        Me.LblNname.TabIndex = 387
        Me.LblNname.Text = "North Name"
        '
        'LblEname
        '
        Me.LblEname.AutoSize = True
        Me.LblEname.BackColor = System.Drawing.Color.LightCoral
        Me.LblEname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblEname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblEname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEname.Location = New System.Drawing.Point(597, 24)
        Me.LblEname.Name = "LblEname"
        Me.LblEname.Size = New System.Drawing.Size(79, 17)
        Me.LblEname.TabIndex = 388
        Me.LblEname.Text = "East Name"
        '
        'LblPname
        '
        Me.LblPname.AutoSize = True
        Me.LblPname.BackColor = System.Drawing.Color.LawnGreen
        Me.LblPname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblPname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblPname.Location = New System.Drawing.Point(1, 551)
        Me.LblPname.Name = "LblPname"
        Me.LblPname.Size = New System.Drawing.Size(91, 17)
        Me.LblPname.TabIndex = 389
        Me.LblPname.Text = "Player Name"
        '
        'LblStock
        '
        Me.LblStock.AutoSize = True
        Me.LblStock.BackColor = System.Drawing.Color.Wheat
        Me.LblStock.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblStock.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblStock.Location = New System.Drawing.Point(1, 534)
        Me.LblStock.Name = "LblStock"
        Me.LblStock.Size = New System.Drawing.Size(60, 17)
        Me.LblStock.TabIndex = 390
        Me.LblStock.Text = "In Stock"
        '
        'BtnSortSets
        '
        Me.BtnSortSets.BackColor = System.Drawing.Color.Moccasin
        Me.BtnSortSets.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSortSets.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSortSets.Location = New System.Drawing.Point(0, 622)
        Me.BtnSortSets.Name = "BtnSortSets"
        Me.BtnSortSets.Size = New System.Drawing.Size(90, 22)
        Me.BtnSortSets.TabIndex = 392
        Me.BtnSortSets.Text = "Sort S&ets"
        Me.BtnSortSets.UseVisualStyleBackColor = False
        '
        'BtnSortSuits
        '
        Me.BtnSortSuits.BackColor = System.Drawing.Color.Moccasin
        Me.BtnSortSuits.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnSortSuits.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BtnSortSuits.Location = New System.Drawing.Point(1, 584)
        Me.BtnSortSuits.Name = "BtnSortSuits"
        Me.BtnSortSuits.Size = New System.Drawing.Size(90, 22)
        Me.BtnSortSuits.TabIndex = 391
        Me.BtnSortSuits.Text = "S&ort Suits"
        Me.BtnSortSuits.UseVisualStyleBackColor = False
        '
        'FramLatestPoints
        '
        Me.FramLatestPoints.AutoSize = True
        Me.FramLatestPoints.BackColor = System.Drawing.Color.Black
        Me.FramLatestPoints.Controls.Add(Me.LblToRnd)
        Me.FramLatestPoints.Controls.Add(Me.LblEpoints)
        Me.FramLatestPoints.Controls.Add(Me.LblNpoints)
        Me.FramLatestPoints.Controls.Add(Me.LblWpoints)
        Me.FramLatestPoints.Controls.Add(Me.LblPpoints)
        Me.FramLatestPoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.FramLatestPoints.ForeColor = System.Drawing.Color.Bisque
        Me.FramLatestPoints.Location = New System.Drawing.Point(450, 24)
        Me.FramLatestPoints.Name = "FramLatestPoints"
        Me.FramLatestPoints.Size = New System.Drawing.Size(119, 121)
        Me.FramLatestPoints.TabIndex = 401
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
        'LblDiscard
        '
        Me.LblDiscard.AutoSize = True
        Me.LblDiscard.BackColor = System.Drawing.Color.Wheat
        Me.LblDiscard.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDiscard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblDiscard.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblDiscard.Location = New System.Drawing.Point(678, 426)
        Me.LblDiscard.Name = "LblDiscard"
        Me.LblDiscard.Size = New System.Drawing.Size(74, 17)
        Me.LblDiscard.TabIndex = 414
        Me.LblDiscard.Text = "In Discard"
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
        Me.FramStats.Location = New System.Drawing.Point(2, 202)
        Me.FramStats.Name = "FramStats"
        Me.FramStats.Size = New System.Drawing.Size(290, 170)
        Me.FramStats.TabIndex = 416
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
        Me.LblPercentE.Location = New System.Drawing.Point(234, 118)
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
        Me.LblNumWonE.Location = New System.Drawing.Point(188, 118)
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
        Me.LblPercentN.Location = New System.Drawing.Point(234, 93)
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
        Me.LblNumWonN.Location = New System.Drawing.Point(188, 93)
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
        Me.LblPercentW.Location = New System.Drawing.Point(234, 66)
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
        Me.LblNumWonW.Location = New System.Drawing.Point(188, 66)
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
        Me.LblPercentP.Location = New System.Drawing.Point(234, 37)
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
        Me.LblNumWonP.Location = New System.Drawing.Point(188, 38)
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
        Me.LblNumPlayed.Location = New System.Drawing.Point(214, 16)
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
        'LblDisCardName
        '
        Me.LblDisCardName.AutoSize = True
        Me.LblDisCardName.BackColor = System.Drawing.Color.Wheat
        Me.LblDisCardName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDisCardName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LblDisCardName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblDisCardName.Location = New System.Drawing.Point(659, 534)
        Me.LblDisCardName.Name = "LblDisCardName"
        Me.LblDisCardName.Size = New System.Drawing.Size(73, 17)
        Me.LblDisCardName.TabIndex = 417
        Me.LblDisCardName.Text = "What card"
        '
        'Table
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PaleGreen
        Me.ClientSize = New System.Drawing.Size(784, 671)
        Me.Controls.Add(Me.LblDisCardName)
        Me.Controls.Add(Me.FramStats)
        Me.Controls.Add(Me.CmdTakeBack)
        Me.Controls.Add(Me.LblDiscard)
        Me.Controls.Add(Me.FramLatestPoints)
        Me.Controls.Add(Me.LblHandE)
        Me.Controls.Add(Me.LblHandN)
        Me.Controls.Add(Me.LblCardsW)
        Me.Controls.Add(Me.CmdStock)
        Me.Controls.Add(Me.CmdDiscard)
        Me.Controls.Add(Me.CmdMayI)
        Me.Controls.Add(Me.CmdPass)
        Me.Controls.Add(Me.BtnSortSets)
        Me.Controls.Add(Me.BtnSortSuits)
        Me.Controls.Add(Me.LblStock)
        Me.Controls.Add(Me.LblPname)
        Me.Controls.Add(Me.LblEname)
        Me.Controls.Add(Me.LblNname)
        Me.Controls.Add(Me.LblWname)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.LblP)
        Me.Controls.Add(Me.LblGenInfo)
        Me.Controls.Add(Me.LblBots)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Table"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contract RummyII"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.FramLatestPoints.ResumeLayout(False)
        Me.FramLatestPoints.PerformLayout()
        Me.FramStats.ResumeLayout(False)
        Me.FramStats.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
