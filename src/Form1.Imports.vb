Imports System
Imports System.Drawing
Imports System.Math
Imports System.Threading
Imports System.Windows.Forms
Imports System.IO.File
Imports Microsoft.Win32
Imports System.Data.SqlClient
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region

End Class
