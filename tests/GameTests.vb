Imports System.Text.RegularExpressions

''' <summary>
''' Rows from room.Rows() read as the name, then round 21s, round busts, game 21s and game busts.
''' This follows the ListView columns 1, 2, 4 and 5 that AddUpScores and AddUpBlitz fill.
''' </summary>
Public Class GameTests
    ''' <summary>
    ''' Ten, ace, ten, ten, ten, ten, ace, then twos. Placed in cells 1 2 5 9 13 14 15 of the 4x4
    ''' grid: ten and ace make row 1 a 21, three tens bust column 1, ten and ace make row 4 a 21.
    ''' </summary>
    Private Const Hand As String = "AJAAAKAQALAJAA" & "ABABABABABABABABABABABABABABABABABABABABABABABABABABABABABABABABABABABABABABABABABABABABAB"

    ''' <summary>
    ''' Overwriting column 3 after the deal gives every player the same known hand, so scores depend
    ''' only on placements. AddUpScores reads two characters per card for 52 cards, so the text has
    ''' to be 104 characters long.
    ''' </summary>
    Private Shared Sub GiveHand(ByVal room As Room)
        For Each item As ListViewItem In room.Form.ListView1.Items
            item.SubItems(3).Text = Hand
        Next
    End Sub

    <Fact>
    Public Sub AskForRegsAnnouncesOpenClosedAndMidRound()
        Using room As New Room()
            room.StartWith()
            Dim since As Integer = room.ChatLength()
            ' At round 1 the call says registration is open and closes at round 5.
            room.Form.Button_AskForRegs.PerformClick()
            Assert.Equal("Host:  * Blitz-21: Please Register Your Card Now * " & vbCrLf & "Host:  * We are currently at round 1 * " & vbCrLf & "Host:  * Regs will close at round 5 * " & vbCrLf, room.Chat(since))
            ' Round 6 is past the closing round, so a box warns first. Answering Yes sends the
            ' closed notice.
            Form1.RoundNumber = 6
            since = room.ChatLength()
            Dim boxes = room.Answering("Yes", Sub() room.Form.Button_AskForRegs.PerformClick())
            Assert.Contains("Regs are closed", String.Join("|", boxes))
            Assert.EndsWith("Host:  * Sorry Regs Are Closed * " & vbCrLf, room.Chat(since))
            Form1.RoundNumber = 1
            ' A deal leaves the button reading "Resend Cards", so setting that text here makes a
            ' round look in progress.
            room.Form.Button_DealCards.Text = "Resend Cards"
            since = room.ChatLength()
            boxes = room.Answering("Yes", Sub() room.Form.Button_AskForRegs.PerformClick())
            Assert.Contains("partway through a round", String.Join("|", boxes))
            Assert.EndsWith("Host:  * We are currently in the middle of round, please wait till next round to reg new cards * " & vbCrLf, room.Chat(since))
        End Using
    End Sub

    <Fact>
    Public Sub ListPlayersSpeaksTheList()
        Using room As New Room()
            room.StartWith("Ann", "Bob")
            Dim since As Integer = room.ChatLength()
            room.Form.Button_ListPlayers.PerformClick()
            Assert.Equal("Host: There are 2 Players on the list :-" & vbCrLf & "Host: Ann" & vbCrLf & "Host: Bob" & vbCrLf & "Host:  + End of List + " & vbCrLf, room.Chat(since))
        End Using
    End Sub

    <Fact>
    Public Sub DeletedPlayerLeavesAndGetsTodaysPointsBackOnRegistering()
        Using room As New Room()
            room.StartWith("Ann", "Bob")
            ' This opens today's points and gives Ann 6 of them before she is deleted.
            room.Form.Button_pointsday.PerformClick()
            room.Form.tb_pointsmanual.Text = "Ann"
            room.Form.NUD_manualadd.Value = 6
            room.Form.Button_addpoints.PerformClick()
            room.Form.ListView1.Items(0).Selected = True
            ' Deleting the selected row removes Ann from the list and from myarrday.
            room.Answering("Yes", Sub() room.Form.MI_DeletePlayer.PerformClick())
            Assert.Equal(New String() {"Bob 0 0 0 0"}, room.Rows())
            Assert.Contains("Host: Ann has been removed from the list", room.Chat())
            Assert.Equal(-1, Array.IndexOf(Form1.myarrday, "Ann"))
            ' With no new registration in the chat, GetRegs adds nobody.
            room.Form.Button_GetRegs.PerformClick()
            Assert.Single(room.Rows())
            room.Say("ESP from Ann: Blitz21:RegisterMe")
            room.Form.Button_GetRegs.PerformClick()
            Assert.Equal(2, room.Rows().Length)
            ' On registering again, Ann gets her 6 day points back.
            Assert.Equal(6, Form1.myarrday2(Array.IndexOf(Form1.myarrday, "Ann")))
        End Using
    End Sub

    <Fact>
    Public Sub DealCountsDownSendsEachPlayerADealAndResends()
        Using room As New Room()
            room.StartWith("Ann", "Bob")
            ' A one-second countdown keeps the deal short, so only "1" is spoken.
            room.Form.NUD_CountDown.Value = 1
            room.Form.Button_DealCards.PerformClick()
            Dim chat As String = room.Chat()
            Assert.Contains("Host: Starting Next Round In... " & vbCrLf & "Host:  * 1 * " & vbCrLf, chat)
            ' Each player gets exactly one deal line, in list order, so Bob's comes second.
            Dim deals = Regex.Matches(chat, "ESP to (\w+): Blitz21Deal1\|0\|(.*)\r\n")
            Assert.Equal(2, deals.Count)
            Assert.Equal("Bob", deals(1).Groups(1).Value)
            ' The host's name, a marker, the timer's state, then the 104 characters of the hand.
            Assert.Equal(4 + 2 + 104, deals(0).Groups(2).Value.Length)
            Assert.Equal(104, room.Form.ListView1.Items(0).SubItems(3).Text.Length)
            Assert.Equal("Resend Cards", room.Form.Button_DealCards.Text)
            ' While the button reads "Resend Cards", a click sends every deal again, which brings
            ' the count to 4.
            room.Form.Button_DealCards.PerformClick()
            Assert.Contains("Host: Re-Sending Cards for Round 1", room.Chat())
            Assert.Equal(4, Regex.Matches(room.Chat(), "ESP to \w+: Blitz21Deal1\|").Count)
            room.Form.ListView1.Items(1).Selected = True
            ' Resending for the selected row sends one more line, to Bob only, with the same 110
            ' characters after the marker.
            room.Form.MI_ReSendSpin.PerformClick()
            Assert.Matches("ESP to Bob: Blitz21Deal1\|0\|.{110}\r\n$", room.Chat())
        End Using
    End Sub

    <Fact>
    Public Sub TimerScoresRepliesAtTimeUpAndPutsRoundPointsIntoToday()
        Using room As New Room()
            room.StartWith("Ann", "Bob", "Cy", "Dee", "Eve")
            room.Deal()
            GiveHand(room)
            ' A poll can find the last reply with no line break after it yet.
            room.Form.Button_StartTimer.PerformClick()
            IO.File.AppendAllText(room.ChatFile, "ESP from Ann: Blitz21:Round1:1259DEF")
            ' Setting TimerTime2 to 9 makes the next tick reach 10. That tick calls GetFromPlayer
            ' and AddUpScores while the round is still running.
            Form1.TimerTime2 = 9
            Room.WaitFor(Function() room.Form.ListView1.Items(0).SubItems(6).Text = "1259DEF")
            room.Say("")
            ' In Ann's reply, row 1 reaches 10+1+10 = 21 and is cleared. Column 1 then reaches 30,
            ' a bust, and is also cleared, so cell 13 is empty when row 4 gets 10+1+10. Bob's
            ' second "1" hits an occupied cell, which ends his placements after one card. Cy's
            ' reply is for round 2, so it is not counted.
            room.PlayRound("ESP from Ann: Blitz21:Round1:1259DEF",
                           "ESP from Bob: Blitz21:Round1:112",
                           "ESP from Cy: Blitz21:Round2:12",
                           "ESP from Dee: Blitz21:Round1:1", "ESP from Dee: Blitz21:Round1:12",
                           "ESP from Eve: Blitz21:Round1:2", "ESP from Eve: Blitz21:Round1:12")
            ' Ann scores 2 - 1 = 1. Dee's last reply, ten then ace, scores a single 21.
            Assert.Equal(New String() {"Ann 2 1 2 1", "Bob 0 0 0 0", "Cy 0 0 0 0", "Dee 1 0 1 0", "Eve 0 0 0 0"}, room.Rows())
            Assert.Equal(1, Form1.myarround2(Array.IndexOf(Form1.myarround, "Ann")))
            ' Cy has no placements for this round, so AddUpScores gives him no ranking slot.
            Assert.Equal(-1, Array.IndexOf(Form1.myarround, "Cy"))
            ' Dee's round score of 1 goes into today's points. Bob's score of 0 leaves him on 0.
            Assert.Equal(1, Form1.myarrday2(Array.IndexOf(Form1.myarrday, "Dee")))
            Assert.Equal(0, Form1.myarrday2(Array.IndexOf(Form1.myarrday, "Bob")))
            Assert.Contains("Host: ** Times Up **", room.Chat())
            Dim since As Integer = room.ChatLength()
            room.Form.Button_ListBlitz.PerformClick()
            ' The round list reads columns 1 and 2, and a count of 2 takes the plural.
            Assert.StartsWith("Host:  The '21s / Busts' for this round were " & vbCrLf & "Host:   Ann - 2 '21s' & 1 'Bust'  " & vbCrLf, room.Chat(since))
        End Using
    End Sub

    <Fact>
    Public Sub AntiBlitzScoresBustsOverTwentyOnes()
        Using room As New Room()
            room.Form.MI_EditSettings.PerformClick()
            ' Settings is opened first. Checking Anti-Blitz then switches the window title to the
            ' Anti-Blitz name.
            room.Form.CB_AntiBlitz.Checked = True
            Assert.Equal("Anti-Blitz Hoster by Jordan v1.01", room.Form.Text)
            room.Form.Button_Start.PerformClick()
            Assert.Contains("Host:  * Anti-Blitz: Please Register Your Card Now * ", room.Chat())
            ' In Anti-Blitz mode only the AntiBlitz registration tag is accepted, so Bob's Blitz21
            ' line adds nobody.
            room.Say("ESP from Ann: AntiBlitz:RegisterMe", "ESP from Bob: Blitz21:RegisterMe")
            room.Form.Button_GetRegs.PerformClick()
            Assert.Equal(New String() {"Ann 0 0 0 0"}, room.Rows())
            room.Deal()
            GiveHand(room)
            ' "1259D" stops right after the bust: one 21 and one bust, so busts minus 21s gives 0.
            room.PlayRound("ESP from Ann: Blitz21:Round1:1259D")
            Assert.Equal(0, Form1.myarround2(Array.IndexOf(Form1.myarround, "Ann")))
        End Using
    End Sub

    <Fact>
    Public Sub NextRoundStartsRoundTwoAndGameTotalsAddUp()
        Using room As New Room()
            room.StartWith("Ann")
            room.Deal()
            GiveHand(room)
            room.PlayRound("ESP from Ann: Blitz21:Round1:1259DEF")
            ' Clicking "Next Round" moves to round 2, resets the button text and clears the round
            ' ranking.
            room.Form.Button_DealCards.PerformClick()
            Assert.Equal(2, Form1.RoundNumber)
            Assert.Contains("Host:  * Starting Round 2 * ", room.Chat())
            Assert.Equal("Deal Cards", room.Form.Button_DealCards.Text)
            Assert.Equal(-1, Array.IndexOf(Form1.myarround, "Ann"))
            room.Deal()
            GiveHand(room)
            ' Round 2's "12" scores one 21. AddUpBlitz adds this to round 1's 2 and 1, giving game
            ' totals of 3 and 1.
            room.PlayRound("ESP from Ann: Blitz21:Round2:12")
            Assert.Equal(New String() {"Ann 1 0 3 1"}, room.Rows())
            ' Each round scored 1, so today's points reach 2.
            Assert.Equal(2, Form1.myarrday2(Array.IndexOf(Form1.myarrday, "Ann")))
            Dim since As Integer = room.ChatLength()
            ' This list reads the game totals in columns 4 and 5 instead of the round columns.
            room.Form.MI_All21s.PerformClick()
            Assert.Equal("Host:  All the '21s / Busts' for this game are " & vbCrLf & "Host:   Ann - 3 '21s' & 1 'Bust'  " & vbCrLf & "Host:  End Of List " & vbCrLf, room.Chat(since))
        End Using
    End Sub
End Class
