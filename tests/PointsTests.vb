''' <summary>
''' Drives Form1's points panel through its buttons and checks the shared tables it keeps as pairs
''' of parallel arrays. Each pair holds a name array and a value array at the same index, for the
''' round (myarround), today (myarrday) and the month (myarrmonth). Each test opens a new Room,
''' which clears those arrays, so a test can seed a table by writing to it directly. A manual add or
''' an update works on the table of the points button last clicked. Results are read both from the
''' arrays and from the lines the form appends to the chat log.
''' </summary>
Public Class PointsTests
    ''' <summary>
    ''' Fills the manual name and amount and clicks Add. The points land in whichever table is
    ''' shown, so until another points button is clicked they go to the round table.
    ''' </summary>
    Private Shared Sub AddToday(ByVal room As Room, ByVal avatar As String, ByVal points As Integer)
        room.Form.tb_pointsmanual.Text = avatar
        room.Form.NUD_manualadd.Value = points
        room.Form.Button_addpoints.PerformClick()
    End Sub

    <Fact>
    Public Sub PointsButtonsBringTheirTableToTheFront()
        Using room As New Room()
            Dim box As GroupBox = room.Form.Group_regular
            ' The round table is shown at load, so its button starts disabled. Clicking another
            ' points button disables that button and enables the one clicked before it.
            Assert.False(room.Form.Button_pointsRound.Enabled)
            room.Form.Button_pointsday.PerformClick()
            Assert.False(room.Form.Button_pointsday.Enabled)
            Assert.True(room.Form.Button_pointsRound.Enabled)
            ' In a WinForms control collection, index 0 is the front of the z-order, so the day
            ' combo box and text box are raised above the other tables in Group_regular.
            Assert.Equal(0, box.Controls.GetChildIndex(room.Form.CB_Pointsday))
            Assert.Equal(1, box.Controls.GetChildIndex(room.Form.rtb_pointsday))
            room.Form.Button_pointsWBW.PerformClick()
            Assert.True(room.Form.Button_pointsday.Enabled)
            Assert.False(room.Form.Button_pointsWBW.Enabled)
            Assert.Equal(0, box.Controls.GetChildIndex(room.Form.RTB_weekbyweek))
        End Using
    End Sub

    <Fact>
    Public Sub AddPutsPointsIntoTheRoundOrTodaysTable()
        Using room As New Room()
            AddToday(room, "Ann", 5)
            Assert.Equal(5, Form1.myarround2(Array.IndexOf(Form1.myarround, "Ann")))
            room.Form.Button_pointsday.PerformClick()
            ' Adding to a name that is already there sums the values: 4 then 3 gives 7, and the
            ' chat line reports the value before and after the second add.
            AddToday(room, "Ann", 4)
            AddToday(room, "Ann", 3)
            Assert.Equal(7, Form1.myarrday2(Array.IndexOf(Form1.myarrday, "Ann")))
            Assert.Contains("Host: Todays Points for Ann have been Manually Changed from 4 to 7", room.Chat())
            ' The day text box shows the table as "name = points" entries.
            Assert.Equal("Ann = 7", room.Form.rtb_pointsday.Text.Trim())
        End Using
    End Sub

    <Fact>
    Public Sub UpdateSetsThePickedAvatarsPointsOrAsksForOne()
        Using room As New Room()
            room.Form.Button_pointsday.PerformClick()
            AddToday(room, "Ann", 4)
            AddToday(room, "Bob", 9)
            ' With nothing picked in CB_Pointsday, Update shows a message box instead of changing
            ' any points, and Answering clicks OK on it.
            Dim boxes = room.Answering("OK", Sub() room.Form.Button_changepoints.PerformClick())
            Assert.Contains("No Avatar Selected", String.Join("|", boxes))
            room.Form.CB_Pointsday.SelectedItem = "Ann"
            ' Picking a name loads its current points into NUD_pointschange.
            Assert.Equal(4D, room.Form.NUD_pointschange.Value)
            room.Form.NUD_pointschange.Value = 12
            room.Form.Button_changepoints.PerformClick()
            Assert.Equal(12, Form1.myarrday2(Array.IndexOf(Form1.myarrday, "Ann")))
            ' The update overwrites Ann's value in place, so she stays at slot 0.
            Assert.Equal("Ann", Form1.myarrday(0))
            Assert.Contains("Host: Todays Points for Ann have been Manually Changed from 4 to 12", room.Chat())
        End Using
    End Sub

    <Fact>
    Public Sub SayPointsSpeaksTheShownTable()
        Using room As New Room()
            Form1.myarrmonth(0) = "Cy" : Form1.myarrmonth2(0) = 3
            room.Form.Button_pointsmonth.PerformClick()
            room.Form.Button_saypoints.PerformClick()
            ' Matches the whole log, so the form wrote nothing else; the header and end lines
            ' carry two spaces after the colon.
            Assert.Equal("Host:  ** The Points for this Month are ** " & vbCrLf & "Host: Cy - 3" & vbCrLf & "Host:  ** End of List ** " & vbCrLf, room.Chat())
        End Using
    End Sub

    <Fact>
    Public Sub AddToMonthAddsTodaysPointsToTheMonth()
        Using room As New Room()
            Form1.myarrmonth(0) = "Ann" : Form1.myarrmonth2(0) = 10
            room.Form.Button_pointsday.PerformClick()
            AddToday(room, "Ann", 4)
            AddToday(room, "Bob", 2)
            ' Move adds each of today's values to the month. Ann gets 10 + 4 = 14, Bob had no
            ' month entry and gets one with 2, and today's table is left as it was.
            room.Form.button_movepoints.PerformClick()
            Assert.Equal(14, Form1.myarrmonth2(Array.IndexOf(Form1.myarrmonth, "Ann")))
            Assert.Equal(2, Form1.myarrmonth2(Array.IndexOf(Form1.myarrmonth, "Bob")))
            Assert.Equal(4, Form1.myarrday2(Array.IndexOf(Form1.myarrday, "Ann")))
        End Using
    End Sub

    <Fact>
    Public Sub ListTopPlayersSpeaksTodaysTopAndEveryoneTiedAtTheCut()
        Using room As New Room()
            room.Form.Button_pointsday.PerformClick()
            For Each entry In {Tuple.Create("Ann", 50), Tuple.Create("Bob", 40), Tuple.Create("Cy", 30), Tuple.Create("Dee", 30), Tuple.Create("Eve", 10)}
                AddToday(room, entry.Item1, entry.Item2)
            Next
            ' Only text after this length is split, so the messages from the earlier adds are
            ' skipped.
            Dim since As Integer = room.ChatLength()
            room.Form.MI_ListTopPlayers.PerformClick()
            Dim said As String() = room.Chat(since).Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            ' The count of 3 is the default of NUD_ListTopPlayers. Cy and Dee tie at the third
            ' value, so four names are spoken and Eve at 10 is not.
            Assert.Equal("Host: The Top 3 Players for today are", said(0))
            Assert.Equal(New String() {"Host: Ann - 50", "Host: Bob - 40"}, said.Skip(1).Take(2).ToArray())
            ' The order between the tied names is not asserted, so the two lines are sorted before
            ' they are compared.
            Assert.Equal(New String() {"Host: Cy - 30", "Host: Dee - 30"}, said.Skip(3).Take(2).OrderBy(Function(line) line).ToArray())
            Assert.Equal("Host:  ** End of List ** ", said(5))
        End Using
    End Sub
End Class
