Imports System.IO

Public Class SettingsTests
    <Fact>
    Public Sub EditSettingsAreSavedOnExitAndLoadedAtTheNextStart()
        Dim folder As String
        Using room As New Room()
            folder = room.Folder
            Dim f As Form1 = room.Form
            ' The settings pane is opened first. The values set below are written when
            ' Button_ExitSettings is clicked and read back on the next load.
            f.MI_EditSettings.PerformClick()
            f.delay_ESP.SelectedIndex = 2
            f.CB_AlwaysOnTop.Checked = True
            f.NUD_ListTopPlayers.Value = 5
            f.NUD_RoundLength.Value = 90
            f.NUD_CountDown.Value = 3
            f.NUD_CloseAtRound.Value = 7
            f.NUD_RepCount.Value = 10
            f.CB_AutoList21s.Checked = False
            f.CB_AutoListPoints.Checked = True
            f.CB_BackupFail.Checked = False
            f.Button_ExitSettings.PerformClick()
            ' The list menu item's text follows NUD_ListTopPlayers as soon as the pane is left,
            ' before any restart.
            Assert.Equal("List Top 5 Players", f.MI_ListTopPlayers.Text)
        End Using
        ' Same folder with fresh shared state, so every expected value below has to come from the
        ' settings file.
        Using room As New Room(folderToUse:=folder)
            Dim f As Form1 = room.Form
            ' delay_num is expected to be 0 because Room.Open sets it to 0 when no settings file
            ' exists yet, and this test never changes it. CB_AntiBlitz was never touched and stays
            ' False.
            Assert.Equal(New Object() {0, 2, True, 5D, 90D, 3D, 7D, 10D, False, True, False, False, "List Top 5 Players"},
                         New Object() {f.delay_num.SelectedIndex, f.delay_ESP.SelectedIndex, f.TopMost, f.NUD_ListTopPlayers.Value, f.NUD_RoundLength.Value, f.NUD_CountDown.Value, f.NUD_CloseAtRound.Value, f.NUD_RepCount.Value, f.CB_AutoList21s.Checked, f.CB_AutoListPoints.Checked, f.CB_BackupFail.Checked, f.CB_AntiBlitz.Checked, f.MI_ListTopPlayers.Text})
            ' On load, delay_ESP index 2 yields an ESP_interval of 300.
            Assert.Equal(300, Form1.ESP_interval)
        End Using
    End Sub

    <Fact>
    Public Sub MissingSettingsTakeTheirDefaults()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "blitz21-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ' Writes a file holding only a header line and one key, separated by LF, so every other
        ' setting must fall back to its default.
        File.WriteAllText(Path.Combine(folder, "Blitz21Host.hsf"), "!! Yahtzee Settings File !!" & vbLf & "Top # Players = 500" & vbLf)
        Using room As New Room(folderToUse:=folder)
            Dim f As Form1 = room.Form
            ' Because the file exists, Room.Open does not reset the delay indexes, so 4 is the
            ' form's own default. The 500 lands in Form1.interval, while NUD_ListTopPlayers keeps
            ' 3.
            Assert.Equal(New Object() {4, 4, 500, False, True, True, False, False, 3D, True},
                         New Object() {f.delay_num.SelectedIndex, f.delay_ESP.SelectedIndex, Form1.interval, f.TopMost, f.CB_BackupFail.Checked, f.CB_AutoList21s.Checked, f.CB_AutoListPoints.Checked, f.CB_AntiBlitz.Checked, f.NUD_ListTopPlayers.Value, f.MI_ViewNormal.Checked})
        End Using
    End Sub

    <Fact>
    Public Sub ViewBasicAndNormalResizeTheWindowAndAreKept()
        Dim folder As String
        Using room As New Room()
            folder = room.Folder
            ' Basic view sizes the client area to GB_BasicSize and hides the status bar, and the
            ' choice is kept for the next start.
            room.Form.MI_ViewBasic.PerformClick()
            Assert.Equal(room.Form.GB_BasicSize.Size, room.Form.ClientSize)
            Assert.False(room.Form.StatusBar1.Visible)
        End Using
        Using room As New Room(folderToUse:=folder)
            Assert.True(room.Form.MI_ViewBasic.Checked)
            Assert.Equal(room.Form.GB_BasicSize.Size, room.Form.ClientSize)
            ' Normal view restores the GB_NormalSize client area and shows the status bar again.
            room.Form.MI_ViewNormal.PerformClick()
            Assert.Equal(room.Form.GB_NormalSize.Size, room.Form.ClientSize)
            Assert.True(room.Form.StatusBar1.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutTheChatClientSaysSoAndCanBeTriedAgain()
        ' No chat.log is created here, so Start shows a message box. The hostname stays the
        ' "Unknown" that Room set, and Start stays enabled for another try.
        Using room As New Room(chatClientRunning:=False)
            Dim boxes = room.Answering("OK", Sub() room.Form.Button_Start.PerformClick())
            Assert.Contains("VZones is not running", String.Join("|", boxes))
            Assert.True(room.Form.Button_Start.Enabled)
            Assert.Equal("Unknown", Form1.hostname)
        End Using
    End Sub

    <Fact>
    Public Sub AboutDisablesTheWindowUntilClosed()
        Using room As New Room()
            room.Form.MI_About.PerformClick()
            ' Single fails unless exactly one About form is open.
            Dim about As Form = Application.OpenForms.OfType(Of About)().Single()
            Assert.Contains("Blitz21 Hoster by Jordan v1.01", about.Controls(0).Text)
            ' The main window stays disabled while About is open and is enabled again when it
            ' closes.
            Assert.False(room.Form.Enabled)
            about.Close()
            Assert.True(room.Form.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExitAsksFirst()
        Using room As New Room()
            ' Answering No leaves the window shown. The second call answers Yes, and the form
            ' hides.
            Dim boxes = room.Answering("No", Sub() room.Form.MI_exit.PerformClick())
            Assert.Contains("Are you sure you want to Exit ?", String.Join("|", boxes))
            Assert.True(room.Form.Visible)
            room.Answering("Yes", Sub() room.Form.MI_exit.PerformClick())
            Assert.False(room.Form.Visible)
        End Using
    End Sub
End Class
