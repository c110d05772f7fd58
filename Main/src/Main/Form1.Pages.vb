' Runs the main form's page browser, the options panel, copies of the learning file, the
' encyclopedia list, the help browser and the media position display. Each conversation page is a
' record in PBrowseRec. PBCurrRec holds the 1-based current page and PageNumber.Maximum the page
' count, and both must move with the recordset. Navigation saves the shown page with
' SavePageBrowser, moves the recordset, then redraws with ShowPageBrowser. Text6 collects the
' running dialogue, FlipPage copies it into Text1, and TextBox1 takes Text1's text when the
' writing effect is on.
Option Strict Off
Option Explicit On
Imports AxWMPLib
Imports SpeechLib
Imports mshtml
Imports System.IO
Imports System.Data.OleDb
Imports ADODB
Namespace Main
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds a page. The current page is saved before the new record is appended and made current.
    ''' PBCurrRec and the page count then both grow by one so they stay in step with the recordset.
    ''' Text6 is added to SaveHis before it is cleared, so the history keeps the finished page, and
    ''' B8_9 is enabled because a page now lies before the current one.
    ''' </summary>
    Sub B8_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B8_1.Click
        B8_9.Enabled = True
        SavePageBrowser()
        PBrowseRec.AddNew()
        PBrowseRec.MoveLast()
        PBCurrRec = PBCurrRec + 1
        PageNumber.Maximum = PageNumber.Maximum + 1
        ShowPageBrowser()
        TextBox1.Rtf = Text1.Rtf
        SaveHis = SaveHis & Text6.Text
        Text6.Rtf = ""
        Text1.Focus()

    End Sub


	Private Sub B8_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B8_3.Click
		' The notice shows once. PAGE2 set to 100 suppresses it on later clears.
		If Not PAGE2 = 100 Then
			MsgBox("RoboMatic X1 has recorded your responds, Clearing Page will not affect his impression", MsgBoxStyle.Information)
			PAGE2 = 100
		End If
		' Unlocks both text views so the page can be edited, and stops ATFTimer.
		TextBox1.ReadOnly = False
		Text1.ReadOnly = False
		Text1.Enabled = True
		TextBox1.Enabled = True
		ATFTimer.Stop()
	End Sub

	Private Sub GetAllRecBro()
		' Counts the browse table through its own OleDb connection rather than PBrowseRec. An
		' empty table still gives a Maximum of 1, so PageNumber always has a valid range. When the
		' count is nonzero the query runs a second time to read it.
		Dim cmd As OleDbCommand = New OleDbCommand("Select Count(*) From browse", New OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0;data source=" & DPath & "\Data\Dialogue\PBrowser.Dat" & ";Jet OLEDB:Database Password=YourDatabasePassword;"))
		cmd.Connection.Open()
		If cmd.ExecuteScalar = 0 Then
			PageNumber.Maximum = 1
		Else
			PageNumber.Maximum = CDec(cmd.ExecuteScalar)
		End If
		cmd.Connection.Close()
	End Sub

	''' <summary>
	''' Shows the delete-pages panel inside Panel1. The count is refreshed before Value is set, so
	''' the current page falls inside the new Maximum. Panel1_1 stays disabled until Button6 or
	''' Button7 closes the panel.
	''' </summary>
	Private Sub B8_5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B8_5.Click
		DeletingPagesBrowser.Show()
		DeletingPagesBrowser.Parent = Panel1
		DeletingPagesBrowser.BringToFront()
		GetAllRecBro()
		PageNumber.Value = PBCurrRec

		ATFTimer.Stop()
		Panel1_1.Enabled = False
	End Sub

	Private Sub B8_9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B8_9.Click
        On Error Resume Next
        ' A non-zero WRT means the writing effect is still typing, so TextBox1 gets the full page
        ' at once and WTimer stops, and the page saved below is complete.
        If WRT = 0 Then

        Else
            TextBox1.Rtf = Text1.Rtf
            WRT = 0
            WTimer.Stop()
        End If
        B8_3.Enabled = True
		Text2.ReadOnly = True
		Text2.Text = ""
		ATFTimer.Stop()
		' Going back from page 2 reaches page 1, so there is no earlier page and Previous is
		' disabled.
		If PBCurrRec = 2 Then
			B8_9.Enabled = False
		End If
		B8_7.Enabled = True
		TextBox1.SelectAll()
		' Text1 takes TextBox1's text before SavePageBrowser, so the saved page is what TextBox1
		' showed.
		Text1.Rtf = TextBox1.Rtf
		SavePageBrowser()
		PBCurrRec = PBCurrRec - 1
		PBrowseRec.MovePrevious()
		ShowPageBrowser()
		B2_134.Text = PBCurrRec
		' Earlier pages are for viewing only: Text2 is cleared and read-only, and both views are
		' disabled.
		Text1.Enabled = False
		TextBox1.Enabled = False
		Text1.SelectAll()
        TextBox1.Rtf = Text1.SelectedRtf
        Text1.Focus()

    End Sub

    Private Sub B8_7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B8_7.Click
        On Error Resume Next
        B8_3.Enabled = True
        Text2.ReadOnly = True
        Text2.Text = ""
        ATFTimer.Stop()
        Text1.Enabled = False
        ' Arriving on the last page makes it live again. For example, with Maximum 5 and PBCurrRec
        ' 4 the move lands on page 5, so Text2 takes input, the views show but stay read-only,
        ' Clear is disabled and ATFTimer restarts.
        If PBCurrRec = PageNumber.Maximum - 1 Then
            B8_7.Enabled = False
            Text1.Enabled = True
            Text1.ReadOnly = True
            B8_3.Enabled = False
            TextBox1.Enabled = True
            TextBox1.ReadOnly = True
            Text2.ReadOnly = False
            ATFTimer.Start()
        End If
        B8_9.Enabled = True
        TextBox1.SelectAll()
        Text1.Rtf = TextBox1.Rtf
        SavePageBrowser()
        PBCurrRec = PBCurrRec + 1
        PBrowseRec.MoveNext()
        ShowPageBrowser()
        B2_134.Text = PBCurrRec
        Text1.SelectAll()
        TextBox1.Rtf = Text1.Rtf
        Text1.Focus()

    End Sub
	Public Sub FlipPage()
        On Error Resume Next
        If Text6.GetLineFromCharIndex(800) >= 18 Then
            PBrowseRec.Fields(0).Value = PagesBrowser
            PBrowseRec.Update()
            PBrowseRec.AddNew()
            PBrowseRec.MoveLast()
            PBrowseRec.Update()
            GetAllRecBro()
            PBCurrRec = PBCurrRec + 1
            B2_134.Text = PBCurrRec
            ' With OPTIONS.History at 0, Form11 records the last state, saves its current record
            ' and opens a new one, once for each new page.
            If Trim(OPTIONS.History) = 0 Then
                Form11.DefInstance.AEHRoboLastState = Label23.Text
                Form11.DefInstance.SaveAEHCurrentRecord()
                Form11.DefInstance.NewAEH()
            End If
            B8_9.Enabled = True
            Text6.Rtf = ""
            ' The new page begins with the user's last input in the user colour, then the reply
            ' held in Text1 in the AI colour. Each insert replaces Text6's final character with a
            ' line feed.
            If Not Trim(Text2.Text) = "" Then
                Text2.SelectAll()
                Text2.SelectionColor = Color.FromArgb(Trim(OPTIONS.YourFColor))
                Text6.SelectionStart = Text6.TextLength
                Text6.SelectedRtf = Text2.Rtf
                Text6.Select(Text6.TextLength - 1, 1) : Text6.SelectedText = vbLf
            End If
            Text1.SelectAll()
            Text1.SelectionColor = Color.FromArgb(Trim(OPTIONS.AIFColor))
            Text6.SelectionStart = Text6.TextLength
            Text6.SelectedRtf = Text1.Rtf
            Text6.Select(Text6.TextLength - 1, 1) : Text6.SelectedText = vbLf
            SaveHis = SaveHis & Text6.Text
            Text1.Rtf = Text6.Rtf
            Text2.Text = ""
            Wln1 = 0
        End If

        ' On a page that is not full, Text1 just mirrors Text6.
        If Text6.GetLineFromCharIndex(800) < 18 Then
            Text1.Rtf = Text6.Rtf
        End If

        ' With OPTIONS.Writing at 0, Wln is the number of characters the writing effect still has
        ' to type. For example, a TextLength of 500 with Wln1 0 and Wln2 120 gives 380. Otherwise
        ' the caret is moved to the end so the newest text is visible.
        If Trim(OPTIONS.Writing) = 0 Then
            Wln = Text1.TextLength - Wln1 - Wln2
            Writing()
            ATFTimer.Start()
        Else
            Text1.Focus()
            Text1.SelectionStart = Text1.TextLength
            Text1.ScrollToCaret()
        End If
        ' The count is read again because a record may have been added above.
        GetAllRecBro()
	End Sub

	Private Sub Button6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button6.Click
		' Closes the delete panel without deleting anything and gives control back to Panel1_1.
		DeletingPagesBrowser.Hide()
		Panel1_1.Enabled = True
	End Sub


	Private Sub Button7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button7.Click

		' Radio2 deletes every page. The table is emptied through PBrowseCon, which is then
		' closed, and PagesBrowserLoad rebuilds the browser state.
		If Radio2.Checked = True Then
			If MsgBox("Are you sure you want to delete all pages ?", MsgBoxStyle.YesNo, "Warning") = MsgBoxResult.Yes Then
                PBrowseCon.Execute("DELETE * FROM Browse")
                PBrowseCon.Close()
				PagesBrowserLoad()

				DeletingPagesBrowser.Hide()
				Text1.Enabled = True
				TextBox1.Enabled = True
				Panel1_1.Enabled = True
            Else
                Exit Sub
			End If


        Else
            ' Deletes one page. MoveFirst and then Move(Value - 1) reach the record for the
            ' 1-based page number. When only one page exists, nothing is deleted.
            PBCurrRec = PageNumber.Value
            If PageNumber.Maximum > 1 Then
                PBrowseRec.MoveFirst()
                PBrowseRec.Move(CType(PageNumber.Value - 1, Integer))
                PBrowseRec.Delete(AffectEnum.adAffectCurrent)
                ' After the delete, the recordset and PBCurrRec go to a neighbouring page. Page 1
                ' stays page 1 because the old page 2 takes its place. Page 2 falls back to page
                ' 1. A higher page moves to the one before it, so deleting page 4 of 6 leaves
                ' PBCurrRec 3 and Maximum 5.
                If PageNumber.Value = 1 Then
                    PBrowseRec.MoveFirst()
                End If
                If PageNumber.Value = 2 Then
                    PBrowseRec.MoveFirst()
                    PBCurrRec = PBCurrRec - 1
                End If
                If PageNumber.Value > 2 Then
                    PBrowseRec.MovePrevious()
                    PBCurrRec = PBCurrRec - 1
                End If
                PageNumber.Maximum = PageNumber.Maximum - 1
                PageNumber.Value = PBCurrRec
            End If
            ' On page 1, a lone page is the live page and takes input. When more pages follow,
            ' page 1 is shown read-only.
            If PBCurrRec = 1 Then
                If PageNumber.Maximum = 1 Then
                    B8_7.Enabled = False
                    Text2.ReadOnly = False
                    Text1.Enabled = True
                    TextBox1.Enabled = True
                Else
                    B8_7.Enabled = True

                    Text2.ReadOnly = True
                    Text1.Enabled = False
                    TextBox1.Enabled = False
                End If
                B8_9.Enabled = False
            End If
            ' The last of several pages is the live page, so input is enabled and Next is
            ' disabled.
            If PBCurrRec = PageNumber.Maximum And PageNumber.Maximum <> 1 Then
                B8_7.Enabled = False
                B8_9.Enabled = True
                Text2.ReadOnly = False
                Text1.Enabled = True
                TextBox1.Enabled = True
            End If
        End If
        ShowPageBrowser()
        ' The page shown with the writing effect on is TextBox1.
        TextBox1.Rtf = Text1.Rtf

	End Sub

	Private Sub Button12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button12.Click
        MsgBox("Before importing another Learning file, the current Learning file will be replaced." & vbCr & "If you want to save current file, choose (Backup Learning File)", MsgBoxStyle.OkOnly, "Before importing ...")
		MainSDLG.Title = "Please select the path of Learning file to import"
        ' The chosen file is the copy source here, so no overwrite prompt is needed, and it must
        ' exist.
        MainSDLG.OverwritePrompt = False
        MainSDLG.CheckFileExists = True

		If MainSDLG.ShowDialog() = Windows.Forms.DialogResult.OK Then
			' Learned.Dat itself is rejected, however the dialog writes its path. The copy replaces
			' Learned.Dat without keeping the old one.
			If Path.GetFullPath(MainSDLG.FileName) = Path.GetFullPath(DPath & "\Data\Dialogue\Learned.Dat") Then
				MsgBox("You can't import over the original file, choose another name or different path.", MsgBoxStyle.Critical, "Error")
				Exit Sub
			End If
			' The overwrite flag lets the import replace Learned.Dat in place. No error handler is
			' set in this procedure, so a copy failure raises an exception out of the handler.
			File.Copy(MainSDLG.FileName, DPath & "\Data\Dialogue\Learned.Dat", True)
			MsgBox("Learning file imported successfully")
		End If
	End Sub

	''' <summary>
	''' Backs up the learning file through the save dialog. The default name is offered, and an
	''' existing target is only replaced after the overwrite prompt. Full paths are compared, so any
	''' spelling that resolves to Learned.Dat itself is refused.
	''' </summary>
	Private Sub Button11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button11.Click
        MainSDLG.Title = "Please select the path of Learning file backup"
		MainSDLG.FileName = "BackupLearnFile.Dat"
        MainSDLG.OverwritePrompt = True
        MainSDLG.CheckFileExists = False

		If MainSDLG.ShowDialog() = Windows.Forms.DialogResult.OK Then
			If Path.GetFullPath(MainSDLG.FileName) = Path.GetFullPath(DPath & "\Data\Dialogue\Learned.Dat") Then
				MsgBox("You can't backup over the original file, choose another name or different path.", MsgBoxStyle.Critical, "Error")
				Exit Sub
			End If
			File.Copy(DPath & "\Data\Dialogue\Learned.Dat", MainSDLG.FileName, True)
			MsgBox("Backup created successfully")
		End If
	End Sub

	Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        If MsgBox("That will make RoboMatic forget what you taught him, Are you sure you want to clear RoboMatic mind ?", MsgBoxStyle.YesNo, "Clearing RoboMatic mind") = MsgBoxResult.Yes Then

            ' Resets learning by copying NewLRND.Dat over Learned.Dat once the user confirms.
            File.Copy(DPath & "\Data\Dialogue\NewLRND.Dat", DPath & "\Data\Dialogue\Learned.Dat", True)
            MsgBox("RoboMatic mind cleared.")
        End If
    End Sub
    Public Sub B2_5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B2_5.Click
        Dim objFontFamily As Drawing.FontFamily
        ' With OPTIONS.DmoCon at 1, only the Demo2 window is shown, on top, and the options panel
        ' is not opened.
        If Trim(OPTIONS.DmoCon) = 1 Then Demo2.DefInstance.Show() : Demo2.DefInstance.TopMost = True : Exit Sub
        ' Toggles the options panel. Closing it returns to Panel1.
        If Panel2.Visible = True Then
            Panel2.Visible = False
            Panel3.Visible = False
            Panel4.Visible = False
            Panel6.Visible = False
            Panel1.Visible = True
        Else
            WavFile = "Click"
            PlaySound1()
1:
            ' Both font lists are cleared before they are refilled, so reopening the panel gives
            ' no duplicates. The On Error Resume Next inside the loop stays in force for the rest
            ' of the procedure.
            YourFo.Items.Clear() : RoboFo.Items.Clear()
            For Each objFontFamily In Drawing.FontFamily.Families
                On Error Resume Next
                YourFo.Items.Add(objFontFamily.Name)
                RoboFo.Items.Add(objFontFamily.Name)
            Next
            ShowAIOptions()
            Panel2.Visible = True
            Panel4.Visible = False
            Panel6.Visible = False
            Panel3.Visible = False
            Panel1.Visible = False
            VisualInfo.Visible = False
            VisualTitle.Visible = False

            VisualShutdown = False
        End If
    End Sub
	Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click

		' The dialog result is not checked. On cancel, Color1.Color keeps its earlier value, and
		' that value is applied.
		Color1.ShowDialog()
		Button2.BackColor = Color1.Color
	End Sub
	Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click
		Color1.ShowDialog()
		Button3.BackColor = Color1.Color
	End Sub
	Private Sub Button4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button4.Click

		Color1.ShowDialog()
		Button4.BackColor = Color1.Color
	End Sub
	Private Sub Button5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button5.Click

		Color1.ShowDialog()
		Button5.BackColor = Color1.Color
	End Sub

	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        On Error Resume Next
        ' Turning on the AI character option without choosing a character file stops the apply
        ' step before anything is saved.
        If Check4.CheckState = CheckState.Checked And File1.SelectedItem = "" Then
            MsgBox("If you want to use AI Character option, you must select AI Character file.", MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End If
        Panel1.Visible = True
        ' The options are saved before the character path is built, because the path reads
        ' OPTIONS.Character2.
        SaveAIOptions()
        DefInstance.RoboMatic.RoboName = DPath & "\Data\Anim\" & OPTIONS.Character2
        RoboMatic.loadRobo()
        DefInstance.Enabled = True
        If DefInstance.Panel1_1.Visible = False Then
            'This part have to belong to a video form with live stream from Internet or netwok
        Else
            ' An OPTIONS value of 0 means enabled for TTS, speech recognition and writing.
            ' SpeechRECPrepare runs either way; when recognition is off, dictation is then set
            ' inactive.
            If Trim(OPTIONS.TTS) = 0 Then
                Label2.Text = "TTS Engine Enabled"
            Else
                Label2.Text = "TTS Engine Disabled"
            End If
            If Trim(OPTIONS.SpeechRecog) = 0 Then
                Label28.Text = "Speech Recognition Enabled"
                SpeechRECPrepare()
                If Panel1_1.Visible = True Then ControlRecognition()
            Else
                SpeechRECPrepare()
                Grammar.DictationSetState(SpeechRuleState.SGDSInactive)
                fRecoEnabled = False
                Label28.Text = "Speech Recognition Disabled"
            End If
            ' The writing effect shows its page in TextBox1 and otherwise in Text1. The shown view
            ' is filled and scrolled to its end, the other is hidden, and focus goes to Text2 for
            ' input.
            If Trim(OPTIONS.Writing) = 0 Then
                DefInstance.TextBox1.Visible = True
                DefInstance.TextBox1.Rtf = DefInstance.Text1.Rtf
                DefInstance.TextBox1.SelectionStart = Len(DefInstance.TextBox1.Text)
                DefInstance.TextBox1.ScrollToCaret()
                DefInstance.Text1.Visible = False
                DefInstance.Text2.Focus()
            Else
                DefInstance.Text1.Visible = True
                DefInstance.Text1.SelectionStart = Len(DefInstance.Text1.Text)
                DefInstance.Text1.ScrollToCaret()
                DefInstance.TextBox1.Visible = False
                DefInstance.Text2.Focus()
            End If

            PrepareFontOptions()
        End If

1:
        Panel2.Visible = False
    End Sub
	Public Sub B2_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B2_3.Click
		' Toggles the encyclopedia panel. EFLoad runs on each opening, and selecting "All" can
		' raise EncycCombo's handler, which fills the list.
		If Panel3.Visible = True Then
			Panel1.Visible = True
			Panel2.Visible = False
			Panel3.Visible = False
			Panel4.Visible = False
			Panel6.Visible = False
		Else
            EFLoad()
			EncycCombo.SelectedItem = "All"
			Panel1.Visible = False
			Panel2.Visible = False
			Panel3.Visible = True
			Panel4.Visible = False
			Panel6.Visible = False
		End If
		WavFile = "Click"
		PlaySound1()

	End Sub
	Private Sub Button8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button8.Click
		Panel1.Visible = True
		Panel2.Visible = False
		Panel3.Visible = False
		Panel4.Visible = False
	End Sub
	Private Sub EncycCombo_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EncycCombo.SelectedIndexChanged
        ' The list is cleared before EncycSearch refills it. Selecting index 0 then raises
        ' EncycList's handler, which shows the first entry through EncycSearch2.
        EncycList.Items.Clear()
        EncycSearch()
        EncycList.SelectedIndex = 0

    End Sub

    Private Sub EncycList_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EncycList.SelectedIndexChanged
		EncycSearch2()
	End Sub

	Private Sub Button9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button9.Click
		' Stops at the last entry. Setting SelectedIndex also raises EncycList's handler, so
		' EncycSearch2 can run twice for one click.
		If EncycList.SelectedIndex + 1 = EncycList.Items.Count Then Exit Sub
		EncycList.SelectedIndex = EncycList.SelectedIndex + 1
		EncycSearch2()
	End Sub
	Private Sub Button10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button10.Click
		' SelectedIndex + 1 = 1 means the first entry is selected, so there is nothing to go back
		' to.
		If EncycList.SelectedIndex + 1 = 1 Then Exit Sub
		EncycList.SelectedIndex = EncycList.SelectedIndex - 1
		EncycSearch2()
	End Sub

	Private Sub RBforward_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RBforward.Click

		' Moves one step forward in the embedded browser's history. A step of -1 below moves back.
		htmlDocActiveX.parentWindow.history.go(1)
	End Sub
	Private Sub RBback_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RBback.Click
		htmlDocActiveX.parentWindow.history.go(-1)
	End Sub

	Protected Sub EnableNavIfHistory()
		' Both buttons are enabled together when the history has any entries, without checking
		' which direction has somewhere to go.
		If htmlDocActiveX Is Nothing OrElse htmlDocActiveX.parentWindow.history.length = 0 Then
			RBback.Enabled = False
			RBforward.Enabled = False
		Else
			RBback.Enabled = True
			RBforward.Enabled = True
		End If
	End Sub
	'Update the Back and Forward buttons as updates complete.
	Private Sub RoboBook_DocumentComplete(ByVal eventSender As System.Object, ByVal eventArgs As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent) Handles RoboBook.DocumentComplete
        ' The loaded document is kept for the Back and Forward handlers. Invoke runs OnComplete
        ' through the form, so the button updates happen on the form's thread.
        htmlDocActiveX = RoboBook.Document
		Invoke(New OnCompleteDelegate(AddressOf OnComplete), New Object() {htmlDocActiveX})
	End Sub

	'Will force UI updates from main thread.
	'Needs to have empty delegate defined.
	Public Sub OnComplete(ByVal htmlDoc As mshtml.IHTMLDocument2)
		EnableNavIfHistory()
	End Sub

	Private Sub R_Butt1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_Butt1.Click

		' The help buttons each load one local page from Data\RB under DPath into RoboBook.
		RoboBook.Navigate(DPath & "\Data\RB\Personality.htm")

	End Sub
	Private Sub R_Butt2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_Butt2.Click

		RoboBook.Navigate(DPath & "\Data\RB\Engine.htm")
	End Sub
	Private Sub R_Butt3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_Butt3.Click

		RoboBook.Navigate(DPath & "\Data\RB\Logic.htm")
	End Sub
	Private Sub R_Butt4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_Butt4.Click

		RoboBook.Navigate(DPath & "\Data\RB\AIBase.htm")
	End Sub
	Private Sub R_Butt6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_Butt6.Click

		RoboBook.Navigate(DPath & "\Data\RB\Future.htm")
	End Sub
	Private Sub R_Butt5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_Butt5.Click

		RoboBook.Navigate(DPath & "\Data\RB\Purpose.htm")
	End Sub
	Private Sub R_Butt7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_Butt7.Click

		RoboBook.Navigate(DPath & "\Data\RB\History.htm")
	End Sub
	Private Sub RoboMedia_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles RoboMedia.Elapsed

        ' On each timer tick, the position label and the position bar are copied from
        ' SoundMain.RMC.
        lblFPos.Text = "Pos: " & SoundMain.RMC.formatPosition
        hsPosition.Value = SoundMain.RMC.positionInSec

	End Sub


	Public Sub B13_15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B13_15.Click
        ' Sends the current media to full-screen playback.
        SoundMain.RMC.playFullScreen()
    End Sub
End Class
End Namespace
