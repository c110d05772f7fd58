' Runs the main form's options panel, its encyclopedia and help-browser pages, a media playlist,
' and the system tray mode with its context menu. Tray menu changes are written straight back with
' FilePut to the open options record and mirrored on the form's checkboxes, so both views stay in
' step. Going to the tray restores the display mode and hides the form, and double-clicking the
' icon or choosing Restore sets 800x600x32 again and shows it. The playlist handlers keep
' MusicCountList in step with MediaList, and the next button depends on that. Both exit paths
' close the shared file numbers before deleting their files, then end the process.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6

Namespace RendaNex
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the options panel. When the character checkbox is ticked but no character file is
    ''' chosen, it reports an error and leaves Panel2 open. Otherwise it saves, reloads the
    ''' character when that panel is showing, and reapplies the display settings.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Panel1.Visible = True

        ' With Option Strict Off, an empty SelectedItem and a missing selection both compare equal
        ' to "" here, so either one blocks saving.
        If Check4.CheckState = CheckState.Checked And File1.SelectedItem = "" Then
            MsgBox("If you want to use AI Character option, you must select AI Character file.", , "Error")
        Else
            Call SaveAIOptions()
            ' The character is reloaded only while Panel1_4 is visible, using the file name that
            ' SaveAIOptions has just stored in OPTIONS.Character2.
            If Form1.DefInstance.Panel1_4.Visible = True Then
                Form1.DefInstance.RoboMatic.RoboName = GetPath() & "\Data\Anim\" & OPTIONS.Character2
                Call RoboMatic.loadRobo()
            End If
            Form1.DefInstance.Enabled = True
            ' The TTS, speech and writing settings below are applied only while Panel1_1 is
            ' visible. In other states only the character and the Panel2 close are handled.
            If Form1.DefInstance.Panel1_1.Visible = False Then
            Else
                ' In these option fields 0 means on and 1 means off. The trimmed value is compared
                ' as a number because Option Strict is off.
                If Trim(OPTIONS.TTS) = 0 Then
                    Label2.Text = "TTS Engine Enabled"
                Else
                    Label2.Text = "TTS Engine Disabled"
                End If

                If Trim(OPTIONS.SpeechRecog) = 0 Then
                    Label28.Text = "Speech Recognition Enabled"
                    ' The recogniser is prepared before ControlRecognition is called, and
                    ' ControlRecognition runs only while Panel1_1 is showing.
                    Call SpeechRECPrepare()
                    If Panel1_1.Visible = True Then
                        Call ControlRecognition()
                    End If
                Else
                    ' SpeechRECPrepare is still called on the disabled path, before the dictation
                    ' state is set inactive and fRecoEnabled is cleared.
                    Call SpeechRECPrepare()
                    Grammar.DictationSetState(SpeechLib.SpeechRuleState.SGDSInactive)
                    fRecoEnabled = False
                    Label28.Text = "Speech Recognition Disabled"
                End If

                ' Writing = 0 swaps in TextBox1. Its Rtf is copied from Text1 so the existing text
                ' and formatting carry over. Text2 gets focus again in both branches.
                If Trim(OPTIONS.Writing) = 0 Then
                    Form1.DefInstance.TextBox1.Visible = True
                    Form1.DefInstance.TextBox1.Rtf = Form1.DefInstance.Text1.Rtf
                    ' Moving the caret to the end and scrolling to it keeps the newest line in
                    ' view, whichever box is shown.
                    Form1.DefInstance.TextBox1.SelectionStart = Len(Form1.DefInstance.TextBox1.Text)
                    Form1.DefInstance.TextBox1.ScrollToCaret()
                    Form1.DefInstance.Text1.Visible = False
                    Form1.DefInstance.Text2.Focus()
                Else
                    Form1.DefInstance.Text1.Visible = True
                    Form1.DefInstance.Text1.SelectionStart = Len(Form1.DefInstance.Text1.Text)
                    Form1.DefInstance.Text1.ScrollToCaret()
                    Form1.DefInstance.TextBox1.Visible = False
                    Form1.DefInstance.Text2.Focus()
                End If

                PrepareFontOptions()
            End If
            Panel2.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Toggles Panel3. If it is open, the form returns to Panel1. Otherwise EFLoad runs once,
    ''' guarded by EFCheck, the combo is reset to "All", and Panel3 is shown. Both cases play the
    ''' click sound.
    ''' </summary>
    Sub Label14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label14.Click
        If Panel3.Visible = True Then
            Panel1.Visible = True
            Panel2.Visible = False
            Panel3.Visible = False
            Panel4.Visible = False
            Panel6.Visible = False
        Else
            If EFCheck = False Then
                Call EFLoad()
            End If
            ' When this changes the combo's selection, it raises EncycCombo_SelectedIndexChanged,
            ' which refills EncycList.
            EncycCombo.SelectedItem = "All"
            Panel1.Visible = False
            Panel2.Visible = False
            Panel3.Visible = True
            Panel4.Visible = False
            Panel6.Visible = False
        End If
        WavFile = "Click"
        Call PlaySound1()
    End Sub

    Private Sub Button8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button8.Click
        Panel1.Visible = True
        Panel2.Visible = False
        Panel3.Visible = False
        Panel4.Visible = False
    End Sub


    ''' <summary>
    ''' Clears the list before EncycSearch refills it. Selecting index 0 then raises
    ''' EncycList_SelectedIndexChanged, which shows the first entry through EncycSearch2.
    ''' </summary>
    Private Sub EncycCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EncycCombo.SelectedIndexChanged
        EncycList.Items.Clear()
        Call EncycSearch()
        EncycList.SelectedIndex = 0
    End Sub


    Private Sub EncycList_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EncycList.SelectedIndexChanged
        Call EncycSearch2()
    End Sub


    Private Sub Button9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button9.Click
        ' Stops at the last entry, using EncycCountList as the item count. For example, with 5
        ' entries and index 4 selected, 4 + 1 = 5, so nothing moves.
        If EncycList.SelectedIndex + 1 = EncycCountList Then
            Exit Sub
        End If
        EncycList.SelectedIndex = EncycList.SelectedIndex + 1
        Call EncycSearch2()
    End Sub


    Private Sub Button10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button10.Click
        ' The first entry is index 0, so 0 + 1 = 1 means there is nothing before it.
        If EncycList.SelectedIndex + 1 = 1 Then
            Exit Sub
        End If
        EncycList.SelectedIndex = EncycList.SelectedIndex - 1
        Call EncycSearch2()
    End Sub


    Private Sub RBforward_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RBforward.Click
        ' Moves one page through the embedded browser's history. htmlDocActiveX is only assigned
        ' once a document has completed loading.
        htmlDocActiveX.parentWindow.history.go(1)
    End Sub


    Private Sub RBback_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RBback.Click
        htmlDocActiveX.parentWindow.history.go(-1)
    End Sub

    ''' <summary>
    ''' Enables or disables both browser buttons together, based only on whether any history exists.
    ''' With no document yet, or a history length of 0, both are disabled.
    ''' </summary>
    Protected Sub EnableNavIfHistory()
        If htmlDocActiveX Is Nothing OrElse htmlDocActiveX.parentWindow.history.length = 0 Then
            RBback.Enabled = False
            RBforward.Enabled = False
        Else
            RBback.Enabled = True
            RBforward.Enabled = True
        End If
    End Sub


    Private Sub RoboBook_DocumentComplete(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent) Handles RoboBook.DocumentComplete
        htmlDocActiveX = RoboBook.Document
        'The OnComplete code has to happen in the main UI thread
        Me.Invoke(New OnCompleteDelegate(AddressOf OnComplete), New Object() {htmlDocActiveX})
    End Sub

    ''' <summary>
    ''' Runs on the UI thread through Invoke. The document argument is not used, because
    ''' EnableNavIfHistory reads the stored htmlDocActiveX.
    ''' </summary>
    Public Sub OnComplete(ByVal htmlDoc As mshtml.IHTMLDocument2)
        EnableNavIfHistory()
    End Sub


    Private Sub Label44_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label44.Click
        ' Each of these label handlers loads one fixed help page from Data\RB under the
        ' application path into the RoboBook browser.
        RoboBook.Navigate(VB6.GetPath + "\Data\RB\Engine.htm")
    End Sub


    Private Sub Label47_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label47.Click
        RoboBook.Navigate(VB6.GetPath + "\Data\RB\Personality.htm")
    End Sub


    Private Sub Label45_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label45.Click
        RoboBook.Navigate(VB6.GetPath + "\Data\RB\Logic.htm")
    End Sub


    Private Sub Label42_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label42.Click
        RoboBook.Navigate(VB6.GetPath + "\Data\RB\AIBase.htm")
    End Sub


    Private Sub Label43_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label43.Click
        RoboBook.Navigate(VB6.GetPath + "\Data\RB\Purpose.htm")
    End Sub


    Private Sub Label46_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label46.Click
        RoboBook.Navigate(VB6.GetPath + "\Data\RB\Future.htm")
    End Sub


    Private Sub Label41_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label41.Click
        RoboBook.Navigate(VB6.GetPath + "\Data\RB\History.htm")
    End Sub


    Private Sub MediaList_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MediaList.SelectedIndexChanged
        ' Choosing a playlist entry starts playback at once, so any code that changes
        ' SelectedIndex also starts the chosen file.
        Player1.URL = MediaList.SelectedItem
        Player1.Ctlcontrols.play()
    End Sub


    ''' <summary>
    ''' With nothing selected, this button just stops the player. Otherwise it removes the selected
    ''' entry, selects the first remaining entry (which starts it playing), and decrements
    ''' MusicCountList to keep it equal to the item count.
    ''' </summary>
    Private Sub Button13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button13.Click
        If MediaList.SelectedItem = "" Then
            Player1.Ctlcontrols.stop()
        Else
            MediaList.Items.Remove(MediaList.SelectedItem)
            If MediaList.Items.Count <> 0 Then MediaList.SelectedIndex = 0
            MusicCountList = MusicCountList - 1
        End If
    End Sub

    Public Sub Button11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button11.Click
        Form1.DefInstance.Player1.fullScreen = True
    End Sub

    ''' <summary>
    ''' Plays one chosen file directly, without adding it to the playlist. A cancelled dialog is
    ''' reported in Text1 only while Panel1_1 is visible.
    ''' </summary>
    Public Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        Form1.DefInstance.FileDia1.Title = "Please, select file to play"
        If Form1.DefInstance.FileDia1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Player1.URL = FileDia1.FileName
            Player1.Ctlcontrols.play()
        Else
            If Panel1_1.Visible = True Then Text1.Text = "COMMAND CANCELLED"
        End If
    End Sub

    Public Sub Button12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button12.Click
        Form1.DefInstance.FileDia1.Title = "Please, select file to add in the play list"
        If Form1.DefInstance.FileDia1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' FileNames holds every file picked in the dialog, so the counter grows by that count.
            ' For example, picking 3 files onto a list of 2 makes MusicCountList 5.
            MediaList.Items.AddRange(FileDia1.FileNames)
            MusicCountList = MusicCountList + FileDia1.FileNames.Length
        Else
            If Panel1_1.Visible = True Then Text1.Text = "COMMAND CANCELLED"
        End If
        ' When the list has entries but none is selected, selecting the first one starts playback
        ' through MediaList_SelectedIndexChanged.
        If MediaList.Items.Count = 0 Then
            Exit Sub
        ElseIf MediaList.SelectedItem = "" Then
            MediaList.SelectedIndex = 0
        End If
    End Sub

    Public Sub Button14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button14.Click
        ' Stops at the last entry. This relies on MusicCountList equalling MediaList.Items.Count,
        ' which Button12 and Button13 maintain. For example, with 4 entries and index 3 selected,
        ' 3 + 1 = 4, so nothing moves.
        If Form1.DefInstance.MediaList.SelectedIndex + 1 = MusicCountList Then
            Exit Sub
        End If
        ' Changing the index starts the new entry playing through the SelectedIndexChanged
        ' handler.
        Form1.DefInstance.MediaList.SelectedIndex = Form1.DefInstance.MediaList.SelectedIndex + 1
    End Sub

    Public Sub Button15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button15.Click
        ' Stops at the first entry or on an empty list. Otherwise it steps back one, which also
        ' starts that entry playing.
        If Form1.DefInstance.MediaList.SelectedIndex + 1 = 1 Or Form1.DefInstance.MediaList.Items.Count = 0 Then
            Exit Sub
        End If
        Form1.DefInstance.MediaList.SelectedIndex = Form1.DefInstance.MediaList.SelectedIndex - 1
    End Sub

    Public Sub Button16_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button16.Click
        Player1.Ctlcontrols.play()
    End Sub

    Public Sub Button18_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button18.Click
        Player1.Ctlcontrols.stop()
    End Sub

    Public Sub Button17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button17.Click
        Player1.Ctlcontrols.pause()
    End Sub

    ''' <summary>
    ''' Sets SAH, TIPS, AIState, EVE, DAATI and AIC back to 0.
    ''' </summary>
    Public Sub RESTART()
        SAH = 0
        TIPS = 0
        AIState = 0
        EVE = 0
        DAATI = 0
        AIC = 0
    End Sub

    ''' <summary>
    ''' Shows Form7 with its Flash control hidden, then shuts down. Shared file numbers are closed
    ''' before their files are deleted, so the deletes are not blocked by handles this program holds
    ''' open. The display mode is restored, Operation21 and Operation22 run, and End then stops the
    ''' process immediately.
    ''' </summary>
    Sub Label20_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label20.Click
        WavFile = "Click"
        Call PlaySound1()
        Form7.DefInstance.Show()
        Form7.DefInstance.Flash.Visible = False
        FileClose(PAGEFILENUM)
        If System.IO.File.Exists("RMWP.TIC") = True Then Kill("RMWP.TIC")
        ' The guest history set is handled as one unit: the presence of Guest.AEH alone decides
        ' whether all three files are closed and deleted.
        If System.IO.File.Exists(GetPath() & "\Data\History\Guest.AEH") = True Then
            FileClose(Form11.DefInstance.AEHFileNum)
            FileClose(Form11.DefInstance.AEHOpFileNum)
            FileClose(Form11.DefInstance.AEHStFileNum)
            Kill(GetPath() & "\Data\History\Guest.AEH")
            Kill(GetPath() & "\Data\History\Guest_OP.AEH")
            Kill(GetPath() & "\Data\History\Guest_ST.AEH")
        End If
        FileClose(TBFILE)
        If System.IO.File.Exists("TellBef.DAT") = True Then Kill("TellBef.DAT")
        Form5.DefInstance.ScreenProp.RestoreDisplayMode()
        Call Operation21()
        Call Operation22()
        End
    End Sub

    ''' <summary>
    ''' Hides the form and shows the tray icon. The tray menu checks are synced from OPTIONS, the
    ''' icon shows the speech state, and the display mode is restored while the form is hidden.
    ''' </summary>
    Sub Label24_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label24.Click
        Me.Hide()
        SystemTray.Visible = True

        WavFile = "Click"
        Call PlaySound1()
        Call Prepare_Tray_Options()
        ' Both icons are loaded from Data\AI Options under the application path. The "Disabled"
        ' icon is used when SpeechRecog is 1.
        Dim RobotIcon As New System.Drawing.Icon(GetPath() & "\Data\AI Options\Robo.ico")
        Dim RobotIconOff As New System.Drawing.Icon(GetPath() & "\Data\AI Options\Robo Disabled.ico")
        If Trim(OPTIONS.SpeechRecog) = 1 Then
            SystemTray.Icon = RobotIconOff
        Else
            SystemTray.Icon = RobotIcon
        End If

        Form5.DefInstance.ScreenProp.RestoreDisplayMode()

        ' Builds the character submenu. Clone_Tray_Character_Menu guards itself, so repeat visits
        ' to the tray do not add duplicate entries.
        Call Clone_Tray_Character_Menu()
        ' When DmoCon is 1, the chat, options, media and history menus are disabled and the
        ' Features and Register items are shown. Otherwise the reverse applies.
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

    Private Sub Tray_Register_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tray_Register.Click
        ' Closes the options file number and CheckIn's CodeNUM before CheckIn is shown.
        FileClose(OPTIONSNUM)
        FileClose(CheckIn.DefInstance.CodeNUM)
        CheckIn.DefInstance.Show()
    End Sub

    Private Sub Tray_Features_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tray_Features.Click
        Demo.DefInstance.Show()
    End Sub

    ''' <summary>
    ''' Does the same as Button1_Click: plays one chosen file without adding it to the playlist.
    ''' </summary>
    Public Sub Tray_Open_Music_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tray_Open_Music.Click
        Form1.DefInstance.FileDia1.Title = "Please, select file to play"
        If Form1.DefInstance.FileDia1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Player1.URL = FileDia1.FileName
            Player1.Ctlcontrols.play()
        Else
            If Panel1_1.Visible = True Then Text1.Text = "COMMAND CANCELLED"
        End If
    End Sub

    ''' <summary>
    ''' These tray items reuse the playlist button handlers, so the count checks and auto-play on
    ''' selection behave the same as on the form.
    ''' </summary>
    Public Sub Tray_Add_Music_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tray_Add_Music.Click
        Call Button12_Click(eventSender, eventArgs)
    End Sub

    Public Sub Tray_Next_Music_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tray_Next_Music.Click
        Call Button14_Click(eventSender, eventArgs)
    End Sub

    Public Sub Tray_Pre_Music_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tray_Pre_Music.Click
        Call Button15_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' The play, pause and stop items work as a group of three: each click checks its own item and
    ''' clears the other two.
    ''' </summary>
    Public Sub Tray_Play_Music_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tray_Play_Music.Click
        Player1.Ctlcontrols.play()
        Tray_Play_Music.Checked = True
        Tray_Pause_Music.Checked = False
        Tray_Stop_Music.Checked = False
    End Sub

    Public Sub Tray_Pause_Music_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tray_Pause_Music.Click
        Player1.Ctlcontrols.pause()
        Tray_Pause_Music.Checked = True
        Tray_Play_Music.Checked = False
        Tray_Stop_Music.Checked = False
    End Sub

    Public Sub Tray_Stop_Music_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tray_Stop_Music.Click
        Player1.Ctlcontrols.stop()
        Tray_Stop_Music.Checked = True
        Tray_Pause_Music.Checked = False
        Tray_Play_Music.Checked = False
    End Sub

    ''' <summary>
    ''' Copies the option flags into the tray check marks. Chat is checked when SpeechRecog is 0,
    ''' and each "Dis" item is checked when its flag is 1.
    ''' </summary>
    Public Sub Prepare_Tray_Options()
        If Trim(OPTIONS.SpeechRecog) = 0 Then
            Tray_Chat.Checked = True
        Else
            Tray_Chat.Checked = False
        End If
        If Trim(OPTIONS.History) = 0 Then
            Tray_Dis_His.Checked = False
        Else
            Tray_Dis_His.Checked = True
        End If
        If Trim(OPTIONS.TTS) = 0 Then
            Tray_Dis_TTS.Checked = False
        Else
            Tray_Dis_TTS.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Flips the history flag and mirrors it on Check1. Checked means History = 1. The change is
    ''' written to the current options record at once, so it persists without a separate save.
    ''' </summary>
    Private Sub Tray_Dis_His_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tray_Dis_His.Click
        If Tray_Dis_His.Checked = True Then
            Form1.DefInstance.Check1.CheckState = CheckState.Unchecked
            OPTIONS.History = 0
            Tray_Dis_His.Checked = False
        Else
            Form1.DefInstance.Check1.CheckState = CheckState.Checked
            OPTIONS.History = 1
            Tray_Dis_His.Checked = True
        End If
        FilePut(OPTIONSNUM, OPTIONS, OPTIONSCURRENTRECORD)
        Text2.Focus()
    End Sub

    ''' <summary>
    ''' Works like the history toggle: checked means TTS = 1, Check5 is kept in step, and the record
    ''' is written immediately.
    ''' </summary>
    Private Sub Tray_Dis_TTS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tray_Dis_TTS.Click
        If Tray_Dis_TTS.Checked = True Then
            Form1.DefInstance.Check5.CheckState = CheckState.Unchecked
            OPTIONS.TTS = 0
            Tray_Dis_TTS.Checked = False
        Else
            Form1.DefInstance.Check5.CheckState = CheckState.Checked
            OPTIONS.TTS = 1
            Tray_Dis_TTS.Checked = True
        End If
        FilePut(OPTIONSNUM, OPTIONS, OPTIONSCURRENTRECORD)
        Text2.Focus()
    End Sub


    ''' <summary>
    ''' Runs once, guarded by Count_Character. It points File1 at the Data\Anim folder and adds one
    ''' clone of the Tray_RoboMatic menu item for each file, then hides the template item.
    ''' </summary>
    Public Sub Clone_Tray_Character_Menu()
        If Count_Character = True Then Exit Sub
        Count_Character = True
        File1.Path = GetPath() & "\Data\Anim\"
Clone:
        ' SelectedIndex starts at -1 after the path is set, so the first pass selects index 0 and
        ' each later pass moves to the next file.
        File1.SelectedIndex = File1.SelectedIndex + 1
        Dim CharacterItem As MenuItem
        CharacterItem = Tray_RoboMatic.CloneMenu
        ' The last four characters are dropped from the file name to make the menu text. For
        ' example, "Alpha.Tjm" becomes "Alpha".
        CharacterItem.Text = VB.Left(File1.SelectedItem, Len(File1.SelectedItem) - 4)
        Tray_Character.MenuItems.Add(CharacterItem)

        ' The loop ends once the last file has been added. Hiding the template leaves only the
        ' per-file clones in the Character submenu.
        If File1.SelectedIndex = File1.Items.Count - 1 Then
            Tray_RoboMatic.Visible = False
            Text2.Focus()
            Exit Sub
        Else
            GoTo Clone
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the file name from the clicked item's text. For example, "Alpha" becomes
    ''' "Alpha.Tjm". It loads that character, ticks Check4 to match, and writes the options record.
    ''' </summary>
    Private Sub Tray_RoboMatic_Click(ByVal Sender As Object, ByVal e As System.EventArgs)
        OPTIONS.Character1 = 1
        OPTIONS.Character2 = Sender.Text + ".Tjm"
        RoboMatic.RoboName = GetPath() & "\Data\Anim\" & Trim(OPTIONS.Character2)
        Call RoboMatic.loadRobo()
        Form1.DefInstance.Check4.CheckState = CheckState.Checked
        FilePut(OPTIONSNUM, OPTIONS, OPTIONSCURRENTRECORD)
        Text2.Focus()

    End Sub

    ''' <summary>
    ''' Toggles speech recognition from the tray and swaps the icon to match. Turning it off sets
    ''' SpeechRecog to 1 and deactivates dictation. Turning it on sets 0, prepares the recogniser,
    ''' and starts recognition only while Panel1_1 is visible. The new state is saved either way.
    ''' </summary>
    Private Sub Tray_Chat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tray_Chat.Click
        Dim RobotIcon As New System.Drawing.Icon(GetPath() & "\Data\AI Options\Robo.ico")
        Dim RobotIconOff As New System.Drawing.Icon(GetPath() & "\Data\AI Options\Robo Disabled.ico")
        If Tray_Chat.Checked = True Then
            Tray_Chat.Checked = False
            SystemTray.Icon = RobotIconOff
            SpeechRECPrepare()
            fRecoEnabled = False
            OPTIONS.SpeechRecog = 1
            Grammar.DictationSetState(SpeechLib.SpeechRuleState.SGDSInactive)
        Else

            Tray_Chat.Checked = True
            SystemTray.Icon = RobotIcon
            OPTIONS.SpeechRecog = 0
            fRecoEnabled = True
            Call SpeechRECPrepare()
            If Panel1_1.Visible = True Then
                Call ControlRecognition()
            End If
        End If
        FilePut(OPTIONSNUM, OPTIONS, OPTIONSCURRENTRECORD)
        Text2.Focus()
    End Sub

    Private Sub systemtray_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SystemTray.DoubleClick
        ' Sets the display to 800x600 at 32 bits before showing the form again. This is the
        ' reverse of the RestoreDisplayMode call made when the form went to the tray.
        Form5.DefInstance.ScreenProp.SetDisplayMode(800, 600, 32)
        SystemTray.Visible = False
        Me.Show()
        Text2.Focus()
    End Sub

    Private Sub Tray_Exit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tray_Exit.Click
        ' Exits only after a Yes answer. It follows the same close-then-delete order as
        ' Label20_Click but does not restore the display mode, and it hides the tray icon before
        ' End so none is left behind.
        If MsgBox("Are you sure you want to exit RoboMatic X1 ?", vbYesNo, "Confirm closing RoboMatic X1") = vbYes Then
            FileClose(PAGEFILENUM)
            If System.IO.File.Exists("RMWP.TIC") = True Then Kill("RMWP.TIC")
            If System.IO.File.Exists(GetPath() & "\Data\History\Guest.AEH") = True Then
                FileClose(Form11.DefInstance.AEHFileNum)
                FileClose(Form11.DefInstance.AEHOpFileNum)
                FileClose(Form11.DefInstance.AEHStFileNum)
                Kill(GetPath() & "\Data\History\Guest.AEH")
                Kill(GetPath() & "\Data\History\Guest_OP.AEH")
                Kill(GetPath() & "\Data\History\Guest_ST.AEH")
            End If
            FileClose(TBFILE)
            If System.IO.File.Exists("TellBef.DAT") = True Then Kill("TellBef.DAT")
            Call Operation21()
            Call Operation22()
            SystemTray.Visible = False
            End
        End If
        Text2.Focus()
    End Sub

    ''' <summary>
    ''' Restoring from the menu reuses the double-click handler, so both paths reset the display
    ''' mode and show the form the same way.
    ''' </summary>
    Private Sub Tray_Restore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tray_Restore.Click
        systemtray_DoubleClick(eventSender, New System.EventArgs())
    End Sub

    Private Sub Tray_Credits_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tray_Credits.Click
        ' The credits and restart items delegate to the matching label handlers, then return focus
        ' to Text2.
        Call Label19_Click(eventSender, New System.EventArgs)
        Text2.Focus()
    End Sub

    Private Sub Tray_Restart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tray_Restart.Click
        Call Label12_click(eventSender, New System.EventArgs)
        Text2.Focus()
    End Sub

End Class
End Namespace
