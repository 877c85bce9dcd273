Partial Class Table
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Table))
        Me.CmdNextTrick = New System.Windows.Forms.Button()
        Me.lblWname = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.PlayF2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewGameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpF1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BidEuchreHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GameStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewGamesOneAndLostToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EraseGameStatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LblLeadDealW = New System.Windows.Forms.Label()
        Me.LblLeadDealN = New System.Windows.Forms.Label()
        Me.LblLeadDealE = New System.Windows.Forms.Label()
        Me.TheirTricks = New System.Windows.Forms.Label()
        Me.GroupBoxTheirScore = New System.Windows.Forms.GroupBox()
        Me.TheirScore10 = New System.Windows.Forms.Label()
        Me.TheirScore9 = New System.Windows.Forms.Label()
        Me.TheirScore8 = New System.Windows.Forms.Label()
        Me.TheirScore7 = New System.Windows.Forms.Label()
        Me.TheirScore6 = New System.Windows.Forms.Label()
        Me.TheirScore5 = New System.Windows.Forms.Label()
        Me.TheirScore4 = New System.Windows.Forms.Label()
        Me.TheirScore3 = New System.Windows.Forms.Label()
        Me.TheirScore2 = New System.Windows.Forms.Label()
        Me.TheirScore1 = New System.Windows.Forms.Label()
        Me.YourTricks = New System.Windows.Forms.Label()
        Me.GroupBoxYourScore = New System.Windows.Forms.GroupBox()
        Me.YourScore10 = New System.Windows.Forms.Label()
        Me.YourScore9 = New System.Windows.Forms.Label()
        Me.YourScore8 = New System.Windows.Forms.Label()
        Me.YourScore7 = New System.Windows.Forms.Label()
        Me.YourScore6 = New System.Windows.Forms.Label()
        Me.YourScore5 = New System.Windows.Forms.Label()
        Me.YourScore4 = New System.Windows.Forms.Label()
        Me.YourScore3 = New System.Windows.Forms.Label()
        Me.YourScore2 = New System.Windows.Forms.Label()
        Me.YourScore1 = New System.Windows.Forms.Label()
        Me.LblLeadDealS = New System.Windows.Forms.Label()
        Me.LblRndNumber = New System.Windows.Forms.Label()
        Me.LblPTricks = New System.Windows.Forms.Label()
        Me.StatusArea = New System.Windows.Forms.RichTextBox()
        Me.LblName = New System.Windows.Forms.Label()
        Me.LblEName = New System.Windows.Forms.Label()
        Me.LblSname = New System.Windows.Forms.Label()
        Me.BtnPickItUpS = New System.Windows.Forms.Button()
        Me.BtnPassS = New System.Windows.Forms.Button()
        Me.LblNorthTrumps = New System.Windows.Forms.Label()
        Me.LblEastTrumps = New System.Windows.Forms.Label()
        Me.LblSouthTrumps = New System.Windows.Forms.Label()
        Me.LblWestTrumps = New System.Windows.Forms.Label()
        Me.LblETricks = New System.Windows.Forms.Label()
        Me.LblWTricks = New System.Windows.Forms.Label()
        Me.LblNTricks = New System.Windows.Forms.Label()
        Me.BidBox = New System.Windows.Forms.GroupBox()
        Me.BtnMakeBid = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RBClubs = New System.Windows.Forms.RadioButton()
        Me.RBPass = New System.Windows.Forms.RadioButton()
        Me.RBHearts = New System.Windows.Forms.RadioButton()
        Me.RBSpades = New System.Windows.Forms.RadioButton()
        Me.RBDiamonds = New System.Windows.Forms.RadioButton()
        Me.LblPInstruct = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBoxTheirScore.SuspendLayout()
        Me.GroupBoxYourScore.SuspendLayout()
        Me.BidBox.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdNextTrick
        '
        Me.CmdNextTrick.BackColor = System.Drawing.Color.Lime
        Me.CmdNextTrick.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdNextTrick.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdNextTrick.ForeColor = System.Drawing.Color.Black
        Me.CmdNextTrick.Location = New System.Drawing.Point(330, 271)
        Me.CmdNextTrick.Name = "CmdNextTrick"
        Me.CmdNextTrick.Size = New System.Drawing.Size(89, 27)
        Me.CmdNextTrick.TabIndex = 305
        Me.CmdNextTrick.Text = "Ca&rry On"
        Me.CmdNextTrick.UseVisualStyleBackColor = False
        Me.CmdNextTrick.Visible = False
        '
        'lblWname
        '
        Me.lblWname.AutoSize = True
        Me.lblWname.BackColor = System.Drawing.Color.Coral
        Me.lblWname.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWname.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWname.ForeColor = System.Drawing.Color.Black
        Me.lblWname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblWname.Location = New System.Drawing.Point(0, 24)
        Me.lblWname.Name = "lblWname"
        Me.lblWname.Size = New System.Drawing.Size(108, 21)
        Me.lblWname.TabIndex = 352
        Me.lblWname.Text = "Left Opponent"
        Me.lblWname.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Turquoise
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlayF2ToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpF1ToolStripMenuItem, Me.GameStatisticsToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(867, 24)
        Me.MenuStrip1.TabIndex = 353
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'PlayF2ToolStripMenuItem
        '
        Me.PlayF2ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewGameToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.PlayF2ToolStripMenuItem.Name = "PlayF2ToolStripMenuItem"
        Me.PlayF2ToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.PlayF2ToolStripMenuItem.Text = "Play -F2"
        '
        'NewGameToolStripMenuItem
        '
        Me.NewGameToolStripMenuItem.Name = "NewGameToolStripMenuItem"
        Me.NewGameToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.NewGameToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.NewGameToolStripMenuItem.Text = "New Game"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(81, 20)
        Me.OptionsToolStripMenuItem.Text = "Options -F4"
        '
        'HelpF1ToolStripMenuItem
        '
        Me.HelpF1ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BidEuchreHelpToolStripMenuItem})
        Me.HelpF1ToolStripMenuItem.Name = "HelpF1ToolStripMenuItem"
        Me.HelpF1ToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.HelpF1ToolStripMenuItem.Text = "Help - F1"
        '
        'BidEuchreHelpToolStripMenuItem
        '
        Me.BidEuchreHelpToolStripMenuItem.Name = "BidEuchreHelpToolStripMenuItem"
        Me.BidEuchreHelpToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.BidEuchreHelpToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.BidEuchreHelpToolStripMenuItem.Text = "Bid Euchre Help"
        '
        'GameStatisticsToolStripMenuItem
        '
        Me.GameStatisticsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewGamesOneAndLostToolStripMenuItem, Me.EraseGameStatisticsToolStripMenuItem})
        Me.GameStatisticsToolStripMenuItem.Name = "GameStatisticsToolStripMenuItem"
        Me.GameStatisticsToolStripMenuItem.Size = New System.Drawing.Size(99, 20)
        Me.GameStatisticsToolStripMenuItem.Text = "Game Statistics"
        '
        'ViewGamesOneAndLostToolStripMenuItem
        '
        Me.ViewGamesOneAndLostToolStripMenuItem.Name = "ViewGamesOneAndLostToolStripMenuItem"
        Me.ViewGamesOneAndLostToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ViewGamesOneAndLostToolStripMenuItem.Text = "View games one and lost"
        '
        'EraseGameStatisticsToolStripMenuItem
        '
        Me.EraseGameStatisticsToolStripMenuItem.Name = "EraseGameStatisticsToolStripMenuItem"
        Me.EraseGameStatisticsToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.EraseGameStatisticsToolStripMenuItem.Text = "Erase game statistics"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'LblLeadDealW
        '
        Me.LblLeadDealW.AutoSize = True
        Me.LblLeadDealW.BackColor = System.Drawing.Color.Coral
        Me.LblLeadDealW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLeadDealW.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLeadDealW.ForeColor = System.Drawing.Color.Black
        Me.LblLeadDealW.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblLeadDealW.Location = New System.Drawing.Point(0, 45)
        Me.LblLeadDealW.Name = "LblLeadDealW"
        Me.LblLeadDealW.Padding = New System.Windows.Forms.Padding(1)
        Me.LblLeadDealW.Size = New System.Drawing.Size(79, 23)
        Me.LblLeadDealW.TabIndex = 355
        Me.LblLeadDealW.Text = "DEALER"
        Me.LblLeadDealW.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.LblLeadDealW, "Left Opponet is the dealer.")
        Me.LblLeadDealW.Visible = False
        '
        'LblLeadDealN
        '
        Me.LblLeadDealN.AutoSize = True
        Me.LblLeadDealN.BackColor = System.Drawing.Color.PeachPuff
        Me.LblLeadDealN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLeadDealN.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLeadDealN.ForeColor = System.Drawing.Color.Black
        Me.LblLeadDealN.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblLeadDealN.Location = New System.Drawing.Point(384, 24)
        Me.LblLeadDealN.Name = "LblLeadDealN"
        Me.LblLeadDealN.Padding = New System.Windows.Forms.Padding(1)
        Me.LblLeadDealN.Size = New System.Drawing.Size(79, 23)
        Me.LblLeadDealN.TabIndex = 357
        Me.LblLeadDealN.Text = "DEALER"
        Me.LblLeadDealN.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.LblLeadDealN, "Your Partner is dealer this hand.")
        Me.LblLeadDealN.Visible = False
        '
        'LblLeadDealE
        '
        Me.LblLeadDealE.AutoSize = True
        Me.LblLeadDealE.BackColor = System.Drawing.Color.Coral
        Me.LblLeadDealE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLeadDealE.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLeadDealE.ForeColor = System.Drawing.Color.Black
        Me.LblLeadDealE.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblLeadDealE.Location = New System.Drawing.Point(691, 47)
        Me.LblLeadDealE.Name = "LblLeadDealE"
        Me.LblLeadDealE.Size = New System.Drawing.Size(77, 21)
        Me.LblLeadDealE.TabIndex = 359
        Me.LblLeadDealE.Text = "DEALER"
        Me.LblLeadDealE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.LblLeadDealE, "Right Opponents is the dealer.")
        Me.LblLeadDealE.Visible = False
        '
        'TheirTricks
        '
        Me.TheirTricks.AutoSize = True
        Me.TheirTricks.BackColor = System.Drawing.Color.Transparent
        Me.TheirTricks.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TheirTricks.ForeColor = System.Drawing.Color.Coral
        Me.TheirTricks.Location = New System.Drawing.Point(12, 451)
        Me.TheirTricks.Name = "TheirTricks"
        Me.TheirTricks.Size = New System.Drawing.Size(85, 14)
        Me.TheirTricks.TabIndex = 360
        Me.TheirTricks.Text = "Their Tricks"
        Me.ToolTip1.SetToolTip(Me.TheirTricks, "TheirTricks taken this hand.")
        '
        'GroupBoxTheirScore
        '
        Me.GroupBoxTheirScore.BackColor = System.Drawing.Color.Coral
        Me.GroupBoxTheirScore.Controls.Add(Me.TheirScore10)
        Me.GroupBoxTheirScore.Controls.Add(Me.TheirScore9)
        Me.GroupBoxTheirScore.Controls.Add(Me.TheirScore8)
        Me.GroupBoxTheirScore.Controls.Add(Me.TheirScore7)
        Me.GroupBoxTheirScore.Controls.Add(Me.TheirScore6)
        Me.GroupBoxTheirScore.Controls.Add(Me.TheirScore5)
        Me.GroupBoxTheirScore.Controls.Add(Me.TheirScore4)
        Me.GroupBoxTheirScore.Controls.Add(Me.TheirScore3)
        Me.GroupBoxTheirScore.Controls.Add(Me.TheirScore2)
        Me.GroupBoxTheirScore.Controls.Add(Me.TheirScore1)
        Me.GroupBoxTheirScore.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxTheirScore.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxTheirScore.Location = New System.Drawing.Point(766, 123)
        Me.GroupBoxTheirScore.Name = "GroupBoxTheirScore"
        Me.GroupBoxTheirScore.Size = New System.Drawing.Size(99, 211)
        Me.GroupBoxTheirScore.TabIndex = 361
        Me.GroupBoxTheirScore.TabStop = False
        Me.GroupBoxTheirScore.Text = "Their Score"
        Me.ToolTip1.SetToolTip(Me.GroupBoxTheirScore, "Their team current score out of 10")
        '
        'TheirScore10
        '
        Me.TheirScore10.Image = My.Resources.Resources.SPADE
        Me.TheirScore10.Location = New System.Drawing.Point(49, 163)
        Me.TheirScore10.Name = "TheirScore10"
        Me.TheirScore10.Size = New System.Drawing.Size(37, 37)
        Me.TheirScore10.TabIndex = 9
        Me.TheirScore10.Visible = False
        '
        'TheirScore9
        '
        Me.TheirScore9.Image = My.Resources.Resources.SPADE
        Me.TheirScore9.Location = New System.Drawing.Point(6, 163)
        Me.TheirScore9.Name = "TheirScore9"
        Me.TheirScore9.Size = New System.Drawing.Size(37, 37)
        Me.TheirScore9.TabIndex = 8
        Me.TheirScore9.Visible = False
        '
        'TheirScore8
        '
        Me.TheirScore8.Image = My.Resources.Resources.SPADE
        Me.TheirScore8.Location = New System.Drawing.Point(49, 129)
        Me.TheirScore8.Name = "TheirScore8"
        Me.TheirScore8.Size = New System.Drawing.Size(37, 37)
        Me.TheirScore8.TabIndex = 7
        Me.TheirScore8.Visible = False
        '
        'TheirScore7
        '
        Me.TheirScore7.Image = My.Resources.Resources.SPADE
        Me.TheirScore7.Location = New System.Drawing.Point(6, 129)
        Me.TheirScore7.Name = "TheirScore7"
        Me.TheirScore7.Size = New System.Drawing.Size(37, 37)
        Me.TheirScore7.TabIndex = 6
        Me.TheirScore7.Visible = False
        '
        'TheirScore6
        '
        Me.TheirScore6.Image = My.Resources.Resources.SPADE
        Me.TheirScore6.Location = New System.Drawing.Point(49, 92)
        Me.TheirScore6.Name = "TheirScore6"
        Me.TheirScore6.Size = New System.Drawing.Size(37, 37)
        Me.TheirScore6.TabIndex = 5
        Me.TheirScore6.Visible = False
        '
        'TheirScore5
        '
        Me.TheirScore5.Image = My.Resources.Resources.SPADE
        Me.TheirScore5.Location = New System.Drawing.Point(6, 92)
        Me.TheirScore5.Name = "TheirScore5"
        Me.TheirScore5.Size = New System.Drawing.Size(37, 37)
        Me.TheirScore5.TabIndex = 4
        Me.TheirScore5.Visible = False
        '
        'TheirScore4
        '
        Me.TheirScore4.Image = My.Resources.Resources.SPADE
        Me.TheirScore4.Location = New System.Drawing.Point(49, 55)
        Me.TheirScore4.Name = "TheirScore4"
        Me.TheirScore4.Size = New System.Drawing.Size(37, 37)
        Me.TheirScore4.TabIndex = 3
        Me.TheirScore4.Visible = False
        '
        'TheirScore3
        '
        Me.TheirScore3.Image = My.Resources.Resources.SPADE
        Me.TheirScore3.Location = New System.Drawing.Point(6, 55)
        Me.TheirScore3.Name = "TheirScore3"
        Me.TheirScore3.Size = New System.Drawing.Size(37, 37)
        Me.TheirScore3.TabIndex = 2
        Me.TheirScore3.Visible = False
        '
        'TheirScore2
        '
        Me.TheirScore2.Image = My.Resources.Resources.SPADE
        Me.TheirScore2.Location = New System.Drawing.Point(49, 18)
        Me.TheirScore2.Name = "TheirScore2"
        Me.TheirScore2.Size = New System.Drawing.Size(37, 37)
        Me.TheirScore2.TabIndex = 1
        Me.TheirScore2.Visible = False
        '
        'TheirScore1
        '
        Me.TheirScore1.Image = My.Resources.Resources.SPADE
        Me.TheirScore1.Location = New System.Drawing.Point(6, 18)
        Me.TheirScore1.Name = "TheirScore1"
        Me.TheirScore1.Size = New System.Drawing.Size(37, 37)
        Me.TheirScore1.TabIndex = 0
        Me.TheirScore1.Visible = False
        '
        'YourTricks
        '
        Me.YourTricks.AutoSize = True
        Me.YourTricks.BackColor = System.Drawing.Color.Transparent
        Me.YourTricks.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.YourTricks.ForeColor = System.Drawing.Color.PeachPuff
        Me.YourTricks.Location = New System.Drawing.Point(9, 486)
        Me.YourTricks.Name = "YourTricks"
        Me.YourTricks.Size = New System.Drawing.Size(88, 14)
        Me.YourTricks.TabIndex = 362
        Me.YourTricks.Text = "Your Tricks:"
        Me.ToolTip1.SetToolTip(Me.YourTricks, "Tricks taken this hand by your team.")
        '
        'GroupBoxYourScore
        '
        Me.GroupBoxYourScore.BackColor = System.Drawing.Color.PeachPuff
        Me.GroupBoxYourScore.Controls.Add(Me.YourScore10)
        Me.GroupBoxYourScore.Controls.Add(Me.YourScore9)
        Me.GroupBoxYourScore.Controls.Add(Me.YourScore8)
        Me.GroupBoxYourScore.Controls.Add(Me.YourScore7)
        Me.GroupBoxYourScore.Controls.Add(Me.YourScore6)
        Me.GroupBoxYourScore.Controls.Add(Me.YourScore5)
        Me.GroupBoxYourScore.Controls.Add(Me.YourScore4)
        Me.GroupBoxYourScore.Controls.Add(Me.YourScore3)
        Me.GroupBoxYourScore.Controls.Add(Me.YourScore2)
        Me.GroupBoxYourScore.Controls.Add(Me.YourScore1)
        Me.GroupBoxYourScore.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxYourScore.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxYourScore.Location = New System.Drawing.Point(762, 378)
        Me.GroupBoxYourScore.Name = "GroupBoxYourScore"
        Me.GroupBoxYourScore.Size = New System.Drawing.Size(96, 207)
        Me.GroupBoxYourScore.TabIndex = 363
        Me.GroupBoxYourScore.TabStop = False
        Me.GroupBoxYourScore.Text = "Your Score"
        Me.ToolTip1.SetToolTip(Me.GroupBoxYourScore, "Your team current score out of 10")
        '
        'YourScore10
        '
        Me.YourScore10.Image = My.Resources.Resources.HEART
        Me.YourScore10.Location = New System.Drawing.Point(49, 163)
        Me.YourScore10.Name = "YourScore10"
        Me.YourScore10.Size = New System.Drawing.Size(37, 37)
        Me.YourScore10.TabIndex = 9
        Me.YourScore10.Visible = False
        '
        'YourScore9
        '
        Me.YourScore9.Image = My.Resources.Resources.HEART
        Me.YourScore9.Location = New System.Drawing.Point(6, 163)
        Me.YourScore9.Name = "YourScore9"
        Me.YourScore9.Size = New System.Drawing.Size(37, 37)
        Me.YourScore9.TabIndex = 8
        Me.YourScore9.Visible = False
        '
        'YourScore8
        '
        Me.YourScore8.Image = My.Resources.Resources.HEART
        Me.YourScore8.Location = New System.Drawing.Point(53, 129)
        Me.YourScore8.Name = "YourScore8"
        Me.YourScore8.Size = New System.Drawing.Size(37, 37)
        Me.YourScore8.TabIndex = 7
        Me.YourScore8.Visible = False
        '
        'YourScore7
        '
        Me.YourScore7.Image = My.Resources.Resources.HEART
        Me.YourScore7.Location = New System.Drawing.Point(6, 129)
        Me.YourScore7.Name = "YourScore7"
        Me.YourScore7.Size = New System.Drawing.Size(37, 37)
        Me.YourScore7.TabIndex = 6
        Me.YourScore7.Visible = False
        '
        'YourScore6
        '
        Me.YourScore6.Image = My.Resources.Resources.HEART
        Me.YourScore6.Location = New System.Drawing.Point(49, 92)
        Me.YourScore6.Name = "YourScore6"
        Me.YourScore6.Size = New System.Drawing.Size(37, 37)
        Me.YourScore6.TabIndex = 5
        Me.YourScore6.Visible = False
        '
        'YourScore5
        '
        Me.YourScore5.Image = My.Resources.Resources.HEART
        Me.YourScore5.Location = New System.Drawing.Point(6, 92)
        Me.YourScore5.Name = "YourScore5"
        Me.YourScore5.Size = New System.Drawing.Size(37, 37)
        Me.YourScore5.TabIndex = 4
        Me.YourScore5.Visible = False
        '
        'YourScore4
        '
        Me.YourScore4.Image = My.Resources.Resources.HEART
        Me.YourScore4.Location = New System.Drawing.Point(49, 55)
        Me.YourScore4.Name = "YourScore4"
        Me.YourScore4.Size = New System.Drawing.Size(37, 37)
        Me.YourScore4.TabIndex = 3
        Me.YourScore4.Visible = False
        '
        'YourScore3
        '
        Me.YourScore3.Image = My.Resources.Resources.HEART
        Me.YourScore3.Location = New System.Drawing.Point(6, 55)
        Me.YourScore3.Name = "YourScore3"
        Me.YourScore3.Size = New System.Drawing.Size(37, 37)
        Me.YourScore3.TabIndex = 2
        Me.YourScore3.Visible = False
        '
        'YourScore2
        '
        Me.YourScore2.Image = My.Resources.Resources.HEART
        Me.YourScore2.Location = New System.Drawing.Point(49, 18)
        Me.YourScore2.Name = "YourScore2"
        Me.YourScore2.Size = New System.Drawing.Size(37, 37)
        Me.YourScore2.TabIndex = 1
        Me.YourScore2.Visible = False
        '
        'YourScore1
        '
        Me.YourScore1.Image = My.Resources.Resources.HEART
        Me.YourScore1.Location = New System.Drawing.Point(6, 18)
        Me.YourScore1.Name = "YourScore1"
        Me.YourScore1.Size = New System.Drawing.Size(37, 37)
        Me.YourScore1.TabIndex = 0
        Me.YourScore1.Visible = False
        '
        'LblLeadDealS
        '
        Me.LblLeadDealS.AutoSize = True
        Me.LblLeadDealS.BackColor = System.Drawing.Color.PeachPuff
        Me.LblLeadDealS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblLeadDealS.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLeadDealS.ForeColor = System.Drawing.Color.Black
        Me.LblLeadDealS.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblLeadDealS.Location = New System.Drawing.Point(308, 482)
        Me.LblLeadDealS.Name = "LblLeadDealS"
        Me.LblLeadDealS.Size = New System.Drawing.Size(77, 21)
        Me.LblLeadDealS.TabIndex = 365
        Me.LblLeadDealS.Text = "DEALER"
        Me.LblLeadDealS.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.LblLeadDealS, "You are the dealer this hand.")
        Me.LblLeadDealS.Visible = False
        '
        'LblRndNumber
        '
        Me.LblRndNumber.AutoSize = True
        Me.LblRndNumber.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.LblRndNumber.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRndNumber.Font = New System.Drawing.Font("Verdana", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRndNumber.ForeColor = System.Drawing.Color.Black
        Me.LblRndNumber.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblRndNumber.Location = New System.Drawing.Point(709, 588)
        Me.LblRndNumber.Name = "LblRndNumber"
        Me.LblRndNumber.Size = New System.Drawing.Size(132, 20)
        Me.LblRndNumber.TabIndex = 368
        Me.LblRndNumber.Text = "Round Number"
        Me.LblRndNumber.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.LblRndNumber, "Number of rounds played")
        '
        'LblPTricks
        '
        Me.LblPTricks.AutoSize = True
        Me.LblPTricks.BackColor = System.Drawing.Color.PeachPuff
        Me.LblPTricks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblPTricks.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPTricks.Location = New System.Drawing.Point(431, 483)
        Me.LblPTricks.Name = "LblPTricks"
        Me.LblPTricks.Size = New System.Drawing.Size(58, 20)
        Me.LblPTricks.TabIndex = 376
        Me.LblPTricks.Text = "Tricks"
        Me.ToolTip1.SetToolTip(Me.LblPTricks, "Trick you have made this hand")
        '
        'StatusArea
        '
        Me.StatusArea.BackColor = System.Drawing.Color.DarkBlue
        Me.StatusArea.CausesValidation = False
        Me.StatusArea.DetectUrls = False
        Me.StatusArea.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusArea.ForeColor = System.Drawing.Color.Cyan
        Me.StatusArea.Location = New System.Drawing.Point(0, 634)
        Me.StatusArea.Name = "StatusArea"
        Me.StatusArea.ReadOnly = True
        Me.StatusArea.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.StatusArea.Size = New System.Drawing.Size(867, 67)
        Me.StatusArea.TabIndex = 354
        Me.StatusArea.Text = ""
        '
        'LblName
        '
        Me.LblName.AutoSize = True
        Me.LblName.BackColor = System.Drawing.Color.PeachPuff
        Me.LblName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblName.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblName.ForeColor = System.Drawing.Color.Black
        Me.LblName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblName.Location = New System.Drawing.Point(202, 25)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(119, 21)
        Me.LblName.TabIndex = 356
        Me.LblName.Text = "Player's Partner"
        Me.LblName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblEName
        '
        Me.LblEName.AutoSize = True
        Me.LblEName.BackColor = System.Drawing.Color.Coral
        Me.LblEName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblEName.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblEName.ForeColor = System.Drawing.Color.Black
        Me.LblEName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblEName.Location = New System.Drawing.Point(691, 26)
        Me.LblEName.Name = "LblEName"
        Me.LblEName.Size = New System.Drawing.Size(119, 21)
        Me.LblEName.TabIndex = 358
        Me.LblEName.Text = "Right Opponent"
        Me.LblEName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LblSname
        '
        Me.LblSname.AutoSize = True
        Me.LblSname.BackColor = System.Drawing.Color.PeachPuff
        Me.LblSname.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSname.Font = New System.Drawing.Font("Times New Roman", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSname.ForeColor = System.Drawing.Color.Black
        Me.LblSname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LblSname.Location = New System.Drawing.Point(171, 481)
        Me.LblSname.Name = "LblSname"
        Me.LblSname.Size = New System.Drawing.Size(54, 21)
        Me.LblSname.TabIndex = 364
        Me.LblSname.Text = "Player"
        Me.LblSname.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BtnPickItUpS
        '
        Me.BtnPickItUpS.BackColor = System.Drawing.Color.Gold
        Me.BtnPickItUpS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnPickItUpS.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPickItUpS.ForeColor = System.Drawing.Color.Black
        Me.BtnPickItUpS.Location = New System.Drawing.Point(171, 451)
        Me.BtnPickItUpS.Name = "BtnPickItUpS"
        Me.BtnPickItUpS.Size = New System.Drawing.Size(89, 27)
        Me.BtnPickItUpS.TabIndex = 367
        Me.BtnPickItUpS.Text = "Pick It Up"
        Me.BtnPickItUpS.UseVisualStyleBackColor = False
        Me.BtnPickItUpS.Visible = False
        '
        'BtnPassS
        '
        Me.BtnPassS.BackColor = System.Drawing.Color.Gold
        Me.BtnPassS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnPassS.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPassS.ForeColor = System.Drawing.Color.Black
        Me.BtnPassS.Location = New System.Drawing.Point(308, 452)
        Me.BtnPassS.Name = "BtnPassS"
        Me.BtnPassS.Size = New System.Drawing.Size(89, 27)
        Me.BtnPassS.TabIndex = 366
        Me.BtnPassS.Text = "I Pass"
        Me.BtnPassS.UseVisualStyleBackColor = False
        Me.BtnPassS.Visible = False
        '
        'LblNorthTrumps
        '
        Me.LblNorthTrumps.BackColor = System.Drawing.Color.LawnGreen
        Me.LblNorthTrumps.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNorthTrumps.Location = New System.Drawing.Point(592, 24)
        Me.LblNorthTrumps.Name = "LblNorthTrumps"
        Me.LblNorthTrumps.Size = New System.Drawing.Size(52, 49)
        Me.LblNorthTrumps.TabIndex = 370
        Me.LblNorthTrumps.Visible = False
        '
        'LblEastTrumps
        '
        Me.LblEastTrumps.BackColor = System.Drawing.Color.LawnGreen
        Me.LblEastTrumps.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblEastTrumps.Location = New System.Drawing.Point(701, 188)
        Me.LblEastTrumps.Name = "LblEastTrumps"
        Me.LblEastTrumps.Size = New System.Drawing.Size(52, 49)
        Me.LblEastTrumps.TabIndex = 371
        Me.LblEastTrumps.Visible = False
        '
        'LblSouthTrumps
        '
        Me.LblSouthTrumps.BackColor = System.Drawing.Color.LawnGreen
        Me.LblSouthTrumps.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSouthTrumps.Location = New System.Drawing.Point(531, 559)
        Me.LblSouthTrumps.Name = "LblSouthTrumps"
        Me.LblSouthTrumps.Size = New System.Drawing.Size(52, 49)
        Me.LblSouthTrumps.TabIndex = 372
        Me.LblSouthTrumps.Visible = False
        '
        'LblWestTrumps
        '
        Me.LblWestTrumps.BackColor = System.Drawing.Color.LawnGreen
        Me.LblWestTrumps.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblWestTrumps.Location = New System.Drawing.Point(0, 188)
        Me.LblWestTrumps.Name = "LblWestTrumps"
        Me.LblWestTrumps.Size = New System.Drawing.Size(52, 49)
        Me.LblWestTrumps.TabIndex = 373
        Me.LblWestTrumps.Visible = False
        '
        'LblETricks
        '
        Me.LblETricks.AutoSize = True
        Me.LblETricks.BackColor = System.Drawing.Color.Coral
        Me.LblETricks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblETricks.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblETricks.Location = New System.Drawing.Point(695, 68)
        Me.LblETricks.Name = "LblETricks"
        Me.LblETricks.Size = New System.Drawing.Size(58, 20)
        Me.LblETricks.TabIndex = 374
        Me.LblETricks.Text = "Tricks"
        '
        'LblWTricks
        '
        Me.LblWTricks.AutoSize = True
        Me.LblWTricks.BackColor = System.Drawing.Color.Coral
        Me.LblWTricks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblWTricks.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblWTricks.Location = New System.Drawing.Point(0, 68)
        Me.LblWTricks.Name = "LblWTricks"
        Me.LblWTricks.Size = New System.Drawing.Size(62, 20)
        Me.LblWTricks.TabIndex = 375
        Me.LblWTricks.Text = "Tricks"
        '
        'LblNTricks
        '
        Me.LblNTricks.AutoSize = True
        Me.LblNTricks.BackColor = System.Drawing.Color.PeachPuff
        Me.LblNTricks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblNTricks.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNTricks.Location = New System.Drawing.Point(494, 25)
        Me.LblNTricks.Name = "LblNTricks"
        Me.LblNTricks.Size = New System.Drawing.Size(58, 20)
        Me.LblNTricks.TabIndex = 377
        Me.LblNTricks.Text = "Tricks"
        '
        'BidBox
        '
        Me.BidBox.BackColor = System.Drawing.Color.LightSteelBlue
        Me.BidBox.Controls.Add(Me.BtnMakeBid)
        Me.BidBox.Controls.Add(Me.GroupBox3)
        Me.BidBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BidBox.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BidBox.Location = New System.Drawing.Point(266, 215)
        Me.BidBox.Name = "BidBox"
        Me.BidBox.Size = New System.Drawing.Size(234, 169)
        Me.BidBox.TabIndex = 378
        Me.BidBox.TabStop = False
        Me.BidBox.Text = "Choose Trump or Pass"
        Me.BidBox.Visible = False
        '
        'BtnMakeBid
        '
        Me.BtnMakeBid.BackColor = System.Drawing.Color.Gold
        Me.BtnMakeBid.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnMakeBid.Location = New System.Drawing.Point(73, 132)
        Me.BtnMakeBid.Name = "BtnMakeBid"
        Me.BtnMakeBid.Size = New System.Drawing.Size(87, 23)
        Me.BtnMakeBid.TabIndex = 7
        Me.BtnMakeBid.Text = "&Finished"
        Me.BtnMakeBid.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RBClubs)
        Me.GroupBox3.Controls.Add(Me.RBPass)
        Me.GroupBox3.Controls.Add(Me.RBHearts)
        Me.GroupBox3.Controls.Add(Me.RBSpades)
        Me.GroupBox3.Controls.Add(Me.RBDiamonds)
        Me.GroupBox3.Font = New System.Drawing.Font("Times New Roman", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(6, 28)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(197, 98)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Click Tricks"
        '
        'RBClubs
        '
        Me.RBClubs.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RBClubs.Image = CType(resources.GetObject("RBClubs.Image"), System.Drawing.Image)
        Me.RBClubs.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBClubs.Location = New System.Drawing.Point(104, 47)
        Me.RBClubs.Name = "RBClubs"
        Me.RBClubs.Size = New System.Drawing.Size(81, 19)
        Me.RBClubs.TabIndex = 2
        Me.RBClubs.TabStop = True
        Me.RBClubs.Text = "Clubs"
        Me.RBClubs.UseVisualStyleBackColor = True
        '
        'RBPass
        '
        Me.RBPass.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RBPass.Font = New System.Drawing.Font("Times New Roman", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBPass.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBPass.Location = New System.Drawing.Point(85, 71)
        Me.RBPass.Name = "RBPass"
        Me.RBPass.Size = New System.Drawing.Size(78, 19)
        Me.RBPass.TabIndex = 1
        Me.RBPass.TabStop = True
        Me.RBPass.Text = "I PASS"
        Me.RBPass.UseVisualStyleBackColor = True
        '
        'RBHearts
        '
        Me.RBHearts.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RBHearts.Image = CType(resources.GetObject("RBHearts.Image"), System.Drawing.Image)
        Me.RBHearts.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBHearts.Location = New System.Drawing.Point(7, 46)
        Me.RBHearts.Name = "RBHearts"
        Me.RBHearts.Size = New System.Drawing.Size(91, 19)
        Me.RBHearts.TabIndex = 0
        Me.RBHearts.TabStop = True
        Me.RBHearts.Text = "Hearts"
        Me.RBHearts.UseVisualStyleBackColor = True
        '
        'RBSpades
        '
        Me.RBSpades.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RBSpades.Image = CType(resources.GetObject("RBSpades.Image"), System.Drawing.Image)
        Me.RBSpades.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBSpades.Location = New System.Drawing.Point(104, 21)
        Me.RBSpades.Name = "RBSpades"
        Me.RBSpades.Size = New System.Drawing.Size(81, 19)
        Me.RBSpades.TabIndex = 0
        Me.RBSpades.TabStop = True
        Me.RBSpades.Text = "Spades"
        Me.RBSpades.UseVisualStyleBackColor = True
        '
        'RBDiamonds
        '
        Me.RBDiamonds.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.RBDiamonds.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.RBDiamonds.Image = CType(resources.GetObject("RBDiamonds.Image"), System.Drawing.Image)
        Me.RBDiamonds.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RBDiamonds.Location = New System.Drawing.Point(7, 21)
        Me.RBDiamonds.Name = "RBDiamonds"
        Me.RBDiamonds.Size = New System.Drawing.Size(91, 19)
        Me.RBDiamonds.TabIndex = 0
        Me.RBDiamonds.TabStop = True
        Me.RBDiamonds.Text = "Diamonds"
        Me.RBDiamonds.UseVisualStyleBackColor = True
        '
        'LblPInstruct
        '
        Me.LblPInstruct.AutoSize = True
        Me.LblPInstruct.BackColor = System.Drawing.Color.Transparent
        Me.LblPInstruct.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPInstruct.ForeColor = System.Drawing.Color.Yellow
        Me.LblPInstruct.Location = New System.Drawing.Point(112, 618)
        Me.LblPInstruct.Name = "LblPInstruct"
        Me.LblPInstruct.Size = New System.Drawing.Size(0, 14)
        Me.LblPInstruct.TabIndex = 379
        '
        'Table
        '
        Me.AcceptButton = Me.CmdNextTrick
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(867, 701)
        Me.Controls.Add(Me.LblPInstruct)
        Me.Controls.Add(Me.BidBox)
        Me.Controls.Add(Me.LblNTricks)
        Me.Controls.Add(Me.LblPTricks)
        Me.Controls.Add(Me.LblWTricks)
        Me.Controls.Add(Me.LblETricks)
        Me.Controls.Add(Me.LblWestTrumps)
        Me.Controls.Add(Me.LblSouthTrumps)
        Me.Controls.Add(Me.LblEastTrumps)
        Me.Controls.Add(Me.LblNorthTrumps)
        Me.Controls.Add(Me.LblRndNumber)
        Me.Controls.Add(Me.BtnPickItUpS)
        Me.Controls.Add(Me.BtnPassS)
        Me.Controls.Add(Me.LblLeadDealS)
        Me.Controls.Add(Me.LblSname)
        Me.Controls.Add(Me.GroupBoxYourScore)
        Me.Controls.Add(Me.YourTricks)
        Me.Controls.Add(Me.GroupBoxTheirScore)
        Me.Controls.Add(Me.TheirTricks)
        Me.Controls.Add(Me.LblLeadDealE)
        Me.Controls.Add(Me.LblEName)
        Me.Controls.Add(Me.LblLeadDealN)
        Me.Controls.Add(Me.LblName)
        Me.Controls.Add(Me.LblLeadDealW)
        Me.Controls.Add(Me.StatusArea)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lblWname)
        Me.Controls.Add(Me.CmdNextTrick)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Table"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Simply Euchre"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBoxTheirScore.ResumeLayout(False)
        Me.GroupBoxYourScore.ResumeLayout(False)
        Me.BidBox.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
