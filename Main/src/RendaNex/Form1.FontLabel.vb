' Adds one label field to the form; as a partial class, it merges with Form1's other parts when
' compiled.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.DirectoryServices
Imports System.ComponentModel
Imports System.Messaging
Imports System.Runtime.Serialization.Formatters.Binary
Namespace RendaNex
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' WithEvents allows methods with a Handles clause to subscribe to this label's events.
    ''' </summary>
    Public WithEvents Label48 As Label
#End Region
End Class
End Namespace
