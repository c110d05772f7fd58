#Region "Imports"
Imports System.Runtime.CompilerServices
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports System.Net.Sockets
Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing
Imports system.Security.Cryptography
Imports AIBC
Imports VB_Functions
Imports Microsoft.VisualBasic.Compatibility
Imports MSComDlg
Imports ACTIVEVOICEPROJECTLib
Imports SpeechToTextAPI
Imports TextLib
Imports uCExceptionHandler
Imports RMC
Imports System.ServiceProcess
Imports System.IO.File
Imports Microsoft.Win32
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Http
Imports System.Security
Imports System.Security.Permissions
Imports System.EnterpriseServices
Imports System.Drawing.Text

#End Region
Namespace Main
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ' Cleared when the options panel opens.
    Public VisualShutdown As Boolean

End Class
End Namespace
