Imports Microsoft.Win32
Imports System.Threading
Imports System.Security.Principal

Namespace RendaNex
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Form1 is Friend, so these Public fields reach no further than the Friend ones: both stay
    ''' inside the assembly. WithEvents makes Handles-clause handlers follow whatever control is
    ''' assigned to the field, so assigning a new control detaches them from the old one.
    ''' </summary>
    Public WithEvents ATFTimer As System.Windows.Forms.Timer
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Check4 As System.Windows.Forms.CheckBox
	Public WithEvents Check3 As System.Windows.Forms.CheckBox
	Public WithEvents Check2 As System.Windows.Forms.CheckBox
	Public WithEvents Check1 As System.Windows.Forms.CheckBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents Command3 As System.Windows.Forms.Button
	Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents File1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    ''' <summary>
    ''' This hosts the Windows Media Player COM control through AxHost. If the control is not
    ''' registered on the machine, creating the form fails.
    ''' </summary>
    Public WithEvents Player1 As AxWMPLib.AxWindowsMediaPlayer
	Public WithEvents Check5 As System.Windows.Forms.CheckBox
    Public WithEvents Check6 As System.Windows.Forms.CheckBox
    Public WithEvents Label28 As System.Windows.Forms.Label
End Class
End Namespace
