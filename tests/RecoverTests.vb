''' <summary>
''' Builds a game in one Room, with two registered players, a 500 jackpot, and today, round and
''' month points, then disposes that Room and opens a second one on the same folder. The second
''' Room's constructor clears Form1's shared arrays and round number. Everything asserted after
''' MI_Recover must therefore come back from files the first form left in that folder.
''' </summary>
Public Class RecoverTests
    <Fact>
    Public Sub RecoverBringsBackPlayersRoundJackpotAndPoints()
        Dim folder As String
        Using room As New Room()
            folder = room.Folder
            room.StartWith("Ann", "Bob")
            room.Form.MI_Jackpot.PerformClick()
            room.Form.NUD_TokenAmount.Value = 500
            room.Form.Button_AddToJP.PerformClick()
            room.Form.Button_pointsday.PerformClick()
            room.Form.tb_pointsmanual.Text = "Ann"
            room.Form.NUD_manualadd.Value = 6
            room.Form.Button_addpoints.PerformClick()
            Form1.myarrmonth(0) = "Bob" : Form1.myarrmonth2(0) = 20
            ' Switching to the round table sends Bob's 2 points there rather than to today's
            ' table.
            room.Form.Button_pointsRound.PerformClick()
            room.Form.tb_pointsmanual.Text = "Bob"
            room.Form.NUD_manualadd.Value = 2
            room.Form.Button_addpoints.PerformClick()
        End Using
        Using room As New Room(folderToUse:=folder)
            room.Form.MI_Recover.PerformClick()
            Dim players = From item As ListViewItem In room.Form.ListView1.Items Select item.Text
            Assert.Equal(New String() {"Ann", "Bob"}, players.ToArray())
            Assert.Equal(1, Form1.RoundNumber)
            ' The jackpot is shown as the amount followed by "t".
            Assert.Equal("500t", room.Form.TB_TokenAmount.Text)
            Assert.True(room.Form.Button_GetRegs.Enabled)
            Assert.Equal(6, Form1.myarrday2(Array.IndexOf(Form1.myarrday, "Ann")))
            Assert.Equal(2, Form1.myarround2(Array.IndexOf(Form1.myarround, "Bob")))
            Assert.Equal(20, Form1.myarrmonth2(Array.IndexOf(Form1.myarrmonth, "Bob")))
            Assert.Contains("Host: Recovery complete", room.Chat())
        End Using
    End Sub
End Class
