' Restores a hosting session from an encrypted backup and handles player registration by reading
' chat grabbed from VZones, accepting registration messages, deleting players and announcing lists
' in chat. ListView1 holds the player list, with the name in the first column. Points live in the
' parallel arrays myarrday and myarrday2. DeletedAvi and DeletedPoints keep a removed player's
' points so that GetRegs can give them back if that player registers again. Multi-line
' announcements pause interval milliseconds between lines while the form is disabled, and GetRegs
' and player deletion both finish by calling RunBackUp.
Partial Public Class Form1
  Inherits System.Windows.Forms.Form


#Region "Function RecoverHoster"
  ' **** Recover Program State after a crash ****
  Private Function RecoverHoster()
    Dim i As Integer
    Dim j As Integer
    Dim k As Integer
    Dim m As Integer
    Dim n As Integer
    Dim p As Integer

    ' Recovery needs the main backup file; the points file is optional. Start, the menu items and
    ' the Recover item are disabled first, and the rest runs only when Start(1) returns True.
    If System.IO.File.Exists(recoverpath & "\Blitz21Host.hbu") = True Then
      Button_Start.Enabled = False
      MI_Start.Enabled = False
      MI_Recover.Enabled = False
      If Start(1) = True Then

        DapiSpeak("Attempting to Recover", 5000)
        If System.IO.File.Exists(recoverpath & "\Blitz21HostPoints.hps") = True Then
          loadpointsfile(recoverpath & "\Blitz21HostPoints.hps")
        End If

        'load the file 
        RTB_FileTemp.LoadFile(recoverpath & "\Blitz21Host.hbu", RichTextBoxStreamType.PlainText)

        ' Decrypt saved file
        RTB_FileTemp.Text = Decrypt(RTB_FileTemp.Text, "jdn82pmdemn92")

        ' Place the file into the arraylistview
        ListView1.Items.Clear()
        ' Each line before the end-of-listview marker is one player. It holds Columns.Count-1
        ' comma-terminated subitem values followed by the name. For example, with 3 columns the
        ' line "5,2,Bob" adds subitems "5" and "2" and then sets the item text to "Bob".
        i = 1
        j = InStr(RTB_FileTemp.Text, " *** END OF LISTVIEW *** " & vbLf)
        k = InStr(RTB_FileTemp.Text, vbLf)
        ' The loop stops at the end marker or when no further line feed exists.
        Do Until k >= j Or k <= 0
          ListView1.Items.Add("BLANK AVIE FOR RECOVER")
          ' The placeholder text finds the row just added; the real name overwrites it afterwards.
          m = AvieIndex("BLANK AVIE FOR RECOVER")
          For n = 0 To ListView1.Columns.Count - 2
            p = InStr(i, RTB_FileTemp.Text, ",")
            ListView1.Items(m).SubItems.Add(Mid(RTB_FileTemp.Text, i, p - i))
            i = p + 1
          Next
          ListView1.Items(m).SubItems(0).Text = Mid(RTB_FileTemp.Text, i, k - i)
          i = k + 1
          k = InStr(i, RTB_FileTemp.Text, vbLf)
        Loop
        ListView1.Sort()

        ' Extract current round number and update status bar
        i = InStr(RTB_FileTemp.Text, "Round Number = ")
        j = InStr(i, RTB_FileTemp.Text, vbLf)
        ' Unlike the fields below, this slice starts at the label itself, so the whole "Round
        ' Number = n" text is passed to MakeNumber.
        RoundNumber = MakeNumber(Mid(RTB_FileTemp.Text, i, j - i))
        StatusBar1.Panels(4).Text = RoundNumber.ToString
        Label_Round.Text = "Round Number = " & RoundNumber.ToString
        StatusBar1.Panels(1).Text = ListView1.Items.Count.ToString

        ' Extract Deal cards button caption
        i = InStr(RTB_FileTemp.Text, "Stage = ")
        j = InStr(i, RTB_FileTemp.Text, vbLf)
        ' An offset of 8 skips "Stage = ". The caption restored here later decides which buttons
        ' are re-enabled.
        Button_DealCards.Text = Mid(RTB_FileTemp.Text, i + 8, j - i - 8)

        ' Recover LastAmount and LastAvie
        i = InStr(RTB_FileTemp.Text, "Last Amount = ")
        j = InStr(i, RTB_FileTemp.Text, vbLf)
        ' An offset of 14 skips the label "Last Amount = ".
        LastAmount = MakeNumber(Mid(RTB_FileTemp.Text, i + 14, j - i - 14))

        i = InStr(RTB_FileTemp.Text, "Last Avie = ")
        j = InStr(i, RTB_FileTemp.Text, vbLf)
        ' An offset of 12 skips the label "Last Avie = ".
        LastAvie = Mid(RTB_FileTemp.Text, i + 12, j - i - 12)

        ' Recover JackPotString
        i = InStr(RTB_FileTemp.Text, "Jackpot = ")
        j = InStr(i, RTB_FileTemp.Text, vbLf)
        ' An offset of 10 skips "Jackpot = ".
        TB_TokenAmount.Text = Mid(RTB_FileTemp.Text, i + 10, j - i - 10)

        ' Recover Already won DP, Deleted Avi's and Deleted Points
        i = InStr(RTB_FileTemp.Text, vbLf & "DP Winner = ")
        Do Until i <= 0
          ' Adding 13 skips the leading vbLf plus the 12 characters of "DP Winner = ", leaving i
          ' on the first character of the name.
          i = i + 13
          j = InStr(i, RTB_FileTemp.Text, vbLf)
          ' Each winner goes into the first empty slot of AlreadyWon. If no slot is empty, IndexOf
          ' returns -1 and SetValue throws.
          n = Array.IndexOf(AlreadyWon, Nothing)
          AlreadyWon.SetValue(Mid(RTB_FileTemp.Text, i, j - i), n)
          ' The search restarts from inside the current entry, so it finds the next "DP Winner"
          ' line and returns 0 after the last one.
          i = InStr(i, RTB_FileTemp.Text, vbLf & "DP Winner = ")
        Loop

        i = InStr(RTB_FileTemp.Text, vbLf & "Deleted Avie = ")
        Do Until i <= 0
          i = i + 5
          j = InStr(i, RTB_FileTemp.Text, vbLf)
          k = InStr(i, RTB_FileTemp.Text, "|")
          ' An entry is used only when a "|" lies after i and before the line end. The text after
          ' the bar goes into DeletedAvi, and the number parsed before it goes into DeletedPoints
          ' at the same index.
          If j > k And k > i Then
            n = Array.IndexOf(DeletedAvi, Nothing)
            DeletedAvi.SetValue(Mid(RTB_FileTemp.Text, k + 1, j - k - 1), n)
            MsgBox("'" & Mid(RTB_FileTemp.Text, i, k - i) & "'")
            j = MakeSignedNumber(Mid(RTB_FileTemp.Text, i, k - i))
            MsgBox(j)
            DeletedPoints.SetValue(j, n)
          End If
          i = InStr(i, RTB_FileTemp.Text, vbLf & "Deleted Avie = ")
        Loop

        ' Recover TimerStarted Flag
        If InStr(RTB_FileTemp.Text, "TimerStarted = True") > 0 Then
          TimerStarted = True
        Else
          TimerStarted = False
        End If

        ' Enable buttons
        Button_AskForRegs.Enabled = True
        Button_ListPlayers.Enabled = True
        Button_DealCards.Enabled = True
        Button_ListBlitz.Enabled = True
        ' After "Deal Cards", the Get Regs button becomes available only while registration is
        ' still open, meaning the close round is 0 or not yet passed. After "Resend Cards", the
        ' timer can be started only if it was not already running.
        If Button_DealCards.Text = "Deal Cards" Then
          If NUD_CloseAtRound.Value >= RoundNumber Or NUD_CloseAtRound.Value = 0 Then
            Button_GetRegs.Enabled = True
          End If
        ElseIf Button_DealCards.Text = "Resend Cards" Then
          If TimerStarted = False Then
            Button_StartTimer.Enabled = True
          End If
        End If

        DapiSpeak("Recovery complete", 5000)

        If TimerStarted = True Then
          ' Restarting resets the countdown to the full round length rather than resuming it.
          If MsgBox("Timer was active, Do you wish to restart it now ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Button_StartTimer.Enabled = False
            TimerTime = NUD_RoundLength.Value
            TimerTime2 = 0
            StatusBar1.Panels(7).Text = TimerTime.ToString
            DapiSpeak("** Timer Re-Started for Round " & RoundNumber.ToString & " - Get Your Cards Now **", 5000)
            DapiSpeak(" * You have " & TimerTime.ToString & " Seconds * ", 5000)
            CountdownTimer.Enabled = True
            TimerStarted = True
          End If
        End If

      End If
    Else
      MsgBox("Error, No Recover Files Found")
    End If
  End Function
#End Region


  Private Sub Button_AskForRegs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AskForRegs.Click
    ' The form stays disabled throughout, because the busy-wait loops below would otherwise let
    ' clicks queue up against a sleeping UI.
    Me.Enabled = False

    ' Ask for regs
    Dim OK2Speak As Boolean = True
    Dim PartwayThroughRound As Boolean = False

    ' Any caption other than "Deal Cards" means a round is in progress, so the host must confirm
    ' first.
    If Button_DealCards.Text <> "Deal Cards" Then
      If MsgBox("You are partway through a round, Are you sure you want to 'Ask for Regs' ? ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
        PartwayThroughRound = True
      Else
        OK2Speak = False
      End If
    End If

    If OK2Speak = True Then
      ' Both open cases jump via regsopen to still_open. When registration is closed, the host is
      ' asked whether to announce anyway. Declining either prompt falls through to re-enable the
      ' form and exit.
      If NUD_CloseAtRound.Value >= RoundNumber Or NUD_CloseAtRound.Value = 0 Then
        GoTo regsopen
      ElseIf PartwayThroughRound = True Then
        GoTo regsopen
      End If
      If MsgBox("Regs are closed, do you still wish to 'Ask for regs' ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
regsopen:  GoTo still_open
      End If
    End If
    Me.Enabled = True
    Exit Sub
still_open:
    LineSentAt = Now
    If Me.CB_AntiBlitz.Checked = True Then
      DapiSpeak(" * Anti-Blitz: Please Register Your Card Now * ", 5000)
    Else
      DapiSpeak(" * Blitz-21: Please Register Your Card Now * ", 5000)
    End If
    TimeNow = Now
    ' This spins until interval milliseconds have passed since the line was sent, which spaces out
    ' consecutive chat lines.
    Do Until TimeNow.Subtract(LineSentAt).TotalMilliseconds >= interval
      TimeNow = Now
    Loop

    ' The follow-up line depends on state: the current round and the closing round while
    ' registration is open, a wait-till-next-round notice mid-round, or a closed notice.
    If NUD_CloseAtRound.Value >= RoundNumber Or NUD_CloseAtRound.Value = 0 Then
      If PartwayThroughRound = False Then
        LineSentAt = Now
        DapiSpeak(" * We are currently at round " + RoundNumber.ToString + " * ", 5000)
        TimeNow = Now
        Do Until TimeNow.Subtract(LineSentAt).TotalMilliseconds >= interval
          TimeNow = Now
        Loop
        If NUD_CloseAtRound.Value > RoundNumber Then
          DapiSpeak(" * Regs will close at round " & NUD_CloseAtRound.Value.ToString & " * ", 5000)
        ElseIf NUD_CloseAtRound.Value = RoundNumber Then
          DapiSpeak(" * Regs will close this round * ", 5000)
        End If
      Else
        DapiSpeak(" * We are currently in the middle of round, please wait till next round to reg new cards * ", 5000)
      End If
    Else
      DapiSpeak(" * Sorry Regs Are Closed * ", 5000)
    End If
    Me.Enabled = True
  End Sub


#Region "Button_GetRegs_Click"
  Private Sub Button_GetRegs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetRegs.Click
    Me.Enabled = False
    GetRegs()
    Me.Enabled = True
  End Sub
#End Region

#Region "Sub GetRegs()"
  ' **** Get Regs from VZones ****
  Private Function GetRegs()
    ' declare variables
    Dim avie As String
    Dim entry As Integer
    Dim i As Integer
    Dim k As Integer = 1
    Dim m As Integer = 1

    ' registration message expected from the players
    Dim checkname As String
    ' The exact message text a player must send as an ESP depends on the game variant.
    If CB_AntiBlitz.Checked = True Then
      checkname = "AntiBlitz:RegisterMe"
    Else
      checkname = "Blitz21:RegisterMe"
    End If

    ' check if VZones is running
    If DapiIsVZThere() = False Then
      MsgBox("VZones is not running")
    Else

      ' This richtextbox is used to temporarily store the chat lines collected from VZones
      RichTextBox1.Clear()

      ' Collect all the chat lines from VZones
      Dim dummystring As New String(Chr(0), 32678)
      RichTextBox1.Text = Replace(DapiGetText(dummystring, Len(dummystring), 5000), vbCrLf, vbLf)

      ' Error if no chat collected
      If RichTextBox1.TextLength < 5 Then
        MsgBox("DapiTimeOut - No Text Grabbed")
      Else

        ' This section searches for the last acurance of the current
        ' round message, so we dont look for and register people from
        ' the previous round by mistake
        Do Until k <= 0
          k = InStr(m, RichTextBox1.Text, vbLf & hostname & ":  * Starting Round " & RoundNumber.ToString & " * ")
          If k > 0 Then
            m = k + 1
          End If
        Loop

        ' Scan for chat line "ESP from", if found collect message
        Do Until m >= RichTextBox1.TextLength Or m <= 0
          ' Each pass handles one "ESP from" line at or after m. When none is left, m is set to 0
          ' to end the loop.
          k = InStr(m, RichTextBox1.Text, vbLf & "ESP from ")
          ' Check if an ESP was found
          If k > 0 Then
            ' k moves past the vbLf. The name then starts 9 characters later, after "ESP from ",
            ' and ends at the next ": ". For example, "ESP from Bob: Blitz21:RegisterMe" yields
            ' avie "Bob" and message "Blitz21:RegisterMe".
            k = k + 1
            i = InStr(k, RichTextBox1.Text, ": ")
            If i < 1 Then
              i = RichTextBox1.TextLength
            End If

            ' Read in player name
            avie = Mid(RichTextBox1.Text, k + 9, i - k - 9)
            ' Proceed if message is a registration
            m = InStr(i, RichTextBox1.Text, vbLf)
            ' With no line feed after the last message, the message runs to the end.
            If m < 1 Then m = RichTextBox1.TextLength + 1
            Dim registration As String = Mid(RichTextBox1.Text, i + 2, m - i - 2)
            ' Only an exact match of the whole message counts. A player is skipped if they are
            ' already listed or if the host announced their removal after this message, which is
            ' the line MI_DeletePlayer speaks.
            If registration = checkname Then
              ' Check this avie is not already registered
              If AvieIndex(avie) = -1 And InStr(i, RichTextBox1.Text, vbLf & hostname & ": " & avie & " has been removed from the list") = 0 Then
                ' Player is new to the DP, so add him to the list
                ListView1.Items.Add(avie)
                entry = AvieIndex(avie)
                ' The new row gets a "0" for every column after the name.
                For i = 0 To ListView1.Columns.Count - 2
                  ListView1.Items(entry).SubItems.Add("0")
                Next

                ' Check if player was recently deleted
                i = Array.IndexOf(DeletedAvi, avie)
                If i > -1 Then
                  entry = DeletedPoints.GetValue(i)
                  i = Array.IndexOf(myarrday, avie)
                  If i = -1 Then
                    i = Array.IndexOf(myarrday, Nothing)
                    myarrday.SetValue(avie, i)
                  End If
                  myarrday2.SetValue(entry, i)
                  ReSort_Points()
                End If
                LineSentAt = Now
                ' Each accepted player gets a private confirmation, followed by the usual interval
                ' pause before the next one.
                DapiESP(avie, "Registration Accepted", 5000)

                TimeNow = Now
                Do Until TimeNow.Subtract(LineSentAt).TotalMilliseconds >= interval
                  TimeNow = Now
                Loop
              End If
            End If
          Else
            m = 0
          End If

        Loop
      End If
    End If
    m = 0

    ListView1.Sort()
    RunBackUp()
    StatusBar1.Panels(1).Text = ListView1.Items.Count.ToString

  End Function
#End Region


#Region "MI_DeletePlayer_Click"
  Private Sub MI_DeletePlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_DeletePlayer.Click
    Dim list As Integer
    Dim avie As String
    Dim points As Integer
    If ListView1.SelectedIndices.Count > 0 Then
      ' Only the first selected row is deleted.
      list = ListView1.SelectedIndices(0)
      avie = ListView1.Items(list).SubItems(0).Text
      If MsgBox("Are you sure you want to Delete " & avie & " ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
        ' This spoken line is what GetRegs looks for in later chat, so it stops the removed player
        ' from being re-added by an older registration message.
        DapiSpeak(avie & " has been removed from the list", 5000)
        ListView1.Items.RemoveAt(list)
        ' If the player has points, they are cleared from myarrday/myarrday2 and saved in
        ' DeletedPoints under the player's existing DeletedAvi slot, or under the first free one.
        ' A player without a points entry is removed from the list only.
        list = Array.IndexOf(myarrday, avie)
        If list > -1 Then
          points = myarrday2.GetValue(list)
          myarrday.SetValue(Nothing, list)
          myarrday2.SetValue(0, list)
          ReSort_Points()
          list = Array.IndexOf(DeletedAvi, avie)
          If list = -1 Then
            list = Array.IndexOf(DeletedAvi, Nothing)
            DeletedAvi.SetValue(avie, list)
          End If
          DeletedPoints.SetValue(points, list)
        End If
      End If
      ' The backup and count refresh run even when the host answers No.
      RunBackUp()
      StatusBar1.Panels(1).Text = ListView1.Items.Count.ToString
    Else
      MsgBox("No Avie Selected")
    End If
  End Sub
#End Region


#Region "Button_ListPlayers_Click"
  Private Sub Button_ListPlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ListPlayers.Click
    Dim i As Integer
    Me.Enabled = False
    LineSentAt = Now
    ' The count is announced with singular and plural wording, and each name follows on its own
    ' paced line.
    If ListView1.Items.Count = 0 Then
      DapiSpeak("There are No Players Yet", 5000)
    ElseIf ListView1.Items.Count = 1 Then
      DapiSpeak("There is 1 Player on the list :-", 5000)
    Else
      DapiSpeak("There are " + ListView1.Items.Count.ToString + " Players on the list :-", 5000)
    End If
    TimeNow = Now
    Do Until TimeNow.Subtract(LineSentAt).TotalMilliseconds >= interval
      TimeNow = Now
    Loop
    For i = 0 To ListView1.Items.Count - 1
      LineSentAt = Now
      With ListView1.Items(i).SubItems(0)
        DapiSpeak(.Text, 5000)
      End With
      TimeNow = Now
      Do Until TimeNow.Subtract(LineSentAt).TotalMilliseconds >= interval
        TimeNow = Now
      Loop
    Next
    ' The closing line is spoken only when more than one name was read.
    If ListView1.Items.Count > 1 Then
      DapiSpeak(" + End of List + ", 5000)
    End If
    Me.Enabled = True
  End Sub
#End Region


#Region "Button_ExitSettings_Click"
  Private Sub Button_ExitSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ExitSettings.Click
    GB_Settings.Enabled = False
    GB_Settings.SendToBack()
    If MI_ViewBasic.Checked = True Then
      BasicDisplay()
    End If
    SaveSettings()
    ' The menu caption follows the configured count, using the singular form when it is 1 or less.
    If NUD_ListTopPlayers.Value > 1 Then
      MI_ListTopPlayers.Text = "List Top " & NUD_ListTopPlayers.Value.ToString & " Players"
    Else
      MI_ListTopPlayers.Text = "List Top Player"
    End If
  End Sub
#End Region


#Region "MI_ListTopPlayers_Click"
  Private Sub MI_ListTopPlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ListTopPlayers.Click
    Dim counter As Integer = 0
    Dim counter2 As Integer = 0
    Dim arrayindex As Integer
    LineSentAt = Now
    ' Index 1 of TBArray and TBArray2 gives today's standings, used in basic view or when the day
    ' button is disabled. Index 2 gives the month's standings. TBArray holds names and TBArray2
    ' holds the matching values.
    If MI_ViewBasic.Checked = True Or Button_pointsday.Enabled = False Then
      Me.Enabled = False
      arrayindex = 1
      DapiSpeak("The Top " + NUD_ListTopPlayers.Value.ToString + " Players for today are", 5000)
    Else
      Me.Enabled = False
      arrayindex = 2
      DapiSpeak("The Top " + NUD_ListTopPlayers.Value.ToString + " Players for this month are", 5000)
    End If
    TimeNow = Now
    Do Until TimeNow.Subtract(LineSentAt).TotalMilliseconds >= interval
      TimeNow = Now
    Loop
    ' Empty slots are skipped without counting, and the loop also stops at the end of the array.
    Do Until counter >= NUD_ListTopPlayers.Value Or counter2 >= TBArray(arrayindex).Length
      If TBArray(arrayindex).GetValue(counter2) = Nothing Then
      Else
        LineSentAt = Now
        DapiSpeak(TBArray(arrayindex).GetValue(counter2).ToString & " - " & TBArray2(arrayindex).GetValue(counter2).ToString, 5000)
        TimeNow = Now
        Do Until TimeNow.Subtract(LineSentAt).TotalMilliseconds >= interval
          TimeNow = Now
        Loop
        counter = counter + 1
      End If
      ' Ties at the cutoff extend the list. Once the limit is reached, if the next entry has an
      ' equal value, counter drops back to limit-1 so that entry is read as well. With a limit of
      ' 3 where the third and fourth both have 50, four names are spoken.
      If counter >= NUD_ListTopPlayers.Value Then
        If counter2 < TBArray(arrayindex).Length - 1 Then
          If TBArray2(arrayindex).GetValue(counter2) = TBArray2(arrayindex).GetValue(counter2 + 1) Then
            counter = NUD_ListTopPlayers.Value - 1
          End If
        End If
      End If
      counter2 = counter2 + 1
    Loop
    DapiSpeak(" ** End of List ** ", 5000)
    Me.Enabled = True
  End Sub
#End Region


#Region "MI_ListAllDPs_Click"
  Private Sub MI_ListAllDPs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ListAllDPs.Click
    Dim numwon As Integer = 0
    Dim index As Integer = 0
    Dim counter As Integer = 0
    ' The first pass counts winners and remembers the last filled slot, which is the only one when
    ' the count is 1.
    For counter = 0 To AlreadyWon.Length - 1
      If AlreadyWon.GetValue(counter) <> Nothing Then
        numwon = numwon + 1
        index = counter
      End If
    Next
    ' A single winner gets one line. Several winners get a header, one paced line each and a
    ' closing line. With no winners, only a message box appears.
    If numwon = 1 Then
      DapiSpeak("Todays DP winner was " + AlreadyWon.GetValue(index).ToString, 5000)
    ElseIf numwon > 1 Then
      DapiSpeak(" * The following have won a DP this hour * ", 5000)
      For counter = 0 To AlreadyWon.Length - 1
        If AlreadyWon.GetValue(counter) <> Nothing Then
          LineSentAt = Now
          DapiSpeak(AlreadyWon.GetValue(counter).ToString, 5000)
          TimeNow = Now
          Do Until TimeNow.Subtract(LineSentAt).TotalMilliseconds >= interval
            TimeNow = Now
          Loop
        End If
      Next
      DapiSpeak(" * End of List * ", 5000)
    Else
      MsgBox("Error, no one has won a DP yet")
    End If
  End Sub
#End Region


#Region "MI_Jackpot_Click"
  Private Sub MI_Jackpot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_Jackpot.Click
    ' The jackpot panel is shown over the normal layout. Button_ExitJP_Click reverses this and
    ' restores the basic layout if that view is checked.
    NormalDisplay()
    GroupBox_Jackpot.BringToFront()
    GroupBox_Jackpot.Enabled = True
  End Sub
#End Region


#Region "Button_ExitJP_Click"
  Private Sub Button_ExitJP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ExitJP.Click
    GroupBox_Jackpot.SendToBack()
    If MI_ViewBasic.Checked = True Then
      BasicDisplay()
    End If
    GroupBox_Jackpot.Enabled = False
  End Sub
#End Region

End Class
