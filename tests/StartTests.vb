Imports System.IO

Public Class StartTests
    <Fact>
    Public Sub ProgramStartsAndWritesItsMacrosFile()
        Using room As New Room()
            Assert.True(room.Form.Visible)
            Assert.True(File.Exists(Path.Combine(room.Folder, "Blitz21Host.file")))
        End Using
    End Sub

    <Fact>
    Public Sub StartReadsHostNameAndAnnouncesRoundOne()
        Using room As New Room()
            ' The log begins empty, so the host name is taken from what appears in it during
            ' Start, and the round number goes from 0 to 1.
            room.Form.Button_Start.PerformClick()
            Assert.Equal("Host", Form1.hostname)
            Assert.Equal(1, Form1.RoundNumber)
            Assert.Contains("Host:  * Starting Round 1 * " & vbCrLf & "Host:  * Blitz-21: Please Register Your Card Now * ", room.Chat())
        End Using
        ' The banner can be the log's last line, with no line break after it.
        Using room As New Room()
            ' Polls until the log holds the "To download" text, then cuts the log after the first
            ' " * " that ends a line. IndexOf finds where " * " plus CRLF starts, and +3 keeps the
            ' three characters " * " but drops the line break and everything after it.
            Dim cutter As New Threading.Thread(Sub()
                                                   Do Until File.ReadAllText(room.ChatFile).Contains("To download")
                                                       Threading.Thread.Sleep(10)
                                                   Loop
                                                   Dim text As String = File.ReadAllText(room.ChatFile)
                                                   File.WriteAllText(room.ChatFile, text.Substring(0, text.IndexOf(" * " & vbCrLf) + 3))
                                               End Sub)
            ' Start runs on the test thread while this thread polls every 10 ms. Join makes sure
            ' the cut is finished before the asserts run.
            cutter.Start()
            room.Form.Button_Start.PerformClick()
            cutter.Join()
            Assert.Equal("Host", Form1.hostname)
        End Using
    End Sub
End Class

''' <summary>
''' Registration, macro and game-total tests, each run in its own Room.
''' </summary>
Public Class RegsAndMacroTests
    <Fact>
    Public Sub GetRegsRegistersPlayersWhoseEspFollowsTheRoundStart()
        Using room As New Room()
            ' This registration is written before Start, so it comes before the round start and is
            ' not taken.
            room.Say("ESP from Early: Blitz21:RegisterMe")
            room.Form.Button_Start.PerformClick()
            ' Only lines of the form "ESP from name: Blitz21:RegisterMe" register. Plain chat and
            ' an ESP with other text are ignored, and each accepted player gets an ESP reply in
            ' the log.
            room.Say("Zed: hello all", "ESP from Ann: Blitz21:RegisterMe", "Bob: hi", "ESP from Cy: Blitz21:RegisterMe", "ESP from Dee: just chatting")
            room.Form.Button_GetRegs.PerformClick()
            Dim players = From item As ListViewItem In room.Form.ListView1.Items Select item.Text
            Assert.Equal(New String() {"Ann", "Cy"}, players.ToArray())
            Assert.Contains("ESP to Ann: Registration Accepted", room.Chat())
            Assert.Contains("ESP to Cy: Registration Accepted", room.Chat())
            Assert.DoesNotContain("ESP to Early:", room.Chat())
            ' The line is written without a trailing line break, yet a second Get Regs still picks
            ' it up and adds Eve after Ann and Cy.
            File.AppendAllText(room.ChatFile, "ESP from Eve: Blitz21:RegisterMe")
            room.Form.Button_GetRegs.PerformClick()
            Assert.Equal("Eve", room.Form.ListView1.Items(2).Text)
        End Using
    End Sub

    <Fact>
    Public Sub SavedMacroIsThereAtTheNextStartAndItsButtonSpeaksIt()
        Dim folder As String
        Using room As New Room()
            folder = room.Folder
            room.Form.MI_EditMacros.PerformClick()
            ' NumericUpDown2 chooses macro slot 3, which matches Button_macro3 below.
            room.Form.NumericUpDown2.Value = 3
            room.Form.RichTextBox2.Text = "Welcome to Blitz" & vbLf & "Good luck all"
            room.Form.Button_SaveMacros.PerformClick()
        End Using
        Array.Clear(Form1.MacroArray, 0, Form1.MacroArray.Length)
        Using room As New Room(folderToUse:=folder)
            room.Form.Button_macro3.PerformClick()
            ' Each line of the macro is spoken with the Host prefix and a CRLF, while the tooltip
            ' keeps the LF of the saved text.
            Assert.EndsWith("Host: Welcome to Blitz" & vbCrLf & "Host: Good luck all" & vbCrLf, room.Chat())
            Assert.Equal("Welcome to Blitz" & vbLf & "Good luck all", room.Form.ToolTip1.GetToolTip(room.Form.Button_macro3))
        End Using
    End Sub

    <Fact>
    Public Sub TotalScoresForGameSpeaksTodaysTable()
        Using room As New Room()
            Form1.myarrday(0) = "Ann" : Form1.myarrday2(0) = 4
            Form1.myarrday(1) = "Bob" : Form1.myarrday2(1) = 9
            ' Rows are spoken in slot order between the header and the end line, and nothing else
            ' is written.
            room.Form.Button_GameTotal.PerformClick()
            Assert.Equal("Host:  ** The Points for Today are ** " & vbCrLf & "Host: Ann - 4" & vbCrLf & "Host: Bob - 9" & vbCrLf & "Host:  ** End of List ** " & vbCrLf, room.Chat())
        End Using
    End Sub
End Class
