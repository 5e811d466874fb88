' Runs the start of a hosted game session, the random prize draw and a number-picking tie-breaker,
' all by sending and reading chat text through the Dapi calls. Start learns the host's name by
' finding its own spoken banner echoed back in the chat text. The tie-breaker handlers announce a
' request and then parse the "ESP from" lines that follow it. Form fields carry state between
' handlers: interval sets every busy-wait pause, hostname is built into the texts the tie-breaker
' searches for, and TBAN chooses the tie list. GetText/GetTextPick and RoundNames/RoundPick are
' pairs of arrays that share an index, and Button_StartTie must run before Button_GetNumbers so
' the request line exists to search from.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Button_MacroExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_MacroExit.Click
        GroupBox_Macro.Enabled = False
        GroupBox_Macro.SendToBack()
        ' Only the basic view is restored here; in the other view the panel is simply hidden
        ' behind the other controls.
        If MI_ViewBasic.Checked = True Then BasicDisplay()
    End Sub

    ''' <summary>
    ''' Gives macro buttons 1 to 10 the tooltip stored under the same index in ToolTipText, so
    ''' button N and entry N must stay paired. Declared as a Function but always returns Nothing;
    ''' callers use it only for its effect.
    ''' </summary>
    Private Function SetMacroToolTips()
        ToolTip1.SetToolTip(Button_macro1, ToolTipText(1))
        ToolTip1.SetToolTip(Button_macro2, ToolTipText(2))
        ToolTip1.SetToolTip(Button_macro3, ToolTipText(3))
        ToolTip1.SetToolTip(Button_macro4, ToolTipText(4))
        ToolTip1.SetToolTip(Button_macro5, ToolTipText(5))
        ToolTip1.SetToolTip(Button_macro6, ToolTipText(6))
        ToolTip1.SetToolTip(Button_macro7, ToolTipText(7))
        ToolTip1.SetToolTip(Button_macro8, ToolTipText(8))
        ToolTip1.SetToolTip(Button_macro9, ToolTipText(9))
        ToolTip1.SetToolTip(Button_macro10, ToolTipText(10))

        Return Nothing
    End Function

    Private Sub Button_SaveMacros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SaveMacros.Click

        Dim NUD_number As Integer
        ' The NumericUpDown value is the macro slot, so the text is stored at that same index in
        ' MacroArray, and NumericUpDown2_ValueChanged loads it back from there.
        NUD_number = Convert.ToInt32(NumericUpDown2.Value)
        MacroArray.SetValue(RichTextBox2.Text, NUD_number)
        ' The file is rewritten before the tooltips are refreshed, so the saved file and the
        ' tooltips are both updated on each save.
        SaveMacrostofile(recoverpath + "\Blitz21Host.file")
        SetMacroToolTips()

    End Sub

    Private Sub Button_DP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DP.Click
        Dim slot, x, r, c As Integer
        Dim TheTimeSpan As TimeSpan
        Dim tex As String
        Dim RndS As String
        Dim r2 As Random
        Static tim, timF As Date

        ' The whole form is disabled while the draw runs, because the busy-wait loops below block
        ' the UI thread; it is re-enabled at the end on every path.
        Me.Enabled = False

        If ListView1.Items.Count = 0 Then
            MsgBox("Error No Winners to Draw From")
        Else
            r2 = New Random()
            x = 0
            r = 0
            ' Looks for at least one listed player whose name is not in AlreadyWon. Setting x to
            ' the item count ends the loop early, and r = 1 records that a candidate exists.
            While x < ListView1.Items.Count
                If Array.IndexOf(AlreadyWon, ListView1.Items(x).SubItems(0).Text) = -1 Then
                    x = ListView1.Items.Count
                    r = 1
                End If
                x = x + 1
            End While

            If r = 0 Then
                ' When everyone has already won, the draw goes ahead only if the user agrees to
                ' clear AlreadyWon; answering No leaves r at 0, so nothing is drawn.
                If MsgBox("All current Players have been called" + vbLf + "Do you wish to Reset ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    tim = Now
                    Array.Clear(AlreadyWon, 0, AlreadyWon.Length)
                    tex = "Everyone Called, Resetting List"
                    DapiSpeak(tex, 5000)
                    r = 1
                    timF = Now
                    TheTimeSpan = timF.Subtract(tim)
                    ' Busy-waits until interval milliseconds have passed since tim, which was set
                    ' before the speech, so the time DapiSpeak took counts toward the pause.
                    While TheTimeSpan.TotalMilliseconds < interval
                        timF = Now
                        TheTimeSpan = timF.Subtract(tim)
                    End While
                End If
            End If

            If r = 1 Then
                tim = Now
                tex = "Drawing a Player at Random..."
                DapiSpeak(tex, 5000)
                ' Random.Next excludes its upper bound, so x is a count from 1 to 9999 of eligible
                ' players to step over.
                x = r2.Next(1, 10000)
                r = 0
                c = -1
                ' Walks the list round and round, counting only players not yet in AlreadyWon, and
                ' stops on the x-th one counted. For example, with 3 eligible players and x = 5,
                ' the counts run 1, 2, 3, 1, 2, so the second eligible player wins. Because a
                ' candidate is known to exist, the loop always ends.
                While r < x
                    c = c + 1
                    If c >= ListView1.Items.Count Then c = 0
                    If Array.IndexOf(AlreadyWon, ListView1.Items(c).SubItems(0).Text) = -1 Then
                        r = r + 1
                    End If
                End While
                timF = Now
                TheTimeSpan = timF.Subtract(tim)
                While TheTimeSpan.TotalMilliseconds < interval
                    timF = Now
                    TheTimeSpan = timF.Subtract(tim)
                End While

                ' The winner goes into the first empty slot of AlreadyWon, so that player is
                ' skipped by later draws until the list is reset.
                slot = Array.IndexOf(AlreadyWon, Nothing)
                AlreadyWon.SetValue(ListView1.Items(c).SubItems(0).Text, slot)

                DapiESP(ListView1.Items(c).SubItems(0).Text, "You've won a Prize", 5000)

                RndS = "The Winner Is - " + ListView1.Items(c).SubItems(0).Text
                DapiSpeak(RndS, 5000)

            End If

            ' Runs for any non-empty list, including when the user declined the reset.
            RunBackUp()

        End If

        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Recoving = 0 runs the full opening announcements and enables the round buttons. Any other
    ''' value only finds the host name and locks the game settings. Returns True on success and
    ''' Nothing on any failure, re-enabling the start controls so the user can try again.
    ''' </summary>
    Private Function Start(ByVal Recoving As Integer)
        Dim serg As String
        Dim x As Integer
        Dim TheTimeSpan As TimeSpan
        Static tim, timF As Date
        x = 0

        MI_Recover.Enabled = False
        Me.Enabled = False

        If DapiIsVZThere() = False Then
            MsgBox("VZones is not running")
            Button_Start.Enabled = True
            MI_Start.Enabled = True
            MI_Recover.Enabled = True
            Me.Enabled = True
            Return Nothing
        End If

        ' serg is both the banner that is spoken and the exact text searched for below, so the two
        ' must stay identical.
        If CB_AntiBlitz.Checked = True Then
            serg = " * Anti-Blitz Hoster by Fenbedex " + version_no + " * "
        Else
            serg = " * Blitz21 Hoster by Fenbedex " + version_no + " * "
        End If

        tim = Now
        DapiSpeak(serg, 5000)
        timF = Now
        TheTimeSpan = timF.Subtract(tim)
        While TheTimeSpan.TotalMilliseconds < 250
            timF = Now
            TheTimeSpan = timF.Subtract(tim)
        End While
        Dim A, c, d, e As Integer
        Dim buffer As String

        DapiSpeak("To download the Card or Hoster, please goto http://www.vzfenbedex.example", 5000)
        timF = Now
        TheTimeSpan = timF.Subtract(tim)
        ' tim is not reset after the first wait, so this pause ends one second after the banner
        ' was sent, not one second after the second line.
        While TheTimeSpan.TotalSeconds < 1
            timF = Now
            TheTimeSpan = timF.Subtract(tim)
        End While

        tim = Now
        timF = Now
        TheTimeSpan = timF.Subtract(tim)

        ' Polls the chat text for up to 10 seconds until the banner is found. If hostname is
        ' already something other than "Unknown", the loop is skipped and the start succeeds at
        ' once.
        While hostname = "Unknown" And x = 0 And TheTimeSpan.TotalSeconds < 10

            RichTextBox1.Clear()
            ' The buffer of 32678 null characters is passed with its length to DapiGetText, and
            ' the result has CRLF turned into LF so that each line ends with a single Chr(10).
            buffer = New String(Chr(0), 32678)
            RichTextBox1.Text = Replace(DapiGetText(buffer, Len(buffer), 5000), vbCrLf, vbLf)

            ' Retries until at least 5 characters come back. It gives up, with x = 1, if the game
            ' stops running or 10 seconds pass, and x = 1 also ends the outer loop.
            While RichTextBox1.TextLength < 5 And x = 0

                If DapiIsVZThere() = False Then
                    MsgBox("VZones is not running")
                    x = 1
                Else
                    RichTextBox1.Text = Replace(DapiGetText(buffer, Len(buffer), 5000), vbCrLf, vbLf)
                End If
                timF = Now
                TheTimeSpan = timF.Subtract(tim)
                If TheTimeSpan.TotalSeconds > 10 Then x = 1
            End While

            If x = 0 Then

                ' InStr is 1-based and returns 0 when the text is not found, so A > 0 means the
                ' banner appears somewhere in the text.
                A = InStr(1, RichTextBox1.Text, serg)


                If A > 0 Then
                    d = 0
                    c = 1
                    ' Moves A to the last copy of the banner and d to the copy before it, or
                    ' leaves d at 0 if there is only one.
                    While c > 0
                        c = InStr(A + 1, RichTextBox1.Text, serg)
                        If c > 0 Then
                            d = A
                            A = c
                        End If
                    End While
                    e = d
                    ' Moves d to the last line feed found before A, so the host's line starts just
                    ' after d. The search also ends when no line feed follows d.
                    While e < A
                        e = InStr(d + 1, RichTextBox1.Text, Chr(10))
                        If e > 0 And e < A Then d = e Else e = A
                    End While
                    ' The name is the text from just after d up to the first ": " after it. For
                    ' example, with "x" + LF + "Bob: " + banner, d is 2, e is 6, and Mid(text, 3,
                    ' 3) gives "Bob".
                    e = InStr(d + 1, RichTextBox1.Text, ": ")
                    hostname = Mid(RichTextBox1.Text, d + 1, e - d - 1)
                End If

            End If

            timF = Now
            TheTimeSpan = timF.Subtract(tim)
        End While

        ' Both conditions are needed: x = 0 alone could mean the 10 seconds ran out with no name
        ' found.
        If x = 0 And hostname <> "Unknown" Then

            Button_Start.SendToBack()
            MI_Jackpot.Enabled = True
            ' The game type is locked once a host is found, because the banners and prompts chosen
            ' from it must not change mid-game.
            CB_AntiBlitz.Enabled = False

            If Recoving = 0 Then

                tim = Now
                serg = "Your Host for today is " + hostname
                DapiSpeak(serg, 5000)
                timF = Now
                TheTimeSpan = timF.Subtract(tim)
                While TheTimeSpan.TotalMilliseconds < interval
                    timF = Now
                    TheTimeSpan = timF.Subtract(tim)
                End While

                Button_GetRegs.Enabled = True
                Button_ListPlayers.Enabled = True
                Button_AskForRegs.Enabled = True
                Button_DealCards.Enabled = True
                Button_ListBlitz.Enabled = True

                ' Only a fresh start resets the round counter to 1. A recovery keeps whatever
                ' RoundNumber already holds.
                RoundNumber = 1
                StatusBar1.Panels(4).Text = RoundNumber.ToString
                Label_Round.Text = "Round Number = " + RoundNumber.ToString

                tim = Now
                serg = " * Starting Round 1 * "
                DapiSpeak(serg, 5000)
                timF = Now
                TheTimeSpan = timF.Subtract(tim)
                While TheTimeSpan.TotalMilliseconds < interval
                    timF = Now
                    TheTimeSpan = timF.Subtract(tim)
                End While

                tim = Now
                If CB_AntiBlitz.Checked = True Then
                    serg = " * Anti-Blitz: Please Register Your Card Now * "
                    DapiSpeak(serg, 5000)
                Else
                    serg = " * Blitz-21: Please Register Your Card Now * "
                    DapiSpeak(serg, 5000)
                End If
                timF = Now
                TheTimeSpan = timF.Subtract(tim)
                While TheTimeSpan.TotalMilliseconds < interval
                    timF = Now
                    TheTimeSpan = timF.Subtract(tim)
                End While


                ' NUD_CloseAtRound is compared with round 1. A larger value announces the closing
                ' round, an equal value says regs close now, and a smaller value says nothing.
                If NUD_CloseAtRound.Value > RoundNumber Then
                    serg = " * Regs will close at round " & NUD_CloseAtRound.Value.ToString + " * "
                    DapiSpeak(serg, 5000)
                ElseIf NUD_CloseAtRound.Value = RoundNumber Then
                    serg = " * Regs will close this round * "
                    DapiSpeak(serg, 5000)
                End If

            End If

            Me.Enabled = True
            Return True

        Else
            MsgBox("Error Getting Host Name, Try Again...")
            Button_Start.Enabled = True
            MI_Start.Enabled = True
            MI_Recover.Enabled = True
        End If

        Me.Enabled = True
        Return Nothing

    End Function

    Private Sub Button_Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Start.Click

        ' The start controls are disabled before Start runs, so a second click cannot begin
        ' another start. Start turns them back on only if it fails.
        Button_Start.Enabled = False
        MI_Start.Enabled = False
        MI_Recover.Enabled = False
        Start(0)

    End Sub

    Private Sub delay_num_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delay_num.SelectedIndexChanged

        ' Indexes 0 to 9 give 100 times (index + 1) milliseconds, for example index 4 gives 500.
        ' Index 10 gives 2000, and any other index, such as -1 when nothing is selected, falls
        ' back to 500. interval is the pause used by every busy-wait in this class.
        Select Case delay_num.SelectedIndex

            Case 0
                interval = 100
            Case 1
                interval = 200
            Case 2
                interval = 300
            Case 3
                interval = 400
            Case 4
                interval = 500
            Case 5
                interval = 600
            Case 6
                interval = 700
            Case 7
                interval = 800
            Case 8
                interval = 900
            Case 9
                interval = 1000
            Case 10
                interval = 2000
            Case Else
                interval = 500
        End Select

    End Sub

    Private Sub delay_ESP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delay_ESP.SelectedIndexChanged

        ' Uses the same index-to-milliseconds table as delay_num, but sets ESP_interval instead of
        ' interval.
        Select Case delay_ESP.SelectedIndex

            Case 0
                ESP_interval = 100
            Case 1
                ESP_interval = 200
            Case 2
                ESP_interval = 300
            Case 3
                ESP_interval = 400
            Case 4
                ESP_interval = 500
            Case 5
                ESP_interval = 600
            Case 6
                ESP_interval = 700
            Case 7
                ESP_interval = 800
            Case 8
                ESP_interval = 900
            Case 9
                ESP_interval = 1000
            Case 10
                ESP_interval = 2000
            Case Else
                ESP_interval = 500
        End Select

    End Sub

    Private Sub Button_macro1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro1.Click
        SayMacro(1)
    End Sub

    Private Sub Button_macro2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro2.Click
        SayMacro(2)

    End Sub

    Private Sub Button_macro3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro3.Click
        SayMacro(3)

    End Sub

    Private Sub Button_macro4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro4.Click
        SayMacro(4)

    End Sub

    Private Sub Button_macro5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro5.Click
        SayMacro(5)

    End Sub

    Private Sub Button_macro6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro6.Click
        SayMacro(6)

    End Sub

    Private Sub Button_macro7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro7.Click
        SayMacro(7)

    End Sub

    Private Sub Button_macro8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro8.Click
        SayMacro(8)

    End Sub

    Private Sub Button_macro9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro9.Click
        SayMacro(9)

    End Sub

    Private Sub Button_macro10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_macro10.Click
        SayMacro(10)

    End Sub

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        Dim NUD_number As Integer


        NUD_number = Convert.ToInt32(NumericUpDown2.Value)

        ' Loads the stored text for the chosen slot into the editor, so that Button_SaveMacros
        ' writes it back to the same index.
        RichTextBox2.Text = MacroArray.GetValue(NUD_number)
        GroupBox_Macro.Text = "Macro " & NUD_number

    End Sub

    Private Sub Button_TieBreaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_TieBreaker.Click

        Button_TieBreaker.Enabled = False

        NormalDisplay()
        GB_TieBreaker.BringToFront()
        GB_TieBreaker.Enabled = True
        CheckedListBox1.Items.Clear()
        ' The disabled points button marks which list is in use: day gives TBAN 1 and month gives
        ' TBAN 2. If neither is disabled, TBAN keeps its earlier value.
        If Button_pointsday.Enabled = False Then
            TBAN = 1
        ElseIf Button_pointsmonth.Enabled = False Then
            TBAN = 2
        End If

        Dim a As Integer
        Dim b As String

        For a = 0 To TBArray(TBAN).Length - 1

            If TBArray(TBAN).GetValue(a) <> Nothing Then
                b = TBArray2(TBAN).GetValue(a)
                ' Each item reads "TBArray2 value - TBArray value". Button_GetNumbers rebuilds
                ' this exact string to find a player's checkbox, so the two formats must match.
                CheckedListBox1.Items.Add(b + " - " + TBArray(TBAN).GetValue(a))
            End If

        Next

        Button_TieBreaker.Enabled = True

    End Sub

    Private Sub Button_ExitTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ExitTie.Click

        GB_TieBreaker.SendToBack()
        If MI_ViewBasic.Checked = True Then BasicDisplay()
        GB_TieBreaker.Enabled = False
    End Sub

    Private Sub Button_StartTie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_StartTie.Click

        Dim serg As String
        Dim TheTimeSpan As TimeSpan
        Static tim, timF As Date

        CheckedListBox1.ClearSelected()
        GB_TieBreaker.Enabled = False
        Button_StartTie.Enabled = False
        ' Clears all collected and accepted picks so the new tie-breaker starts with no numbers
        ' recorded.
        Array.Clear(GetTextPick, 0, GetTextPick.Length)
        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(RoundNames, 0, RoundNames.Length)
        Array.Clear(RoundPick, 0, RoundPick.Length)
        RTB_TieBreaker.Clear()

        tim = Now
        serg = "Starting New TieBreaker"
        DapiSpeak(serg, 5000)
        timF = Now
        TheTimeSpan = timF.Subtract(tim)
        While TheTimeSpan.TotalMilliseconds < interval
            timF = Now
            TheTimeSpan = timF.Subtract(tim)
        End While

        Button_GetNumbers.Enabled = True
        GB_TieBreaker.Enabled = True

        Button_ListWhoCanAnswer.Enabled = True
        Button_NeedsToAnswer.Enabled = True
        CheckedListBox1.Enabled = False
        WhoCan(1)

        tim = Now
        ' Button_GetNumbers searches the chat for this exact sentence, preceded by the host name
        ' and ": ", to find where the new tie-breaker starts. Changing the wording here breaks
        ' that search.
        serg = "Please ESP " + hostname + " a Number from 1 to 100 now"
        DapiSpeak(serg, 5000)

        timF = Now
        TheTimeSpan = timF.Subtract(tim)
        While TheTimeSpan.TotalMilliseconds < interval
            timF = Now
            TheTimeSpan = timF.Subtract(tim)
        End While

    End Sub

    Private Sub Button_GetNumbers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetNumbers.Click
        Dim r As Integer
        Dim c As String
        Dim TheTimeSpan As TimeSpan
        Dim Tie_Minst, Tie_Minfin, Tie_Colon, Tie_Num, Tie_Who2 As Integer
        Dim Tie_Who1 As String
        Dim Tie_Msg As Object
        Dim buffer As String
        Static tim, timF As Date

        GB_TieBreaker.Enabled = False
        Array.Clear(GetText, 0, GetText.Length)
        Array.Clear(GetTextPick, 0, GetTextPick.Length)
        buffer = New String(Chr(0), 32678)
        RichTextBox1.Text = Replace(DapiGetText(buffer, Len(buffer), 1500), vbCrLf, vbLf)

        If RichTextBox1.TextLength < 5 Then
            MsgBox("DapiTimeOut... Please Try again")
        Else


            r = 1
            ' Finds the last time the host asked for numbers; Tie_Minfin ends one past it, so only
            ' ESPs sent after the latest request are read. If the request is not in the text,
            ' reading starts from the beginning.
            Tie_Minst = InStr(r, RichTextBox1.Text, vbLf + hostname + ": Please ESP " + hostname + " a Number from 1 to 100 now")
            Tie_Minfin = Tie_Minst + 1
            If Tie_Minst > 0 Then

                While Tie_Minst > 0
                    Tie_Minst = InStr(Tie_Minfin, RichTextBox1.Text, vbLf + hostname + ": Please ESP " + hostname + " a Number from 1 to 100 now")
                    If Tie_Minst > 0 Then Tie_Minfin = Tie_Minst + 1
                End While

            Else
                Tie_Minfin = 1
            End If


            While Tie_Minfin < RichTextBox1.TextLength And Tie_Minfin > 0

                Tie_Minst = InStr(Tie_Minfin, RichTextBox1.Text, vbLf + "ESP from ")
                If Tie_Minst > 0 Then
                    ' Skips the line feed, so Tie_Minst points at "ESP from ". The 9 added below
                    ' is the length of that prefix, so the sender's name is the text between it
                    ' and ": ".
                    Tie_Minst = Tie_Minst + 1
                    Tie_Colon = InStr(Tie_Minst, RichTextBox1.Text, ": ")
                    If Tie_Colon < 1 Then Tie_Colon = RichTextBox1.TextLength

                    Tie_Who1 = Mid(RichTextBox1.Text, Tie_Minst + 9, Tie_Colon - Tie_Minst - 9)

                    Tie_Minfin = InStr(Tie_Colon, RichTextBox1.Text, vbLf)
                    ' With no line feed after the last message, the message runs to the end.
                    If Tie_Minfin < 1 Then Tie_Minfin = RichTextBox1.TextLength + 1
                    Tie_Msg = Mid(RichTextBox1.Text, Tie_Colon + 2, Tie_Minfin - Tie_Colon - 2)

                    ' All digits in the message are joined, so "4 or 2" reads as 42. Values
                    ' outside 1 to 100, or messages with no digits, are ignored; a number too long
                    ' for an Integer reads as 0.
                    Integer.TryParse(MakeNumber(Tie_Msg), Tie_Num)
                    ' GetText holds each sender once, in order of first message, and GetTextPick
                    ' at the same index holds that sender's latest valid number, so a later ESP
                    ' replaces an earlier one.
                    If Tie_Num > 0 And Tie_Num < 101 Then
                        Tie_Who2 = Array.IndexOf(GetText, Tie_Who1)
                        If Tie_Who2 = -1 Then
                            Tie_Who2 = Array.IndexOf(GetText, Nothing)
                            GetText.SetValue(Tie_Who1, Tie_Who2)
                        End If
                        GetTextPick.SetValue(Tie_Num, Tie_Who2)
                    End If
                Else
                    Tie_Minfin = 0
                End If

            End While

            Tie_Who2 = 0
            While Tie_Who2 < GetText.Length
                If GetText.GetValue(Tie_Who2) <> Nothing Then

                    Tie_Who1 = GetText.GetValue(Tie_Who2)
                    Tie_Msg = 0
                    ' Tie_Msg first acts as a 0/1 flag for whether this sender may answer. A
                    ' sender counts only if their entry in the tie list is checked, or if nothing
                    ' is checked at all, in which case anyone who sent a number counts.
                    If Array.IndexOf(TBArray(TBAN), Tie_Who1) > -1 Then
                        Tie_Minst = Array.IndexOf(TBArray(TBAN), Tie_Who1)
                        c = TBArray2(TBAN).GetValue(Tie_Minst)
                        Tie_Minst = CheckedListBox1.Items.IndexOf(c + " - " + TBArray(TBAN).GetValue(Tie_Minst))
                        If CheckedListBox1.GetItemCheckState(Tie_Minst) = CheckState.Checked Then Tie_Msg = 1
                    End If
                    If CheckedListBox1.CheckedItems.Count = 0 Then Tie_Msg = 1
                    If Tie_Msg = 1 Then
                        ' Tie_Msg is then reused as the sender's index in RoundNames, which is -1
                        ' if no pick has been accepted from them yet.
                        Tie_Msg = Array.IndexOf(RoundNames, Tie_Who1)

                        ' RichTextBox1 is used here only to turn the pick into text for the
                        ' messages. This overwrites the fetched chat text, which is safe only
                        ' because parsing has already finished.
                        RichTextBox1.Text = GetTextPick.GetValue(Tie_Who2)

                        If Tie_Msg > -1 Then
                            If GetTextPick.GetValue(Tie_Who2) <> RoundPick.GetValue(Tie_Msg) Then
                                tim = Now
                                ' Picks must be unique. A changed number that someone else already
                                ' holds is refused, and the player keeps the old number shown in
                                ' TB_Temp. A free number replaces the old one.
                                If Array.IndexOf(RoundPick, GetTextPick.GetValue(Tie_Who2)) > -1 Then
                                    TB_Temp.Text = RoundPick.GetValue(Tie_Msg)
                                    DapiESP(Tie_Who1, "Your New Pick of " + RichTextBox1.Text + " Has Already been sent in, Your Number is still " + TB_Temp.Text, 5000)
                                Else
                                    RoundPick.SetValue(GetTextPick.GetValue(Tie_Who2), Tie_Msg)
                                    DapiESP(Tie_Who1, "Your Pick has been change to " + RichTextBox1.Text, 5000)
                                End If
                                timF = Now
                                TheTimeSpan = timF.Subtract(tim)
                                While TheTimeSpan.TotalMilliseconds < interval
                                    timF = Now
                                    TheTimeSpan = timF.Subtract(tim)
                                End While
                            End If
                        Else

                            tim = Now
                            ' A first pick that is already taken is refused and the player is
                            ' asked to choose again. Otherwise the name and number go into the
                            ' same empty slot of RoundNames and RoundPick.
                            If Array.IndexOf(RoundPick, GetTextPick.GetValue(Tie_Who2)) > -1 Then
                                DapiESP(Tie_Who1, "Your Pick of " + RichTextBox1.Text + " Has Already been sent in, Please pick again", 5000)
                            Else
                                Tie_Msg = Array.IndexOf(RoundNames, Nothing)
                                RoundPick.SetValue(GetTextPick.GetValue(Tie_Who2), Tie_Msg)
                                RoundNames.SetValue(Tie_Who1, Tie_Msg)
                                DapiESP(Tie_Who1, "Your Pick of " + RichTextBox1.Text + " Has been Accepted", 5000)
                            End If
                            timF = Now
                            TheTimeSpan = timF.Subtract(tim)
                            While TheTimeSpan.TotalMilliseconds < interval
                                timF = Now
                                TheTimeSpan = timF.Subtract(tim)
                            End While
                        End If

                    End If

                End If
                Tie_Who2 = Tie_Who2 + 1
            End While

            ' Sorting RoundNames also reorders RoundPick in step, so each name keeps its own
            ' number and the list shows names in alphabetical order.
            Array.Sort(RoundNames, RoundPick)
            RTB_TieBreaker.Clear()
            Tie_Who2 = 0
            While Tie_Who2 < RoundNames.Length
                If RoundNames.GetValue(Tie_Who2) <> Nothing Then
                    Tie_Who1 = RoundNames.GetValue(Tie_Who2)
                    RTB_TieBreaker.AppendText(Tie_Who1 + " - ")
                    RTB_TieBreaker.AppendText(RoundPick.GetValue(Tie_Who2))
                    RTB_TieBreaker.AppendText(vbCrLf)
                End If
                Tie_Who2 = Tie_Who2 + 1
            End While

        End If

        GB_TieBreaker.Enabled = True

    End Sub

    ''' <summary>
    ''' Keeps only the ASCII digits 0 to 9, in order, and returns them as a string. For example "a1
    ''' b2" gives "12". Input with no digits returns 0. The return type is Object, so callers get
    ''' either a String or an Integer.
    ''' </summary>
    Private Function MakeNumber(ByVal word As String)
        Dim c, y As Integer
        Dim r As String


        For c = 1 To word.Length
            y = Asc(Mid(word, c, 1))
            If y > 47 And y < 58 Then r = r + Mid(word, c, 1)
        Next
        If r = "" Then Return 0

        Return r

    End Function

    ''' <summary>
    ''' Works like MakeNumber, but a minus sign seen before the first digit makes the result
    ''' negative. For example "-12" gives -12, "x-5" gives -5, and "1-2" gives "12" because a minus
    ''' after a digit is ignored. Only the negative result is an Integer; a positive result is
    ''' returned as the digit string.
    ''' </summary>
    Private Function MakeSignedNumber(ByVal code As String)
        Dim a As Integer = 1
        Dim b As Integer
        Dim r As String = ""
        Dim neg As Boolean = False

        While a < code.Length + 1
            b = Asc(Mid(code, a, 1))
            If b > 47 And b < 58 Then
                r = r + Mid(code, a, 1)
            ElseIf b = 45 And r.Length = 0 Then
                neg = True
            End If
            a = a + 1
        End While
        If r = "" Then Return 0

        If neg = True Then
            a = CInt(r)
            Return (0 - a)
        Else
            Return r
        End If
    End Function

End Class
