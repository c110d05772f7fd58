' Provides dialogue helpers and timer and close handling for the main form. CallName fits the
' user's first name into the reply in Text1 at the <N> placeholder. The ReservedTimer tick
' refreshes the clock labels and then runs periodic checks.
Imports RendaNex.EXTRALOGIC
Imports System.Media.SoundPlayer
Imports WMPLib
Imports ShockwaveFlashObjects

Namespace RendaNex
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Delegate Sub OnCompleteDelegate(ByVal htmlDoc As mshtml.IHTMLDocument2)
    Sub CallName()
        ' Label10 reading "???" means no name is known, so each <N> form is removed along with its
        ' comma. The comma forms go first so the bare "<N>" pass leaves no stray comma: "Hello,
        ' <N>" becomes "Hello".
        If Trim(Label10.Text) = "???" Then
            Text1.Text = Replace(Text1.Text, ", <N>", "")
            Text1.Text = Replace(Text1.Text, ",<N>", "")
            Text1.Text = Replace(Text1.Text, "<N>,", "")
            Text1.Text = Replace(Text1.Text, "<N> ,", "")
            Text1.Text = Replace(Text1.Text, "<N>", "")
        Else
            ' When SuccessTellBef is True, the name moves to the front: "Good, <N>" with FirstName
            ' "Ann" becomes "Ann, Good".
            If Trim(Label10.Text) <> "???" And SuccessTellBef = True And InStr(Text1.Text, "<N>") Then
                Text1.Text = Replace(Text1.Text, ", <N>", "")
                Text1.Text = Replace(Text1.Text, ",<N>", "")
                Text1.Text = Replace(Text1.Text, "<N>,", "")
                Text1.Text = Replace(Text1.Text, "<N> ,", "")
                Text1.Text = Replace(Text1.Text, "<N>", "")
                Text1.Text = FirstName & ", " & Text1.Text
            ElseIf Trim(Label10.Text) <> "???" And SuccessTellBef = False And InStr(Text1.Text, "<N>") Then
                ' Otherwise the name replaces the placeholder in place, so "Hi <N>" becomes "Hi
                ' Ann".
                Text1.Text = Replace(Text1.Text, "<N>", FirstName)
            End If
        End If
    End Sub
    Private Sub ReservedTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReservedTimer.Tick
        Label17.Text = Format(Now, "Long Time")
        Label21.Text = Format(Now, "Long Date")
        ' GetTickCount counts milliseconds since system start, and dividing by 60000 gives
        ' minutes. Math.Round rounds halves to even, so 90000 ms shows 2.
        Label22.Text = "System is working from " & Math.Round(GetTickCount() / 1000 / 60) & " minutes."
        RNFChecker()
        ' MouseOver runs on a tick only while DAATI is 0.
        If DAATI = 0 Then MouseOver()
    End Sub
    ''' <summary>
    ''' ExitConfirm starts True, so a close runs the exit in Label20_Click. Only the restart sets it
    ''' False before closing the old window, and that close just sets it back.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If ExitConfirm = False Then
            ExitConfirm = True
        Else
            Label20_Click(Label20, New System.EventArgs())
        End If
    End Sub
    Private Structure POINTAPI
        Public x As Integer
        Public Y As Integer
    End Structure
    Public Structure SHEAT
        ''' <summary>
        ''' Each field is a fixed 15000-character string, so the structure always has the same size
        ''' when marshalled.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=15000), VBFixedString(15000)> Public SH1 As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=15000), VBFixedString(15000)> Public SH2 As String
    End Structure
End Class
End Namespace
