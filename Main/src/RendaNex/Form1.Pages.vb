' Runs the main window's chat pages. Timers carry each new reply onto the page, and an option
' reveals it letter by letter. Full pages are stored as records in the random-access file
' RMWP.TIC, and the user can page back and forth through them or delete one page or all of them.
' PAGEFILENUM, PAGERECORD, PAGECURRENTRECORD and PAGELASTRECORD are shared by every page routine,
' so PagesBrowserLoad has to open the file before ShowPageBrowser, SavePageBrowser or FlipPage
' run. Text6 gathers the current page's RTF, Text1 shows it, and TextBox1 holds the partly
' revealed copy that WTimer and Writing advance; other handlers toggle side panels through 0/1
' flags and fill the font lists.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Namespace RendaNex
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
	Private Sub ATFTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ATFTimer.Tick
		
		'Turn the Page while Writing
		
		NextTF()
		Text1.SelectionColor = System.Drawing.Color.FromArgb(Trim(OPTIONS.AIFColor))
		' Trim gives a string, which Option Strict Off compares numerically; 0 turns the reveal
		' on. Stopping WTimer ends any reveal still running, and Wln1 and Wln2 become the baseline
		' that FlipPage subtracts to find the new text.
		If Trim(OPTIONS.Writing) = 0 Then
			WTimer.Stop()
			Wln1 = Len(Text1.Text)
			Wln2 = Len(Text2.Text)
		End If
		
		' These fixed status messages are dropped so they are not carried onto the stored page.
		If Text1.Text = "WELCOME" Or Text1.Text = "LETS START MUSIC" Or Text1.Text = "MUSIC STOPED AND THE PLAYER HIDDEN" Then
			Text1.Text = ""
		End If
		
		NextATF()
		FlipPage()
	End Sub
	Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		'Prepare the buttons
		Call PrepareButtons()
		'Prepare the Panels
		Call PreparePanels()
		DaTi.BringToFront()
		AM_ARE_Trans1.PlugProtect = "PLUG_PROTECT_KEY" 'This is the key for all AM_ARE Transtions
		AIState = 1
		NameREC = 1
		MainPlayer.Ctlcontrols.play()
		Form1.DefInstance.Label1.Text = Form5.DefInstance.Text2.Text
		Label21.Text = VB6.Format(Now, "dddd, mmmm dd, yyyy")
		Form11.DefInstance.GuestOrUser()
	End Sub
	Public Sub CHAT_VIS()
		Form1.DefInstance.Label1.Visible = False
		Form1.DefInstance.Text1.Visible = False
		Form1.DefInstance.Text2.Visible = False
		Call Label13_Click(Nothing, Nothing)
	End Sub
	''' <summary>
	''' AIS works as a small state machine: 1 goes to 2 with M2, 3 and 4 go to 2 with M4 or M3, and
	''' any other value, including 2, goes back to 1 with M1. Calls therefore alternate 1, 2, 1, 2
	''' unless other code sets 3 or 4. Only the 1 branch and the default branch make AIFlash
	''' visible.
	''' </summary>
	Public Sub AI_CONV_S()
		If AIS = 1 Then
			Label23.Text = "RendaNex in bad state"
			AIFlash.Visible = True
			AIFlash.Movie = VB6.GetPath & "\Data\Anim\M2.ROB"
			AIS = 2
		ElseIf AIS = 3 Then 
			Label23.Text = "RendaNex stoped"
			AIFlash.Movie = VB6.GetPath & "\Data\Anim\M4.ROB"
			AIS = 2
		ElseIf AIS = 4 Then 
			Label23.Text = "RendaNex in normal state"
			AIFlash.Movie = VB6.GetPath & "\Data\Anim\M3.ROB"
			AIS = 2
		Else
			Label23.Text = "RendaNex in normal state"
			AIFlash.Visible = True
			AIFlash.Movie = VB6.GetPath & "\Data\Anim\M1.ROB"
			AIS = 1
		End If
		
	End Sub
	''' <summary>
	''' WTimer is stopped first so that each tick does exactly one step; Writing restarts it until
	''' the reveal ends.
	''' </summary>
	Private Sub WTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WTimer.Tick
		WTimer.Stop()
		Writing()
	End Sub
	Private Sub DatTim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatTim.Click
		If DAATI = 1 Then
			MenuFla.Visible = False
			Label22.Visible = True
			DAATI = 0
			DatTim.Image = IMChange5
		Else
			MenuFla.Visible = True
			MenuFla.Movie = VB6.GetPath & "\Data\PICS\Clock.TIC"
			MenuFla.Play()
			Label22.Visible = False
			DaTi.BringToFront()
			DAATI = 1
			DatTim.Image = IMChange6
		End If
	End Sub
	Private Sub Tip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tip.Click
		
		' TFNUM is closed only in this branch, so the close pairs with the TFLoad call made on the
		' previous click.
		If TIPS = 1 Then
			FileClose(TFNUM)
			Text3.Visible = False
			Tip.Image = IMChange3
			TIPS = 0
		Else
			Call TFLoad()
			Text3.Visible = True
			Tip.Image = IMChange4
			TIPS = 1
		End If
		
	End Sub
	Private Sub State_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles State.Click
		If AIState = 1 Then
			Panel1_3.Visible = False
			State.Image = IMChange11
			AIState = 0
		Else
			Panel1_3.Visible = True
			Form1.DefInstance.AIFlash.Movie = VB6.GetPath & "\Data\Anim\M1.ROB"
			State.Image = IMChange12
			AIState = 1
		End If
	End Sub
	
	Private Sub SeeMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeeMe.Click
		
		If Trim(OPTIONS.TTS) = 0 Then Label2.Text = "TTS Engine Enabled" Else Label2.Text = "TTS Engine Disabled"
		If Trim(OPTIONS.SpeechRecog) = 0 Then Label28.Text = "Speech Recognition Enabled" Else Label28.Text = "Speech Recognition Disabled"
		
		If AIC = 1 Then
			Panel1_4.Visible = False
			SeeMe.Image = IMChange9
			AIC = 0
		Else
			Panel1_4.Visible = True
			' The character file named by OPTIONS.Character2 is reloaded each time the panel
			' opens.
			RoboMatic.RoboName = VB6.GetPath & "\Data\Anim\" & Trim(OPTIONS.Character2)
			RoboMatic.loadRobo()
			SeeMe.Image = IMChange10
			AIC = 1
		End If
	End Sub
	
	Private Sub AIEvent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AIEvent.Click
		If EVE = 1 Then
			Panel1_2.Visible = False
			AIEvent.Image = IMChange7
			EVE = 0
		Else
			Panel1_2.Visible = True
			AIEvent.Image = IMChange8
			EVE = 1
		End If
	End Sub
	
	''' <summary>
	''' Reveals Text1 in TextBox1 one step per WTimer tick by cutting the tail off Text1's RTF
	''' string: 30 + Wln - WRT characters are dropped, then WRT rises by one. Example: a
	''' 500-character RTF with Wln 40 keeps 430 characters, then 431 on the next call, and once WRT
	''' reaches 70 the whole string is kept. The reveal stops on the first call where the strings
	''' compare equal with WRT above 0, and WRT is reset for the next reply.
	''' </summary>
	Public Sub Writing()
		If TextBox1.Rtf = Text1.Rtf And WRT > 0 Then
			WTimer.Stop()
			WRT = 0
		Else : TextBox1.Rtf = Text1.Rtf
			TextBox1.Rtf = VB.Left(TextBox1.Rtf, TextBox1.Rtf.Length() - 30 - Wln + WRT)
			WRT = WRT + 1
			WTimer.Interval = 25
			WTimer.Start()
		End If
	End Sub
	
	Public Sub PagesBrowserLoad()
		
		' Len of the record structure gives the record size used by every FileGet and FilePut on
		' this file.
		PAGERECORDLEN = Len(PAGERECORD)
		PAGEFILENUM = FreeFile()
		
		' This is a relative path, resolved against the current directory, as in the delete and
		' exit code.
		FileOpen(PAGEFILENUM, "RMWP.TIC", OpenMode.Random, , , PAGERECORDLEN)
		
		PAGECURRENTRECORD = 1
		'i used now file size divide it by the record length to get last record
		PAGELASTRECORD = CInt(FileLen("RMWP.TIC") / PAGERECORDLEN)
		Call ShowPageBrowser()
		' Example: a 3-record file gives PAGELASTRECORD 3, and Label30_Click appends blank record
		' 4 and makes it current, so every load starts a fresh page. With a new, empty file the
		' count is 0, so the blank page lands on record 1.
		Call Label30_Click(Label30, New System.EventArgs())
		Label29.Visible = False
		Label32.Visible = False
		Label33.Visible = False
	End Sub
	
	'============================================
	Public Sub ShowPageBrowser()
		FileGet(PAGEFILENUM, PAGERECORD, PAGECURRENTRECORD)
		' Trim drops surrounding spaces, so a blank page stored as " " shows as empty.
		Form1.DefInstance.Text1.Text = Trim(PAGERECORD.SH1)
		
	End Sub
	
	'============================================
	Public Sub SavePageBrowser()
		' Only SH1 comes from the screen; SH2 keeps whatever PAGERECORD last held.
		PAGERECORD.SH1 = Form1.DefInstance.Text1.Text
		FilePut(PAGEFILENUM, PAGERECORD, PAGECURRENTRECORD)
	End Sub
	Public Sub Label30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		'================for save the page 2 BROWSER======================
		Label33.Visible = True
		' The shown page has to be saved before PAGERECORD is reused for the blank record, or its
		' text would be lost.
		Call SavePageBrowser()
		PAGELASTRECORD = PAGELASTRECORD + 1
		PAGERECORD.SH1 = " "
		PAGERECORD.SH2 = " "
		FilePut(PAGEFILENUM, PAGERECORD, PAGELASTRECORD)
		
		PAGECURRENTRECORD = PAGELASTRECORD
		Call ShowPageBrowser()
		
		Label34.Text = CType(PAGECURRENTRECORD, String)
		
		'==============================================
		Call SavePageBrowser()
		
		' TextBox1 is synced so that the next reveal starts from the new page, and Text6's text is
		' added to SaveHis before Text6 is cleared.
		TextBox1.Rtf = Text1.Rtf
		SaveHis = SaveHis & Text6.Text
		Text6.Rtf = ""
		'=================================================
		Text1.Focus()
	End Sub
	
	Private Sub Label29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label29.Click
		' PAGE2 becomes 100 after the first click, so the notice appears only once.
		If PAGE2 <> 100 Then 'Page note
			MsgBox("RoboMatic X1 has recorded your responds, Clearing Page will not affect his impression", MsgBoxStyle.Information)
			PAGE2 = 100
		End If
		TextBox1.ReadOnly = False
		Text1.ReadOnly = False
		Text1.Enabled = True
		TextBox1.Enabled = True
		ATFTimer.Stop()
	End Sub
	
	Private Sub Label31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label31.Click
		Call DeletingPagesBrowser.Show()
		DeletingPagesBrowser.Parent = Panel1
		DeletingPagesBrowser.BringToFront()
		' The spinner is capped at the last record. Panel1_1 stays disabled until Button6 or a
		' delete-all re-enables it.
		PageNumber.Maximum = PAGELASTRECORD
		PageNumber.Value = PAGECURRENTRECORD
		ATFTimer.Stop()
		Panel1_1.Enabled = False
	End Sub
	
	''' <summary>
	''' Steps back one page. A reveal still running is finished at once, so the text saved below is
	''' complete.
	''' </summary>
	Private Sub Label33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label33.Click
		If WRT Then
			TextBox1.Rtf = Text1.Rtf
			WRT = 0
			WTimer.Stop()
		End If
		
		Label29.Visible = True
		Text2.ReadOnly = True
		Text2.Text = ""
		ATFTimer.Stop()
		' Leaving page 2 lands on page 1, where there is no earlier page.
		If PAGECURRENTRECORD = 2 Then Label33.Visible = False
		If PAGECURRENTRECORD = PAGECURRENTRECORD - 1 Then Label29.Visible = False
		Label32.Visible = True
		TextBox1.SelectAll()
		' Text1 takes what TextBox1 shows before saving, so the stored text matches the screen.
		Text1.Rtf = TextBox1.Rtf
		Call SavePageBrowser()
		PAGECURRENTRECORD = PAGECURRENTRECORD - 1
		Call ShowPageBrowser()
		
		Label34.Text = CType(PAGECURRENTRECORD, String)
		'================================================================
		Text1.Enabled = False
		TextBox1.Enabled = False
		Text1.SelectAll()
		TextBox1.Rtf = Text1.SelectedRtf
		Text1.Focus()
	End Sub
	
	Private Sub Label32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label32.Click
		Label29.Visible = True
		Text2.ReadOnly = True
		Text2.Text = ""
		ATFTimer.Stop()
		
		Text1.Enabled = False
		' Landing on the last page returns to live chat: the boxes become read-only but enabled,
		' Text2 takes input again and ATFTimer restarts. Example: with 5 records, a click on page
		' 4 moves to page 5 and hides the forward button.
		If PAGECURRENTRECORD = PAGELASTRECORD - 1 Then
			Label32.Visible = False
			Text1.Enabled = True
			Text1.ReadOnly = True
			Label29.Visible = False
			TextBox1.Enabled = True
			TextBox1.ReadOnly = True
			Text2.ReadOnly = False
			ATFTimer.Start()
		End If
		
		Label33.Visible = True
		TextBox1.SelectAll()
		Text1.Rtf = TextBox1.Rtf
		Call SavePageBrowser()
		PAGECURRENTRECORD = PAGECURRENTRECORD + 1
		Call ShowPageBrowser()
		
		Label34.Text = CType(PAGECURRENTRECORD, String)
		'================================================
		Text1.SelectAll()
		TextBox1.Rtf = Text1.Rtf
		Text1.Focus()
	End Sub
	
	Public Sub FlipPage()
		'Assign the Number of lines to shift to
		'--------------------------------------
		If Text6.GetLineFromCharIndex(800) >= 19 Then
			If Trim(OPTIONS.History) = 0 Then
				
				Form11.DefInstance.AEHRoboLastState = Label23.Text
				Form11.DefInstance.SaveAEHCurrentRecord()
				Form11.DefInstance.NewAEH()
				
			End If
			Label33.Visible = True
			' PagesBrowser is stored as the finished page; then a blank record is appended and
			' made current, as in Label30_Click.
			PAGERECORD.SH1 = PagesBrowser
			FilePut(PAGEFILENUM, PAGERECORD, PAGECURRENTRECORD)
			PAGELASTRECORD = PAGELASTRECORD + 1
			PAGERECORD.SH1 = ""
			PAGERECORD.SH2 = ""
			FilePut(PAGEFILENUM, PAGERECORD, PAGELASTRECORD)
			
			PAGECURRENTRECORD = PAGELASTRECORD
			Text6.Rtf = ""
			
			' The new page opens with the user's last line in YourFColor, followed by the reply in
			' AIFColor, both appended as RTF at Text6's end.
			If Trim(Text2.Text) <> "" Then
				Text2.SelectAll()
				Text2.SelectionColor = System.Drawing.Color.FromArgb(Trim(OPTIONS.YourFColor))
				Text6.SelectionStart = Text6.TextLength
				Text6.SelectedRtf = Text2.Rtf
			End If
			
			Text1.SelectAll()
			Text1.SelectionColor = System.Drawing.Color.FromArgb(Trim(OPTIONS.AIFColor))
			Text6.SelectionStart = Text6.TextLength
			Text6.SelectedRtf = Text1.Rtf

			Call ShowPageBrowser()

			Label34.Text = CType(PAGECURRENTRECORD, String)
			
			SaveHis = SaveHis & Text6.Text
			Text1.Rtf = Text6.Rtf
			Text2.Text = ""
			Wln1 = 0
		End If
		If Text6.GetLineFromCharIndex(800) < 19 Then
			Text1.Rtf = Text6.Rtf
		End If
		If Trim(OPTIONS.Writing) = 0 Then
			' Wln counts the characters added since the tick's baseline. Example: Text1 at 180
			' with Wln1 120 and Wln2 30 gives Wln 30, which sizes the cut in Writing.
			Wln = Text1.TextLength - Wln1 - Wln2
			Call Writing()
			ATFTimer.Start()
		Else 
			Text1.Focus()
			Text1.SelectionStart = Text1.TextLength
			Text1.ScrollToCaret()
		End If
		' The current record is saved on every call, not only when a page turns.
		Call SavePageBrowser()

	End Sub
	
	Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
		DeletingPagesBrowser.Hide()
		Panel1_1.Enabled = True
	End Sub
	
	Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
		If Radio2.Checked = True Then
			If MsgBox("Are you sure you want to delete all pages ?", MsgBoxStyle.YesNo, "Warning") = MsgBoxResult.Yes Then
				' The file must be closed before Kill. PagesBrowserLoad then reopens RMWP.TIC with
				' a record count of 0, leaving one blank page.
				FileClose(PAGEFILENUM)
				If IO.File.Exists("RMWP.TIC") Then
					Kill("RMWP.TIC")
				End If
				Call PagesBrowserLoad()
				DeletingPagesBrowser.Hide()
				Text1.Enabled = True
				TextBox1.Enabled = True
				Panel1_1.Enabled = True
			Else 
				Exit Sub
			End If
		Else 
			
			' The other records are copied into RMWP.TMP, closing the gap. Example: deleting page
			' 3 of 5 copies records 1, 2, 4 and 5 into 1..4, and page 3 then shows the old page 4.
			PAGECURRENTRECORD = PageNumber.Value
			If IO.File.Exists(VB6.GetPath & "\" & "RMWP.TMP") Then
				Kill(VB6.GetPath & "\" & "RMWP.TMP")
			End If
			PageBTMPFILENUM = FreeFile()
			FileOpen(PageBTMPFILENUM, VB6.GetPath & "\" & "RMWP.TMP", OpenMode.Random, , , PAGERECORDLEN)
			
			PageBRECNUM = 1
			PageBTMPRECNUM = 1
			While PageBRECNUM < PAGELASTRECORD + 1
				If PageBRECNUM <> PAGECURRENTRECORD Then
					FileGet(PAGEFILENUM, TMPPageB, PageBRECNUM)
					FilePut(CInt(PageBTMPFILENUM), TMPPageB, PageBTMPRECNUM)
					PageBTMPRECNUM = PageBTMPRECNUM + 1
				End If
				
				PageBRECNUM = PageBRECNUM + 1
			End While
			
			' FileClose takes a parameter array, so each file number goes in a one-element array.
			' Both files must be closed before the delete and the rename.
			Dim CLOSEFERERR(0) As Integer
			CLOSEFERERR(0) = PAGEFILENUM
			FileClose(CLOSEFERERR)
			Kill("RMWP.TIC")
			CLOSEFERERR(0) = PageBTMPFILENUM
			FileClose(CLOSEFERERR)
			Rename(VB6.GetPath & "\" & "RMWP.TMP", "RMWP.TIC")
			PAGEFILENUM = FreeFile()
			FileOpen(PAGEFILENUM, "RMWP.TIC", OpenMode.Random, , , PAGERECORDLEN)
			PAGELASTRECORD = PAGELASTRECORD - 1
			
			' The last record never drops below 1, and deleting the final page moves to the new
			' last page; for example, deleting page 5 of 5 shows page 4.
			If PAGELASTRECORD = 0 Then PAGELASTRECORD = 1
			If PAGECURRENTRECORD > PAGELASTRECORD Then PAGECURRENTRECORD = PAGELASTRECORD
			Call ShowPageBrowser()
			
			Label34.Text = CType(PAGECURRENTRECORD, String)
			'=====================================
			PageNumber.Maximum = PAGELASTRECORD
			PageNumber.Value = PAGECURRENTRECORD
			' With a single page left there is nothing to browse, so the buttons hide and the chat
			' boxes go live.
			If PAGELASTRECORD = 1 Then
				Label32.Visible = False
				Label33.Visible = False
				Text2.ReadOnly = False
				Text1.Enabled = True
				TextBox1.Enabled = True
			End If
			
		End If
	End Sub
	
	Public Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click
		Dim i As Integer
		
		' With the demo option at 1 the demo form opens; otherwise the click toggles between the
		' options panel and the main page.
		If Trim(OPTIONS.DmoCon) = 1 Then
			Demo2.DefInstance.Show()
			Demo2.DefInstance.TopMost = True
			
		ElseIf Panel2.Visible = True Then 
			Panel2.Visible = False
			Panel3.Visible = False
			Panel4.Visible = False
			Panel6.Visible = False
			Panel1.Visible = True
		Else
			
			WavFile = "Click"
			PlaySound1()
			Panel5.Visible = False
			VisualInfo.Visible = True
			VisualTitle.Visible = True
			VisualShutdown = True
			VisualTitle.Text = "Please wait while searching your system fonts ..."
			
			' AllFonts is used up as the loop reads it, so it is kept here and given back after
			' the loop; the lists are filled afresh on each opening.
			Dim FontList As String = FontCounter1.AllFonts
			YourFo.Items.Clear() : RoboFo.Items.Clear()
			Do
				' Font names are separated by " + ". When no separator is left, i is 0 and the
				' whole remainder is taken as the last name.
				i = InStr(i + 1, FontCounter1.AllFonts, " + ")
				Dim NameEnd As Integer = i
				If i = 0 Then NameEnd = Len(FontCounter1.AllFonts) + 3
				YourFo.Items.Add(VB.Left(FontCounter1.AllFonts, NameEnd - 1))
				RoboFo.Items.Add(VB.Left(FontCounter1.AllFonts, NameEnd - 1))
				' Example: "Alpha + Beta" gives i = 6, adds "Alpha" and keeps Right(12 - 6 - 2) =
				' "Beta". The next pass finds no separator, adds "Beta" whole and exits.
				FontCounter1.AllFonts = VB.Right(FontCounter1.AllFonts, Len(FontCounter1.AllFonts) - i - 2)
				If i = 0 Then
					Exit Do
				End If
				' i is reset so that the next search starts at the front of the shortened string.
				i = 0
			Loop 
			FontCounter1.AllFonts = FontList
			ShowAIOptions()
			File1.Path = VB6.GetPath & "\Data\Anim\"
			File1.SelectedItem = Trim(OPTIONS.Character2)
			Panel2.Visible = True
			Panel4.Visible = False
			Panel6.Visible = False
			Panel3.Visible = False
			Panel1.Visible = False
			Panel5.Visible = True
			VisualInfo.Visible = False
			VisualTitle.Visible = False
			VisualShutdown = False
			
		End If
		
	End Sub
	
	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		' The picked colour is kept as the button's back colour. After Cancel, the dialog's
		' previous Color is applied.
		Color1.ShowDialog()
		Button2.BackColor = Color1.Color
	End Sub
	
	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
		Color1.ShowDialog()
		Button3.BackColor = Color1.Color
	End Sub
	
	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
		Color1.ShowDialog()
		Button4.BackColor = Color1.Color
	End Sub
	
	Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
		Color1.ShowDialog()
		Button5.BackColor = Color1.Color
	End Sub
End Class
End Namespace
