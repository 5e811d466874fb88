' Declares the form's controls, menus and timer as WithEvents fields, plus a few counters, two
' integer arrays and entry points into vzdapi.dll and user32. Each control field is WithEvents, so
' a handler with a Handles clause stays attached to whichever control the field currently holds.
' Assigning a new control to the field moves the handler to that control. The Shared fields hold
' one value for the whole program, not one per form, so they can be read without a Form1 instance.
' The Declare functions let the form call straight into the two native libraries.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Friend WithEvents Button_ExitSettings As System.Windows.Forms.Button
    ''' <summary>
    ''' A StatusBar draws its panels only when ShowPanels is True; otherwise it shows just its own
    ''' Text, and the StatusBarPanel fields below are not visible.
    ''' </summary>
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents GB_Settings As System.Windows.Forms.GroupBox
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Button_ListPlayers As System.Windows.Forms.Button
    Friend WithEvents StatusBarPanel7 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel10 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel12 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MI_DeletePlayer As System.Windows.Forms.MenuItem
    Friend WithEvents RTB_FileTemp As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' A ContextMenu raises Popup before it opens, and its SourceControl tells which control opened
    ''' it, so one menu can serve several controls.
    ''' </summary>
    Friend WithEvents CM_ListBox As System.Windows.Forms.ContextMenu
    Friend WithEvents RTB_Settings As System.Windows.Forms.RichTextBox
    Friend WithEvents CM_AutoFill As System.Windows.Forms.ContextMenu
    Friend WithEvents MI_AutoFill As System.Windows.Forms.MenuItem
    Friend WithEvents Button_AskForRegs As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each row is a ListViewItem whose SubItems match the columns by index, so changing the column
    ''' order moves every value that code reads or writes by position.
    ''' </summary>
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents CM_TieBreaker As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' Value is a Decimal clamped to Minimum and Maximum. Setting it outside that range throws
    ''' ArgumentOutOfRangeException, and CInt on it rounds halves to even, so 2.5 becomes 2.
    ''' </summary>
    Friend WithEvents NUD_ListTopPlayers As System.Windows.Forms.NumericUpDown
    Friend WithEvents GB_TieBreaker As System.Windows.Forms.GroupBox
    Friend WithEvents CM_ListTopPlayers As System.Windows.Forms.ContextMenu
    Friend WithEvents Button_ReSetTie As System.Windows.Forms.Button
    Friend WithEvents MI_ListTopPlayers As System.Windows.Forms.MenuItem
    Friend WithEvents Button_NeedsToAnswer As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Start As System.Windows.Forms.MenuItem
    Friend WithEvents Button_ListWhoCanAnswer As System.Windows.Forms.Button
    Friend WithEvents MI_Recover As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Checked and selected are separate states, read through CheckedItems and SelectedItems.
    ''' Unless CheckOnClick is True, the first click only selects an item and a second click toggles
    ''' its check.
    ''' </summary>
    Friend WithEvents CheckedListBox1 As System.Windows.Forms.CheckedListBox
    Friend WithEvents MI_exit As System.Windows.Forms.MenuItem
    Friend WithEvents Button_PickNumber As System.Windows.Forms.Button
    Friend WithEvents Button_GetNumbers As System.Windows.Forms.Button
    Friend WithEvents Button_StartTie As System.Windows.Forms.Button
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_ViewBasic As System.Windows.Forms.MenuItem
    Friend WithEvents MI_ViewNormal As System.Windows.Forms.MenuItem
    Friend WithEvents Button_ExitTie As System.Windows.Forms.Button
    Friend WithEvents RTB_TieBreaker As System.Windows.Forms.RichTextBox
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents TB_Temp As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_EditMacros As System.Windows.Forms.MenuItem
    Friend WithEvents Button_TieBreaker As System.Windows.Forms.Button
    Friend WithEvents MI_About As System.Windows.Forms.MenuItem
    Friend WithEvents Button_GameTotal As System.Windows.Forms.Button
    Friend WithEvents Button_macro8 As System.Windows.Forms.Button
    Friend WithEvents GB_BasicSize As System.Windows.Forms.GroupBox
    Friend WithEvents GB_NormalSize As System.Windows.Forms.GroupBox
    Friend WithEvents Button_macro7 As System.Windows.Forms.Button
    Friend WithEvents Button_macro6 As System.Windows.Forms.Button
    Friend WithEvents MI_EditSettings As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so handlers can touch controls directly.
    ''' While that thread is busy, ticks merge instead of queuing, so counting ticks can undercount
    ''' elapsed time.
    ''' </summary>
    Friend WithEvents CountdownTimer As System.Windows.Forms.Timer
    Friend WithEvents CB_AlwaysOnTop As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button_StartTimer As System.Windows.Forms.Button
    Friend WithEvents Button_GetRegs As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents MI_ReSendSpin As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' A ComboBox's Text can hold typed text that matches no item unless DropDownStyle is
    ''' DropDownList, and SelectedItem is Nothing when nothing is chosen.
    ''' </summary>
    Friend WithEvents delay_ESP As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PlayerName As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button_Start As System.Windows.Forms.Button
    Friend WithEvents Label_Round As System.Windows.Forms.Label
    Friend WithEvents Label_Timeleft As System.Windows.Forms.Label
    Friend WithEvents StatusBarPanel14 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Button_DP As System.Windows.Forms.Button
    Friend WithEvents TempBox As System.Windows.Forms.ListBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button_SaveMacros As System.Windows.Forms.Button
    Friend WithEvents CM_DPWinners As System.Windows.Forms.ContextMenu
    Friend WithEvents Button_MacroExit As System.Windows.Forms.Button
    Friend WithEvents MI_ListAllDPs As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MI_Jackpot As System.Windows.Forms.MenuItem
    Friend WithEvents Button_macro5 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Jackpot As System.Windows.Forms.GroupBox
    Friend WithEvents Button_ExitJP As System.Windows.Forms.Button
    Friend WithEvents Button_macro4 As System.Windows.Forms.Button
    Friend WithEvents TB_Donator As System.Windows.Forms.TextBox
    Friend WithEvents Button_macro3 As System.Windows.Forms.Button
    Friend WithEvents Button_macro2 As System.Windows.Forms.Button
    Friend WithEvents Button_GetTs As System.Windows.Forms.Button
    Friend WithEvents CB_Pointsround As System.Windows.Forms.ComboBox
    Friend WithEvents Button_macro1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Macro As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A RichTextBox stores line breaks in Text as a bare line feed, so splitting its text on
    ''' vbCrLf finds nothing; split on vbLf or read Lines instead.
    ''' </summary>
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button_pointsWBW As System.Windows.Forms.Button
    Friend WithEvents Button_ListBlitz As System.Windows.Forms.Button
    Friend WithEvents RTB_weekbyweek As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_macro9 As System.Windows.Forms.Button
    Friend WithEvents RTB_Points As System.Windows.Forms.RichTextBox
    Friend WithEvents Button_macro10 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button_savepoints As System.Windows.Forms.Button
    Friend WithEvents Button_Loadpoints As System.Windows.Forms.Button
    Friend WithEvents CM_List21s As System.Windows.Forms.ContextMenu
    Friend WithEvents Button_addpoints As System.Windows.Forms.Button
    Friend WithEvents MI_All21s As System.Windows.Forms.MenuItem
    Friend WithEvents Button_AddToJP As System.Windows.Forms.Button
    Friend WithEvents CB_AutoList21s As System.Windows.Forms.CheckBox
    Friend WithEvents Button_changepoints As System.Windows.Forms.Button
    Friend WithEvents PlayerDeals As System.Windows.Forms.ColumnHeader
    Friend WithEvents NUD_RepCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents button_movepoints As System.Windows.Forms.Button
    Friend WithEvents rtb_pointsround As System.Windows.Forms.RichTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CB_AutoListPoints As System.Windows.Forms.CheckBox
    Friend WithEvents NUD_manualadd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button_pointsRound As System.Windows.Forms.Button
    Friend WithEvents CB_AntiBlitz As System.Windows.Forms.CheckBox
    Friend WithEvents PlayerCards As System.Windows.Forms.ColumnHeader
    Friend WithEvents tb_pointsmanual As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NUD_pointschange As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_BackupFail As System.Windows.Forms.CheckBox
    Friend WithEvents TB_TokenAmount As System.Windows.Forms.TextBox
    Friend WithEvents NUD_RoundLength As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_Pointsmonth As System.Windows.Forms.ComboBox
    Friend WithEvents NUD_CloseAtRound As System.Windows.Forms.NumericUpDown
    Friend WithEvents TwentyOnes As System.Windows.Forms.ColumnHeader
    Friend WithEvents CB_Pointsday As System.Windows.Forms.ComboBox
    Friend WithEvents Button_saypoints As System.Windows.Forms.Button
    Friend WithEvents rtb_pointsday As System.Windows.Forms.RichTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button_pointsmonth As System.Windows.Forms.Button
    Friend WithEvents TotalBusts As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button_pointsday As System.Windows.Forms.Button
    Friend WithEvents Button_DealCards As System.Windows.Forms.Button
    Friend WithEvents rtb_pointsmonth As System.Windows.Forms.RichTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Group_regular As System.Windows.Forms.GroupBox
    Friend WithEvents Total21s As System.Windows.Forms.ColumnHeader
    Friend WithEvents NUD_TokenAmount As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_CountDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents delay_num As System.Windows.Forms.ComboBox
    Friend WithEvents Button_SayTokens As System.Windows.Forms.Button
    Friend WithEvents Busts As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Nothing until a container is assigned. Components added to the container are disposed along
    ''' with it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' This field has no As clause, so it is an Object that starts as Nothing, and every use of it
    ''' is late bound. One value is shared by all Form1 instances.
    ''' </summary>
    Public Shared recoverpath
    ''' <summary>
    ''' These totals start at 0 and are shared program-wide. With VB's default overflow checking,
    ''' going past Integer.MaxValue throws OverflowException instead of wrapping.
    ''' </summary>
    Public Shared Total_Round As Integer
    Public Shared Total_Day As Integer
    Public Shared Total_Month As Integer
    ''' <summary>
    ''' Three shared Integer counters that start at 0. Because they are Shared, each holds one value
    ''' for every form, not one per instance.
    ''' </summary>
    Public Shared TimerTime As Integer
    Public Shared TimerTime2 As Integer
    Public Shared TimerTime3 As Integer
    ''' <summary>
    ''' The array has no size, so it is Nothing until ReDim allocates it. Indexing it before then
    ''' throws NullReferenceException, and a ReDim without Preserve resets every element to 0.
    ''' </summary>
    Private CardGrid() As Integer
    ''' <summary>
    ''' Nothing here ties this array's length to CardGrid's. Code that indexes both arrays with the
    ''' same index depends on each ReDim giving them matching bounds.
    ''' </summary>
    Private GridTotals() As Integer

    ''' <summary>
    ''' Passed as GetWindow's wCmd, this asks for the first child of the given window, the one at
    ''' the top of its children's Z order, or zero if there is none. With no As clause it takes the
    ''' literal's type, Integer.
    ''' </summary>
    Private Const GW_CHILD = 5

    ''' <summary>
    ''' An IntPtr is pointer-sized, so the handle keeps its full width in a 64-bit process. It
    ''' starts as IntPtr.Zero, which GetWindow also returns when no window is found.
    ''' </summary>
    Private SysHdr32Handle As IntPtr
    Private ListViewHeader1 As ListViewHeader

    ''' <summary>
    ''' Ansi marshalling passes AppName as a null-terminated copy in the current ANSI code page, so
    ''' characters outside that code page arrive changed. The Boolean result is read as a 4-byte
    ''' Win32 BOOL, where any nonzero value becomes True.
    ''' </summary>
    Private Declare Ansi Function DapiStart Lib "vzdapi.dll" (ByVal AppName As String) As Boolean
    ''' <summary>
    ''' The Integer result is handed back as the raw 32-bit value, with no conversion to Boolean.
    ''' </summary>
    Private Declare Ansi Function DapiStop Lib "vzdapi.dll" () As Integer
    ''' <summary>
    ''' Takes no arguments, and its Boolean result is marshalled as a 4-byte BOOL like DapiStart's.
    ''' </summary>
    Private Declare Ansi Function DapiIsVZThere Lib "vzdapi.dll" () As Boolean
    ''' <summary>
    ''' The returned text is turned into a new managed String from the native ANSI pointer. Buffer is
    ''' passed ByVal, so changes the library makes to it do not come back; only the result is read.
    ''' </summary>
    Private Declare Ansi Function DapiGetText Lib "vzdapi.dll" (ByVal Buffer As String, ByVal length As Integer, ByVal Timeout As Integer) As String
    ''' <summary>
    ''' No string is passed, so the Ansi setting has no effect on the call. The result is
    ''' IntPtr.Zero when the window asked for does not exist or hwnd is not a valid window.
    ''' </summary>
    Private Declare Ansi Function GetWindow Lib "user32" (ByVal hwnd As IntPtr, ByVal wCmd As Integer) As IntPtr
End Class
