' Media playback and tray-mode handlers for the main form. MediaList holds file paths, and
' selecting one loads it into RMC inside VduScrn's window and starts it through B13_9_Click.
' MusicCountList is kept equal to the list's item count by the add and remove handlers, and Next
' uses it as its upper bound. The enabled state of B13_5 and B13_9 carries the play or pause
' state: B13_5 disabled means paused. Tray menu items mostly forward to the same button handlers,
' option toggles write the OPTIONS record back with FilePut, and the exit paths clear browse rows
' and guest history files before End.
Option Strict Off
Option Explicit On

Imports System.IO
Imports SpeechLib
Imports System.Media
Imports Microsoft.Win32
Imports System.ComponentModel

Namespace Main
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
    Sub B13_17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B13_17.Click
        ' With nothing selected there is nothing to remove, so the click stops playback instead.
        If MediaList.SelectedItem = "" Then B13_11_Click(sender, e) : Exit Sub
        MediaList.Items.Remove(MediaList.SelectedItem)
        ' Setting an index raises MediaList_SelectedIndexChanged, so the first remaining file is
        ' opened and played.
        If MediaList.Items.Count <> 0 Then MediaList.SelectedIndex = 0
        ' Kept in step with the list because B13_7_Click compares the selected position against
        ' this count rather than against Items.Count.
        MusicCountList = MusicCountList - 1
    End Sub
	
	Sub B13_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B13_1.Click
		
		
		
		' Picks one file to play directly, without adding it to MediaList.
		MainFDLG.Title = "Please select a media file to play"
		MainFDLG.Multiselect = False
		If MainFDLG.ShowDialog() = DialogResult.OK Then
			
			RMC.MediaFile = MainFDLG.FileName
			lblFilename.Text = "Filename: " & MainFDLG.FileName
			If RMC.BitsPerPixel = 0 Then
				lblBPP.Text = "BPP: n/a"
			Else
				lblBPP.Text = "BPP: " & CStr(RMC.BitsPerPixel)
			End If
			
			
			MainFDLG.Dispose()
			
			
			' RMC draws into VduScrn through its window handle, passed as a 32-bit integer, and is
			' then sized to fill the whole panel.
			RMC.OpenMediaWin((VduScrn.Handle).ToInt32)
			RMC.sizeLocateMovie(0, 0, VduScrn.Width, VduScrn.Height)
			' B13_9_Click only calls PlayMedia when B13_5 is enabled; while paused it resumes
			' instead.
			B13_9_Click(sender, e)
		Else
			' The cancel notice is written only while Panel1_1 is showing.
			If Panel1_1.Visible = True Then Text1.Text = "COMMAND CANCELLED"
		End If
		
		
	End Sub
	
	
	Sub B13_13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B13_13.Click
		
		
		MainFDLG.Title = "Please, select file to add in the play list"
		MainFDLG.Multiselect = True
		If MainFDLG.ShowDialog() = DialogResult.OK Then
			
			' Every chosen path is appended, and the count grows by the same number. For example,
			' adding 3 files to an empty list makes MusicCountList 3.
			MediaList.Items.AddRange(MainFDLG.FileNames)
			MusicCountList = MusicCountList + MainFDLG.FileNames.Length
		Else
			If Panel1_1.Visible = True Then Text1.Text = "COMMAND CANCELLED"
		End If
		' This also runs after a cancelled dialog. A non-empty list with nothing selected gets
		' index 0, and the selection-change handler then opens and plays that entry.
		If MediaList.Items.Count = 0 Then Exit Sub
		If MediaList.SelectedItem = "" Then MediaList.SelectedIndex = 0
		
	End Sub
	
	Sub B13_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B13_7.Click
		' Stops at the last entry. With 3 files and index 2, 2 + 1 = 3 equals the count, so
		' nothing moves. With nothing selected (index -1), 0 matches only an empty count;
		' otherwise the first entry is selected.
		If DefInstance.MediaList.SelectedIndex + 1 = MusicCountList Then Exit Sub
		DefInstance.MediaList.SelectedIndex = DefInstance.MediaList.SelectedIndex + 1
		
	End Sub
	
	Sub B13_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B13_3.Click
		
		' Index 0, the first entry, gives 1 and exits, as does an empty list. Any other move
		' selects the previous entry, which plays it through MediaList_SelectedIndexChanged.
		If DefInstance.MediaList.SelectedIndex + 1 = 1 Or DefInstance.MediaList.Items.Count = 0 Then Exit Sub
		DefInstance.MediaList.SelectedIndex = DefInstance.MediaList.SelectedIndex - 1
		
	End Sub
	
	Sub MediaList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MediaList.SelectedIndexChanged
		
		
		
		
		' Every selection change, whether from a click, Next, Previous or Remove, reopens the file
		' and starts playing it. A change that leaves nothing selected (the selected entry
		' removed) stops playback instead, as Remove does with nothing selected.
		If MediaList.SelectedItem = "" Then B13_11_Click(sender, e) : Exit Sub
		RMC.MediaFile = MediaList.SelectedItem
		lblFilename.Text = "Filename: " & MediaList.SelectedItem
		' Opened and sized against VduScrn exactly as in B13_1_Click.
		RMC.OpenMediaWin((VduScrn.Handle).ToInt32)
		RMC.sizeLocateMovie(0, 0, VduScrn.Width, VduScrn.Height)
		If RMC.BitsPerPixel = 0 Then
			lblBPP.Text = "BPP: n/a"
		Else
			lblBPP.Text = "BPP: " & CStr(RMC.BitsPerPixel)
		End If
		' A file just opened is not paused: Play starts it.
		B13_5.Enabled = True
		' Because B13_5 was just enabled, this takes the PlayMedia branch, which also refreshes
		' the info labels and the position bar's range.
		B13_9_Click(sender, e)
	End Sub
	
	''' <summary>
	''' Acts as a toggle: while playing (B13_5 enabled) it pauses, disables itself and enables Play.
	''' A disabled button raises no Click, so the resume branch below runs only when this is called
	''' directly, as Tray_Pause_Music_Click does.
	''' </summary>
	Sub B13_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B13_5.Click
		If B13_5.Enabled = True Then
			B13_5.Enabled = False
			B13_9.Enabled = True
			RMC.pauseMovie()
			' RoboMedia is switched off whenever playback is paused or stopped and switched on
			' again when it resumes or starts.
			RoboMedia.Enabled = False
			lblPStat.Text = "Playing Status: " & RMC.getPlayingStatus
			Exit Sub
		End If
		' Resumed as Play resumes, so the next Pause pauses again.
		B13_5.Enabled = True
		B13_9.Enabled = False
		RMC.resumeMovie()
		RoboMedia.Enabled = True
		lblPStat.Text = "Playing Status: " & RMC.getPlayingStatus
	End Sub
	
	Sub B13_11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B13_11.Click
		' Both buttons are left enabled, so the next Play takes the PlayMedia path rather than the
		' resume path.
		RMC.StopMedia()
		' Stopped is not paused: Play starts the file again.
		B13_5.Enabled = True
		B13_9.Enabled = True
		RoboMedia.Enabled = False
		lblPStat.Text = "Playing Status: " & RMC.getPlayingStatus
	End Sub
	
	Sub B13_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B13_9.Click
		
		' B13_5 disabled marks a paused file, which is resumed from where it stopped rather than
		' restarted.
		If B13_5.Enabled = False Then
			B13_5.Enabled = True
			B13_9.Enabled = False
			RMC.resumeMovie()
			RoboMedia.Enabled = True
			lblPStat.Text = "Playing Status: " & RMC.getPlayingStatus
			Exit Sub
		End If
		
		RMC.PlayMedia()
		
		Me.lblDF.Text = "Length: " & RMC.formatDuration
		Me.lblfps.Text = "FPS: " & RMC.framePerSecondRate
		Me.lblnfr.Text = "NFPS: " & RMC.nominalFrameRate
		Me.lblPRate.Text = "Rate: " & RMC.moviePlayRate
		Me.lblPStat.Text = "Playing Status: " & RMC.getPlayingStatus
		' The bar's range is the duration in whole seconds, so its value maps directly onto
		' positionInSec in hsPosition_Scroll.
		Me.hsPosition.Maximum = RMC.durationInSec
		RoboMedia.Enabled = True
		
		
	End Sub
	
	Private Sub hsPosition_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsPosition.Scroll
		
		' The scroll value is taken as seconds. For example, moving to 60 on a bar whose maximum
		' is 240 seeks one minute into a four-minute file.
		RMC.positionInSec = hsPosition.Value
		
		
	End Sub
	
	Private Sub hsRate_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsRate.Scroll
		RMC.moviePlayRate = hsRate.Value
		' The label reads the rate back from RMC instead of from the bar, so it shows what RMC
		' holds after the assignment.
		lblPRate.Text = "Rate: " & RMC.moviePlayRate
	End Sub
	
	Private Sub hsVol_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles hsVol.Scroll
		RMC.volumeLevel = hsVol.Value
    End Sub

    Public Sub RESTART()
        ' These four counters are reset to zero on restart.
        SAH = 0
        TIPS = 0
        AIState = 0
        AIC = 0
        ' "???" is the value CallName treats as "no name known". It is reset only when Check1 is
        ' ticked, the box that Tray_Dis_His_Click keeps in step with OPTIONS.History.
        If Check1.Checked = True Then FirstName = "???"
    End Sub

    Sub Label20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label20.Click
        ' Resume Next lets every cleanup step below run even when an earlier one fails, for
        ' example a history file that is already closed.
        On Error Resume Next
        WavFile = "Click" : PlaySound1()
        TransCredits.DefInstance.Hide()
        Form7.DefInstance.Show() : Cursor.Hide()
        Form7.DefInstance.Flash.Visible = False
        PBrowseCon.Execute("DELETE * FROM Browse")
        If File.Exists(DPath & "\Data\History\Guest.AEH") = True Then
            ' The three history file numbers are closed before the guest files are deleted, so
            ' Kill does not hit files that are still open.
            FileClose(Form11.DefInstance.AEHFileNum) : FileClose(Form11.DefInstance.AEHOpFileNum) : FileClose(Form11.DefInstance.AEHStFileNum)
            Kill(DPath & "\Data\History\Guest.AEH") : Kill(DPath & "\Data\History\Guest_OP.AEH") : Kill(DPath & "\Data\History\Guest_ST.AEH")
        End If
        FileClose(AIBC.TBFILE)
        If File.Exists("TellBef.DAT") Then Kill("TellBef.DAT")
        RMC.StopMedia()
        ' Undoes the 800x600x32 mode that Form1_Activated and systemtray_DoubleClick set.
        Form5.DefInstance.ScreenProp.RestoreDisplayMode()
        ' End stops the process at once, so any cleanup must come before it; Form1_Closing also
        ' ends up here.
        Operation21() : Operation22()
        End
    End Sub
	Sub Label24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label24.Click
        ' Switches to tray mode: the form is hidden, the tray icon is shown, and the menu check
        ' marks are loaded from OPTIONS.
        Me.Hide()
        SystemTray.Visible = True
        WavFile = "Click" : PlaySound1()
        Prepare_Tray_Options()
        Dim MyRobotIcon As New Icon(DPath & "\Data\AI Options\Robo.ico")
        Dim MyRobotDisabledIcon As New Icon(DPath & "\Data\AI Options\Robo Disabled.ico")
        ' The icon shown before and the one not shown are freed.
        Dim OldIcon As Icon = SystemTray.Icon
        ' SpeechRecog "1" means recognition is off, so the disabled icon is shown; the string is
        ' compared to the number under Option Strict Off.
        If Trim(OPTIONS.SpeechRecog) = 1 Then
            SystemTray.Icon = MyRobotDisabledIcon : MyRobotIcon.Dispose()
        Else
            SystemTray.Icon = MyRobotIcon : MyRobotDisabledIcon.Dispose()
        End If
        If Not OldIcon Is Nothing Then OldIcon.Dispose()
        ' While in the tray the display mode is restored; systemtray_DoubleClick sets it again on
        ' return.
        Form5.DefInstance.ScreenProp.RestoreDisplayMode()
        ' With DmoCon at 1, the chat, options, media and history items are disabled and the
        ' features and register items are shown; otherwise the reverse.
        If Trim(OPTIONS.DmoCon) = 1 Then
            Tray_Chat.Enabled = False
            Tray_Options.Enabled = False
            Tray_Media.Enabled = False
            Tray_History.Enabled = False
            Tray_Features.Visible = True
            Tray_Register.Visible = True
        Else
            Tray_Chat.Enabled = True
            Tray_Options.Enabled = True
            Tray_Media.Enabled = True
            Tray_History.Enabled = True
            Tray_Features.Visible = False
            Tray_Register.Visible = False
        End If
        Text2.Focus()
    End Sub

	Private Sub Tray_Register_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Register.Click
		' Both file numbers are closed before CheckIn opens. The tray option handlers here write
		' through OPTIONSNUM, so they depend on it being open again.
		FileClose(OPTIONSNUM)
		FileClose(CheckIn.DefInstance.CodeNUM)
		CheckIn.DefInstance.Show()
	End Sub
	
	Private Sub Tray_Features_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Features.Click
		Demo.DefInstance.Show()
	End Sub
	
	Sub Tray_Open_Music_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Open_Music.Click
		B13_1_Click(sender, e)
	End Sub
	
	Sub Tray_Add_Music_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Add_Music.Click
		B13_13_Click(sender, e)
	End Sub
	
	Sub Tray_Next_Music_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Next_Music.Click
		B13_7_Click(sender, e)
	End Sub
	
	Sub Tray_Pre_Music_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Pre_Music.Click
		B13_3_Click(sender, e)
	End Sub
	
	Sub Tray_Play_Music_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Play_Music.Click
		' The three tray check marks behave as a group: exactly one of play, pause and stop is
		' marked after each click.
		B13_9_Click(sender, e)
		Tray_Play_Music.Checked = True
		Tray_Pause_Music.Checked = False
		Tray_Stop_Music.Checked = False
	End Sub
	
	Sub Tray_Pause_Music_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Pause_Music.Click
		' Calling B13_5_Click directly lets this item both pause and resume, which the button
		' alone cannot do once it is disabled.
		B13_5_Click(sender, e)
		Tray_Pause_Music.Checked = True
		Tray_Play_Music.Checked = False
		Tray_Stop_Music.Checked = False
	End Sub
	
	Sub Tray_Stop_Music_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Stop_Music.Click
		B13_11_Click(sender, e)
		Tray_Stop_Music.Checked = True
		Tray_Pause_Music.Checked = False
		Tray_Play_Music.Checked = False
	End Sub
	
	Sub Prepare_Tray_Options()
		' SpeechRecog is inverted relative to the others: "0" means recognition is on, so Chat is
		' checked. History and TTS are checked when their value is nonzero.
		If Trim(OPTIONS.SpeechRecog) = 0 Then Tray_Chat.Checked = True Else Tray_Chat.Checked = False
		If Trim(OPTIONS.History) = 0 Then Tray_Dis_His.Checked = False Else Tray_Dis_His.Checked = True
		If Trim(OPTIONS.TTS) = 0 Then Tray_Dis_TTS.Checked = False Else Tray_Dis_TTS.Checked = True
	End Sub
	
	Private Sub Tray_Dis_His_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Dis_His.Click
		' MenuItem does not toggle its own check mark, so the handler flips it along with Check1
		' and the stored flag.
		If Tray_Dis_His.Checked = True Then
			DefInstance.Check1.CheckState = CheckState.Unchecked : OPTIONS.History = "0" : Tray_Dis_His.Checked = False
		Else
			DefInstance.Check1.CheckState = CheckState.Checked : OPTIONS.History = "1" : Tray_Dis_His.Checked = True
		End If
		' The whole OPTIONS record is rewritten at its current record number, so the change
		' persists.
		FilePut(OPTIONSNUM, OPTIONS, OPTIONSCURRENTRECORD)
		Text2.Focus()
	End Sub
	Private Sub Tray_Dis_TTS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Dis_TTS.Click
		If Tray_Dis_TTS.Checked = True Then
			' Same toggle pattern as Tray_Dis_His_Click, applied to Check5 and OPTIONS.TTS.
			DefInstance.Check5.CheckState = CheckState.Unchecked : OPTIONS.TTS = "0" : Tray_Dis_TTS.Checked = False
		Else
			DefInstance.Check5.CheckState = CheckState.Checked : OPTIONS.TTS = "1" : Tray_Dis_TTS.Checked = True
		End If
        FilePut(OPTIONSNUM, OPTIONS, OPTIONSCURRENTRECORD) : Text2.Focus()
	End Sub
	
	Private Sub Tray_Menu_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Menu.Popup
		' The character submenu is rebuilt on every popup, so it lists the files in the Anim
		' folder at that moment.
		Tray_Character.MenuItems.Clear()
		Tray_Character.Visible = False
		Tray_Options.Visible = False
		Clone_Tray_Character_Menu()
		Tray_Character.Visible = True
		Tray_Options.Visible = True
	End Sub
	
	Sub Clone_Tray_Character_Menu()
		Dim rsfindfiles As DirectoryInfo
		rsfindfiles = New DirectoryInfo(DPath & "\Data\Anim\")
		Dim rsfile As FileInfo
		For	Each rsfile In rsfindfiles.GetFiles()
			Dim CharacterItem As New MenuItem
			AddHandler CharacterItem.Click, AddressOf CharacterMenu_Click
			' The upper-casing makes the extension test case-insensitive. A handler is attached to
			' each new item, but only .TJM files are added to the menu.
			If UCase(rsfile.Extension) = ".TJM" Then
				' Drops the four-character extension, for example "Robot.tjm" becomes "Robot".
				CharacterItem.Text = Microsoft.VisualBasic.Left(rsfile.Name, Len(rsfile.Name) - 4)
				Tray_Character.MenuItems.Add(CharacterItem)
			End If
		Next rsfile
		Text2.Focus()
	End Sub
	
	Private Sub CharacterMenu_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs)
		
		' A failure, for example in loadRobo, is shown, and the options are read back as they were
		' saved.
		Try
			OPTIONS.Character1 = "1"
			' The menu item's text is read late-bound from Sender, and ".Tjm" is appended to
			' rebuild the file name.
			OPTIONS.Character2 = Trim(CStr(Sender.Text)) & ".Tjm"
			RoboMatic.RoboName = DPath & "\Data\Anim\" & Trim(OPTIONS.Character2)
			RoboMatic.loadRobo()
			DefInstance.Check4.CheckState = CheckState.Checked
			FilePut(OPTIONSNUM, OPTIONS, OPTIONSCURRENTRECORD)
			Text2.Focus() : AIname.Text = Trim(CStr(Sender.Text))
			' The options' file list and next/previous follow the character picked here.
			File1.SelectedIndex = File1.FindStringExact(Trim(OPTIONS.Character2))
			CrctrP.Enabled = File1.SelectedIndex > 0
			CrctrN.Enabled = File1.SelectedIndex + 1 < File1.Items.Count
		Catch ex As Exception
			' Rereading the record discards the Character1 and Character2 values set above.
			FileGet(OPTIONSNUM, OPTIONS, OPTIONSCURRENTRECORD)
			MsgBox(ex.Message)
		End Try
	End Sub
	
	Private Sub Tray_Chat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Chat.Click
		Dim MyRobotIcon As New Icon(DPath & "\Data\AI Options\Robo.ico")
		Dim MyRobotDisabledIcon As New Icon(DPath & "\Data\AI Options\Robo Disabled.ico")
		' The icon shown before and the one not shown are freed.
		Dim OldIcon As Icon = SystemTray.Icon
		' A checked item means recognition is on, so this click turns it off: the disabled icon is
		' shown, the flag is cleared and dictation is made inactive.
		If Tray_Chat.Checked = True Then
			Tray_Chat.Checked = False
			SystemTray.Icon = MyRobotDisabledIcon : MyRobotIcon.Dispose()
            ' SpeechRECPrepare runs before fRecoEnabled is cleared when switching off, but after
            ' it is set when switching on.
            SpeechRECPrepare() : fRecoEnabled = False
            OPTIONS.SpeechRecog = "1"
            Grammar.DictationSetState(SpeechLib.SpeechRuleState.SGDSInactive)
        Else
            Tray_Chat.Checked = True
            SystemTray.Icon = MyRobotIcon : MyRobotDisabledIcon.Dispose()
            OPTIONS.SpeechRecog = "0"
            fRecoEnabled = True : SpeechRECPrepare()
            ' ControlRecognition is started only while Panel1_1 is showing.
            If Panel1_1.Visible = True Then ControlRecognition()
		End If
		If Not OldIcon Is Nothing Then OldIcon.Dispose()
		FilePut(OPTIONSNUM, OPTIONS, OPTIONSCURRENTRECORD)
        Text2.Focus()
    End Sub

    Private Sub systemtray_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemTray.DoubleClick
        ' Sets the fixed 800x600, 32-bit mode before the form reappears, reversing what
        ' Label24_Click restored.
        Form5.DefInstance.ScreenProp.SetDisplayMode(800, 600, 32, 0, 0)
        SystemTray.Visible = False
        Me.Show()
        Text2.Focus()
    End Sub
	
	Private Sub Tray_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Exit.Click
		On Error Resume Next
		' Mirrors the cleanup in Label20_Click, but asks first and does nothing on No.
		If MsgBox("Are you sure you want to exit RoboMatic X1 ?", MsgBoxStyle.YesNo, "Confirm closing RoboMatic X1") = MsgBoxResult.Yes Then
            PBrowseCon.Execute("DELETE * FROM Browse")
            If File.Exists(DPath & "\Data\History\Guest.AEH") = True Then
                FileClose(Form11.DefInstance.AEHFileNum) : FileClose(Form11.DefInstance.AEHOpFileNum) : FileClose(Form11.DefInstance.AEHStFileNum)
                Kill(DPath & "\Data\History\Guest.AEH") : Kill(DPath & "\Data\History\Guest_OP.AEH") : Kill(DPath & "\Data\History\Guest_ST.AEH")
            End If
            FileClose(AIBC.TBFILE) : If File.Exists("TellBef.DAT") Then Kill("TellBef.DAT")
            Operation21()
            Operation22()
            ' The tray icon is hidden before End, since End exits without disposing it.
            SystemTray.Visible = False : End
        End If
	End Sub
	
	Private Sub Tray_Restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Restore.Click
		systemtray_DoubleClick(sender, New System.EventArgs())
	End Sub
	
	Private Sub Tray_Credits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Credits.Click
		B2_1_Click(sender, New System.EventArgs())
		Text2.Focus()
	End Sub
	
	Private Sub Tray_Restart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Restart.Click
		B2_11_click(sender, New System.EventArgs())
		Text2.Focus()
	End Sub
	
	Private Sub Tray_Encyclopedia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Encyclopedia.Click
		' These items restore the window first and then open their section, while Credits, Restart
		' and History run with the form still in the tray.
		systemtray_DoubleClick(sender, New System.EventArgs())
		B2_3_Click(sender, New System.EventArgs())
	End Sub
	
	Private Sub Tray_MC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_Media.Click
		systemtray_DoubleClick(sender, New System.EventArgs())
		B2_7_Click(sender, New System.EventArgs())
	End Sub
	
	Private Sub Tray_RMB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_RM_Book.Click
		systemtray_DoubleClick(sender, New System.EventArgs())
		B2_9_Click(sender, New System.EventArgs())
	End Sub
	
	Private Sub Tray_History_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tray_History.Click
		Button19_Click(sender, New System.EventArgs())
		Text2.Focus()
	End Sub
	
	Private Sub Form1_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
		' Every activation sets the 800x600, 32-bit mode again, so returning from another window
		' brings the mode back.
		Form5.DefInstance.ScreenProp.SetDisplayMode(800, 600, 32, 0, 0)
	End Sub
    Sub PutAIBC()
        ' The user's text and the robot name are handed to AIBC; GetAIBC copies AIBC's Text1 reply
        ' back into this form.
        AIBC.Text2.Text = Text2.Text
        AIBC.RoboName = Label1.Text
    End Sub
    Sub GetAIBC()
        Text1.Text = AIBC.Text1.Text
    End Sub
    Public Sub CallName()
        ' "<N>" marks where the user's name goes. The comma-bearing forms are removed before the
        ' bare tag so no stray comma is left: "Hello, <N>" becomes "Hello".
        If Trim(Label10.Text) = "???" Then
            Text1.Text = Replace(Text1.Text, ", <N>", "")
            Text1.Text = Replace(Text1.Text, ",<N>", "")
            Text1.Text = Replace(Text1.Text, "<N>,", "")
            Text1.Text = Replace(Text1.Text, "<N> ,", "")
            Text1.Text = Replace(Text1.Text, "<N>", "")
        Else
            ' InStr's nonzero position counts as True under Option Strict Off. With SuccessTellBef
            ' set, the tag is stripped and the name is put in front, giving FirstName followed by
            ' ", Hello".
            If Trim(Label10.Text) <> "???" And AIBC.SuccessTellBef = True And _
               InStr(Text1.Text, "<N>") Then
                Text1.Text = Replace(Text1.Text, ", <N>", "")
                Text1.Text = Replace(Text1.Text, ",<N>", "")
                Text1.Text = Replace(Text1.Text, "<N>,", "")
                Text1.Text = Replace(Text1.Text, "<N> ,", "")
                Text1.Text = Replace(Text1.Text, "<N>", "")
                Text1.Text = FirstName & ", " & Text1.Text
            ElseIf Trim(Label10.Text) <> "???" And AIBC.SuccessTellBef = False And _
                        InStr(Text1.Text, "<N>") Then
                ' Otherwise the name takes the tag's place: "Hi <N>" becomes "Hi " followed by
                ' FirstName.
                Text1.Text = Replace(Text1.Text, "<N>", FirstName)
            End If
        End If
    End Sub
    Private Sub Form1_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' A close runs the full exit in Label20_Click. The restart's close, with ExitConfirm
        ' cleared, only sets it again, for the next window.
        If ExitConfirm = False Then
            ExitConfirm = True
        Else
            ' Label20_Click ends the process, so this close never returns normally.
            Label20_Click(Label20, New System.EventArgs())
        End If
    End Sub
End Class
End Namespace
