' Runs the timed round of a 4-by-4 card grid. Each CountdownTimer tick counts down, speaks the
' time through DapiSpeak, and at intervals fetches placements with GetFromPlayer and rescores
' every ListView1 row with AddUpScores. Scoring replays each row's placement string onto CardGrid,
' and AddTotals, Check21s, CheckBusts and ClearLine share CardGrid and GridTotals to count lines
' that reach or pass 21. When time runs out the round is closed, and AddUpBlitz adds its counts
' into the running totals. The spoken lists pace their lines with busy-wait loops on LineSentAt
' and interval.
Imports System.Threading
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Subclasses an existing window handle and rewrites messages 32 and 513 to message 0 before
    ''' default handling, so that window ignores cursor-setting requests and left-button presses.
    ''' </summary>
    Private Class ListViewHeader
        Inherits NativeWindow

        Private ptrHWnd As IntPtr

        Protected Overrides Sub WndProc(ByRef m As Message)
            Select Case m.Msg
                Case 32 ' WM_SETCURSOR
                    m.Msg = 0
                Case 513 'WM_LBUTTONDOWN
                    m.Msg = 0
            End Select
            MyBase.WndProc(m)
        End Sub

        ''' <summary>
        ''' Attaches to the given handle at construction, so its messages pass through WndProc from
        ''' then on.
        ''' </summary>
        Public Sub New(ByVal ControlHandle As IntPtr)
            ptrHWnd = ControlHandle
            Me.AssignHandle(ptrHWnd)
        End Sub

    End Class
    ''' <summary>
    ''' If SendingSpins is True the tick does nothing and the timer stays enabled, so the countdown
    ''' holds without any time being lost.
    ''' </summary>
    Private Sub CountdownTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CountdownTimer.Tick
        If SendingSpins = True Then

        Else
            ' The timer is off while this tick's work runs, and each non-final branch below turns
            ' it back on, so slow speech or scoring cannot overlap the next tick. When time runs
            ' out it stays off.
            CountdownTimer.Enabled = False
            ' TimerTime counts down, while TimerTime2 and TimerTime3 count ticks up as separate
            ' cycles for rescoring and spoken reminders.
            TimerTime = TimerTime - 1
            TimerTime2 = TimerTime2 + 1
            TimerTime3 = TimerTime3 + 1
            StatusBar1.Panels(7).Text = TimerTime.ToString
            Label_Timeleft.Text = "Time Left = " + TimerTime.ToString

            If NUD_RepCount.Value > 0 Then
                If TimerTime > 19 Then


                    ' Example: with NUD_RepCount at 15, the remaining time is spoken once
                    ' TimerTime3 reaches 15, and again every fifteenth tick after the reset, but
                    ' only while more than 19 remain. A value of 0 turns reminders off.
                    If TimerTime3 >= NUD_RepCount.Value Then
                        TimerTime3 = 0
                        DapiSpeak("** " + TimerTime.ToString + " seconds left **", 5000)
                    End If
                End If
            End If

            If TimerTime < 1 Then
                ' The form is disabled so no input arrives during the closing steps. Order
                ' matters, because placements must be fetched and scored before AddUpBlitz adds
                ' the round counts into the totals.
                Me.Enabled = False
                TimerStarted = False
                DapiSpeak("** Times Up **", 5000)
                GetFromPlayer()
                AddUpScores()
                roundtoday()
                AddUpBlitz()
                Button_DealCards.Text = "Next Round"
                RunBackUp()
                If CB_AutoList21s.Checked = True Then List21BustsRound()
                If CB_AutoListPoints.Checked = True Then say_roundpoints()
                Me.Enabled = True
            Else
                ' Each of the last 5 seconds is spoken, and at 10 the latest placements are
                ' fetched. Otherwise a rescore runs when TimerTime2 reaches 10, or already at 5
                ' when the list holds more than 49 rows.
                Select Case TimerTime
                    Case Is < 6
                        DapiSpeak("** " + TimerTime.ToString + " **", 5000)
                        CountdownTimer.Enabled = True
                    Case Is = 10
                        DapiSpeak("** 10 seconds left **", 5000)
                        GetFromPlayer()
                        CountdownTimer.Enabled = True
                    Case Else
                        If TimerTime2 = 10 Then
                            TimerTime2 = 0
                            GetFromPlayer()
                            AddUpScores()
                            CountdownTimer.Enabled = True
                        ElseIf ListView1.Items.Count > 49 Then
                            If TimerTime2 = 5 Then
                                TimerTime2 = 0
                                GetFromPlayer()
                                AddUpScores()
                                CountdownTimer.Enabled = True
                            Else
                                CountdownTimer.Enabled = True
                            End If
                        Else
                            CountdownTimer.Enabled = True
                        End If
                End Select
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the round's scores from nothing. Both result arrays are emptied, then each row's
    ''' placements are replayed onto an empty CardGrid and its 21s and busts are counted. Rows with
    ''' an empty placement string are skipped and get no score slot.
    ''' </summary>
    Private Function AddUpScores()
        Array.Clear(myarround, 0, myarround.Length)
        Array.Clear(myarround2, 0, myarround2.Length)
        Dim Count21s, CountBusts, cardno, Cell, Score, Slot As Integer
        Dim Placements As String
        Dim DealtCards As String
        Dim CardValues(52) As Integer
        Dim I, j, k As Integer
        For I = 0 To ListView1.Items.Count - 1
            Array.Clear(CardGrid, 0, CardGrid.Length)
            DealtCards = ListView1.Items(I).SubItems(3).Text
            Placements = ListView1.Items(I).SubItems(6).Text
            If Placements = "" Then
            Else
                Count21s = 0
                CountBusts = 0
                For j = 1 To 52
                    ' Card j is read from character 2j of column 3, as its code minus 64, capped
                    ' at 10. The text must hold at least 104 characters. Index 0 of CardValues is
                    ' unused.
                    cardno = Asc(Mid(DealtCards, j * 2, 1)) - 64
                    If cardno > 10 Then
                        cardno = 10
                    End If
                    CardValues.SetValue(cardno, j)
                Next j
                ' Placement character n names the cell, 1 to 16, that dealt card n went to.
                ' Example: placements "3A" put card 1 in cell 3 and card 2 in cell 10. Replay
                ' stops at the first character whose cell is out of range or already filled.
                For cardno = 1 To Placements.Length
                    Cell = MakeHexNumber(Mid(Placements, cardno, 1))
                    If Cell > 0 AndAlso Cell < 17 AndAlso CardGrid.GetValue(Cell) = 0 Then
                        CardGrid.SetValue(CardValues.GetValue(cardno), Cell)

                        ' After each card the line totals are recomputed. Lines at 21 are counted
                        ' and cleared first, and busts are checked only when that card made no 21.
                        ' Clearing changes crossing lines, so Check21s repeats until it finds
                        ' none.
                        AddTotals()
                        k = Check21s()

                        If k = 0 Then
                            CountBusts = CountBusts + CheckBusts()
                        End If
                        Count21s = Count21s + k
                        k = Check21s()
                        While k > 0
                            Count21s = Count21s + k
                            k = Check21s()
                        End While

                    Else
                        ' Setting the counter past the end makes Next leave the loop, so the rest
                        ' of the placements are ignored.
                        cardno = Placements.Length + 1
                    End If
                Next
                ListView1.Items.Item(I).SubItems(1).Text = Count21s.ToString
                ListView1.Items.Item(I).SubItems(2).Text = CountBusts.ToString
                ' With CB_AntiBlitz checked the score is inverted: 3 twenty-ones and 1 bust give
                ' -2 instead of 2.
                If CB_AntiBlitz.Checked Then
                    Score = CountBusts - Count21s
                Else
                    Score = Count21s - CountBusts
                End If
                ' Taking the first empty slot keeps myarround and myarround2 parallel, so one
                ' index holds a row's name and its score, in row order, until ReSort_Points runs.
                Slot = Array.IndexOf(myarround, Nothing)
                myarround.SetValue(ListView1.Items(I).SubItems(0).Text, Slot)
                myarround2.SetValue(Score, Slot)
            End If
        Next
        ReSort_Points()



    End Function

    ''' <summary>
    ''' Reads all 8 lines from the last AddTotals snapshot, so every line at 21 counts even when
    ''' clearing an earlier one removed a shared card. Totals are recomputed only after the loop.
    ''' </summary>
    Private Function Check21s() As Integer
        Dim n, i As Integer
        n = 0
        For i = 1 To 8
            If GridTotals.GetValue(i) = 21 Then
                n = n + 1
                ClearLine(i)
            End If
        Next
        If n > 0 Then AddTotals()
        Return n
    End Function

    ''' <summary>
    ''' Uses the same snapshot rule as Check21s, but counts and clears each line whose total is over
    ''' 21.
    ''' </summary>
    Private Function CheckBusts() As Integer
        Dim n, i As Integer
        n = 0

        For i = 1 To 8
            If GridTotals.GetValue(i) > 21 Then
                n = n + 1 'bust
                ClearLine(i)
            End If
        Next
        If n > 0 Then
            AddTotals()
        End If

        Return n
    End Function

    ''' <summary>
    ''' Converts the first character of a cell code. Digits give 0 to 9, and characters above code
    ''' 64 give the code minus 55, so A is 10 and G is 16. Any other character keeps the default of
    ''' 1. AddUpScores rejects results outside 1 to 16, so 0 or a lowercase letter ends a replay.
    ''' </summary>
    Private Function MakeHexNumber(ByVal word As String)
        Dim OneChar As Integer
        Dim CardNUM As Integer
        CardNUM = 1
        OneChar = Asc(Mid(word, CardNUM, 1))
        If OneChar > 47 And OneChar < 58 Then
            CardNUM = OneChar - 48
        ElseIf OneChar > 64 Then
            CardNUM = OneChar - 55
        End If
        Return CardNUM
    End Function
    ''' <summary>
    ''' Fills GridTotals from CardGrid, whose cells 1 to 16 follow cell = 4 × row + column, with row
    ''' 0 to 3 and column 1 to 4. Entries 1 to 4 hold column sums and entries 5 to 8 hold row sums.
    ''' Empty cells count as 0.
    ''' </summary>
    Private Function AddTotals()
        Array.Clear(GridTotals, 0, GridTotals.Length)
        Dim I, j, cardno, cardval As Integer, HasAce As Boolean
        HasAce = False
        For I = 1 To 4
            j = 0
            HasAce = False
            cardno = 0
            While cardno < 4
                cardval = CardGrid.GetValue(I + (cardno * 4))
                If cardval = 1 Then
                    HasAce = True
                ElseIf cardval > 10 Then
                    cardval = 10
                End If
                j = j + cardval
                cardno = cardno + 1
            End While
            ' An ace counts 1, and one ace is raised to 11 when the line then stays at 21 or
            ' under. Example: an ace, a 10 and two empty cells give 11, which becomes 21.
            If HasAce = True Then
                If j < 12 Then
                    j = j + 10
                End If
            End If
            GridTotals.SetValue(j, I)
        Next
        For I = 0 To 3
            j = 0
            HasAce = False
            cardno = 1
            While cardno < 5
                cardval = CardGrid.GetValue(cardno + I * 4)
                If cardval = 1 Then
                    HasAce = True
                ElseIf cardval > 10 Then
                    cardval = 10
                End If
                j = j + cardval
                cardno = cardno + 1
            End While

            If HasAce = True Then
                If j < 12 Then
                    j = j + 10
                End If
            End If

            GridTotals.SetValue(j, I + 5)
        Next

    End Function

   ''' <summary>
   ''' Empties the four cells of a line, using the numbering from AddTotals: 1 to 4 are columns and
   ''' 5 to 8 are rows. Any other value changes nothing. GridTotals is not updated here.
   ''' </summary>
   Private Function ClearLine(ByVal Line As Integer)
        Dim I As Integer

        Select Case Line
            Case 1, 2, 3, 4
                For I = 0 To 3
                    CardGrid.SetValue(0, Line + (I * 4))
                Next
            Case 5, 6, 7, 8
                For I = 1 To 4
                    CardGrid.SetValue(0, I + (4 * (Line - 5)))
                Next
        End Select
    End Function

   ''' <summary>
   ''' Adds each row's round 21s and busts from columns 1 and 2 onto the running totals in columns 4
   ''' and 5. Every one of these cells must hold integer text for CInt.
   ''' </summary>
   Private Function AddUpBlitz()
        Dim I, j, k As Integer
        For I = 0 To ListView1.Items.Count - 1
            j = CInt(ListView1.Items(I).SubItems(1).Text)
            k = CInt(ListView1.Items(I).SubItems(4).Text)
            ListView1.Items(I).SubItems(4).Text = (j + k).ToString
            j = CInt(ListView1.Items(I).SubItems(2).Text)
            k = CInt(ListView1.Items(I).SubItems(5).Text)
            ListView1.Items(I).SubItems(5).Text = (j + k).ToString
        Next

    End Function
    ''' <summary>
    ''' Speaks each row's round 21s and busts from columns 1 and 2, using the singular for a count
    ''' of 1. After each line it spins until interval milliseconds have passed since the line was
    ''' sent, which blocks the UI thread, so callers disable the form first.
    ''' </summary>
    Private Function List21BustsRound()
        LineSentAt = Now
        Dim t, I As Integer
        Dim TimeElapsed As TimeSpan
        Dim TheText As String
        DapiSpeak(" The '21s / Busts' for this round were ", 5000)
        TimeNow = Now
        TimeElapsed = TimeNow.Subtract(LineSentAt)
        While TimeElapsed.TotalMilliseconds < interval
            TimeNow = Now
            TimeElapsed = TimeNow.Subtract(LineSentAt)
        End While
        For I = 0 To ListView1.Items.Count - 1
            TheText = "  " + ListView1.Items(I).SubItems(0).Text + " - "
            t = ListView1.Items(I).SubItems(1).Text
            If t = 1 Then
                TheText = TheText + "1 '21' & "
            Else
                TheText = TheText + t.ToString + " '21s' & "
            End If
            t = ListView1.Items(I).SubItems(2).Text
            If t = 1 Then
                TheText = TheText + "1 'Bust'  "
            Else
                TheText = TheText + t.ToString + " 'Busts'  "
            End If
            LineSentAt = Now
            DapiSpeak(TheText, 5000)
            TimeNow = Now
            TimeElapsed = TimeNow.Subtract(LineSentAt)
            While TimeElapsed.TotalMilliseconds < interval
                TimeNow = Now
                TimeElapsed = TimeNow.Subtract(LineSentAt)
            End While
        Next
        DapiSpeak(" End Of List ", 5000)
    End Function

   Private Sub Button_ListBlitz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListBlitz.Click
        ' The form is disabled so clicks cannot queue up while the blocking list is spoken.
        Me.Enabled = False
        List21BustsRound()
        Me.Enabled = True
    End Sub

   ''' <summary>
   ''' Speaks the same list as List21BustsRound, but from the running totals in columns 4 and 5
   ''' instead of the round counts.
   ''' </summary>
   Private Sub MI_All21s_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_All21s.Click
        Me.Enabled = False
        Dim i, t As Integer
        Dim TimeElapsed As TimeSpan
        Dim TheText As String
        LineSentAt = Now
        DapiSpeak(" All the '21s / Busts' for this game are ", 5000)
        TimeNow = Now

        TimeElapsed = TimeNow.Subtract(LineSentAt)
        While TimeElapsed.TotalMilliseconds < interval
            TimeNow = Now
            TimeElapsed = TimeNow.Subtract(LineSentAt)
        End While

        For i = 0 To ListView1.Items.Count - 1
            TheText = "  " + ListView1.Items(i).SubItems(0).Text + " - "
            t = ListView1.Items(i).SubItems(4).Text
            If t = 1 Then
                TheText = TheText + "1 '21' & "
            Else
                TheText = TheText + t.ToString + " '21s' & "
            End If
            t = ListView1.Items(i).SubItems(5).Text
            If t = 1 Then
                TheText = TheText + "1 'Bust'  "
            Else
                TheText = TheText + t.ToString + " 'Busts'  "
            End If
            LineSentAt = Now
            DapiSpeak(TheText, 5000)
            TimeNow = Now
            TimeElapsed = TimeNow.Subtract(LineSentAt)
            While TimeElapsed.TotalMilliseconds < interval
                TimeNow = Now
                TimeElapsed = TimeNow.Subtract(LineSentAt)
            End While
        Next
        DapiSpeak(" End Of List ", 5000)
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' These timestamps are shared by the spoken lists. LineSentAt marks when the last line was
    ''' sent, and each wait is measured from it.
    ''' </summary>
    Dim LineSentAt, TimeNow As DateTime

    ''' <summary>
    ''' The title shows which scoring mode is active, and the same checkbox flips the score sign in
    ''' AddUpScores.
    ''' </summary>
    Private Sub CB_AntiBlitz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_AntiBlitz.CheckedChanged
        If CB_AntiBlitz.Checked Then
            Me.Text = AntiHosterName + version_no
        Else
            Me.Text = NormHosterName + version_no
        End If
    End Sub

End Class
