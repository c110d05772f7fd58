Imports System.Threading
Imports System.Security
Imports System.Security.Principal
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports system.Globalization
Imports System.Messaging

Namespace RendaNex
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Public here still reaches only this assembly, because the containing class is Friend.
    ''' </summary>
    Public WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' Because each field is declared WithEvents, any Handles clause naming it attaches to whatever
    ''' Label is assigned to the field and detaches from the one it replaces. Until a Label is
    ''' assigned, the field is Nothing and member access throws.
    ''' </summary>
    Public WithEvents Label42 As System.Windows.Forms.Label
    Public WithEvents Label43 As System.Windows.Forms.Label
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents Label46 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label
    ''' <summary>
    ''' Like the fields above, this one holds Nothing until a Label is assigned.
    ''' </summary>
    Public WithEvents Label17 As System.Windows.Forms.Label
End Class
End Namespace
