Imports System.Threading
Imports Microsoft.Win32
Imports WMPLib
Imports System.Data.SqlClient
Imports System.Data.OleDb
Namespace Main
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form


End Class
End Namespace
