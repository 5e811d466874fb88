Public Class RecoverTests
    <Fact>
    Public Sub RecoverBringsBackPlayersRoundAndJackpot()
        Dim folder As String
        Using room As New Room()
            folder = room.Folder
            room.StartWith("Ann", "Bob")
            room.Form.MI_Jackpot.PerformClick()
            room.Form.NUD_TokenAmount.Value = 500
            room.Form.Button_AddToJP.PerformClick()
        End Using
        Using room As New Room(folderToUse:=folder)
            room.Form.MI_Recover.PerformClick()
            Dim players = From item As ListViewItem In room.Form.ListView1.Items Select item.Text
            Assert.Equal(New String() {"Ann", "Bob"}, players.ToArray())
            Assert.Equal(1, Form1.RoundNumber)
            Assert.Equal("500t", room.Form.TB_TokenAmount.Text)
            Assert.True(room.Form.Button_GetRegs.Enabled)
            Assert.Contains("Host: Recovery complete", room.Chat())
        End Using
    End Sub
End Class
