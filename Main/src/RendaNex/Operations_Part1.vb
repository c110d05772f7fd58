' Implements numbered assistant operations that act on the default Form1 instance. Each one writes
' a reply into Text1, sets a shared flag, or forwards to one of the form's click handlers with
' this module's shared sender and e. Operation1 scans the drive letters and opens the CD door
' through MCI when a CD-ROM drive exists, and Operation2 closes it. The media operations check the
' MediaList selection or the player state before acting and report the outcome in Text1.
Imports WMPLib
Imports Microsoft.VisualBasic.Compatibility

Namespace RendaNex
Module Operations_Part1
    ''' <summary>
    ''' Compared with SelectedIndex + 1 in Operation8 to detect that the last track is selected.
    ''' </summary>
    Public MusicCountList As Integer = 0
    ''' <summary>
    ''' Operation12 sets this to record whether it switched the player to full screen.
    ''' </summary>
    Public RISKFullScr As Boolean
    Public TopAngerState As Boolean
    Public StopATFforTime As String
    ''' <summary>
    ''' These are the arguments passed to every forwarded click handler.
    ''' </summary>
    Public sender As Object, e As EventArgs
    ''' <summary>
    ''' This is the winmm MCI entry point; commands are plain strings, and any reply text up to 127
    ''' characters lands in lpstrReturnString.
    ''' </summary>
    Private Declare Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Integer
    Public Sub Operation1()
        Dim DriveStr As String
        Dim CDROMfound As Boolean = False
        Dim DriveTypeCode As Integer
        ' Walks from the current DriveLetter up to "Z" (character code 90). PARTITIONTYPE is
        ' overwritten on each pass, so only CDROMfound carries a result out of the loop.
        Do
            DriveStr = Chr(DriveLetter) & ":\"
            DriveTypeCode = GetDriveType(DriveStr)
            Select Case DriveTypeCode
                Case 2
                    PARTITIONTYPE = Chr(DriveLetter) & "     : Removable"
                Case 3
                    PARTITIONTYPE = Chr(DriveLetter) & "     : Fixed"
                Case 4
                    PARTITIONTYPE = Chr(DriveLetter) & "     : Remote"
                Case 5
                    PARTITIONTYPE = Chr(DriveLetter) & "     : Cd-Rom"
                    CDROMfound = True
                Case 6
                    PARTITIONTYPE = Chr(DriveLetter) & "     : Ram disk"
                Case Else
                    PARTITIONTYPE = Chr(DriveLetter) & "     : Unrecognized"
            End Select
            DriveLetter = DriveLetter + 1
        Loop Until DriveLetter > 90
        ' Resets the shared drive state so the next call scans again from "A" (65).
        DriveLetter = 65
        PARTITIONTYPE = "Unrecognized"
        PARTITIONNO = 0
        ' The door command goes to the CDAudio device, not to the drive letter that was found.
        If CDROMfound = True Then
            Dim RetVal As Integer
            Dim cmd As String
            Dim rtn As String
            cmd = "set CDAudio door open"
            rtn = RetVal
            RetVal = mciSendString(cmd, rtn, 127, 0)
            On Error Resume Next
        Else
            Form1.DefInstance.Text1.Text = "There is no CD-ROM connected"
        End If

    End Sub
    Public Sub Operation2()
        Dim RetVal As Integer
        Dim cmd As String
        Dim rtn As String
        cmd = "set CDAudio door closed"
        rtn = RetVal
        RetVal = mciSendString(cmd, rtn, 127, 0)
        On Error Resume Next
    End Sub
    Public Sub Operation4()
        Form1.DefInstance.Text1.Text = VB6.Format(Now, "dddd, mmmm dd, yyyy")
    End Sub
    Public Sub Operation5()
        Form1.DefInstance.Text1.Text = VB6.Format(Now, "h:mm:ss am/pm")
    End Sub
    Public Sub Operation6()
        Form1.DefInstance.Text1.Text = ""
        Form1.DefInstance.Text6.Text = ""
    End Sub
    Public Sub Operation7()
        Form1.DefInstance.Button1_Click(sender, e)
    End Sub
    Public Sub Operation8()
        ' SelectedIndex is zero-based, so adding 1 gives the track position. With 5 tracks, index
        ' 4 shows the last-track message, and Button14 still runs afterwards.
        If Form1.DefInstance.MediaList.SelectedIndex + 1 = MusicCountList Then
            Form1.DefInstance.Text1.Text = "THAT WAS THE LAST MUSIC TO PLAY"
        End If
        Form1.DefInstance.Button14_Click(sender, e)
    End Sub
    Public Sub Operation61()
        ' Index 0 is the first track; the message is written before Button15 runs regardless.
        If Form1.DefInstance.MediaList.SelectedIndex + 1 = 1 Then
            Form1.DefInstance.Text1.Text = "THAT WAS THE FIRST MUSIC TO PLAY"
        End If
        Form1.DefInstance.Button15_Click(sender, e)
    End Sub
    Public Sub Operation62()
        Form1.DefInstance.Button12_Click(sender, e)
    End Sub
    Public Sub Operation9()
        ' With no selection, SelectedItem is Nothing, which VB compares as equal to an empty
        ' string, so the no-media message is shown.
        If Form1.DefInstance.MediaList.SelectedItem <> "" Then
            Form1.DefInstance.Button16_Click(sender, e)
            Form1.DefInstance.Text1.Text = "MUSIC PLAYED"
        Else
            Form1.DefInstance.Text1.Text = "THERE IS NO MEDIA TO PLAY"
        End If
    End Sub
    Public Sub Operation10()
        If Form1.DefInstance.MediaList.SelectedItem <> "" Then
            Form1.DefInstance.Button17_Click(sender, e)
            Form1.DefInstance.Text1.Text = "MUSIC PAUSED"
        Else
            Form1.DefInstance.Text1.Text = "THERE IS NO MEDIA TO PAUSE"
        End If
    End Sub
    Public Sub Operation11()
        If Form1.DefInstance.MediaList.SelectedItem <> "" Then
            Form1.DefInstance.Button18_Click(sender, e)
            Form1.DefInstance.Text1.Text = "MUSIC STOPPED"
        Else
            Form1.DefInstance.Text1.Text = "THERE IS NO MEDIA TO STOP"
        End If
    End Sub
    Public Sub Operation12()
        ' Acts only while media is playing. The reply is appended to the Text6 transcript between
        ' Text2 and Text5. Text1 then shows the whole transcript with the caret at its end, and
        ' only after that does full screen start.
        If Form1.DefInstance.Player1.playState = WMPPlayState.wmppsPlaying Then
            Form1.DefInstance.Text1.Text = "MEDIA IN FULL SCREEN MODE"
            Form1.DefInstance.RISK1 = Form1.DefInstance.Text1.Text
            Form1.DefInstance.Text6.Text = Form1.DefInstance.Text6.Text & Form1.DefInstance.Text2.Text & Form1.DefInstance.Text5.Text & Form1.DefInstance.Text1.Text & Form1.DefInstance.Text5.Text
            Form1.DefInstance.Text1.Text = Form1.DefInstance.Text6.Text
            Form1.DefInstance.Text2.Text = ""
            Form1.DefInstance.Text1.Focus()
            Form1.DefInstance.Text1.SelectionStart = Len(Form1.DefInstance.Text1.Text)
            Form1.DefInstance.Player1.fullScreen = True
            RISKFullScr = True
        Else
            RISKFullScr = False
            Form1.DefInstance.Text1.Text = "THERE IS NO CURRENT MEDIA"
        End If
    End Sub
    Public Sub Operation13()
        ' With no name known, asks for one and caps Text2 at 20 characters so the typed name fits.
        If Trim(Form1.DefInstance.Label10.Text) = "???" Then
            Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & ", WHO IS TALKING ?"
            Form1.DefInstance.Text2.MaxLength = 20
            Form1.DefInstance.Text2.Text = "NOTE: TYPE YOUR FIRST NAME ( NAME DOESN'T EXCEED THAN 20 CHARACTERS )"
            Form1.DefInstance.Text2.SelectAll()
        Else
            ' Otherwise the known name in Label10 is appended to the current reply.
            Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & " " & Form1.DefInstance.Label10.Text
        End If
    End Sub
    Public Sub Operation14()
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & " " & Trim(Form1.DefInstance.Label1.Text)
    End Sub
    Public Sub Operation15()
        TopAngerState = True
    End Sub
    Public Sub Operation16()
        StopATFforTime = 1
    End Sub
    ''' <summary>
    ''' Operation3 and Operation17 to Operation20 only forward to the form's label click handlers.
    ''' </summary>
    Public Sub Operation3()
        Form1.DefInstance.Label24_Click(sender, e)
    End Sub
    Public Sub Operation17()
        Form1.DefInstance.Label14_Click(sender, e)
    End Sub
    Public Sub Operation18()
        Form1.DefInstance.Label15_Click(sender, e)
    End Sub
    Public Sub Operation19()
        Form1.DefInstance.Label18_Click(sender, e)
    End Sub
    Public Sub Operation20()
        Form1.DefInstance.Label19_Click(sender, e)
    End Sub
End Module
End Namespace
