' Exposes the control's file list and path text box as public WithEvents fields, so other code can
' reach them.
Option Strict Off
Option Explicit On 

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Media
Imports Scripting

Partial Public Class frmExplore
    Inherits System.Windows.Forms.UserControl

    Public WithEvents lvListView As HyperCoder.Win.FileSystemControls.FileList
    Public WithEvents lblPath As System.Windows.Forms.TextBox
End Class
