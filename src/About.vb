''' <summary>
''' The About box: the program's name, version and last update. The main form that opens it is
''' enabled again when it closes.
''' </summary>
Public Class About
    Inherits System.Windows.Forms.Form

    Private MainForm As Form

    Public Sub New(ByVal owner As Form)
        MyBase.New()
        MainForm = owner
        Dim info As New Label
        info.Dock = DockStyle.Fill
        info.TextAlign = ContentAlignment.MiddleCenter
        info.Text = Form1.NormHosterName & Form1.version_no & vbCrLf & "Last Updated " & Form1.LastUpdated
        Me.Controls.Add(info)
        Me.Text = "About"
        Me.ClientSize = New Size(260, 80)
    End Sub

    Private Sub About_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        MainForm.Enabled = True
    End Sub

End Class
