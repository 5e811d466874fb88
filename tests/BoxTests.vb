Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Each test opens a Room, drives Form1 with PerformClick and checks the host's chat.
''' Room.Answering runs one click with the given reply to its message boxes and returns the box
''' texts, which the tests join with "|" so one Contains can search them all.
''' </summary>
Public Class BoxTests
    <Fact>
    Public Sub DpCallerDrawsAPlayerWhoHasNotWonAndListsWinners()
        Using room As New Room()
            room.StartWith("Ann", "Bob")
            ' With Ann already marked as a winner, Bob is the only player the draw can pick, so
            ' the winner line is fixed.
            Form1.AlreadyWon(0) = "Ann"
            room.Form.Button_DP.PerformClick()
            Assert.EndsWith("Host: Drawing a Player at Random..." & vbCrLf & "ESP to Bob: You've won a Prize" & vbCrLf & "Host: The Winner Is - Bob" & vbCrLf, room.Chat())
            ' The chat length is taken here so that room.Chat(since) returns only the text written
            ' by the following click.
            Dim since As Integer = room.ChatLength()
            room.Form.MI_ListAllDPs.PerformClick()
            ' The list shows the preset name first, then the name the draw just added.
            Assert.Equal("Host:  * The following have won a DP this hour * " & vbCrLf & "Host: Ann" & vbCrLf & "Host: Bob" & vbCrLf & "Host:  * End of List * " & vbCrLf, room.Chat(since))
            ' Both players are now marked, so the next draw finds nobody left and raises a box.
            ' Answering Yes sends the reset line.
            Dim boxes = room.Answering("Yes", Sub() room.Form.Button_DP.PerformClick())
            Assert.Contains("All current Players have been called", String.Join("|", boxes))
            Assert.Contains("Host: Everyone Called, Resetting List", room.Chat())
            ' After the reset, exactly one non-empty entry is left in AlreadyWon.
            Assert.Single(From name In Form1.AlreadyWon Where name IsNot Nothing)
        End Using
    End Sub

    <Fact>
    Public Sub TieBreakerTakesPicksOfCheckedPlayersAndRanksThemByDistance()
        Using room As New Room()
            room.StartWith()
            ' The points screen is opened, and three manual adds give Ann and Bob 5 points each
            ' and Cy 3, so Ann and Bob tie.
            room.Form.Button_pointsday.PerformClick()
            For Each entry In {Tuple.Create("Ann", 5), Tuple.Create("Bob", 5), Tuple.Create("Cy", 3)}
                room.Form.tb_pointsmanual.Text = entry.Item1
                room.Form.NUD_manualadd.Value = entry.Item2
                room.Form.Button_addpoints.PerformClick()
            Next
            room.Form.Button_TieBreaker.PerformClick()
            Dim list As CheckedListBox = room.Form.CheckedListBox1
            ' Each entry reads as points, a dash, then the name. The test does not check their
            ' order, so it sorts them before comparing.
            Assert.Equal(New String() {"3 - Cy", "5 - Ann", "5 - Bob"}, list.Items.Cast(Of String)().OrderBy(Function(s) s).ToArray())
            ' Only the checked entries take part, so Cy is left out of the tiebreak and out of the
            ' spoken list.
            list.SetItemChecked(list.Items.IndexOf("5 - Ann"), True)
            list.SetItemChecked(list.Items.IndexOf("5 - Bob"), True)
            Dim since As Integer = room.ChatLength()
            room.Form.Button_StartTie.PerformClick()
            Assert.Equal("Host: Starting New TieBreaker" & vbCrLf & "Host: Only The Following People May Answer" & vbCrLf & "Host: Ann" & vbCrLf & "Host: Bob" & vbCrLf & "Host: Please ESP Host a Number from 1 to 100 now" & vbCrLf, room.Chat(since))
            room.Form.Button_ListWhoCanAnswer.PerformClick()
            Assert.EndsWith("Host: Bob" & vbCrLf & "Host:  ++ End Of List ++ " & vbCrLf, room.Chat())

            ' Only Ann's reply is confirmed. Bob's reply is not accepted, and Cy's line is
            ' appended with no line break even though Cy is not in the tiebreak.
            room.Say("ESP from Ann: 40", "ESP from Bob: I am 12345678901 years old")
            File.AppendAllText(room.ChatFile, "ESP from Cy: 50")
            room.Form.Button_GetNumbers.PerformClick()
            Assert.EndsWith("ESP to Ann: Your Pick of 40 Has been Accepted" & vbCrLf, room.Chat())
            Assert.Equal("Ann - 40", room.Form.RTB_TieBreaker.Text.Trim())
            since = room.ChatLength()
            room.Form.Button_NeedsToAnswer.PerformClick()
            Assert.Equal("Host: Checking Who Still needs to Send in a Number" & vbCrLf & "Host: Bob" & vbCrLf & "Host:  ++ End Of List ++ " & vbCrLf, room.Chat(since))
            room.Form.Button_TieBreaker.ContextMenu.MenuItems(0).PerformClick()
            Assert.EndsWith("ESP to Bob: TieBreaker - Please ESP me a Number between 1 & 100" & vbCrLf, room.Chat())
            room.Say("ESP from Bob: 40")
            room.Form.Button_GetNumbers.PerformClick()
            ' Picks must differ, so Bob's 40, which repeats Ann's, is refused with a request to
            ' pick again.
            Assert.EndsWith("ESP to Bob: Your Pick of 40 Has Already been sent in, Please pick again" & vbCrLf, room.Chat())
            room.Form.MI_AutoFill.PerformClick()
            Assert.Contains("Host: Bob Has not answered and a Number has been randomly picked for them", room.Chat())
            ' AutoFill gives Bob a random pick from 1 to 100 that is not Ann's 40.
            Dim bobsPick As Integer = Form1.RoundPick(Array.IndexOf(Form1.RoundNames, "Bob"))
            Assert.InRange(bobsPick, 1, 100)
            Assert.NotEqual(40, bobsPick)

            since = room.ChatLength()
            room.Form.Button_PickNumber.PerformClick()
            Dim said As String = room.Chat(since)
            ' The host's number is random, so the test reads it back from the chat. It then parses
            ' each result line, counting a "Spot On" line as 0 away.
            Dim hostPick As Integer = CInt(Regex.Match(said, "The Host picks (\d+)").Groups(1).Value)
            Dim ranked = (From m As Match In Regex.Matches(said, "Host: (\w+) (?:Got it Spot On|Was '(\d+)' Away, with a guess of (\d+))") Select Name = m.Groups(1).Value, Away = If(m.Groups(2).Success, CInt(m.Groups(2).Value), 0)).ToArray()
            Assert.Equal(2, ranked.Length)
            Assert.Equal(Math.Abs(40 - hostPick), ranked.Single(Function(r) r.Name = "Ann").Away)
            Assert.Equal(Math.Abs(bobsPick - hostPick), ranked.Single(Function(r) r.Name = "Bob").Away)
            ' Results are spoken nearest first.
            Assert.True(ranked(0).Away <= ranked(1).Away)
            Assert.EndsWith("Host:  ++ End of List ++ " & vbCrLf, said)

            ' Resetting restores the start state: a tiebreak can start again, and no number can be
            ' picked.
            room.Form.Button_ReSetTie.PerformClick()
            Assert.True(room.Form.Button_StartTie.Enabled)
            Assert.False(room.Form.Button_PickNumber.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub JackpoterTakesTokensAddsThemAndSaysTheAmount()
        Using room As New Room()
            room.StartWith()
            room.Form.MI_Jackpot.PerformClick()
            ' One system receipt names the donor and the token count, and GetTs copies them into
            ' the donor and amount fields.
            room.Say("<system>: You've received 500 tokens from Ann.")
            room.Form.Button_GetTs.PerformClick()
            Assert.Equal("Ann", room.Form.TB_Donator.Text)
            Assert.Equal(500D, room.Form.NUD_TokenAmount.Value)
            room.Form.Button_AddToJP.PerformClick()
            ' The jackpot was empty, so after one donation the total equals that donation.
            Assert.EndsWith("Host: Ann Donates 500t To the Jackpot, The JackPot is now 500t" & vbCrLf, room.Chat())
            room.Form.Button_SayTokens.PerformClick()
            Assert.EndsWith("Host: The Jackpot is currently 500t" & vbCrLf, room.Chat())
            room.Form.Button_ExitJP.PerformClick()
            Assert.False(room.Form.GroupBox_Jackpot.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub GetTokensReadsOnlyTheLastReceipt()
        Using room As New Room()
            room.StartWith()
            room.Form.MI_Jackpot.PerformClick()
            ' With two receipts in the chat, only the later one is read, so the smaller amount
            ' from Bob wins.
            room.Say("<system>: You've received 500 tokens from Ann.", "<system>: You've received 1 token from Bob.")
            room.Form.Button_GetTs.PerformClick()
            Assert.Equal("Bob", room.Form.TB_Donator.Text)
            Assert.Equal(1D, room.Form.NUD_TokenAmount.Value)
            ' Clicking again when the last receipt has not changed raises a box naming the same
            ' avatar and amount.
            Dim boxes = room.Answering("No", Sub() room.Form.Button_GetTs.PerformClick())
            Assert.Contains("same Avatar & Amount", String.Join("|", boxes))
            ' A receipt for something other than tokens is reported in a box.
            room.Say("<system>: You've received a rose from Cy.")
            boxes = room.Answering("OK", Sub() room.Form.Button_GetTs.PerformClick())
            Assert.Contains("was not tokens", String.Join("|", boxes))
            ' A receipt appended with no line break is still read, and no box appears.
            File.AppendAllText(room.ChatFile, "<system>: You've received 7 tokens from Dee.")
            Assert.Empty(room.Answering("OK", Sub() room.Form.Button_GetTs.PerformClick()))
            Assert.Equal("Dee", room.Form.TB_Donator.Text)
        End Using
    End Sub
End Class
