' Runs the host side of a token jackpot and a round-based card game through the VZones chat
' client, using the Dapi calls to read chat text, speak to the room and send private ESP messages.
' The jackpot handlers pull the latest token receipt out of the chat text into TB_Donator and
' NUD_TokenAmount, then add it to the running total kept as text in TB_TokenAmount. A round goes
' in order: Button_DealCards builds a 52-card deal for each ListView1 row and sends it,
' Button_StartTimer speaks the start line and starts CountdownTimer, GetFromPlayer collects ESP
' replies spoken after that line, and NextRound advances RoundNumber and clears the per-round
' columns. The caption of Button_DealCards carries the round's state, switched by GenerateDeals
' and NextRound. RoundNumber, TimerStarted, hostname, randObj and the ListView1 columns (3 holds
' the deal, 6 the accepted reply) are shared across these methods.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Button_GetTs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GetTs.Click
        ' The form stays disabled while the chat text is parsed; every exit path jumps to endding
        ' so it is re-enabled.
        Me.Enabled = False
        Dim tmpt As String
        Dim tmpTimes As String
        Dim p1 As Integer
        Dim p2 As Integer
        Dim p3 As Integer
        Dim tmpdonation As Integer
        Dim buffer As String = New String(Chr(0), 32678)
        tmpTimes = ""

        If DapiIsVZThere() = False Then
            MsgBox("VZones is not running")
            GoTo endding
        End If
        tmpTimes = DapiGetText(buffer, Len(buffer), 5000)
        p2 = 1
initialpositionloop:
        ' Each match moves the search start past it, so when InStr returns 0, p1 holds the
        ' position of the last receipt line in the text.
        p2 = InStr(p2 + 1, tmpTimes, vbNewLine & "<system>: You've received")
        If p2 > 0 Then p1 = p2 : GoTo initialpositionloop
        ' p1 keeps its default 0 when no receipt was found.
        If p1 <= 1 Then
            MsgBox("You have not been handed anything")
            GoTo endding
        End If
        ' Both the plural and singular phrases are searched and the earlier one is used, so p2 is
        ' the start of whichever wording the receipt used.
        p2 = InStr(p1, tmpTimes, "tokens from ")
        p3 = InStr(p1, tmpTimes, "token from ")
        If p3 > 0 And (p3 < p2 Or p2 = 0) Then
            p2 = p3
        End If
        p3 = InStr(p1 + 2, tmpTimes, vbNewLine)
        ' The receipt may be the last line, with no line break after it.
        If p3 = 0 Then p3 = Len(tmpTimes) + 1
        ' A token phrase that starts at or after the end of the receipt line belongs to a later
        ' line, so the last receipt was something other than tokens.
        If p2 >= p3 Or p2 <= 0 Then
            MsgBox("The last thing handed to you was not tokens")
            GoTo endding
        End If
        ' The amount is parsed from the text between the start of the receipt line and the token
        ' phrase.
        tmpdonation = CInt(MakeNumber(Mid(tmpTimes, p1, p2 - p1)))
        If tmpdonation <= 0 Then
            GoTo endding
        End If
        If tmpdonation = 1 Then
            ' "token from " is 11 characters and "tokens from " is 12, so the name starts right
            ' after the phrase and its length leaves out the final character before the line
            ' break. For example, with p2 = 100, the name starts at 112 and p3 = 116 gives a
            ' length of 116 - 100 - 13 = 3.
            tmpt = Mid(tmpTimes, p2 + 11, p3 - p2 - 12)
        Else
            tmpt = Mid(tmpTimes, p2 + 12, p3 - p2 - 13)
        End If
        ' LastAvie and LastAmount remember the previous grab, so the same receipt read twice
        ' prompts before it is counted again.
        If tmpt = LastAvie AndAlso tmpdonation = LastAmount Then
            If MsgBox("This is the same Avatar & Amount as last time, do you wish to continue ?", vbYesNo) <> vbYes Then
                GoTo endding
            End If
        End If
        LastAvie = tmpt
        LastAmount = tmpdonation
        TB_Donator.Text = tmpt
        ' When the amount is outside the control's range, the range is widened to plus or minus
        ' its square, for example 500 gives -250000 to 250000. Decimal multiplication avoids
        ' Integer overflow.
        If tmpdonation > NUD_TokenAmount.Maximum Or tmpdonation < NUD_TokenAmount.Minimum Then
            NUD_TokenAmount.Maximum = CDec(tmpdonation) * tmpdonation
            NUD_TokenAmount.Minimum = -CDec(tmpdonation) * tmpdonation
        End If
        NUD_TokenAmount.Value = tmpdonation

endding:
        Me.Enabled = True
    End Sub

    Private Sub Button_AddToJP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_AddToJP.Click
        Dim tmpt As String
        Dim tmpn As Integer
        Me.Enabled = False
        ' An empty donor name is credited to the host.
        If TB_Donator.Text = "" Then
            TB_Donator.Text = "Your Host, '" & hostname & "'"
        End If
        ' The running total lives only as formatted text, so it is parsed back, the signed amount
        ' is added, and it is reformatted, for example 12345 becomes "12,345t".
        tmpn = MakeNumber(TB_TokenAmount.Text)
        tmpn = tmpn + NUD_TokenAmount.Value
        TB_TokenAmount.Text = Format(tmpn, "##,##0t")
        ' A positive amount is announced as a donation and a negative one as a removal with its
        ' sign dropped; zero changes nothing and announces nothing.
        If NUD_TokenAmount.Value > 0 Then
            tmpt = TB_Donator.Text & " Donates " & Format(NUD_TokenAmount.Value, "##,##0t") & " To the Jackpot, The JackPot is now " & TB_TokenAmount.Text
            DapiSpeak(tmpt, 5000)
        ElseIf NUD_TokenAmount.Value < 0 Then
            tmpt = TB_Donator.Text & " Has Removed " & Format(-NUD_TokenAmount.Value, "##,##0t") & " From the Jackpot, Making it now " & TB_TokenAmount.Text
            DapiSpeak(tmpt, 5000)
        End If
        ' The entry fields are cleared and a backup is run even when the amount was zero.
        TB_Donator.Text = ""
        NUD_TokenAmount.Value = 0

        RunBackUp()
        Me.Enabled = True
    End Sub

    Private Sub Button_SayTokens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_SayTokens.Click
        Dim tmpt As String
        Me.Enabled = False
        tmpt = "The Jackpot is currently " & TB_TokenAmount.Text
        DapiSpeak(tmpt, 5000)
        Me.Enabled = True
    End Sub



    Private Sub MI_Start_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_Start.Click
        ' All start controls are disabled before Start(0) runs, so the start cannot be triggered a
        ' second time from the menu or the button.
        Button_Start.Enabled = False
        MI_Start.Enabled = False
        MI_Recover.Enabled = False
        Start(0)
    End Sub

    Private Sub MI_Recover_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_Recover.Click
        RecoverHoster()
    End Sub

    Private Sub MI_exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_exit.Click
        Me.Close()
    End Sub

    Private Sub MI_EditMacros_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_EditMacros.Click
        NormalDisplay()
        GroupBox_Macro.BringToFront()
        GroupBox_Macro.Enabled = True
    End Sub

    Private Sub MI_EditSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_EditSettings.Click
        NormalDisplay()
        GB_Settings.BringToFront()
        GB_Settings.Enabled = True
    End Sub

    Private Sub MI_About_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_About.Click
        ' The About window is given this form; nothing in this method re-enables the form.
        Dim tmpabout As New About(Me)
        tmpabout.Show()
        Me.Enabled = False
    End Sub

    Private Sub MI_ViewBasic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_ViewBasic.Click
        MI_ViewNormal.Checked = False
        MI_ViewBasic.Checked = True
        Call BasicDisplay()
        ' The chosen view is saved right away through SaveSettings.
        SaveSettings()
    End Sub

    Private Sub MI_ViewNormal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MI_ViewNormal.Click
        MI_ViewNormal.Checked = True
        MI_ViewBasic.Checked = False
        Call NormalDisplay()
        SaveSettings()
    End Sub

    Private Function NormalDisplay()
        StatusBar1.Visible = True
        StatusBar1.BringToFront()
        ' GB_NormalSize and GB_BasicSize are used only for their sizes, which set the form's
        ' client area for each view.
        Me.ClientSize = GB_NormalSize.Size
    End Function

    Private Function BasicDisplay()
        StatusBar1.Visible = False
        StatusBar1.SendToBack()
        Me.ClientSize = GB_BasicSize.Size
    End Function

    Private Sub Button_GameTotal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GameTotal.Click
        say_daypoints()
    End Sub

    Private Sub CB_AlwaysOnTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_AlwaysOnTop.CheckedChanged
        If CB_AlwaysOnTop.Checked = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
    End Sub


    Private Sub Button_DealCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DealCards.Click
        Dim RoundCountdown As Decimal
        Dim tmp As Integer
        Me.Enabled = False
        Button_DealCards.Enabled = False
        ' The case labels must match the captions set by GenerateDeals ("Resend Cards") and
        ' NextRound ("Deal Cards") exactly. On a caption that matches no case, the button stays
        ' disabled.
        Select Case Button_DealCards.Text
            Case "Deal Cards"
                Button_GetRegs.Enabled = False
                ' A CloseAtRound of 0 means registration never closes; otherwise registration is
                ' taken only up to and including that round.
                If (NUD_CloseAtRound.Value >= RoundNumber) Or (NUD_CloseAtRound.Value = 0) Then
                    If NUD_CountDown.Value > 0 Then
                        DapiSpeak("Starting Next Round In... ", 5000)
                        ' The countdown counts down one number per second, for example 3, 2, 1 for
                        ' a setting of 3. Each wait is a busy loop on the UI thread, so the form
                        ' does not respond during it.
                        For tmp = 0 To CInt(NUD_CountDown.Value - 1)
                            LineSentAt = Now()
                            RoundCountdown = NUD_CountDown.Value - tmp
                            DapiSpeak(" * " & RoundCountdown.ToString & " * ", 5000)
                            TimeNow = Now()
                            Do Until TimeNow.Subtract(LineSentAt).TotalMilliseconds >= 1000
                                TimeNow = Now()
                            Loop
                        Next
                    End If
                    GetRegs()
                End If
                DapiSpeak("Sending Cards for Round " & RoundNumber.ToString & ", Please wait for timer to start", 5000)
                ' New deals are generated and sent only from this caption; GenerateDeals switches
                ' the caption so that later clicks resend the same deals.
                GenerateDeals()
                SendDeals()
                DapiSpeak(" * Cards Sent, Please Wait * ", 5000)
                Button_DealCards.Enabled = True
                ' The round timer can be started only once the cards are out.
                Button_StartTimer.Enabled = True

            Case "Resend Cards"
                DapiSpeak("Re-Sending Cards for Round " & RoundNumber.ToString, 5000)
                SendDeals()
                ' After the timer has started, the resend also tells players to take their deal
                ' now.
                If TimerStarted = True Then
                    DapiSpeak(" * All Cards ReSent, Please Take Deal Now * ", 5000)
                Else
                    DapiSpeak(" * Cards Sent, Please Wait * ", 5000)
                End If
                Button_DealCards.Enabled = True

            Case "Next Round"
                NextRound()
                Button_DealCards.Enabled = True
        End Select
        Me.Enabled = True

    End Sub

    Private Sub MI_ReSendSpin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MI_ReSendSpin.Click
        Dim tmp As Integer
        Dim x1 As Integer
        Dim retstring As String
        Dim receiver As String
        Dim daypoints As Integer
        Dim atmp As Integer
        Dim dayslot As Integer
        Dim randnum As Integer
        Dim tmpMsg As String, retmsg As String

        If ListView1.SelectedIndices.Count <= 0 Then
            MsgBox("No Avie Selected")
            GoTo en
        End If
        ' Only the first selected row is resent.
        tmp = ListView1.SelectedIndices(0)
        tmpMsg = ListView1.Items(tmp).SubItems(3).Text
        ' Next's upper bound is exclusive, so randnum ranges from 5 to 159 and the same value
        ' offsets every character of this message.
        randnum = randObj.Next(5, 160)
        retmsg = ""
        For x1 = 1 To hostname.Length
            atmp = Asc(Mid(hostname, x1, 1))
            ' Each host name character is shifted by randnum + 8 and pulled back by 180 while it
            ' is above 250, for example 'z' (122) with randnum 159 gives 289, which becomes 109.
            atmp = atmp + (randnum + 8)
            While atmp > 250
                atmp = atmp - 180
            End While
            retmsg = retmsg & Chr(atmp)
        Next
        retmsg = retmsg & Chr(68 + randnum)

        ' The character after the fixed marker records whether the timer has already started,
        ' offset by randnum.
        If TimerStarted = True Then
            retmsg = retmsg & Chr(66 + randnum)
        Else
            retmsg = retmsg & Chr(67 + randnum)
        End If

        ' This expects the 104-character deal that GenerateDeals stores in column 3. Deal
        ' characters run from 65 to 80, so after the shift of randnum + 9 they stay at or below
        ' 248.
        For x1 = 1 To 104
            atmp = Asc(Mid(tmpMsg, x1, 1))
            atmp = atmp + (randnum + 9)
            retmsg = retmsg & Chr(atmp)
        Next
        'Ridiculously long conversion of symbols 
        'Symbols are replaced so that VWII doesnt muck with them
        'This wouldn't be a problem if this program did all the seending as well as the recieving
        'rather than letting VZones deal with it
        retmsg = Replace(retmsg, "°", "!")
        retmsg = Replace(retmsg, "±", "+")
        retmsg = Replace(retmsg, "²", "#")
        retmsg = Replace(retmsg, "³", "$")
        retmsg = Replace(retmsg, "´", "%")
        retmsg = Replace(retmsg, "µ", "&")
        retmsg = Replace(retmsg, "¶", "'")
        retmsg = Replace(retmsg, "·", "(")
        retmsg = Replace(retmsg, "¸", ")")
        retmsg = Replace(retmsg, "¹", "*")
        ' A "|" is replaced as well, because "|" separates the fields of the message built below.
        retmsg = Replace(retmsg, "|", "-")
        ' Day points are looked up by player name in myarrday, with the value at the same index in
        ' myarrday2; a player who is not listed is sent 0.
        dayslot = Array.IndexOf(myarrday, ListView1.Items(tmp).SubItems(0).Text)
        If dayslot > -1 Then
            daypoints = myarrday2.GetValue(dayslot)
        Else
            daypoints = 0
        End If
        receiver = ListView1.Items(tmp).SubItems(0).Text
        ' The message format is Blitz21Deal followed by the round number, then "|" day points "|"
        ' and the encoded text.
        retstring = "Blitz21Deal" & RoundNumber.ToString & "|" & daypoints.ToString & "|" & retmsg
        DapiESP(receiver, retstring, 5000)
en:
    End Sub

    Private Sub Button_StartTimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_StartTimer.Click
        Button_StartTimer.Enabled = False
        ' TimerTime2 and TimerTime3 are reset together with the seconds count, so CountdownTimer
        ' starts from a clean state for this round.
        TimerTime = CInt(NUD_RoundLength.Value)
        TimerTime2 = 0
        TimerTime3 = 0
        StatusBar1.Panels(7).Text = TimerTime.ToString
        ' GetFromPlayer searches for this exact spoken line, so both texts must be changed
        ' together.
        DapiSpeak("** Timer Started for Round " & RoundNumber.ToString & " - Get Your Cards Now **", 5000)
        DapiSpeak(" * You have " & TimerTime.ToString & " Seconds * ", 5000)
        CountdownTimer.Enabled = True
        ' TimerStarted changes the status character sent in deals and the wording of later
        ' resends.
        TimerStarted = True
    End Sub

    Private Function GetFromPlayer()
        Dim refbuffer As String
        Dim msgReceived As String
        Dim currindx As Integer
        Dim tmpstr As String
        Dim tmpavie As String
        Dim tmp1 As Integer
        Dim tmp2 As Integer
        Dim tmp3 As Integer
        Dim buffer As String = New String(Chr(0), 32678)

        If DapiIsVZThere() = False Then
            MsgBox("VZones is not running")
            GoTo endof
        End If

        refbuffer = DapiGetText(buffer, Len(buffer), 5000)
        ' With fewer than 5 characters, the method offers a retry by calling itself. Either way it
        ' then falls through to RunBackUp, so after a retry the backup runs twice.
        If refbuffer.Length < 5 Then
            Select Case MsgBox("DapiTimeOut - No Text Grabbed, Do you want to Try Again ?", vbYesNo)
                Case MsgBoxResult.Yes
                    GetFromPlayer()
            End Select
            GoTo endof
        End If
        tmp2 = 1
        tmp1 = 1
        ' tmp1 ends just past the last start line this host spoke for the current round, or stays
        ' 1 when there is none, in which case the whole buffer is scanned.
        Do While tmp2 > 0
            tmp2 = InStr(tmp1, refbuffer, vbLf & hostname & ": ** Timer Started for Round " & RoundNumber.ToString & " - Get Your Cards Now **")
            If tmp2 > 0 Then
                tmp1 = tmp2 + 1
            End If
        Loop
        Do While (tmp1 < refbuffer.Length) And (tmp1 > 0)
            tmp2 = InStr(tmp1, refbuffer, vbLf & "ESP from ")
            If tmp2 > 0 Then
                ' The +1 skips the line feed, so tmp2 points at "ESP from " and the name starts 9
                ' characters later.
                tmp2 = tmp2 + 1
                tmp3 = InStr(tmp2, refbuffer, ": ")
                If tmp3 < 1 Then
                    tmp3 = refbuffer.Length
                End If
                tmpavie = Mid(refbuffer, tmp2 + 9, tmp3 - tmp2 - 9)
                tmp1 = InStr(tmp3, refbuffer, vbLf)
                ' With no line break after the last reply, the reply runs to the end.
                If tmp1 < 1 Then tmp1 = refbuffer.Length + 2
                currindx = AvieIndex(tmpavie)
                If currindx > -1 Then
                    ' The reply runs from after ": " up to the line feed and leaves out the
                    ' character just before it.
                    tmpstr = MakeValidDeal(Mid(refbuffer, tmp3 + 2, tmp1 - tmp3 - 3))
                    If tmpstr <> "" Then
                        msgReceived = ListView1.Items(currindx).SubItems(6).Text
                        ' A reply replaces the stored one only if it is longer and starts with it,
                        ' for example stored "1A3" accepts "1A3B" but ignores "1A" and "2B3C".
                        If tmpstr.Length > msgReceived.Length Then
                            If (msgReceived = "") OrElse (msgReceived = Mid(tmpstr, 1, msgReceived.Length)) Then
                                ListView1.Items(currindx).SubItems(6).Text = tmpstr
                            End If
                        End If
                    End If
                End If
            Else
                ' Scanning stops when there are no more ESP lines.
                tmp1 = 0
            End If
        Loop
endof:
        RunBackUp()
    End Function

    Private Function MakeValidDeal(ByVal PlayerWord As String) As String
        Dim x1 As Integer
        Dim charcode As Integer
        Dim tmppc As String
        tmppc = "Blitz21:Round" & RoundNumber.ToString & ":"
        ' Only a reply that carries the current round's prefix and has text after it is accepted;
        ' anything else yields an empty string.
        If (PlayerWord.Length > tmppc.Length) AndAlso (tmppc = Mid(PlayerWord, 1, tmppc.Length)) Then
            PlayerWord = Mid(PlayerWord, tmppc.Length + 1)
            tmppc = ""
            For x1 = 1 To PlayerWord.Length
                charcode = Asc(Mid(PlayerWord, x1, 1))
                ' Only digits 0 to 9 and capitals A to G are kept, so with round 3,
                ' "Blitz21:Round3:1a B2-G9" becomes "1B2G9".
                If (47 < charcode And charcode < 58) OrElse (64 < charcode And charcode < 72) Then
                    tmppc = tmppc & Chr(charcode)
                End If
            Next
            Return tmppc
        Else
            Return ""
        End If
    End Function

    Private Function GenerateDeals()
        Dim x3 As Integer
        Dim x1 As Integer
        Dim x2 As Integer
        Dim x4 As Integer
        Dim pos As Integer
        Dim tempstring As String
        Dim mycards(51) As String

        For x1 = 0 To ListView1.Items.Count - 1
            ' The 52 slots are cleared for each player, so every player gets a separate shuffle.
            Array.Clear(mycards, 0, 52)
            For x4 = 1 To 4
                For x2 = 1 To 13

                    ' A card is placed by walking forward cyclically through the slots, starting
                    ' at slot 1 and wrapping after 51, until the x3-th empty slot is reached. A
                    ' free slot always remains because exactly 52 cards fill 52 slots.
                    x3 = randObj.Next(1, 230)
                    pos = 0
                    Do While (x3 > 0)
                        pos = pos + 1
                        If (pos > 51) Then
                            pos = 0
                        End If
                        If mycards.GetValue(pos) = Nothing Then
                            x3 = x3 - 1
                        End If
                    Loop
                    x3 = randObj.Next(0, 4)
                    ' The first character is the suit x4 plus 4 times a random 0 to 3, for example
                    ' x4 = 2 and x3 = 1 give 70 ('F'). The second character is the rank, from 'A'
                    ' to 'M'.
                    mycards.SetValue(Chr(x4 + 64 + (4 * x3)).ToString & Chr(x2 + 64).ToString, pos)
                Next
            Next
            tempstring = ""

            For x4 = 0 To 51
                ' The 52 two-character codes are joined into the 104-character deal that SendDeals
                ' and MI_ReSendSpin read.
                tempstring = tempstring + mycards.GetValue(x4)
            Next

            ListView1.Items(x1).SubItems(3).Text = tempstring
            ' Clearing column 6 here lets GetFromPlayer accept a fresh reply for the new deal.
            ListView1.Items(x1).SubItems(6).Text = ""
            ListView1.Items(x1).SubItems(1).Text = "0"
            ListView1.Items(x1).SubItems(2).Text = "0"
        Next
        ' The caption change makes the next click of Button_DealCards resend instead of generating
        ' new deals.
        Button_DealCards.Text = "Resend Cards"
        RunBackUp()
    End Function

    Private Function SendDeals()
        Dim receiver As String
        Dim x1 As Integer
        Dim x2 As Integer
        Dim randnum As Integer
        Dim atmp As Integer
        Dim dayslot As Integer
        Dim daypoints As Integer
        Dim tmpMsg As String, retmsg As String
        Dim TimeElapsed As TimeSpan

        For x2 = 0 To ListView1.Items.Count - 1
            tmpMsg = ListView1.Items(x2).SubItems(3).Text
            ' The encoding matches MI_ReSendSpin, with its own random offset for each player.
            randnum = randObj.Next(5, 160)
            retmsg = ""
            For x1 = 1 To hostname.Length
                atmp = Asc(Mid(hostname, x1, 1))
                atmp = atmp + (randnum + 8)
                While atmp > 250
                    atmp = atmp - 180
                End While
                retmsg = retmsg & Chr(atmp)
            Next
            retmsg = retmsg & Chr(68 + randnum)

            If TimerStarted = True Then
                retmsg = retmsg & Chr(66 + randnum)
            Else
                retmsg = retmsg & Chr(67 + randnum)
            End If

            For x1 = 1 To 104
                atmp = Asc(Mid(tmpMsg, x1, 1))
                atmp = atmp + (randnum + 9)
                retmsg = retmsg & Chr(atmp)
            Next
            'See Above
            retmsg = Replace(retmsg, "°", "!")
            retmsg = Replace(retmsg, "±", "+")
            retmsg = Replace(retmsg, "²", "#")
            retmsg = Replace(retmsg, "³", "$")
            retmsg = Replace(retmsg, "´", "%")
            retmsg = Replace(retmsg, "µ", "&")
            retmsg = Replace(retmsg, "¶", "'")
            retmsg = Replace(retmsg, "·", "(")
            retmsg = Replace(retmsg, "¸", ")")
            retmsg = Replace(retmsg, "¹", "*")
            retmsg = Replace(retmsg, "|", "-")
            dayslot = Array.IndexOf(myarrday, ListView1.Items(x2).SubItems(0).Text)
            If dayslot > -1 Then
                daypoints = myarrday2.GetValue(dayslot)
            Else
                daypoints = 0
            End If
            ' The gap is measured from before the send, so time spent inside DapiESP counts toward
            ' ESP_interval, giving sends that are spaced at least that many milliseconds apart.
            LineSentAt = Now()
            receiver = ListView1.Items(x2).SubItems(0).Text
            DapiESP(receiver, "Blitz21Deal" & RoundNumber.ToString & "|" & daypoints.ToString & "|" & retmsg, 5000)
            TimeNow = Now()
            TimeElapsed = TimeNow.Subtract(LineSentAt)
            Do Until TimeElapsed.TotalMilliseconds >= ESP_interval
                TimeNow = Now()
                TimeElapsed = TimeNow.Subtract(LineSentAt)
            Loop
        Next
    End Function

    Private Function NextRound()
        Dim x1 As Integer
        Dim TimeElapsed As TimeSpan
        Button_ListPlayers.Enabled = True
        Button_AskForRegs.Enabled = True
        Button_DealCards.Enabled = True
        ' The round number is advanced first, so every later message and the registration-close
        ' check use the new round.
        RoundNumber = RoundNumber + 1
        StatusBar1.Panels(4).Text = RoundNumber.ToString
        Label_Round.Text = "Round Number = " & RoundNumber.ToString

        ' MESSAGE: "Starting Round ##"
        For x1 = 0 To ListView1.Items.Count - 1
            ' The reply column and columns 1 and 2 are cleared for every player so nothing carries
            ' over from the previous round.
            ListView1.Items(x1).SubItems(6).Text = ""
            ListView1.Items(x1).SubItems(1).Text = "0"
            ListView1.Items(x1).SubItems(2).Text = "0"
        Next
        LineSentAt = Now()
        DapiSpeak(" * Starting Round " & RoundNumber.ToString & " * ", 5000)
        TimeNow = Now()
        TimeElapsed = TimeNow.Subtract(LineSentAt)
        ' Each announcement is followed by a busy wait of interval milliseconds from LineSentAt on
        ' the UI thread.
        Do Until TimeElapsed.TotalMilliseconds >= interval
            TimeNow = Now()
            TimeElapsed = TimeNow.Subtract(LineSentAt)
        Loop
        ' This uses the same close rule as the "Deal Cards" branch: a value of 0 keeps
        ' registration always open.
        If (NUD_CloseAtRound.Value >= RoundNumber) Or (NUD_CloseAtRound.Value = 0) Then
            TimeNow = Now()
            TimeElapsed = TimeNow.Subtract(LineSentAt)
            Do Until TimeElapsed.TotalMilliseconds >= interval
                TimeNow = Now()
                TimeElapsed = TimeNow.Subtract(LineSentAt)
            Loop
            LineSentAt = Now()
            If CB_AntiBlitz.Checked Then
                DapiSpeak(" * Anti-Blitz: Please Register Your Card Now * ", 5000)
            Else
                DapiSpeak(" * Blitz-21: Please Register Your Card Now * ", 5000)
            End If
            TimeNow = Now()
            TimeElapsed = TimeNow.Subtract(LineSentAt)
            Do Until TimeElapsed.TotalMilliseconds >= interval
                TimeNow = Now()
                TimeElapsed = TimeNow.Subtract(LineSentAt)
            Loop
            Button_GetRegs.Enabled = True
        Else
            Button_GetRegs.Enabled = False
        End If

        ' The announcement is chosen against the new round, for example a setting of 5 says "close
        ' this round" in round 5 and "closed" in round 6; a setting of 0 says nothing.
        If NUD_CloseAtRound.Value > RoundNumber Then
            DapiSpeak(" * Regs will close at round " & NUD_CloseAtRound.Value.ToString & " * ", 5000)
        ElseIf NUD_CloseAtRound.Value = RoundNumber Then
            DapiSpeak(" * Regs will close this round * ", 5000)
        ElseIf (NUD_CloseAtRound.Value < RoundNumber) AndAlso NUD_CloseAtRound.Value > 0 Then
            DapiSpeak(" * Sorry Regs Are Closed * ", 5000)
        End If

        ' Restoring the caption makes the next click generate new deals, and the per-round arrays
        ' are cleared before the points are re-sorted.
        Button_DealCards.Text = "Deal Cards"
        Array.Clear(myarround, 0, myarround.Length)
        Array.Clear(myarround2, 0, myarround2.Length)
        ReSort_Points()
    End Function

End Class
