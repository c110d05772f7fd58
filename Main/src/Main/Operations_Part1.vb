' Parameterless operations that act on the single Form1 instance: they open or close the CD tray
' through MCI, write the date, the time or status messages into Text1, set module flags, and run
' the form's button and label handlers. Operation1 and Operation2 call CheckCD first so that
' FOUNDCD is current. The handlers all receive the shared sender and e fields, which nothing in
' this module sets.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace Main
Module Operations_Part1
	
	Public RISKFullScr As Boolean
	Public TopAngerState As Boolean
	Public StopATFforTime As String
	''' <summary>
	''' These are passed unchanged to every Form1 handler invoked below.
	''' </summary>
	Public sender As Object
	Public e As EventArgs
	
	Private Declare Function mciSendString Lib "winmm.dll"  Alias "mciSendStringA"(ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As Integer) As Integer
	
	Public MusicCountList As Integer
	Private FOUNDCD As Boolean
	
	''' <summary>
	''' Scans drive letters by ASCII code from DriveLetter up to 90 ("Z"), then resets DriveLetter
	''' to 65 ("A"). The next scan therefore covers all 26 letters, A:\ through Z:\.
	''' </summary>
	Private Sub CheckCD()
		' A drive found by an earlier scan may be gone, so each scan starts from none.
		FOUNDCD = False
Start: 
		' A GetDriveType result of 5 is the Windows code for a CD-ROM drive.
		If GetDriveType(Chr(DriveLetter) & ":\") = 5 Then
			FOUND = True
			FOUNDCD = True
		End If
		DriveLetter = DriveLetter + 1
		If DriveLetter <= 90 Then GoTo Start
		DriveLetter = 65
		If FOUND = 0 Then
			SpecialTXTOP = True
			Form1.DefInstance.Text1.Text = "THERE IS NO CD-ROM CONNECTED"
		End If
	End Sub
	
	Public Sub Operation1()
		CheckCD()
		' Any error from the MCI call below is ignored, so a failed tray command shows no message.
		On Error Resume Next
		Dim returnString As Integer
		Select Case FOUNDCD
			Case True
                mciSendString("set CDAudio door open", returnString, 127, 0)
		End Select
	End Sub
	
	
	Public Sub Operation2()
		CheckCD()
		On Error Resume Next
		Dim returnString As Integer
		Select Case FOUNDCD
			Case True
                mciSendString("set CDAudio door closed", returnString, 127, 0)
		End Select
	End Sub
	
	Public Sub Operation4()
		' Shows the full weekday name, the day without a leading zero, the full month name and the
		' four-digit year.
		Form1.DefInstance.Text1.Text = Format(Now, "dddd, d MMMM yyyy")
	End Sub
	
	Public Sub Operation5()
		Form1.DefInstance.Text1.Text = Format(Now, "h:mm:ss tt")
	End Sub
	
	Public Sub Operation6()
		Form1.DefInstance.Text1.Text = ""
		Form1.DefInstance.Text6.Text = ""
	End Sub
	
	Public Sub Operation7()
		Form1.DefInstance.B13_1_Click(sender, e)
	End Sub
	
	Public Sub Operation8()
		' SelectedIndex is zero-based, so adding 1 and matching MusicCountList means the last
		' entry is selected. The message is written before the B13_7 handler runs.
		If Form1.DefInstance.MediaList.SelectedIndex + 1 = MusicCountList Then Form1.DefInstance.Text1.Text = "THAT WAS THE LAST MUSIC TO PLAY"
		Form1.DefInstance.B13_7_Click(sender, e)
	End Sub
	
	Public Sub Operation61()
		' Index 0 plus 1 equals 1, so this message appears only when the first entry is selected.
		If Form1.DefInstance.MediaList.SelectedIndex + 1 = 1 Then Form1.DefInstance.Text1.Text = "THAT WAS THE FIRST MUSIC TO PLAY"
		Form1.DefInstance.B13_3_Click(sender, e)
	End Sub
	
	Public Sub Operation62()
		Form1.DefInstance.B13_13_Click(sender, e)
	End Sub
	
	Public Sub Operation9()
		
		' The B13_9 handler runs only when a non-empty item is selected.
		If Form1.DefInstance.MediaList.SelectedItem <> "" Then
			Form1.DefInstance.B13_9_Click(sender, e)
			Form1.DefInstance.Text1.Text = "MUSIC PLAYED"
		Else
			Form1.DefInstance.Text1.Text = "THERE IS NO MEDIA TO PLAY"
		End If
	End Sub
	
	Public Sub Operation10()
		
		If Form1.DefInstance.MediaList.SelectedItem <> "" Then
			
			Form1.DefInstance.B13_5_Click(sender, e)
			Form1.DefInstance.Text1.Text = "MUSIC PAUSED"
		Else
			Form1.DefInstance.Text1.Text = "THERE IS NO MEDIA TO PAUSE"
		End If
	End Sub
	
	Public Sub Operation11()
		
		If Form1.DefInstance.MediaList.SelectedItem <> "" Then
			
			Form1.DefInstance.B13_11_Click(sender, e)
			Form1.DefInstance.Text1.Text = "MUSIC STOPPED"
		Else
			Form1.DefInstance.Text1.Text = "THERE IS NO MEDIA TO STOP"
		End If
	End Sub
	
	Public Sub Operation12()
		If SoundMain.RMC.isMoviePlaying Then
			Form1.DefInstance.Text1.Text = "MEDIA IN FULL SCREEN MODE"
			Form1.DefInstance.RISK1 = Form1.DefInstance.Text1.Text
			' Appends Text2, the message and Text5 separators to the Text6 log. The log is then
			' shown in Text1 with the caret at its end.
			Form1.DefInstance.Text6.Text = Form1.DefInstance.Text6.Text & Form1.DefInstance.Text2.Text & Form1.DefInstance.Text5.Text & Form1.DefInstance.Text1.Text & Form1.DefInstance.Text5.Text
			Form1.DefInstance.Text1.Text = Form1.DefInstance.Text6.Text
			Form1.DefInstance.Text2.Text = ""
			Form1.DefInstance.Text1.Focus()
			Form1.DefInstance.Text1.SelectionStart = Len(Form1.DefInstance.Text1.Text)
			Form1.DefInstance.B13_15_Click(sender, e)
			' The flag is True only while a movie was playing when this operation ran.
			RISKFullScr = True
		Else
			RISKFullScr = False
			Form1.DefInstance.Text1.Text = "THERE IS NO CURRENT MEDIA"
		End If
	End Sub
	
	Public Sub SrchFirstName()
		' InStr returns the 1-based position of the first space, or 0 if there is none. For "Ann
		' Lee" it returns 4, and Left takes 3 characters, giving "Ann".
		If InStr(Form1.DefInstance.Label10.Text, " ") Then
			FirstName = VB.Left(Form1.DefInstance.Label10.Text, InStr(Form1.DefInstance.Label10.Text, " ") - 1)
		Else
			FirstName = Form1.DefInstance.Label10.Text
		End If
	End Sub
	
	Public Sub Operation13()
		' "???" in Label10 stands for an unknown speaker, so Text2 is selected for the user's
		' answer.
		If Trim(Form1.DefInstance.Label10.Text) = "???" Then
			Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & ", WHO IS TALKING ?"
			Form1.DefInstance.Text2.SelectAll()
		Else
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
		' Option Strict Off converts the number 1 to the string "1".
		StopATFforTime = 1
	End Sub
	
	Public Sub Operation3()
		Form1.DefInstance.Label24_Click(sender, e)
	End Sub
	
	Public Sub Operation17()
		Form1.DefInstance.B2_7_Click(sender, e)
	End Sub
	
	Public Sub Operation18()
		Form1.DefInstance.B2_5_Click(sender, e)
	End Sub
	
	Public Sub Operation19()
		Form1.DefInstance.B2_9_Click(sender, e)
	End Sub
	
	Public Sub Operation20()
		Form1.DefInstance.B2_1_Click(sender, e)
	End Sub
	
End Module
End Namespace
