Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A test's own room: a new current folder holding the chat file that the stand-in keeps, and a
''' Form1 loaded in it the way the program starts. The shared state of Form1 is reset first.
''' </summary>
Public Class Room
    Implements IDisposable

    Public ReadOnly Folder As String
    Public Form As Form1

    Public Sub New(Optional ByVal chatClientRunning As Boolean = True, Optional ByVal folderToUse As String = Nothing)
        Folder = If(folderToUse, Path.Combine(Path.GetTempPath(), "blitz21-" & Guid.NewGuid().ToString("N")))
        Directory.CreateDirectory(Folder)
        Directory.SetCurrentDirectory(Folder)
        If chatClientRunning AndAlso Not File.Exists(ChatFile) Then File.WriteAllText(ChatFile, "")
        Form1.hostname = "Unknown"
        Form1.RoundNumber = 0
        Form1.TimerStarted = False
        Form1.LastAvie = ""
        Form1.LastAmount = 0
        For Each table As Array In New Array() {Form1.AlreadyWon, Form1.myarround, Form1.myarround2, Form1.myarrday, Form1.myarrday2, Form1.myarrmonth, Form1.myarrmonth2, Form1.DeletedAvi, Form1.DeletedPoints, Form1.RoundNames, Form1.RoundPick, Form1.MacroArray}
            Array.Clear(table, 0, table.Length)
        Next
        Open()
    End Sub

    ''' <summary>Starts a new Form1 in this room's folder, as the program's start does.</summary>
    Public Sub Open()
        Form = New Form1()
        Form.Show()
        Application.DoEvents()
        If Not File.Exists("Blitz21Host.hsf") Then
            Form.delay_num.SelectedIndex = 0
            Form.delay_ESP.SelectedIndex = 0
        End If
    End Sub

    Public ReadOnly Property ChatFile As String
        Get
            Return Path.Combine(Folder, "chat.log")
        End Get
    End Property

    ''' <summary>Appends a line to the room, as a player or the system.</summary>
    Public Sub Say(ByVal ParamArray lines() As String)
        For Each line As String In lines
            File.AppendAllText(ChatFile, line & vbCrLf)
        Next
    End Sub

    ''' <summary>The room's text since the given length, or all of it.</summary>
    Public Function Chat(Optional ByVal since As Integer = 0) As String
        Return File.ReadAllText(ChatFile).Substring(since)
    End Function

    Public Function ChatLength() As Integer
        Return File.ReadAllText(ChatFile).Length
    End Function

    ''' <summary>Clicks Start and registers the given players through Get Regs.</summary>
    Public Sub StartWith(ByVal ParamArray players() As String)
        Form.Button_Start.PerformClick()
        For Each player As String In players
            Say("ESP from " & player & ": Blitz21:RegisterMe")
        Next
        If players.Length > 0 Then Form.Button_GetRegs.PerformClick()
    End Sub

    ''' <summary>Deals the round's cards with no countdown.</summary>
    Public Sub Deal()
        Form.NUD_CountDown.Value = 0
        Form.Button_DealCards.PerformClick()
    End Sub

    ''' <summary>
    ''' Starts the round's timer, lets the players' replies arrive and brings the timer to its
    ''' last tick, then waits for the round to be scored.
    ''' </summary>
    Public Sub PlayRound(ByVal ParamArray replies() As String)
        Form.Button_StartTimer.PerformClick()
        Say(replies)
        Form1.TimerTime = 1
        WaitFor(Function() Form.Button_DealCards.Text = "Next Round")
    End Sub

    Public Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(15)
        Do Until condition() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Assert.True(condition())
    End Sub

    ''' <summary>The list's rows as "name 21s busts total21s totalbusts".</summary>
    Public Function Rows() As String()
        Return (From item As ListViewItem In Form.ListView1.Items Select String.Join(" ", item.Text, item.SubItems(1).Text, item.SubItems(2).Text, item.SubItems(4).Text, item.SubItems(5).Text)).ToArray()
    End Function

    ''' <summary>
    ''' Runs an action that opens message boxes, answering each with the button whose text is
    ''' given, and returns the texts the boxes showed.
    ''' </summary>
    Public Function Answering(ByVal answer As String, ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim timer As New Timer()
        timer.Interval = 100
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       If open.GetType().Name.Contains("MessageBox") Then
                                           ' Mono's message box draws its text itself and keeps it in a field.
                                           seen.Add(String.Join(" ", From f In open.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) Where f.FieldType Is GetType(String) Select f.GetValue(open)))
                                           For Each c As Control In open.Controls
                                               If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = answer Then CType(c, Button).PerformClick()
                                           Next
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return seen
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        Application.DoEvents()
    End Sub
End Class
