' Loads and saves the form's settings and keeps three ranked points tables (round, day and month),
' each held as a pair of parallel arrays of names and points. Startup wraps the list view's
' header, loads the macro file and applies the settings from files in the current directory;
' closing asks for confirmation. Every change to a table ends in ReSort_Points, whether it comes
' from a file, a manual edit or a transfer between tables. ReSort_Points sorts by points, highest
' first, redraws the boxes and pick lists, and rewrites the autosave points file. TBArray and
' TBArray2 index the name and point arrays by table number, and the button handlers pick the table
' from whichever points button is disabled.
Option Strict Off
Option Explicit On
Imports System.IO
Partial Public Class Form1
	Inherits System.Windows.Forms.Form
    '=======================LOADER===============================================================================
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' GW_CHILD asks GetWindow for the list view's child window, and that handle is what
        ' ListViewHeader1 wraps.
        SysHdr32Handle = GetWindow(ListView1.Handle, GW_CHILD)
        ListViewHeader1 = New ListViewHeader(SysHdr32Handle)
        Button_Start.BringToFront() 'bring to front
        Group_regular.BringToFront()
        Me.Text = NormHosterName & version_no
        '============Dapi Section Start

        DapiStart("Blitz21Host")

        ' SetControlArray has to run before any table is spoken, picked or changed, because those
        ' handlers reach the tables only through TBArray and TBArray2.
        SetControlArray()
        ' CurDir is the process working directory, not necessarily the program's folder; the
        ' macro, settings and autosave points files are all read and written under it.
        recoverpath = CurDir()
        If File.Exists(recoverpath & "\Blitz21Host.file") = True Then
            LoadMacrosFromfile(recoverpath & "\Blitz21Host.file")
        Else
            ' When no macro file exists yet, the current macros are written out first, so the load
            ' below always has a file to read.
            SaveMacrostofile(recoverpath & "\Blitz21Host.file")
            LoadMacrosFromfile(recoverpath & "\Blitz21Host.file")
        End If
        SetMacroToolTips()

        ' Without a settings file, both speed lists start at index 4 and the normal view is shown;
        ' every other control keeps its designer value.
        If File.Exists(recoverpath & "\Blitz21Host.hsf") = True Then
            LoadSettings()
        Else
            delay_num.SelectedIndex = 4
            delay_ESP.SelectedIndex = 4
            NormalDisplay()
        End If

    End Sub
    ''' <summary>
    ''' Choosing No cancels the close, so the form stays open and DapiStop is not called.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If MsgBox("Are you sure you want to Exit ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            DapiStop()
        Else
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Writes a heading line and then one 'key = value' line per setting, each ending in a bare LF.
    ''' LoadSettings finds each key by the LF in front of it, so the heading keeps the first key
    ''' away from position 1. Check boxes are written as their CheckState name, such as Checked or
    ''' Unchecked, and the basic view flag as True or False.
    ''' </summary>
    Private Function SaveSettings()
        RTB_Settings.Clear()
        RTB_Settings.Text = "!! Yahtzee Settings File !!" & vbLf
        RTB_Settings.AppendText("Text Speed = " & delay_num.SelectedIndex.ToString & vbLf)
        RTB_Settings.AppendText("ESP Speed = " & delay_ESP.SelectedIndex.ToString & vbLf)
        RTB_Settings.AppendText("Always On Top = " & CB_AlwaysOnTop.CheckState.ToString & vbLf)
        RTB_Settings.AppendText("Top # Players = " & NUD_ListTopPlayers.Value.ToString & vbLf)
        RTB_Settings.AppendText("Round Length = " & NUD_RoundLength.Value.ToString & vbLf)
        RTB_Settings.AppendText("Countdown = " & NUD_CountDown.Value.ToString & vbLf)
        RTB_Settings.AppendText("Close at = " & NUD_CloseAtRound.Value.ToString & vbLf)
        RTB_Settings.AppendText("Repeat Countdown = " & NUD_RepCount.Value.ToString & vbLf)
        RTB_Settings.AppendText("Basic View = " & MI_ViewBasic.Checked.ToString & vbLf)
        RTB_Settings.AppendText("AutoList 21s = " & CB_AutoList21s.CheckState.ToString & vbLf)
        RTB_Settings.AppendText("AutoList Points = " & CB_AutoListPoints.CheckState.ToString & vbLf)
        RTB_Settings.AppendText("Game Mode = " & CB_AntiBlitz.CheckState.ToString & vbLf)
        RTB_Settings.AppendText("Warn if Backup Fails = " & CB_BackupFail.CheckState.ToString & vbLf)

        ' The whole file is rewritten on every call.
        RTB_Settings.SaveFile(recoverpath & "\Blitz21Host.hsf", RichTextBoxStreamType.PlainText)


    End Function
    ''' <summary>
    ''' Each numeric key is found by searching for a line break followed by the key. The +1 then
    ''' skips that line break, and the slice up to the next LF is the whole line, key included, so
    ''' for 'Text Speed = 4' MakeNumber receives 'Text Speed = 4'. A missing key leaves index 4 for
    ''' the two speeds and the current value for the counters.
    ''' </summary>
    Private Function LoadSettings()
        ' Read as text: Mono's LoadFile drops the last line break that the keys below are matched with.
        RTB_Settings.Text = File.ReadAllText(recoverpath & "\Blitz21Host.hsf")
        Dim myStart As Integer
        Dim myend As Integer
        myStart = InStr(RTB_Settings.Text, vbLf & "Text Speed = ")
        If myStart > 0 Then
            myStart = myStart + 1
            myend = InStr(myStart, RTB_Settings.Text, vbLf)
            delay_num.SelectedIndex = MakeNumber(Mid(RTB_Settings.Text, myStart, myend - myStart))
        Else
            delay_num.SelectedIndex = 4
        End If
        myStart = InStr(RTB_Settings.Text, vbLf & "ESP Speed = ")
        If myStart > 0 Then
            myStart = myStart + 1
            myend = InStr(myStart, RTB_Settings.Text, vbLf)
            delay_ESP.SelectedIndex = MakeNumber(Mid(RTB_Settings.Text, myStart, myend - myStart))
        Else
            delay_ESP.SelectedIndex = 4
        End If
        ' On/off settings match the full line including its trailing LF, so only an exact value
        ' counts. Defaults differ when a line is absent: backup warnings and 21s auto-listing stay
        ' on unless the file says Unchecked, while always on top, basic view, points auto-listing
        ' and game mode stay off unless it says Checked or True.
        myStart = InStr(RTB_Settings.Text, vbLf & "Always On Top = Checked" & vbLf)
        If (myStart > 0) Then
            CB_AlwaysOnTop.Checked = True
            Me.TopMost = True
        Else
            CB_AlwaysOnTop.Checked = False
            Me.TopMost = False
        End If
        If InStr(RTB_Settings.Text, vbLf & "Basic View = True" & vbLf) > 0 Then
            BasicDisplay()
            MI_ViewBasic.Checked = True
            MI_ViewNormal.Checked = False
        Else
            NormalDisplay()
            MI_ViewBasic.Checked = False
            MI_ViewNormal.Checked = True
        End If
        If InStr(RTB_Settings.Text, vbLf & "Warn if Backup Fails = Unchecked" & vbLf) > 0 Then
            CB_BackupFail.Checked = False
        Else
            CB_BackupFail.Checked = True
        End If
        If InStr(RTB_Settings.Text, vbLf & "AutoList 21s = Unchecked" & vbLf) > 0 Then
            CB_AutoList21s.Checked = False
        Else
            CB_AutoList21s.Checked = True
        End If
        If InStr(RTB_Settings.Text, vbLf & "AutoList Points = Checked" & vbLf) > 0 Then
            CB_AutoListPoints.Checked = True
        Else
            CB_AutoListPoints.Checked = False
        End If
        If InStr(RTB_Settings.Text, vbLf & "Game Mode = Checked" & vbLf) > 0 Then
            CB_AntiBlitz.Checked = True
        Else
            CB_AntiBlitz.Checked = False
        End If
        myStart = InStr(RTB_Settings.Text, vbLf & "Top # Players = ")
        If myStart > 0 Then
            myStart = myStart + 1
            myend = InStr(myStart, RTB_Settings.Text, vbLf)
            ' myStart is reused to hold the parsed count. Only 1 to 100 is accepted; anything else
            ' leaves the control and the menu text as they were. For example, 1 gives 'List Top
            ' Player' and 5 gives 'List Top 5 Players'.
            myStart = MakeNumber(Mid(RTB_Settings.Text, myStart, myend - myStart))
            If myStart > 0 And myStart < 101 Then
                NUD_ListTopPlayers.Value = myStart
                If NUD_ListTopPlayers.Value > 1 Then
                    MI_ListTopPlayers.Text = "List Top " & NUD_ListTopPlayers.Value.ToString & " Players"
                Else : MI_ListTopPlayers.Text = "List Top Player"
                End If
            End If
        End If

        ' This counter and the three below have no range check here; the parsed number goes
        ' straight to the NumericUpDown, whose Value must lie between its Minimum and Maximum.
        myStart = InStr(RTB_Settings.Text, vbLf & "Round Length = ")
        If myStart > 0 Then
            myStart = myStart + 1
            myend = InStr(myStart, RTB_Settings.Text, vbLf)
            NUD_RoundLength.Value = MakeNumber(Mid(RTB_Settings.Text, myStart, myend - myStart))
        End If
        myStart = InStr(RTB_Settings.Text, vbLf & "Countdown = ")
        If myStart > 0 Then
            myStart = myStart + 1
            myend = InStr(myStart, RTB_Settings.Text, vbLf)
            NUD_CountDown.Value = MakeNumber(Mid(RTB_Settings.Text, myStart, myend - myStart))
        End If
        myStart = InStr(RTB_Settings.Text, vbLf & "Close at = ")
        If myStart > 0 Then
            myStart = myStart + 1
            myend = InStr(myStart, RTB_Settings.Text, vbLf)
            NUD_CloseAtRound.Value = MakeNumber(Mid(RTB_Settings.Text, myStart, myend - myStart))
        End If
        myStart = InStr(RTB_Settings.Text, vbLf & "Repeat Countdown = ")
        If myStart > 0 Then
            myStart = myStart + 1
            myend = InStr(myStart, RTB_Settings.Text, vbLf)
            NUD_RepCount.Value = MakeNumber(Mid(RTB_Settings.Text, myStart, myend - myStart))
        End If

    End Function
    ''' <summary>
    ''' TBArray holds the name arrays and TBArray2 the matching points arrays, with index 0 for
    ''' round, 1 for day and 2 for month. They hold references, not copies. Every change in this
    ''' file is made in place (Clear, Sort, Reverse, SetValue), so an edit made through either route
    ''' lands in the same arrays.
    ''' </summary>
    Public Sub SetControlArray()
        TBArray(0) = myarround
        TBArray(1) = myarrday
        TBArray(2) = myarrmonth
        TBArray2(0) = myarround2
        TBArray2(1) = myarrday2
        TBArray2(2) = myarrmonth2
    End Sub
    ''' <summary>
    ''' Builds the file from the three display boxes rather than from the arrays, so it saves what
    ''' the Show functions last drew. Each section is a 39-character heading, a line break, then
    ''' that box's 'name = points' lines. The week by week text is appended as is, carrying its own
    ''' heading. An empty file name, as from a cancelled dialog, only clears RTB_Points.
    ''' </summary>
    Private Function savePointsfile(ByVal filename As String)
        RTB_Points.Clear()
        If filename <> "" Then
            RTB_Points.Text = "============Round Points==============="
            RTB_Points.AppendText(vbCrLf)
            RTB_Points.AppendText(rtb_pointsround.Text)
            RTB_Points.AppendText("============Daily Points===============")
            RTB_Points.AppendText(vbCrLf)
            RTB_Points.AppendText(rtb_pointsday.Text)
            RTB_Points.AppendText("===========Monthly Points==============")
            RTB_Points.AppendText(vbCrLf)
            RTB_Points.AppendText(rtb_pointsmonth.Text)
            RTB_Points.AppendText(RTB_weekbyweek.Text)
            ' A failed write is caught so play carries on; the message appears only when Warn if
            ' Backup Fails is ticked.
            Try
                RTB_Points.SaveFile(filename, RichTextBoxStreamType.PlainText)
            Catch ex As Exception
                If CB_BackupFail.Checked = True Then
                    MsgBox("Error saving points, File already in use" & vbCrLf & "Crash Avoided (Game should continue ok)")
                End If
            End Try


        End If
    End Function
    Private Function loadpointsfile(ByVal filename As String)
        RTB_Points.Clear()
        If filename <> "" Then
            ' Read as text: Mono's LoadFile drops the last line break that ends the last entry.
            RTB_Points.Text = File.ReadAllText(filename)
            Dim mystart As Integer
            Dim mypos As Integer
            Dim myend As Integer
            Dim myround As Integer
            Dim myday As Integer
            Dim mymonth As Integer
            Dim myweek As Integer
            myround = InStr(1, RTB_Points.Text, "============Round Points===============")
            myday = InStr(1, RTB_Points.Text, "============Daily Points===============")
            mymonth = InStr(1, RTB_Points.Text, "===========Monthly Points==============")
            myweek = InStr(1, RTB_Points.Text, "=========Week by Week Points============")
            ' Without a week by week heading, the month section runs to the end of the text. The
            ' leftover passed to RTB_weekbyweek is then only the last character, which the length
            ' check below clears.
            If myweek < 1 Then
                myweek = RTB_Points.TextLength
            End If

            ' A file missing any of the three main headings is rejected before the tables are
            ' cleared, so the current tables stay as they were.
            If myround < 1 Or myday < 1 Or mymonth < 1 Then
                MsgBox("Error Unable to Load, Unsupported File")
            Else
                ' 41 is the first character after the 39-character round heading and its single
                ' line-break character.
                mystart = 41
                Array.Clear(myarround, 0, myarround.Length)
                Array.Clear(myarround2, 0, myarround.Length)
                Array.Clear(myarrday, 0, myarrday.Length)
                Array.Clear(myarrday2, 0, myarrday2.Length)
                Array.Clear(myarrmonth, 0, myarrmonth.Length)
                Array.Clear(myarrmonth2, 0, myarrmonth2.Length)


                ' A gap of exactly 40 between headings means an empty section. With no round
                ' entries the day heading sits at 41, this loop is skipped, and mystart + 40 = 81
                ' lands on the first day entry.
                If (myday - myround) > 40 Then
                    myend = 0
                    Do While mystart < myday
                        ' Each pass reads one 'name = points' line. The name runs up to ' = ', and
                        ' the points run from 3 characters later up to the LF and go through CInt,
                        ' so 'Ace = 12' stores Ace and 12 in the same slot of the paired arrays.
                        ' mystart then moves past the LF to the next line.
                        mypos = InStr(mystart, RTB_Points.Text, " = ")
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, mystart, mypos - mystart)
                        myarround.SetValue(tb_pointsmanual.Text, myend)
                        mystart = mypos + 3
                        mypos = InStr(mystart, RTB_Points.Text, vbLf)
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, mystart, mypos - mystart)
                        myround = CInt(tb_pointsmanual.Text)
                        myarround2.SetValue(myround, myend)
                        mystart = mypos + 1
                        myend = myend + 1
                    Loop
                End If
                myend = 0
                ' After the round loop, mystart sits at the day heading; adding 40 steps over that
                ' heading and its line break.
                mystart = mystart + 40
                If (mymonth - myday) > 40 Then
                    Do While mystart < mymonth
                        mypos = InStr(mystart, RTB_Points.Text, " = ")
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, mystart, mypos - mystart)
                        myarrday.SetValue(tb_pointsmanual.Text, myend)
                        mystart = mypos + 3
                        mypos = InStr(mystart, RTB_Points.Text, vbLf)
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, mystart, mypos - mystart)
                        myround = CInt(tb_pointsmanual.Text)
                        myarrday2.SetValue(myround, myend)
                        mystart = mypos + 1
                        myend = myend + 1
                    Loop

                End If
                myend = 0
                mystart = mystart + 40
                If (myweek - mymonth) > 40 Then
                    Do While mystart < myweek
                        mypos = InStr(mystart, RTB_Points.Text, " = ")
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, mystart, mypos - mystart)
                        myarrmonth.SetValue(tb_pointsmanual.Text, myend)
                        mystart = mypos + 3
                        mypos = InStr(mystart, RTB_Points.Text, vbLf)
                        tb_pointsmanual.Text = Mid(RTB_Points.Text, mystart, mypos - mystart)
                        myround = CInt(tb_pointsmanual.Text)
                        myarrmonth2.SetValue(myround, myend)
                        mystart = mypos + 1
                        myend = myend + 1
                    Loop
                End If
                RTB_weekbyweek.Clear()
                ' Everything from the week by week heading to the end is kept as plain text and is
                ' not parsed into arrays.
                RTB_weekbyweek.Text = Mid(RTB_Points.Text, myweek)
                If RTB_weekbyweek.TextLength < 10 Then
                    RTB_weekbyweek.Clear()
                End If

            End If
        End If
        ' Runs even when the file name was empty or the file was rejected, so the tables are
        ' redrawn and the autosave file rewritten either way.
        ReSort_Points()
    End Function
    ''' <summary>
    ''' Array.Sort(keys, items) orders the points ascending and moves each name along with its
    ''' points; reversing both arrays then puts the highest first. A cleared slot has no name and 0
    ''' points. For example, points {5, 0, 12} with names {A, Nothing, B} become {12, 5, 0} and {B,
    ''' A, Nothing}.
    ''' </summary>
    Private Function ReSort_Points()
        'round table
        Array.Sort(myarround2, myarround)
        Array.Reverse(myarround)
        Array.Reverse(myarround2)
        Array.Sort(myarrday2, myarrday)
        Array.Reverse(myarrday)
        Array.Reverse(myarrday2)
        Array.Sort(myarrmonth2, myarrmonth)
        Array.Reverse(myarrmonth)
        Array.Reverse(myarrmonth2)
        ShowPointsround()
        ShowPointsDay()
        ShowPointsMonth()
        ' Every re-sort also rewrites the autosave points file in the working directory.
        savePointsfile(recoverpath & "\Blitz21HostPoints.hps")
        Button_DP.Enabled = True
        Button_TieBreaker.Enabled = True
    End Function
    ''' <summary>
    ''' Rebuilds the round text box, the round pick list and Total_Round from the sorted arrays,
    ''' skipping slots with no name. tb_pointsmanual serves as the conversion buffer and is cleared
    ''' at the end, so any name typed there is gone after a re-sort.
    ''' </summary>
    Private Function ShowPointsround()
        rtb_pointsround.Clear()
        rtb_pointsround.SelectionAlignment = HorizontalAlignment.Center
        Dim i As Integer
        Total_Round = 0
        With CB_Pointsround
            .Items.Clear()
            For i = 0 To myarround.Length - 1
                tb_pointsmanual.Clear()
                tb_pointsmanual.Text = myarround.GetValue(i)
                If tb_pointsmanual.Text <> "" Then
                    .Items.Add(tb_pointsmanual.Text)
                    rtb_pointsround.AppendText(tb_pointsmanual.Text)
                    rtb_pointsround.AppendText(" = ")
                    tb_pointsmanual.Clear()
                    ' Only named slots add to the total; for example, Ace with 12 and Bo with 5
                    ' give a Total_Round of 17.
                    Total_Round = Total_Round + myarround2.GetValue(i)
                    tb_pointsmanual.Text = myarround2.GetValue(i)
                    rtb_pointsround.AppendText(tb_pointsmanual.Text)
                    rtb_pointsround.AppendText(vbCrLf)
                End If
            Next
            tb_pointsmanual.Clear()
            .Text = "Pick Avatar"
        End With
    End Function
    ''' <summary>
    ''' Same steps as ShowPointsround, applied to the day arrays and Total_Day.
    ''' </summary>
    Private Function ShowPointsDay()
        rtb_pointsday.Clear()
        rtb_pointsday.SelectionAlignment = HorizontalAlignment.Center
        Dim i As Integer
        Total_Day = 0
        With CB_Pointsday
            .Items.Clear()
            For i = 0 To myarrday.Length - 1
                tb_pointsmanual.Clear()
                tb_pointsmanual.Text = myarrday.GetValue(i)
                If tb_pointsmanual.Text <> "" Then
                    .Items.Add(tb_pointsmanual.Text)
                    rtb_pointsday.AppendText(tb_pointsmanual.Text)
                    rtb_pointsday.AppendText(" = ")
                    tb_pointsmanual.Clear()
                    Total_Day = Total_Day + myarrday2.GetValue(i)
                    tb_pointsmanual.Text = myarrday2.GetValue(i)
                    rtb_pointsday.AppendText(tb_pointsmanual.Text)
                    rtb_pointsday.AppendText(vbCrLf)
                End If
            Next
            tb_pointsmanual.Clear()
            .Text = "Pick Avatar"
        End With
    End Function
    ''' <summary>
    ''' Same steps as ShowPointsround, applied to the month arrays and Total_Month.
    ''' </summary>
    Private Function ShowPointsMonth()
        rtb_pointsmonth.Clear()
        rtb_pointsmonth.SelectionAlignment = HorizontalAlignment.Center
        Dim i As Integer
        Total_Month = 0
        With CB_Pointsmonth
            .Items.Clear()
            For i = 0 To myarrmonth.Length - 1
                tb_pointsmanual.Clear()
                tb_pointsmanual.Text = myarrmonth.GetValue(i)
                If tb_pointsmanual.Text <> "" Then
                    .Items.Add(tb_pointsmanual.Text)
                    rtb_pointsmonth.AppendText(tb_pointsmanual.Text)
                    rtb_pointsmonth.AppendText(" = ")
                    tb_pointsmanual.Clear()
                    Total_Month = Total_Month + myarrmonth2.GetValue(i)
                    tb_pointsmanual.Text = myarrmonth2.GetValue(i)
                    rtb_pointsmonth.AppendText(tb_pointsmanual.Text)
                    rtb_pointsmonth.AppendText(vbCrLf)
                End If
            Next
            tb_pointsmanual.Clear()
            .Text = "Pick Avatar"
        End With
    End Function
    ''' <summary>
    ''' Uses the name in tb_pointsmanual. If that name is already in the round table, NUD_manualadd
    ''' is added to its points, so 7 plus 3 gives 10; otherwise the name takes the first unnamed
    ''' slot and starts at the NUD value. Either way the change is announced, then ReSort_Points
    ''' sorts, redraws and saves.
    ''' </summary>
    Private Function Manual_add_round()
        If tb_pointsmanual.Text <> "" Then
            Dim mymanual As Integer
            Dim mynum As Integer
            Dim newtotal As Integer

            mymanual = Array.IndexOf(myarround, tb_pointsmanual.Text)
            If mymanual > -1 Then
                newtotal = NUD_manualadd.Value
                mynum = myarround2.GetValue(mymanual)
                newtotal = newtotal + mynum
                DapiSpeak("This Rounds Points for " & tb_pointsmanual.Text & " have been Manually Changed from " & mynum & " to " & newtotal, 5000)
                myarround2.SetValue(newtotal, mymanual)
            Else
                ' Array.IndexOf with Nothing finds the first unnamed slot; that slot's points are
                ' overwritten, not added to.
                mymanual = Array.IndexOf(myarround, Nothing)
                myarround.SetValue(tb_pointsmanual.Text, mymanual)
                newtotal = NUD_manualadd.Value
                myarround2.SetValue(newtotal, mymanual)
                DapiSpeak(tb_pointsmanual.Text & " Has been Manually added to this round with " & newtotal & " Points", 5000)
            End If
            ReSort_Points()
        Else
            MsgBox("No Avatar Selected")
        End If
    End Function
    ''' <summary>
    ''' Same steps as Manual_add_round, applied to the day arrays.
    ''' </summary>
    Private Function Manual_add_score_day()
        If tb_pointsmanual.Text <> "" Then
            Dim mymanual As Integer
            Dim mynum As Integer
            Dim newtotal As Integer
            mymanual = Array.IndexOf(myarrday, tb_pointsmanual.Text)
            If mymanual > -1 Then
                newtotal = NUD_manualadd.Value
                mynum = myarrday2.GetValue(mymanual)
                newtotal = newtotal + mynum
                DapiSpeak("Todays Points for " & tb_pointsmanual.Text & " have been Manually Changed from " & mynum & " to " & newtotal, 5000)
                myarrday2.SetValue(newtotal, mymanual)
            Else
                mymanual = Array.IndexOf(myarrday, Nothing)
                myarrday.SetValue(tb_pointsmanual.Text, mymanual)
                newtotal = NUD_manualadd.Value
                myarrday2.SetValue(newtotal, mymanual)
                DapiSpeak(tb_pointsmanual.Text & " Has been Manually added to Today with " & newtotal & " Points", 5000)
            End If
            ReSort_Points()
        Else
            MsgBox("No Avatar Selected")
        End If
    End Function

    ''' <summary>
    ''' Adds each named entry of one points table into another: a name already there adds up, a
    ''' new name takes the first empty slot. The tables are then re-sorted.
    ''' </summary>
    Private Function AddPointsTo(ByVal names() As String, ByVal points() As Int32, ByVal tonames() As String, ByVal topoints() As Int32)
        ' The arrays arrive as references to the shared table arrays, so writes to tonames and
        ' topoints change the target table itself while the source is left unchanged. For example,
        ' round Ace 3 added to day Ace 4 leaves day Ace at 7 and round Ace still at 3.
        Dim i, j As Integer
        For i = 0 To names.Length - 1
            If names(i) <> "" Then
                j = Array.IndexOf(tonames, names(i))
                If j = -1 Then
                    j = Array.IndexOf(tonames, Nothing)
                    tonames(j) = names(i)
                End If
                topoints(j) = topoints(j) + points(i)
            End If
        Next
        ReSort_Points()
    End Function
    ''' <summary>
    ''' Adds the round points into the day table; the round table is not cleared here.
    ''' </summary>
    Private Function roundtoday()
        AddPointsTo(myarround, myarround2, myarrday, myarrday2)
    End Function
    Private Function say_roundpoints()
        say_points(0)
    End Function
    Private Function say_daypoints()
        say_points(1)
    End Function
    ''' <summary>
    ''' Speaks one sorted table, 0 round, 1 day or 2 month, as "name - points" lines spaced by
    ''' interval, between a heading and an end-of-list line.
    ''' </summary>
    Private Function say_points(ByVal arrayindex As Integer)
        ' headings is indexed by the same table number as TBArray.
        Dim headings() As String = {"this Round", "Today", "this Month"}
        Dim i As Integer
        ' tim marks when the last line was spoken. Each wait loop spins until interval
        ' milliseconds have passed since then, so the heading, each entry and the closing line are
        ' spaced at least interval apart. The loops run on the calling thread.
        Dim tim As Date = Now
        DapiSpeak(" ** The Points for " & headings(arrayindex) & " are ** ", 5000)
        For i = 0 To TBArray(arrayindex).Length - 1
            ' Unnamed slots are skipped without waiting, so gaps in the table add no delay.
            If TBArray(arrayindex).GetValue(i) <> Nothing Then
                Do Until Now.Subtract(tim).TotalMilliseconds >= interval
                Loop
                tim = Now
                DapiSpeak(TBArray(arrayindex).GetValue(i).ToString & " - " & TBArray2(arrayindex).GetValue(i).ToString, 5000)
            End If
        Next
        Do Until Now.Subtract(tim).TotalMilliseconds >= interval
        Loop
        DapiSpeak(" ** End of List ** ", 5000)
    End Function

    ''' <summary>
    ''' Round, Day, Month and WBW bring their table to the front of the Total Points box. A
    ''' disabled points button marks which table is selected.
    ''' </summary>
    Private Sub Button_points_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_pointsRound.Click, Button_pointsday.Click, Button_pointsmonth.Click, Button_pointsWBW.Click
        ' The two arrays are in the same order, so index i pairs each button with its box, and
        ' only the clicked button ends up disabled. WBW, at index 3, has no pick list, hence the i
        ' < 3 test.
        Dim buttons() As Button = {Button_pointsRound, Button_pointsday, Button_pointsmonth, Button_pointsWBW}
        Dim boxes() As RichTextBox = {rtb_pointsround, rtb_pointsday, rtb_pointsmonth, RTB_weekbyweek}
        Dim i As Integer
        For i = 0 To 3
            buttons(i).Enabled = Not (buttons(i) Is sender)
            If buttons(i) Is sender Then
                boxes(i).BringToFront()
                If i < 3 Then PointsLists()(i).BringToFront()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Returns a new array on each call, in table order (0 round, 1 day, 2 month) to match TBArray.
    ''' </summary>
    Private Function PointsLists() As ComboBox()
        Return New ComboBox() {CB_Pointsround, CB_Pointsday, CB_Pointsmonth}
    End Function
    ''' <summary>
    ''' The selected table: 0 round, 1 day, 2 month, 3 week by week.
    ''' </summary>
    Private Function ShownTable() As Integer
        ' With no button disabled, as before any has been clicked, the round table counts as
        ' shown.
        If Button_pointsday.Enabled = False Then Return 1
        If Button_pointsmonth.Enabled = False Then Return 2
        If Button_pointsWBW.Enabled = False Then Return 3
        Return 0
    End Function
    Private Sub CB_Points_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Pointsround.SelectedIndexChanged, CB_Pointsday.SelectedIndexChanged, CB_Pointsmonth.SelectedIndexChanged
        ' The sender's place in PointsLists gives the table number; sender is reached late-bound
        ' under Option Strict Off.
        Dim table As Integer = Array.IndexOf(PointsLists(), sender)
        ' The Show functions rebuild the lists and raise this with nothing picked.
        If sender.SelectedIndex > -1 Then
            ' The picked name is looked up in that table's names, and its points are copied into
            ' NUD_pointschange, ready for Change Points.
            NUD_pointschange.Value = TBArray2(table).GetValue(Array.IndexOf(TBArray(table), sender.SelectedItem))
        End If
    End Sub
    ''' <summary>
    ''' Replaces rather than adds: the selected avatar's points become NUD_pointschange's value.
    ''' With the week by week table shown, or nothing picked, slot stays -1 and only the message
    ''' appears.
    ''' </summary>
    Private Sub Button_changepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_changepoints.Click
        Dim tablenames() As String = {"This Rounds", "Todays", "This Months"}
        Dim table As Integer = ShownTable()
        Dim slot As Integer = -1
        If table < 3 AndAlso PointsLists()(table).SelectedIndex > -1 Then
            slot = Array.IndexOf(TBArray(table), PointsLists()(table).SelectedItem)
        End If
        If slot > -1 Then
            DapiSpeak(tablenames(table) & " Points for " & TBArray(table).GetValue(slot) & " have been Manually Changed from " & TBArray2(table).GetValue(slot).ToString & " to " & NUD_pointschange.Value.ToString, 5000)
            TBArray2(table).SetValue(CInt(NUD_pointschange.Value), slot)
            ReSort_Points()
        Else
            MsgBox("No Avatar Selected")
        End If
    End Sub
    Private Sub Button_addpoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_addpoints.Click
        ' Month points grow through Add to Month, so any other table takes the day's.
        If ShownTable() = 0 Then
            Manual_add_round()
        Else
            Manual_add_score_day()
        End If
    End Sub
    Private Sub Button_saypoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_saypoints.Click
        ' The week by week table has no arrays, so nothing is spoken while it is shown.
        If ShownTable() < 3 Then say_points(ShownTable())
    End Sub
    ''' <summary>
    ''' Adds the day table into the month table; the day table keeps its points.
    ''' </summary>
    Private Sub button_movepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_movepoints.Click
        AddPointsTo(myarrday, myarrday2, myarrmonth, myarrmonth2)
    End Sub
    Private Sub Button_Loadpoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Loadpoints.Click
        ' The dialog result is not checked. On cancel, FileName is empty, so loadpointsfile skips
        ' reading but still re-sorts and rewrites the autosave file.
        Dim dialog As New OpenFileDialog
        dialog.ShowDialog()
        loadpointsfile(dialog.FileName)
    End Sub
    Private Sub Button_savepoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_savepoints.Click
        ' On cancel, FileName is empty and savePointsfile writes nothing.
        Dim dialog As New SaveFileDialog
        dialog.ShowDialog()
        savePointsfile(dialog.FileName)
    End Sub

End Class
