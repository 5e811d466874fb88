' Holds the program's state in Shared fields and starts the form from Main. MacroArray is the
' macro store: it is saved to and loaded from a file with BinaryFormatter, returned as tooltip
' text, and spoken line by line through DapiSpeak. A load replaces the whole array, so it must
' happen before a loaded macro is read or spoken.
Imports System.Runtime.Serialization.Formatters.Binary
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Public Shared version_no As String = " v1.01"
    Public Shared NormHosterName As String = "Blitz21 Hoster by Jordan"
    Public Shared AntiHosterName As String = "Anti-Blitz Hoster by Jordan"
    Public Shared LastUpdated As String = "28th Sept 2009"
    ''' <summary>
    ''' Minimum gap in milliseconds that SayMacro keeps between the starts of spoken lines.
    ''' </summary>
    Public Shared interval As Integer = 500
    Public Shared ESP_interval As Integer = 500
    Public Shared hostname As String = "Unknown"
    ''' <summary>
    ''' MacroArray(10) has 11 slots, indexes 0 to 10. A loaded file can replace it with an array of
    ''' another length.
    ''' </summary>
    Public Shared MacroArray(10) As String
    ''' <summary>
    ''' Each array declared with (500) holds 501 entries, indexes 0 to 500.
    ''' </summary>
    Public Shared AlreadyWon(500) As String
    Public Shared myarround(500) As String
    Public Shared myarround2(500) As Int32
    Public Shared myarrday(500) As String
    Public Shared myarrday2(500) As Int32
    Public Shared myarrmonth(500) As String
    Public Shared myarrmonth2(500) As Int32
    Public Shared DeletedAvi(500) As String
    Public Shared DeletedPoints(500) As Int32
    Public Shared RoundNumber As Int32 = 0
    Public Shared GetText(500) As String
    Public Shared GetTextPick(500) As Int32
    Public Shared RoundNames(500) As String
    Public Shared RoundPick(500) As Int32
    Public Shared randObj As New Random

    Public Shared RoundTime As Integer = 0
    Public Shared TBArray(2) As Array
    Public Shared TBArray2(2) As Array
    Public Shared TBAN As Int32 = 1
    Public Shared SendingSpins As Boolean = False
    Public Shared TimerStarted As Boolean = False
    Public Shared LastAmount As Int32 = 0
    Public Shared LastAvie As String = ""

    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        ' New Integer(16) {} gives 17 zeroed elements and New Integer(8) {} gives 9, all created
        ' before InitializeComponent runs.
        CardGrid = New Integer(16) {}
        GridTotals = New Integer(8) {}
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    ''' <summary>
    ''' The macros file holds MacroArray as the BinaryFormatter writes it.
    ''' </summary>
    Private Function LoadMacrosFromfile(ByVal filename As String)
        ' FileMode.Open throws here, before the Try, when the file is missing, so there is no
        ' stream to close.
        Dim stream As New System.IO.FileStream(filename, System.IO.FileMode.Open)
        Try
            ' If the file holds anything but a String array, the cast throws before the
            ' assignment. MacroArray then keeps its old contents while Finally closes the stream.
            MacroArray = CType(New BinaryFormatter().Deserialize(stream), String())
        Finally
            stream.Close()
        End Try
    End Function

    Private Function SaveMacrostofile(ByVal filename As String)
        ' FileMode.Create overwrites any existing file of that name.
        Dim stream As New System.IO.FileStream(filename, System.IO.FileMode.Create)
        Try
            Dim formatter As New BinaryFormatter()
            formatter.Serialize(stream, MacroArray)
        Finally
            stream.Close()
        End Try
    End Function

    Private Function ToolTipText(ByVal number As Integer) As String
        ' A number outside MacroArray's bounds throws IndexOutOfRangeException, and a slot never
        ' set returns Nothing.
        Return MacroArray(number)
    End Function

    ''' <summary>
    ''' Each line of the macro is spoken as one chat line, interval ms apart. Empty lines, and so an
    ''' empty macro, say nothing.
    ''' </summary>
    Private Function SayMacro(ByVal number As Integer)
        Dim line As String
        Dim tim As Date
        ' Appending "" turns a Nothing slot into an empty string. CRLF becomes LF so that both
        ' line endings split alike, e.g. "hi" & vbCrLf & "bye" gives "hi" and "bye".
        For Each line In Split(Replace(MacroArray(number) & "", vbCrLf, vbLf), vbLf)
            If line <> "" Then
                tim = Now
                DapiSpeak(line, 5000)
                ' Spins on the calling thread until interval ms have passed since tim. Because tim
                ' is taken before DapiSpeak, the time spent speaking counts toward the gap.
                Do Until Now.Subtract(tim).TotalMilliseconds >= interval
                Loop
            End If
        Next
    End Function

End Class
