Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.delay_num = New System.Windows.Forms.ComboBox
        Me.Group_regular = New System.Windows.Forms.GroupBox
        Me.CB_Pointsround = New System.Windows.Forms.ComboBox
        Me.Button_pointsday = New System.Windows.Forms.Button
        Me.Button_pointsWBW = New System.Windows.Forms.Button
        Me.button_movepoints = New System.Windows.Forms.Button
        Me.tb_pointsmanual = New System.Windows.Forms.TextBox
        Me.Button_pointsmonth = New System.Windows.Forms.Button
        Me.Button_saypoints = New System.Windows.Forms.Button
        Me.CM_ListTopPlayers = New System.Windows.Forms.ContextMenu
        Me.MI_ListTopPlayers = New System.Windows.Forms.MenuItem
        Me.CB_Pointsday = New System.Windows.Forms.ComboBox
        Me.CB_Pointsmonth = New System.Windows.Forms.ComboBox
        Me.NUD_manualadd = New System.Windows.Forms.NumericUpDown
        Me.Button_changepoints = New System.Windows.Forms.Button
        Me.Button_addpoints = New System.Windows.Forms.Button
        Me.Button_Loadpoints = New System.Windows.Forms.Button
        Me.Button_savepoints = New System.Windows.Forms.Button
        Me.NUD_pointschange = New System.Windows.Forms.NumericUpDown
        Me.Button_pointsRound = New System.Windows.Forms.Button
        Me.rtb_pointsround = New System.Windows.Forms.RichTextBox
        Me.rtb_pointsday = New System.Windows.Forms.RichTextBox
        Me.rtb_pointsmonth = New System.Windows.Forms.RichTextBox
        Me.RTB_weekbyweek = New System.Windows.Forms.RichTextBox
        Me.RTB_Points = New System.Windows.Forms.RichTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox_Macro = New System.Windows.Forms.GroupBox
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.Button_MacroExit = New System.Windows.Forms.Button
        Me.Button_SaveMacros = New System.Windows.Forms.Button
        Me.Button_macro1 = New System.Windows.Forms.Button
        Me.Button_macro2 = New System.Windows.Forms.Button
        Me.Button_macro3 = New System.Windows.Forms.Button
        Me.Button_macro4 = New System.Windows.Forms.Button
        Me.Button_macro5 = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_DP = New System.Windows.Forms.Button
        Me.CM_DPWinners = New System.Windows.Forms.ContextMenu
        Me.MI_ListAllDPs = New System.Windows.Forms.MenuItem
        Me.Button_Start = New System.Windows.Forms.Button
        Me.Button_macro6 = New System.Windows.Forms.Button
        Me.Button_macro7 = New System.Windows.Forms.Button
        Me.Button_macro8 = New System.Windows.Forms.Button
        Me.Button_TieBreaker = New System.Windows.Forms.Button
        Me.CM_TieBreaker = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.TB_Temp = New System.Windows.Forms.TextBox
        Me.RTB_TieBreaker = New System.Windows.Forms.RichTextBox
        Me.Button_ExitTie = New System.Windows.Forms.Button
        Me.Button_StartTie = New System.Windows.Forms.Button
        Me.Button_GetNumbers = New System.Windows.Forms.Button
        Me.CM_AutoFill = New System.Windows.Forms.ContextMenu
        Me.MI_AutoFill = New System.Windows.Forms.MenuItem
        Me.Button_PickNumber = New System.Windows.Forms.Button
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox
        Me.Button_ListWhoCanAnswer = New System.Windows.Forms.Button
        Me.Button_NeedsToAnswer = New System.Windows.Forms.Button
        Me.Button_ReSetTie = New System.Windows.Forms.Button
        Me.GB_TieBreaker = New System.Windows.Forms.GroupBox
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.PlayerName = New System.Windows.Forms.ColumnHeader
        Me.TwentyOnes = New System.Windows.Forms.ColumnHeader
        Me.Busts = New System.Windows.Forms.ColumnHeader
        Me.PlayerDeals = New System.Windows.Forms.ColumnHeader
        Me.Total21s = New System.Windows.Forms.ColumnHeader
        Me.TotalBusts = New System.Windows.Forms.ColumnHeader
        Me.PlayerCards = New System.Windows.Forms.ColumnHeader
        Me.CM_ListBox = New System.Windows.Forms.ContextMenu
        Me.MI_DeletePlayer = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MI_ReSendSpin = New System.Windows.Forms.MenuItem
        Me.RTB_FileTemp = New System.Windows.Forms.RichTextBox
        Me.Button_AskForRegs = New System.Windows.Forms.Button
        Me.Button_GetRegs = New System.Windows.Forms.Button
        Me.Button_ListPlayers = New System.Windows.Forms.Button
        Me.GB_Settings = New System.Windows.Forms.GroupBox
        Me.CB_AlwaysOnTop = New System.Windows.Forms.CheckBox
        Me.NUD_ListTopPlayers = New System.Windows.Forms.NumericUpDown
        Me.Button_ExitSettings = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.delay_ESP = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CB_BackupFail = New System.Windows.Forms.CheckBox
        Me.NUD_RoundLength = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.NUD_CountDown = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.NUD_CloseAtRound = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.CB_AutoList21s = New System.Windows.Forms.CheckBox
        Me.NUD_RepCount = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.CB_AutoListPoints = New System.Windows.Forms.CheckBox
        Me.CB_AntiBlitz = New System.Windows.Forms.CheckBox
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel12 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel10 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel7 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel14 = New System.Windows.Forms.StatusBarPanel
        Me.RTB_Settings = New System.Windows.Forms.RichTextBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MI_Start = New System.Windows.Forms.MenuItem
        Me.MI_Recover = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MI_exit = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MI_ViewBasic = New System.Windows.Forms.MenuItem
        Me.MI_ViewNormal = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MI_Jackpot = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MI_EditMacros = New System.Windows.Forms.MenuItem
        Me.MI_EditSettings = New System.Windows.Forms.MenuItem
        Me.MI_About = New System.Windows.Forms.MenuItem
        Me.Button_GameTotal = New System.Windows.Forms.Button
        Me.GB_BasicSize = New System.Windows.Forms.GroupBox
        Me.GB_NormalSize = New System.Windows.Forms.GroupBox
        Me.CountdownTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button_DealCards = New System.Windows.Forms.Button
        Me.Button_StartTimer = New System.Windows.Forms.Button
        Me.Label_Round = New System.Windows.Forms.Label
        Me.Label_Timeleft = New System.Windows.Forms.Label
        Me.TempBox = New System.Windows.Forms.ListBox
        Me.GroupBox_Jackpot = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TB_TokenAmount = New System.Windows.Forms.TextBox
        Me.NUD_TokenAmount = New System.Windows.Forms.NumericUpDown
        Me.TB_Donator = New System.Windows.Forms.TextBox
        Me.Button_ExitJP = New System.Windows.Forms.Button
        Me.Button_GetTs = New System.Windows.Forms.Button
        Me.Button_AddToJP = New System.Windows.Forms.Button
        Me.Button_SayTokens = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button_ListBlitz = New System.Windows.Forms.Button
        Me.CM_List21s = New System.Windows.Forms.ContextMenu
        Me.MI_All21s = New System.Windows.Forms.MenuItem
        Me.Button_macro9 = New System.Windows.Forms.Button
        Me.Button_macro10 = New System.Windows.Forms.Button
        Me.Group_regular.SuspendLayout()
        CType(Me.NUD_manualadd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pointschange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Macro.SuspendLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_TieBreaker.SuspendLayout()
        Me.GB_Settings.SuspendLayout()
        CType(Me.NUD_ListTopPlayers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_RoundLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CountDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CloseAtRound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_RepCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Jackpot.SuspendLayout()
        CType(Me.NUD_TokenAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(584, 80)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(80, 20)
        Me.TextBox1.TabIndex = 30
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = ""
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(576, 32)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(88, 32)
        Me.RichTextBox1.TabIndex = 46
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = "RichTextBox1"
        '
        'delay_num
        '
        Me.delay_num.Items.AddRange(New Object() {"0.1 Seconds", "0.2 Seconds", "0.3 Seconds", "0.4 Seconds", "0.5 Seconds", "0.6 Seconds", "0.7 Seconds", "0.8 Seconds", "0.9 Seconds", "1 Second", "2 Seconds"})
        Me.delay_num.Location = New System.Drawing.Point(72, 12)
        Me.delay_num.Name = "delay_num"
        Me.delay_num.Size = New System.Drawing.Size(84, 21)
        Me.delay_num.TabIndex = 47
        Me.delay_num.TabStop = False
        Me.delay_num.Text = "0.5 Seconds"
        '
        'Group_regular
        '
        Me.Group_regular.Controls.Add(Me.CB_Pointsround)
        Me.Group_regular.Controls.Add(Me.Button_pointsday)
        Me.Group_regular.Controls.Add(Me.Button_pointsWBW)
        Me.Group_regular.Controls.Add(Me.button_movepoints)
        Me.Group_regular.Controls.Add(Me.tb_pointsmanual)
        Me.Group_regular.Controls.Add(Me.Button_pointsmonth)
        Me.Group_regular.Controls.Add(Me.Button_saypoints)
        Me.Group_regular.Controls.Add(Me.CB_Pointsday)
        Me.Group_regular.Controls.Add(Me.CB_Pointsmonth)
        Me.Group_regular.Controls.Add(Me.NUD_manualadd)
        Me.Group_regular.Controls.Add(Me.Button_changepoints)
        Me.Group_regular.Controls.Add(Me.Button_addpoints)
        Me.Group_regular.Controls.Add(Me.Button_Loadpoints)
        Me.Group_regular.Controls.Add(Me.Button_savepoints)
        Me.Group_regular.Controls.Add(Me.NUD_pointschange)
        Me.Group_regular.Controls.Add(Me.Button_pointsRound)
        Me.Group_regular.Controls.Add(Me.rtb_pointsround)
        Me.Group_regular.Controls.Add(Me.rtb_pointsday)
        Me.Group_regular.Controls.Add(Me.rtb_pointsmonth)
        Me.Group_regular.Controls.Add(Me.RTB_weekbyweek)
        Me.Group_regular.Controls.Add(Me.RTB_Points)
        Me.Group_regular.Location = New System.Drawing.Point(264, 0)
        Me.Group_regular.Name = "Group_regular"
        Me.Group_regular.Size = New System.Drawing.Size(160, 248)
        Me.Group_regular.TabIndex = 50
        Me.Group_regular.TabStop = False
        Me.Group_regular.Text = "Total Points"
        '
        'CB_Pointsround
        '
        Me.CB_Pointsround.Location = New System.Drawing.Point(8, 160)
        Me.CB_Pointsround.Name = "CB_Pointsround"
        Me.CB_Pointsround.Size = New System.Drawing.Size(104, 21)
        Me.CB_Pointsround.TabIndex = 4
        '
        'Button_pointsday
        '
        Me.Button_pointsday.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsday.Location = New System.Drawing.Point(48, 136)
        Me.Button_pointsday.Name = "Button_pointsday"
        Me.Button_pointsday.Size = New System.Drawing.Size(30, 24)
        Me.Button_pointsday.TabIndex = 3
        Me.Button_pointsday.Text = "Day"
        '
        'Button_pointsWBW
        '
        Me.Button_pointsWBW.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsWBW.Location = New System.Drawing.Point(116, 136)
        Me.Button_pointsWBW.Name = "Button_pointsWBW"
        Me.Button_pointsWBW.Size = New System.Drawing.Size(36, 24)
        Me.Button_pointsWBW.TabIndex = 10
        Me.Button_pointsWBW.Text = "WBW"
        '
        'button_movepoints
        '
        Me.button_movepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button_movepoints.Location = New System.Drawing.Point(72, 112)
        Me.button_movepoints.Name = "button_movepoints"
        Me.button_movepoints.Size = New System.Drawing.Size(80, 24)
        Me.button_movepoints.TabIndex = 7
        Me.button_movepoints.Text = "Add to Month"
        '
        'tb_pointsmanual
        '
        Me.tb_pointsmanual.Location = New System.Drawing.Point(8, 204)
        Me.tb_pointsmanual.Name = "tb_pointsmanual"
        Me.tb_pointsmanual.Size = New System.Drawing.Size(104, 20)
        Me.tb_pointsmanual.TabIndex = 6
        Me.tb_pointsmanual.Text = "ManualAdd"
        '
        'Button_pointsmonth
        '
        Me.Button_pointsmonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsmonth.Location = New System.Drawing.Point(78, 136)
        Me.Button_pointsmonth.Name = "Button_pointsmonth"
        Me.Button_pointsmonth.Size = New System.Drawing.Size(38, 24)
        Me.Button_pointsmonth.TabIndex = 3
        Me.Button_pointsmonth.Text = "Month"
        '
        'Button_saypoints
        '
        Me.Button_saypoints.ContextMenu = Me.CM_ListTopPlayers
        Me.Button_saypoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_saypoints.Location = New System.Drawing.Point(8, 112)
        Me.Button_saypoints.Name = "Button_saypoints"
        Me.Button_saypoints.Size = New System.Drawing.Size(64, 24)
        Me.Button_saypoints.TabIndex = 3
        Me.Button_saypoints.Text = "Say Points"
        '
        'CM_ListTopPlayers
        '
        Me.CM_ListTopPlayers.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ListTopPlayers})
        '
        'MI_ListTopPlayers
        '
        Me.MI_ListTopPlayers.Index = 0
        Me.MI_ListTopPlayers.Text = "List Top 3 Players"
        '
        'CB_Pointsday
        '
        Me.CB_Pointsday.Location = New System.Drawing.Point(8, 160)
        Me.CB_Pointsday.Name = "CB_Pointsday"
        Me.CB_Pointsday.Size = New System.Drawing.Size(104, 21)
        Me.CB_Pointsday.TabIndex = 4
        '
        'CB_Pointsmonth
        '
        Me.CB_Pointsmonth.Location = New System.Drawing.Point(8, 160)
        Me.CB_Pointsmonth.Name = "CB_Pointsmonth"
        Me.CB_Pointsmonth.Size = New System.Drawing.Size(104, 21)
        Me.CB_Pointsmonth.TabIndex = 4
        '
        'NUD_manualadd
        '
        Me.NUD_manualadd.Location = New System.Drawing.Point(8, 224)
        Me.NUD_manualadd.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.NUD_manualadd.Minimum = New Decimal(New Integer() {276447231, 23283, 0, -2147483648})
        Me.NUD_manualadd.Name = "NUD_manualadd"
        Me.NUD_manualadd.Size = New System.Drawing.Size(56, 20)
        Me.NUD_manualadd.TabIndex = 5
        '
        'Button_changepoints
        '
        Me.Button_changepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_changepoints.Location = New System.Drawing.Point(64, 184)
        Me.Button_changepoints.Name = "Button_changepoints"
        Me.Button_changepoints.Size = New System.Drawing.Size(48, 18)
        Me.Button_changepoints.TabIndex = 3
        Me.Button_changepoints.Text = "Update"
        '
        'Button_addpoints
        '
        Me.Button_addpoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_addpoints.Location = New System.Drawing.Point(64, 224)
        Me.Button_addpoints.Name = "Button_addpoints"
        Me.Button_addpoints.Size = New System.Drawing.Size(48, 18)
        Me.Button_addpoints.TabIndex = 3
        Me.Button_addpoints.Text = "Add"
        '
        'Button_Loadpoints
        '
        Me.Button_Loadpoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Loadpoints.Location = New System.Drawing.Point(112, 160)
        Me.Button_Loadpoints.Name = "Button_Loadpoints"
        Me.Button_Loadpoints.Size = New System.Drawing.Size(40, 40)
        Me.Button_Loadpoints.TabIndex = 3
        Me.Button_Loadpoints.Text = "Load Points"
        '
        'Button_savepoints
        '
        Me.Button_savepoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_savepoints.Location = New System.Drawing.Point(112, 200)
        Me.Button_savepoints.Name = "Button_savepoints"
        Me.Button_savepoints.Size = New System.Drawing.Size(40, 42)
        Me.Button_savepoints.TabIndex = 3
        Me.Button_savepoints.Text = "Save Points"
        '
        'NUD_pointschange
        '
        Me.NUD_pointschange.Location = New System.Drawing.Point(8, 184)
        Me.NUD_pointschange.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.NUD_pointschange.Minimum = New Decimal(New Integer() {-1304428545, 434162106, 542, -2147483648})
        Me.NUD_pointschange.Name = "NUD_pointschange"
        Me.NUD_pointschange.Size = New System.Drawing.Size(56, 20)
        Me.NUD_pointschange.TabIndex = 5
        '
        'Button_pointsRound
        '
        Me.Button_pointsRound.Enabled = False
        Me.Button_pointsRound.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_pointsRound.Location = New System.Drawing.Point(8, 136)
        Me.Button_pointsRound.Name = "Button_pointsRound"
        Me.Button_pointsRound.Size = New System.Drawing.Size(40, 24)
        Me.Button_pointsRound.TabIndex = 3
        Me.Button_pointsRound.Text = "Round"
        '
        'rtb_pointsround
        '
        Me.rtb_pointsround.Location = New System.Drawing.Point(8, 16)
        Me.rtb_pointsround.Name = "rtb_pointsround"
        Me.rtb_pointsround.ReadOnly = True
        Me.rtb_pointsround.Size = New System.Drawing.Size(144, 96)
        Me.rtb_pointsround.TabIndex = 1
        Me.rtb_pointsround.Text = ""
        '
        'rtb_pointsday
        '
        Me.rtb_pointsday.Location = New System.Drawing.Point(8, 16)
        Me.rtb_pointsday.Name = "rtb_pointsday"
        Me.rtb_pointsday.ReadOnly = True
        Me.rtb_pointsday.Size = New System.Drawing.Size(144, 96)
        Me.rtb_pointsday.TabIndex = 1
        Me.rtb_pointsday.Text = ""
        '
        'rtb_pointsmonth
        '
        Me.rtb_pointsmonth.Location = New System.Drawing.Point(8, 16)
        Me.rtb_pointsmonth.Name = "rtb_pointsmonth"
        Me.rtb_pointsmonth.ReadOnly = True
        Me.rtb_pointsmonth.Size = New System.Drawing.Size(144, 96)
        Me.rtb_pointsmonth.TabIndex = 2
        Me.rtb_pointsmonth.Text = ""
        '
        'RTB_weekbyweek
        '
        Me.RTB_weekbyweek.Location = New System.Drawing.Point(8, 16)
        Me.RTB_weekbyweek.Name = "RTB_weekbyweek"
        Me.RTB_weekbyweek.ReadOnly = True
        Me.RTB_weekbyweek.Size = New System.Drawing.Size(144, 96)
        Me.RTB_weekbyweek.TabIndex = 9
        Me.RTB_weekbyweek.Text = ""
        '
        'RTB_Points
        '
        Me.RTB_Points.Location = New System.Drawing.Point(56, 16)
        Me.RTB_Points.Name = "RTB_Points"
        Me.RTB_Points.Size = New System.Drawing.Size(72, 64)
        Me.RTB_Points.TabIndex = 8
        Me.RTB_Points.Text = ""
        Me.RTB_Points.WordWrap = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 12)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "Talk Delay"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox_Macro
        '
        Me.GroupBox_Macro.Controls.Add(Me.NumericUpDown2)
        Me.GroupBox_Macro.Controls.Add(Me.CheckBox1)
        Me.GroupBox_Macro.Controls.Add(Me.TextBox3)
        Me.GroupBox_Macro.Controls.Add(Me.RichTextBox2)
        Me.GroupBox_Macro.Controls.Add(Me.Button_MacroExit)
        Me.GroupBox_Macro.Controls.Add(Me.Button_SaveMacros)
        Me.GroupBox_Macro.Enabled = False
        Me.GroupBox_Macro.Location = New System.Drawing.Point(264, 0)
        Me.GroupBox_Macro.Name = "GroupBox_Macro"
        Me.GroupBox_Macro.Size = New System.Drawing.Size(160, 248)
        Me.GroupBox_Macro.TabIndex = 57
        Me.GroupBox_Macro.TabStop = False
        Me.GroupBox_Macro.Text = "Macro 1"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(64, 216)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(40, 20)
        Me.NumericUpDown2.TabIndex = 5
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CheckBox1
        '
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(104, 192)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(48, 24)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "ESP"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(8, 192)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(88, 20)
        Me.TextBox3.TabIndex = 3
        Me.TextBox3.Text = ""
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(8, 16)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(144, 176)
        Me.RichTextBox2.TabIndex = 2
        Me.RichTextBox2.Text = "RichTextBox2"
        '
        'Button_MacroExit
        '
        Me.Button_MacroExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_MacroExit.Location = New System.Drawing.Point(8, 216)
        Me.Button_MacroExit.Name = "Button_MacroExit"
        Me.Button_MacroExit.Size = New System.Drawing.Size(48, 23)
        Me.Button_MacroExit.TabIndex = 1
        Me.Button_MacroExit.Text = "Exit Edit"
        '
        'Button_SaveMacros
        '
        Me.Button_SaveMacros.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SaveMacros.Location = New System.Drawing.Point(112, 216)
        Me.Button_SaveMacros.Name = "Button_SaveMacros"
        Me.Button_SaveMacros.Size = New System.Drawing.Size(40, 23)
        Me.Button_SaveMacros.TabIndex = 1
        Me.Button_SaveMacros.Text = "Save"
        '
        'Button_macro1
        '
        Me.Button_macro1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro1.Location = New System.Drawing.Point(8, 224)
        Me.Button_macro1.Name = "Button_macro1"
        Me.Button_macro1.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro1.TabIndex = 58
        Me.Button_macro1.Text = "1"
        '
        'Button_macro2
        '
        Me.Button_macro2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro2.Location = New System.Drawing.Point(32, 224)
        Me.Button_macro2.Name = "Button_macro2"
        Me.Button_macro2.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro2.TabIndex = 58
        Me.Button_macro2.Text = "2"
        '
        'Button_macro3
        '
        Me.Button_macro3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro3.Location = New System.Drawing.Point(56, 224)
        Me.Button_macro3.Name = "Button_macro3"
        Me.Button_macro3.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro3.TabIndex = 58
        Me.Button_macro3.Text = "3"
        '
        'Button_macro4
        '
        Me.Button_macro4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro4.Location = New System.Drawing.Point(80, 224)
        Me.Button_macro4.Name = "Button_macro4"
        Me.Button_macro4.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro4.TabIndex = 58
        Me.Button_macro4.Text = "4"
        '
        'Button_macro5
        '
        Me.Button_macro5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro5.Location = New System.Drawing.Point(104, 224)
        Me.Button_macro5.Name = "Button_macro5"
        Me.Button_macro5.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro5.TabIndex = 58
        Me.Button_macro5.Text = "5"
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'Button_DP
        '
        Me.Button_DP.ContextMenu = Me.CM_DPWinners
        Me.Button_DP.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DP.Location = New System.Drawing.Point(88, 160)
        Me.Button_DP.Name = "Button_DP"
        Me.Button_DP.Size = New System.Drawing.Size(80, 24)
        Me.Button_DP.TabIndex = 60
        Me.Button_DP.Text = "DP Caller"
        '
        'CM_DPWinners
        '
        Me.CM_DPWinners.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ListAllDPs})
        '
        'MI_ListAllDPs
        '
        Me.MI_ListAllDPs.Index = 0
        Me.MI_ListAllDPs.Text = "List all DP winners"
        '
        'Button_Start
        '
        Me.Button_Start.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Start.Location = New System.Drawing.Point(176, 128)
        Me.Button_Start.Name = "Button_Start"
        Me.Button_Start.Size = New System.Drawing.Size(80, 24)
        Me.Button_Start.TabIndex = 60
        Me.Button_Start.Text = "Start"
        '
        'Button_macro6
        '
        Me.Button_macro6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro6.Location = New System.Drawing.Point(128, 224)
        Me.Button_macro6.Name = "Button_macro6"
        Me.Button_macro6.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro6.TabIndex = 58
        Me.Button_macro6.Text = "6"
        '
        'Button_macro7
        '
        Me.Button_macro7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro7.Location = New System.Drawing.Point(152, 224)
        Me.Button_macro7.Name = "Button_macro7"
        Me.Button_macro7.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro7.TabIndex = 58
        Me.Button_macro7.Text = "7"
        '
        'Button_macro8
        '
        Me.Button_macro8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro8.Location = New System.Drawing.Point(176, 224)
        Me.Button_macro8.Name = "Button_macro8"
        Me.Button_macro8.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro8.TabIndex = 58
        Me.Button_macro8.Text = "8"
        '
        'Button_TieBreaker
        '
        Me.Button_TieBreaker.ContextMenu = Me.CM_TieBreaker
        Me.Button_TieBreaker.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_TieBreaker.Location = New System.Drawing.Point(88, 128)
        Me.Button_TieBreaker.Name = "Button_TieBreaker"
        Me.Button_TieBreaker.Size = New System.Drawing.Size(80, 24)
        Me.Button_TieBreaker.TabIndex = 60
        Me.Button_TieBreaker.Text = "TieBreaker"
        '
        'CM_TieBreaker
        '
        Me.CM_TieBreaker.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "ESP Who still needs to Pick"
        '
        'TB_Temp
        '
        Me.TB_Temp.BackColor = System.Drawing.Color.Red
        Me.TB_Temp.Location = New System.Drawing.Point(536, 64)
        Me.TB_Temp.Name = "TB_Temp"
        Me.TB_Temp.ReadOnly = True
        Me.TB_Temp.Size = New System.Drawing.Size(80, 20)
        Me.TB_Temp.TabIndex = 3
        Me.TB_Temp.Text = ""
        '
        'RTB_TieBreaker
        '
        Me.RTB_TieBreaker.Location = New System.Drawing.Point(8, 160)
        Me.RTB_TieBreaker.Name = "RTB_TieBreaker"
        Me.RTB_TieBreaker.ReadOnly = True
        Me.RTB_TieBreaker.Size = New System.Drawing.Size(144, 64)
        Me.RTB_TieBreaker.TabIndex = 10
        Me.RTB_TieBreaker.Text = ""
        '
        'Button_ExitTie
        '
        Me.Button_ExitTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ExitTie.Location = New System.Drawing.Point(104, 224)
        Me.Button_ExitTie.Name = "Button_ExitTie"
        Me.Button_ExitTie.Size = New System.Drawing.Size(48, 16)
        Me.Button_ExitTie.TabIndex = 9
        Me.Button_ExitTie.Text = "Exit TB"
        '
        'Button_StartTie
        '
        Me.Button_StartTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_StartTie.Location = New System.Drawing.Point(8, 224)
        Me.Button_StartTie.Name = "Button_StartTie"
        Me.Button_StartTie.Size = New System.Drawing.Size(48, 16)
        Me.Button_StartTie.TabIndex = 9
        Me.Button_StartTie.Text = "Start TB"
        '
        'Button_GetNumbers
        '
        Me.Button_GetNumbers.ContextMenu = Me.CM_AutoFill
        Me.Button_GetNumbers.Enabled = False
        Me.Button_GetNumbers.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GetNumbers.Location = New System.Drawing.Point(8, 48)
        Me.Button_GetNumbers.Name = "Button_GetNumbers"
        Me.Button_GetNumbers.Size = New System.Drawing.Size(64, 16)
        Me.Button_GetNumbers.TabIndex = 9
        Me.Button_GetNumbers.Text = "Get Pics"
        '
        'CM_AutoFill
        '
        Me.CM_AutoFill.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_AutoFill})
        '
        'MI_AutoFill
        '
        Me.MI_AutoFill.Index = 0
        Me.MI_AutoFill.Text = "Auto Pick"
        '
        'Button_PickNumber
        '
        Me.Button_PickNumber.Enabled = False
        Me.Button_PickNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_PickNumber.Location = New System.Drawing.Point(72, 48)
        Me.Button_PickNumber.Name = "Button_PickNumber"
        Me.Button_PickNumber.Size = New System.Drawing.Size(80, 16)
        Me.Button_PickNumber.TabIndex = 9
        Me.Button_PickNumber.Text = "Pick a Number"
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.Location = New System.Drawing.Point(8, 64)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(144, 94)
        Me.CheckedListBox1.TabIndex = 17
        Me.CheckedListBox1.ThreeDCheckBoxes = True
        '
        'Button_ListWhoCanAnswer
        '
        Me.Button_ListWhoCanAnswer.Enabled = False
        Me.Button_ListWhoCanAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ListWhoCanAnswer.Location = New System.Drawing.Point(8, 32)
        Me.Button_ListWhoCanAnswer.Name = "Button_ListWhoCanAnswer"
        Me.Button_ListWhoCanAnswer.Size = New System.Drawing.Size(144, 16)
        Me.Button_ListWhoCanAnswer.TabIndex = 9
        Me.Button_ListWhoCanAnswer.Text = "Whos Can Answer"
        '
        'Button_NeedsToAnswer
        '
        Me.Button_NeedsToAnswer.Enabled = False
        Me.Button_NeedsToAnswer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_NeedsToAnswer.Location = New System.Drawing.Point(8, 16)
        Me.Button_NeedsToAnswer.Name = "Button_NeedsToAnswer"
        Me.Button_NeedsToAnswer.Size = New System.Drawing.Size(144, 16)
        Me.Button_NeedsToAnswer.TabIndex = 9
        Me.Button_NeedsToAnswer.Text = "Needs to Answer"
        '
        'Button_ReSetTie
        '
        Me.Button_ReSetTie.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ReSetTie.Location = New System.Drawing.Point(56, 224)
        Me.Button_ReSetTie.Name = "Button_ReSetTie"
        Me.Button_ReSetTie.Size = New System.Drawing.Size(48, 16)
        Me.Button_ReSetTie.TabIndex = 9
        Me.Button_ReSetTie.Text = "ReSet"
        '
        'GB_TieBreaker
        '
        Me.GB_TieBreaker.Controls.Add(Me.RTB_TieBreaker)
        Me.GB_TieBreaker.Controls.Add(Me.Button_ExitTie)
        Me.GB_TieBreaker.Controls.Add(Me.Button_StartTie)
        Me.GB_TieBreaker.Controls.Add(Me.Button_GetNumbers)
        Me.GB_TieBreaker.Controls.Add(Me.Button_PickNumber)
        Me.GB_TieBreaker.Controls.Add(Me.CheckedListBox1)
        Me.GB_TieBreaker.Controls.Add(Me.Button_ListWhoCanAnswer)
        Me.GB_TieBreaker.Controls.Add(Me.Button_NeedsToAnswer)
        Me.GB_TieBreaker.Controls.Add(Me.Button_ReSetTie)
        Me.GB_TieBreaker.Enabled = False
        Me.GB_TieBreaker.Location = New System.Drawing.Point(264, 0)
        Me.GB_TieBreaker.Name = "GB_TieBreaker"
        Me.GB_TieBreaker.Size = New System.Drawing.Size(160, 248)
        Me.GB_TieBreaker.TabIndex = 66
        Me.GB_TieBreaker.TabStop = False
        Me.GB_TieBreaker.Text = "TieBreaker"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.PlayerName, Me.TwentyOnes, Me.Busts, Me.PlayerDeals, Me.Total21s, Me.TotalBusts, Me.PlayerCards})
        Me.ListView1.ContextMenu = Me.CM_ListBox
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(260, 120)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 70
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'PlayerName
        '
        Me.PlayerName.Text = "Player Name"
        Me.PlayerName.Width = 148
        '
        'TwentyOnes
        '
        Me.TwentyOnes.Text = "21s"
        Me.TwentyOnes.Width = 45
        '
        'Busts
        '
        Me.Busts.Text = "Busts"
        Me.Busts.Width = 45
        '
        'PlayerDeals
        '
        Me.PlayerDeals.Width = 0
        '
        'Total21s
        '
        Me.Total21s.Width = 0
        '
        'TotalBusts
        '
        Me.TotalBusts.Width = 0
        '
        'PlayerCards
        '
        Me.PlayerCards.Text = "PlayerCards"
        Me.PlayerCards.Width = 0
        '
        'CM_ListBox
        '
        Me.CM_ListBox.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_DeletePlayer, Me.MenuItem3, Me.MI_ReSendSpin})
        '
        'MI_DeletePlayer
        '
        Me.MI_DeletePlayer.Index = 0
        Me.MI_DeletePlayer.Text = "Delete Player"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "-"
        '
        'MI_ReSendSpin
        '
        Me.MI_ReSendSpin.Index = 2
        Me.MI_ReSendSpin.Text = "Re-Send Players Deal"
        '
        'RTB_FileTemp
        '
        Me.RTB_FileTemp.Location = New System.Drawing.Point(568, 136)
        Me.RTB_FileTemp.Name = "RTB_FileTemp"
        Me.RTB_FileTemp.ReadOnly = True
        Me.RTB_FileTemp.Size = New System.Drawing.Size(88, 32)
        Me.RTB_FileTemp.TabIndex = 72
        Me.RTB_FileTemp.Text = ""
        '
        'Button_AskForRegs
        '
        Me.Button_AskForRegs.Enabled = False
        Me.Button_AskForRegs.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_AskForRegs.Location = New System.Drawing.Point(0, 128)
        Me.Button_AskForRegs.Name = "Button_AskForRegs"
        Me.Button_AskForRegs.Size = New System.Drawing.Size(80, 24)
        Me.Button_AskForRegs.TabIndex = 60
        Me.Button_AskForRegs.Text = "Ask For Regs"
        '
        'Button_GetRegs
        '
        Me.Button_GetRegs.Enabled = False
        Me.Button_GetRegs.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GetRegs.Location = New System.Drawing.Point(0, 160)
        Me.Button_GetRegs.Name = "Button_GetRegs"
        Me.Button_GetRegs.Size = New System.Drawing.Size(80, 24)
        Me.Button_GetRegs.TabIndex = 60
        Me.Button_GetRegs.Text = "Get Regs"
        '
        'Button_ListPlayers
        '
        Me.Button_ListPlayers.Enabled = False
        Me.Button_ListPlayers.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ListPlayers.Location = New System.Drawing.Point(176, 160)
        Me.Button_ListPlayers.Name = "Button_ListPlayers"
        Me.Button_ListPlayers.Size = New System.Drawing.Size(80, 24)
        Me.Button_ListPlayers.TabIndex = 60
        Me.Button_ListPlayers.Text = "List Players"
        '
        'GB_Settings
        '
        Me.GB_Settings.Controls.Add(Me.CB_AlwaysOnTop)
        Me.GB_Settings.Controls.Add(Me.NUD_ListTopPlayers)
        Me.GB_Settings.Controls.Add(Me.delay_num)
        Me.GB_Settings.Controls.Add(Me.Button_ExitSettings)
        Me.GB_Settings.Controls.Add(Me.Label19)
        Me.GB_Settings.Controls.Add(Me.Label2)
        Me.GB_Settings.Controls.Add(Me.delay_ESP)
        Me.GB_Settings.Controls.Add(Me.Label4)
        Me.GB_Settings.Controls.Add(Me.CB_BackupFail)
        Me.GB_Settings.Controls.Add(Me.NUD_RoundLength)
        Me.GB_Settings.Controls.Add(Me.Label6)
        Me.GB_Settings.Controls.Add(Me.NUD_CountDown)
        Me.GB_Settings.Controls.Add(Me.Label7)
        Me.GB_Settings.Controls.Add(Me.NUD_CloseAtRound)
        Me.GB_Settings.Controls.Add(Me.Label8)
        Me.GB_Settings.Controls.Add(Me.CB_AutoList21s)
        Me.GB_Settings.Controls.Add(Me.NUD_RepCount)
        Me.GB_Settings.Controls.Add(Me.Label9)
        Me.GB_Settings.Controls.Add(Me.CB_AutoListPoints)
        Me.GB_Settings.Controls.Add(Me.CB_AntiBlitz)
        Me.GB_Settings.Location = New System.Drawing.Point(264, 0)
        Me.GB_Settings.Name = "GB_Settings"
        Me.GB_Settings.Size = New System.Drawing.Size(160, 248)
        Me.GB_Settings.TabIndex = 75
        Me.GB_Settings.TabStop = False
        Me.GB_Settings.Text = "Settings"
        '
        'CB_AlwaysOnTop
        '
        Me.CB_AlwaysOnTop.Location = New System.Drawing.Point(8, 172)
        Me.CB_AlwaysOnTop.Name = "CB_AlwaysOnTop"
        Me.CB_AlwaysOnTop.Size = New System.Drawing.Size(120, 16)
        Me.CB_AlwaysOnTop.TabIndex = 59
        Me.CB_AlwaysOnTop.Text = "Always on Top ?"
        '
        'NUD_ListTopPlayers
        '
        Me.NUD_ListTopPlayers.Location = New System.Drawing.Point(108, 60)
        Me.NUD_ListTopPlayers.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_ListTopPlayers.Name = "NUD_ListTopPlayers"
        Me.NUD_ListTopPlayers.Size = New System.Drawing.Size(48, 20)
        Me.NUD_ListTopPlayers.TabIndex = 58
        Me.NUD_ListTopPlayers.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ListTopPlayers.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Button_ExitSettings
        '
        Me.Button_ExitSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ExitSettings.Location = New System.Drawing.Point(104, 218)
        Me.Button_ExitSettings.Name = "Button_ExitSettings"
        Me.Button_ExitSettings.Size = New System.Drawing.Size(52, 26)
        Me.Button_ExitSettings.TabIndex = 1
        Me.Button_ExitSettings.Text = "Exit Settings"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(6, 60)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(102, 16)
        Me.Label19.TabIndex = 55
        Me.Label19.Text = "List Top # Players"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'delay_ESP
        '
        Me.delay_ESP.Items.AddRange(New Object() {"0.1 Seconds", "0.2 Seconds", "0.3 Seconds", "0.4 Seconds", "0.5 Seconds", "0.6 Seconds", "0.7 Seconds", "0.8 Seconds", "0.9 Seconds", "1 Second", "2 Seconds"})
        Me.delay_ESP.Location = New System.Drawing.Point(72, 36)
        Me.delay_ESP.Name = "delay_ESP"
        Me.delay_ESP.Size = New System.Drawing.Size(84, 21)
        Me.delay_ESP.TabIndex = 47
        Me.delay_ESP.TabStop = False
        Me.delay_ESP.Text = "0.5 Seconds"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 18)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "ESP Delay"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_BackupFail
        '
        Me.CB_BackupFail.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CB_BackupFail.Checked = True
        Me.CB_BackupFail.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_BackupFail.Location = New System.Drawing.Point(8, 220)
        Me.CB_BackupFail.Name = "CB_BackupFail"
        Me.CB_BackupFail.Size = New System.Drawing.Size(96, 26)
        Me.CB_BackupFail.TabIndex = 59
        Me.CB_BackupFail.Text = "Warn if BackUp Fails"
        '
        'NUD_RoundLength
        '
        Me.NUD_RoundLength.Location = New System.Drawing.Point(108, 80)
        Me.NUD_RoundLength.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NUD_RoundLength.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_RoundLength.Name = "NUD_RoundLength"
        Me.NUD_RoundLength.Size = New System.Drawing.Size(48, 20)
        Me.NUD_RoundLength.TabIndex = 58
        Me.NUD_RoundLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_RoundLength.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 16)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "Round Length"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_CountDown
        '
        Me.NUD_CountDown.Location = New System.Drawing.Point(108, 100)
        Me.NUD_CountDown.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_CountDown.Name = "NUD_CountDown"
        Me.NUD_CountDown.Size = New System.Drawing.Size(48, 20)
        Me.NUD_CountDown.TabIndex = 58
        Me.NUD_CountDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_CountDown.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 16)
        Me.Label7.TabIndex = 55
        Me.Label7.Text = "Countdown"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_CloseAtRound
        '
        Me.NUD_CloseAtRound.Location = New System.Drawing.Point(108, 120)
        Me.NUD_CloseAtRound.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NUD_CloseAtRound.Name = "NUD_CloseAtRound"
        Me.NUD_CloseAtRound.Size = New System.Drawing.Size(48, 20)
        Me.NUD_CloseAtRound.TabIndex = 58
        Me.NUD_CloseAtRound.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_CloseAtRound.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(102, 16)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "Close at round #"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_AutoList21s
        '
        Me.CB_AutoList21s.Checked = True
        Me.CB_AutoList21s.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_AutoList21s.Location = New System.Drawing.Point(8, 188)
        Me.CB_AutoList21s.Name = "CB_AutoList21s"
        Me.CB_AutoList21s.Size = New System.Drawing.Size(138, 16)
        Me.CB_AutoList21s.TabIndex = 59
        Me.CB_AutoList21s.Text = "AutoList '21s' at end"
        '
        'NUD_RepCount
        '
        Me.NUD_RepCount.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_RepCount.Location = New System.Drawing.Point(108, 140)
        Me.NUD_RepCount.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NUD_RepCount.Name = "NUD_RepCount"
        Me.NUD_RepCount.Size = New System.Drawing.Size(48, 20)
        Me.NUD_RepCount.TabIndex = 58
        Me.NUD_RepCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_RepCount.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(4, 140)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(102, 16)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "Repeat Countdown"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_AutoListPoints
        '
        Me.CB_AutoListPoints.Location = New System.Drawing.Point(8, 204)
        Me.CB_AutoListPoints.Name = "CB_AutoListPoints"
        Me.CB_AutoListPoints.Size = New System.Drawing.Size(138, 16)
        Me.CB_AutoListPoints.TabIndex = 59
        Me.CB_AutoListPoints.Text = "AutoList Points at end"
        '
        'CB_AntiBlitz
        '
        Me.CB_AntiBlitz.Location = New System.Drawing.Point(8, 156)
        Me.CB_AntiBlitz.Name = "CB_AntiBlitz"
        Me.CB_AntiBlitz.Size = New System.Drawing.Size(120, 16)
        Me.CB_AntiBlitz.TabIndex = 59
        Me.CB_AntiBlitz.Text = "Play Anti-Blitz"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 411)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel3, Me.StatusBarPanel4, Me.StatusBarPanel12, Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel10, Me.StatusBarPanel7, Me.StatusBarPanel14})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(618, 16)
        Me.StatusBar1.SizingGrip = False
        Me.StatusBar1.TabIndex = 77
        Me.StatusBar1.Text = "StatusBar1"
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.Text = "Players"
        Me.StatusBarPanel3.Width = 80
        '
        'StatusBarPanel4
        '
        Me.StatusBarPanel4.Text = "0"
        Me.StatusBarPanel4.Width = 48
        '
        'StatusBarPanel12
        '
        Me.StatusBarPanel12.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.StatusBarPanel12.Width = 20
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Text = "Round"
        Me.StatusBarPanel1.Width = 80
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.Text = "0"
        Me.StatusBarPanel2.Width = 48
        '
        'StatusBarPanel10
        '
        Me.StatusBarPanel10.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.StatusBarPanel10.Width = 20
        '
        'StatusBarPanel7
        '
        Me.StatusBarPanel7.Text = "Time"
        Me.StatusBarPanel7.Width = 80
        '
        'StatusBarPanel14
        '
        Me.StatusBarPanel14.Text = "0"
        Me.StatusBarPanel14.Width = 48
        '
        'RTB_Settings
        '
        Me.RTB_Settings.Location = New System.Drawing.Point(576, 104)
        Me.RTB_Settings.Name = "RTB_Settings"
        Me.RTB_Settings.ReadOnly = True
        Me.RTB_Settings.Size = New System.Drawing.Size(88, 32)
        Me.RTB_Settings.TabIndex = 72
        Me.RTB_Settings.Text = ""
        Me.RTB_Settings.WordWrap = False
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem8, Me.MenuItem6, Me.MI_About})
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_Start, Me.MI_Recover, Me.MenuItem5, Me.MI_exit})
        Me.MenuItem4.Text = "File"
        '
        'MI_Start
        '
        Me.MI_Start.Index = 0
        Me.MI_Start.Text = "Start"
        '
        'MI_Recover
        '
        Me.MI_Recover.Index = 1
        Me.MI_Recover.Text = "Recover"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 2
        Me.MenuItem5.Text = "-"
        '
        'MI_exit
        '
        Me.MI_exit.Index = 3
        Me.MI_exit.Text = "Exit"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_ViewBasic, Me.MI_ViewNormal, Me.MenuItem2, Me.MI_Jackpot})
        Me.MenuItem8.Text = "View"
        '
        'MI_ViewBasic
        '
        Me.MI_ViewBasic.Index = 0
        Me.MI_ViewBasic.Text = "Basic"
        '
        'MI_ViewNormal
        '
        Me.MI_ViewNormal.Checked = True
        Me.MI_ViewNormal.Index = 1
        Me.MI_ViewNormal.Text = "Normal"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Text = "-"
        '
        'MI_Jackpot
        '
        Me.MI_Jackpot.Enabled = False
        Me.MI_Jackpot.Index = 3
        Me.MI_Jackpot.Text = "Jackpoter"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_EditMacros, Me.MI_EditSettings})
        Me.MenuItem6.Text = "Settings"
        '
        'MI_EditMacros
        '
        Me.MI_EditMacros.Index = 0
        Me.MI_EditMacros.Text = "Edit Macro's"
        '
        'MI_EditSettings
        '
        Me.MI_EditSettings.Index = 1
        Me.MI_EditSettings.Text = "Edit Settings"
        '
        'MI_About
        '
        Me.MI_About.Index = 3
        Me.MI_About.Text = "About"
        '
        'Button_GameTotal
        '
        Me.Button_GameTotal.ContextMenu = Me.CM_ListTopPlayers
        Me.Button_GameTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GameTotal.Location = New System.Drawing.Point(144, 256)
        Me.Button_GameTotal.Name = "Button_GameTotal"
        Me.Button_GameTotal.Size = New System.Drawing.Size(112, 40)
        Me.Button_GameTotal.TabIndex = 92
        Me.Button_GameTotal.Text = "Total Scores for Game"
        '
        'GB_BasicSize
        '
        Me.GB_BasicSize.Location = New System.Drawing.Point(440, 328)
        Me.GB_BasicSize.Name = "GB_BasicSize"
        Me.GB_BasicSize.Size = New System.Drawing.Size(262, 304)
        Me.GB_BasicSize.TabIndex = 90
        Me.GB_BasicSize.TabStop = False
        Me.GB_BasicSize.Text = "GB Basic Size"
        '
        'GB_NormalSize
        '
        Me.GB_NormalSize.Location = New System.Drawing.Point(504, 288)
        Me.GB_NormalSize.Name = "GB_NormalSize"
        Me.GB_NormalSize.Size = New System.Drawing.Size(424, 264)
        Me.GB_NormalSize.TabIndex = 91
        Me.GB_NormalSize.TabStop = False
        Me.GB_NormalSize.Text = "GB Normal Size"
        '
        'CountdownTimer
        '
        Me.CountdownTimer.Interval = 1000
        '
        'ToolTip2
        '
        Me.ToolTip2.AutoPopDelay = 10000
        Me.ToolTip2.InitialDelay = 5
        Me.ToolTip2.ReshowDelay = 100
        Me.ToolTip2.ShowAlways = True
        '
        'Button_DealCards
        '
        Me.Button_DealCards.Enabled = False
        Me.Button_DealCards.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DealCards.Location = New System.Drawing.Point(0, 192)
        Me.Button_DealCards.Name = "Button_DealCards"
        Me.Button_DealCards.Size = New System.Drawing.Size(80, 24)
        Me.Button_DealCards.TabIndex = 60
        Me.Button_DealCards.Text = "Deal Cards"
        '
        'Button_StartTimer
        '
        Me.Button_StartTimer.Enabled = False
        Me.Button_StartTimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_StartTimer.Location = New System.Drawing.Point(88, 192)
        Me.Button_StartTimer.Name = "Button_StartTimer"
        Me.Button_StartTimer.Size = New System.Drawing.Size(80, 24)
        Me.Button_StartTimer.TabIndex = 60
        Me.Button_StartTimer.Text = "Start Timer"
        '
        'Label_Round
        '
        Me.Label_Round.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Round.Location = New System.Drawing.Point(8, 256)
        Me.Label_Round.Name = "Label_Round"
        Me.Label_Round.Size = New System.Drawing.Size(120, 16)
        Me.Label_Round.TabIndex = 55
        Me.Label_Round.Text = "Round Number = 0"
        Me.Label_Round.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Timeleft
        '
        Me.Label_Timeleft.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Timeleft.Location = New System.Drawing.Point(8, 280)
        Me.Label_Timeleft.Name = "Label_Timeleft"
        Me.Label_Timeleft.Size = New System.Drawing.Size(120, 16)
        Me.Label_Timeleft.TabIndex = 55
        Me.Label_Timeleft.Text = "Time Left = 0"
        Me.Label_Timeleft.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TempBox
        '
        Me.TempBox.Location = New System.Drawing.Point(360, 328)
        Me.TempBox.Name = "TempBox"
        Me.TempBox.Size = New System.Drawing.Size(56, 30)
        Me.TempBox.TabIndex = 93
        '
        'GroupBox_Jackpot
        '
        Me.GroupBox_Jackpot.Controls.Add(Me.Label1)
        Me.GroupBox_Jackpot.Controls.Add(Me.TB_TokenAmount)
        Me.GroupBox_Jackpot.Controls.Add(Me.NUD_TokenAmount)
        Me.GroupBox_Jackpot.Controls.Add(Me.TB_Donator)
        Me.GroupBox_Jackpot.Controls.Add(Me.Button_ExitJP)
        Me.GroupBox_Jackpot.Controls.Add(Me.Button_GetTs)
        Me.GroupBox_Jackpot.Controls.Add(Me.Button_AddToJP)
        Me.GroupBox_Jackpot.Controls.Add(Me.Button_SayTokens)
        Me.GroupBox_Jackpot.Controls.Add(Me.Label3)
        Me.GroupBox_Jackpot.Controls.Add(Me.Label5)
        Me.GroupBox_Jackpot.Location = New System.Drawing.Point(264, 0)
        Me.GroupBox_Jackpot.Name = "GroupBox_Jackpot"
        Me.GroupBox_Jackpot.Size = New System.Drawing.Size(160, 248)
        Me.GroupBox_Jackpot.TabIndex = 99
        Me.GroupBox_Jackpot.TabStop = False
        Me.GroupBox_Jackpot.Text = "Jackpot"
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(24, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Avie Name"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'TB_TokenAmount
        '
        Me.TB_TokenAmount.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.TB_TokenAmount.Location = New System.Drawing.Point(8, 160)
        Me.TB_TokenAmount.Name = "TB_TokenAmount"
        Me.TB_TokenAmount.ReadOnly = True
        Me.TB_TokenAmount.Size = New System.Drawing.Size(144, 20)
        Me.TB_TokenAmount.TabIndex = 63
        Me.TB_TokenAmount.Text = "0t"
        Me.TB_TokenAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TokenAmount
        '
        Me.NUD_TokenAmount.Location = New System.Drawing.Point(8, 80)
        Me.NUD_TokenAmount.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.NUD_TokenAmount.Minimum = New Decimal(New Integer() {276447231, 23283, 0, -2147483648})
        Me.NUD_TokenAmount.Name = "NUD_TokenAmount"
        Me.NUD_TokenAmount.Size = New System.Drawing.Size(144, 20)
        Me.NUD_TokenAmount.TabIndex = 62
        Me.NUD_TokenAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Donator
        '
        Me.TB_Donator.Location = New System.Drawing.Point(8, 38)
        Me.TB_Donator.Name = "TB_Donator"
        Me.TB_Donator.Size = New System.Drawing.Size(144, 20)
        Me.TB_Donator.TabIndex = 61
        Me.TB_Donator.Text = ""
        Me.TB_Donator.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button_ExitJP
        '
        Me.Button_ExitJP.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ExitJP.Location = New System.Drawing.Point(48, 216)
        Me.Button_ExitJP.Name = "Button_ExitJP"
        Me.Button_ExitJP.Size = New System.Drawing.Size(64, 24)
        Me.Button_ExitJP.TabIndex = 60
        Me.Button_ExitJP.Text = "Exit Jackpot"
        '
        'Button_GetTs
        '
        Me.Button_GetTs.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_GetTs.Location = New System.Drawing.Point(8, 104)
        Me.Button_GetTs.Name = "Button_GetTs"
        Me.Button_GetTs.Size = New System.Drawing.Size(70, 24)
        Me.Button_GetTs.TabIndex = 60
        Me.Button_GetTs.Text = "Get Tokens"
        '
        'Button_AddToJP
        '
        Me.Button_AddToJP.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_AddToJP.Location = New System.Drawing.Point(80, 104)
        Me.Button_AddToJP.Name = "Button_AddToJP"
        Me.Button_AddToJP.Size = New System.Drawing.Size(70, 24)
        Me.Button_AddToJP.TabIndex = 60
        Me.Button_AddToJP.Text = "Add to JP"
        '
        'Button_SayTokens
        '
        Me.Button_SayTokens.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SayTokens.Location = New System.Drawing.Point(16, 184)
        Me.Button_SayTokens.Name = "Button_SayTokens"
        Me.Button_SayTokens.Size = New System.Drawing.Size(128, 24)
        Me.Button_SayTokens.TabIndex = 60
        Me.Button_SayTokens.Text = "Say Token Amount"
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label3.Location = New System.Drawing.Point(24, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 16)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "Amount Donated"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(16, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 64
        Me.Label5.Text = "Total Jackpot Amount"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Button_ListBlitz
        '
        Me.Button_ListBlitz.ContextMenu = Me.CM_List21s
        Me.Button_ListBlitz.Enabled = False
        Me.Button_ListBlitz.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ListBlitz.Location = New System.Drawing.Point(176, 192)
        Me.Button_ListBlitz.Name = "Button_ListBlitz"
        Me.Button_ListBlitz.Size = New System.Drawing.Size(80, 24)
        Me.Button_ListBlitz.TabIndex = 60
        Me.Button_ListBlitz.Text = "List 21s/Busts"
        '
        'CM_List21s
        '
        Me.CM_List21s.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MI_All21s})
        '
        'MI_All21s
        '
        Me.MI_All21s.Index = 0
        Me.MI_All21s.Text = "List 21s/Busts for whole game"
        '
        'Button_macro9
        '
        Me.Button_macro9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro9.Location = New System.Drawing.Point(200, 224)
        Me.Button_macro9.Name = "Button_macro9"
        Me.Button_macro9.Size = New System.Drawing.Size(20, 20)
        Me.Button_macro9.TabIndex = 58
        Me.Button_macro9.Text = "9"
        '
        'Button_macro10
        '
        Me.Button_macro10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_macro10.Location = New System.Drawing.Point(224, 224)
        Me.Button_macro10.Name = "Button_macro10"
        Me.Button_macro10.Size = New System.Drawing.Size(22, 20)
        Me.Button_macro10.TabIndex = 58
        Me.Button_macro10.Text = "10"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(618, 427)
        Me.Controls.Add(Me.TempBox)
        Me.Controls.Add(Me.GB_NormalSize)
        Me.Controls.Add(Me.Button_GameTotal)
        Me.Controls.Add(Me.GB_BasicSize)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Button_macro1)
        Me.Controls.Add(Me.Button_macro2)
        Me.Controls.Add(Me.Button_macro3)
        Me.Controls.Add(Me.Button_macro4)
        Me.Controls.Add(Me.Button_macro5)
        Me.Controls.Add(Me.Button_DP)
        Me.Controls.Add(Me.Button_macro6)
        Me.Controls.Add(Me.Button_macro7)
        Me.Controls.Add(Me.Button_macro8)
        Me.Controls.Add(Me.Button_TieBreaker)
        Me.Controls.Add(Me.TB_Temp)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.RTB_FileTemp)
        Me.Controls.Add(Me.Button_AskForRegs)
        Me.Controls.Add(Me.Button_ListPlayers)
        Me.Controls.Add(Me.RTB_Settings)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Label_Round)
        Me.Controls.Add(Me.Label_Timeleft)
        Me.Controls.Add(Me.Button_Start)
        Me.Controls.Add(Me.Button_DealCards)
        Me.Controls.Add(Me.Button_StartTimer)
        Me.Controls.Add(Me.Button_GetRegs)
        Me.Controls.Add(Me.Button_ListBlitz)
        Me.Controls.Add(Me.Button_macro9)
        Me.Controls.Add(Me.Button_macro10)
        Me.Controls.Add(Me.GB_Settings)
        Me.Controls.Add(Me.Group_regular)
        Me.Controls.Add(Me.GroupBox_Jackpot)
        Me.Controls.Add(Me.GB_TieBreaker)
        Me.Controls.Add(Me.GroupBox_Macro)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.Text = "Blitz21 Hoster by Jordan"
        Me.Group_regular.ResumeLayout(False)
        CType(Me.NUD_manualadd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_pointschange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Macro.ResumeLayout(False)
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_TieBreaker.ResumeLayout(False)
        Me.GB_Settings.ResumeLayout(False)
        CType(Me.NUD_ListTopPlayers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_RoundLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CountDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CloseAtRound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_RepCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Jackpot.ResumeLayout(False)
        CType(Me.NUD_TokenAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
