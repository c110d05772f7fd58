' Runs the chat window: tray menu and label handlers restore the form and switch panels, and
' Label16_Click handles each sent line. That handler cleans the input, checks it against the
' previous input to escalate repeat warnings, then looks for a reply in the PEF search, the
' operations file and the AI base, in that order. It falls back to a cycle of not-understood
' replies. Every reply goes through text-to-speech and ColourDia, which appends both lines as
' styled RTF to the Text6 transcript. Text2_KeyDown sends on Enter and walks the Send_Store
' history with the arrow keys.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Namespace RendaNex
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Each tray item first restores the window through the tray double-click handler, then opens
	''' its panel through the matching label handler.
	''' </summary>
	Private Sub Tray_Encyclopedia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tray_Encyclopedia.Click
		systemtray_DoubleClick(sender, New System.EventArgs())
		Label14_Click(sender, New System.EventArgs())
	End Sub

	Private Sub Tray_MC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tray_Media.Click
		systemtray_DoubleClick(sender, New System.EventArgs())
		Label13_Click(sender, New System.EventArgs())
	End Sub

	Private Sub Tray_RMB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tray_RM_Book.Click
		systemtray_DoubleClick(sender, New System.EventArgs())
		Label18_Click(sender, New System.EventArgs())
	End Sub

	Private Sub Tray_History_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tray_History.Click
		Command1_Click(sender, New System.EventArgs())
		Text2.Focus()
	End Sub



	''' <summary>
	''' Sets 800x600 at 32 bits through Form5's display object every time the form is activated.
	''' </summary>
	Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
		Form5.DefInstance.ScreenProp.SetDisplayMode(800, 600, 32, 0, DxVBLib.CONST_DDSDMFLAGS.DDSDM_DEFAULT)
	End Sub

	Private Sub Label13_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label13.Click
		' When OPTIONS.DmoCon is 1, the demo form is shown instead of the panel. Otherwise Panel4
		' and Panel1 toggle and the others are hidden.
		If Trim(OPTIONS.DmoCon) = 1 Then
			Demo2.DefInstance.Show()
			Demo2.DefInstance.TopMost = True
		Else
			WavFile = "Click"
			PlaySound1()
			If Panel4.Visible = True Then
				Panel1.Visible = True
				Panel4.Visible = False
				Panel2.Visible = False
				Panel3.Visible = False
				Panel6.Visible = False
			Else
				Panel1.Visible = False
				Panel4.Visible = True
				Panel2.Visible = False
				Panel6.Visible = False
				Panel3.Visible = False
			End If
		End If
	End Sub

	Private Sub Label25_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label25.Click
		Process.Start("http://www.vendor.example")
	End Sub

	Sub Label16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label16.Click
		' The flag is cleared here and checked once the reply is done, so the timer restarted
		' below stays stopped only if the send itself set it to 1.
		StopATFforTime = 0
		' The last history item is a spare copy that serves as the slot being typed. Sending "A"
		' gives [A, A]; sending "B" then drops the spare and adds B twice, giving [A, B, B]. The
		' first Up press then lands on B.
		If Send_Store.Items.Count <> 0 Then Send_Store.Items.RemoveAt(Send_Store.Items.Count - 1)
		Send_Store.Items.Add(Text2.Text)
		Send_Store.Items.Add(Text2.Text)
		Send_Store.SelectedIndex = Send_Store.Items.Count - 1

		SearchFromOperationsShortcutsFile()

		If Trim(OPTIONS.Writing) = 0 Then
			WRT = 0
			WTimer.Stop()
			TextBox1.Rtf = Text1.Rtf
			Wln1 = TextBox1.TextLength
			Wln2 = Text2.TextLength
		End If

		ATFTimer.Stop()
		ATFTimer.Start()

		' The input is put in one form before matching. For example, "how are  you?" becomes "HOW
		' ARE YOU ?".
		Text2.Text = UCase(Text2.Text)
ReSp:
		Text2.Text = Replace(Text2.Text, "  ", " ")
		If InStr(Text2.Text, "  ") Then GoTo ReSp
		' A trailing "?" gets a space before it. If a space was already there, the next line
		' collapses "X  ?" back to "X ?".
		If Strings.Right(Text2.Text, 1) = "?" Then Text2.Text = Strings.Left(Text2.Text, Len(Text2.Text) - 1) & " ?"
		If Strings.Right(Text2.Text, 3) = "  ?" Then Text2.Text = Strings.Left(Text2.Text, Len(Text2.Text) - 3) & " ?"
		If Strings.Right(Text2.Text, 1) = " " Then Text2.Text = Strings.Left(Text2.Text, Len(Text2.Text) - 1)
		If Strings.Right(Text2.Text, 1) = "." Then Text2.Text = Strings.Left(Text2.Text, Len(Text2.Text) - 1)
		If Strings.Left(Text2.Text, 1) = " " Then Text2.Text = Strings.Right(Text2.Text, Len(Text2.Text) - 1)
		Text2.Text = Replace(Text2.Text, "I 'M", "I'M")
		Text2.Text = Replace(Text2.Text, "SHE 'S", "SHE'S")
		Text2.Text = Replace(Text2.Text, "HE 'S", "HE'S")
		Text2.Text = Replace(Text2.Text, "THEY 'RE", "THEY'RE")
		Text2.Text = Replace(Text2.Text, "WE 'RE", "WE'RE")
		Text2.Text = Replace(Text2.Text, "YOU 'RE", "YOU'RE")
		Text2.Text = Replace(Text2.Text, "I 'D", "I'D")
		' Padding with spaces lets " LETS " match as a whole word at the start or end, and Trim
		' removes the padding again.
		Text2.Text = Trim(Replace(" " & Text2.Text & " ", " LETS ", " LET'S "))
		If Trim(Text2.Text) = "" Or Trim(Text2.Text) = "." Then
		Else
			Label8.Text = Label8.Text + 1
			' RISK1 holds the previous reply. If that reply was the final repeat warning, any
			' further send closes the form.
			Text1.Text = RISK1
			If Text1.Text = "I HAVE WARNED YOU BEFORE FOR REPEATING YOUR SELF ... BYE" Then DefInstance.Close()
			' RT keeps the last input that was not handled by PEF or an operation. RS sets the
			' warning level: 1 (or any value not listed) warns and sets 2, then 3, 4, 5 and 6
			' follow. Level 6 gives the final message and resets RS to 1.
			If RT = Text2.Text Then
				If Panel1_3.Visible = True Then AIS = 4 : AI_CONV_S()
				WavFile = "Alarm"
				PlaySound1()
				If RT = Text2.Text And RS = 6 Then Form11.DefInstance.AEHStCount() : GoTo IDK
				If RT = Text2.Text And RS = 5 Then Form11.DefInstance.AEHStCount() : GoTo WODup
				If RT = Text2.Text And RS = 4 Then Form11.DefInstance.AEHStCount() : GoTo WYPeD
				If RT = Text2.Text And RS = 3 Then Form11.DefInstance.AEHStCount() : GoTo letsWY
				If RT = Text2.Text And RS = 2 Then Form11.DefInstance.AEHStCount() : GoTo HWYD
				If RT = Text2.Text Then Form11.DefInstance.AEHStCount() : GoTo MSBFR
			End If
LRG:
			RT = Text2.Text
			SearchInPEF()
MRET4RC:
			' Clearing RT means repeating a line answered here is not counted as a repeat.
			If PEFfound = True Then RT = "" : GoTo gotconv
AfterPEF:
			SearchFromOperationsFile()
			' After the operations search, a full-screen result ends the handler with no reply, an
			' anger state goes to the failure path, and a found operation is logged (when
			' OPTIONS.History is 0) and answered.
			If RISKFullScr = True Then
				RISKFullScr = False : Exit Sub

			ElseIf TopAngerState = True Then
				TopAngerState = False : GoTo SYSF

			ElseIf FoundOperation = True Then

				RT = ""

				If Trim(OPTIONS.History) = 0 Then
					Form11.DefInstance.SaveAEHOpCurrentRecord()
					Form11.DefInstance.NewAEHOp()
					Form11.DefInstance.AEHOperations = Form11.DefInstance.AEHOperations + 1
				End If

				GoTo gotconv
			End If
OpsF:
			SearchFromAIBase()
SAIB:
			' On the first miss in the AI base, FO sets TheLastSearch and reruns from the
			' operations search. On that second pass, a hit with reply text is answered, and a
			' miss goes to NFound. In VB, True is -1.
			If TheLastSearch = True And SuccessToFind = -1 And Trim(Text1.Text) = "" Then
			ElseIf TheLastSearch = True And SuccessToFind = -1 And Trim(Text1.Text) <> "" Then
				TheLastSearch = False
				CallName()
				GoTo gotconv
			ElseIf TheLastSearch = True Then
				TheLastSearch = False
				GoTo NFound
			ElseIf SuccessToFind = False Then
				GoTo FO
			Else
				' RespondRank cycles from 1 to 9: at 9 it goes to 10 and is set back to 1.
				RespondRank = RespondRank + 1 : If RespondRank = 10 Then RespondRank = 1
				AM_ARE_Trans1.Text2.Text = Text2.Text
				AM_ARE_Trans1.Text1.Text = Text1.Text
				' AM_ARE_Trans1 works on its own copies of the input and reply and rewrites the
				' <AM> and <AM?> style markers. Its result is copied back into Text1.
				If InStr(Text1.Text, "<AM>") Or InStr(Text1.Text, "<AMNOT>") Then AM_ARE_Trans1.AM_ARE() : Text1.Text = AM_ARE_Trans1.Text1.Text
				If InStr(Text1.Text, "<AM?>") Or InStr(Text1.Text, "<AMNOT?>") Then AM_ARE_Trans1.AM_ARE_QES() : Text1.Text = AM_ARE_Trans1.Text1.Text
				Text1.Text = Replace(Text1.Text, "<AM>", "")
				If SuccessToFind = True And Text1.Text = "" Then SuccessTellBef2 = True
				TellingBefore()
			End If
			' A hit with an empty reply resets the rank and searches the AIBase again, when the
			' record has a first reply for that search to give; else it would never end.
			If SuccessToFind = True And Text1.Text = "" And Trim(TMPAI.Respond1) <> "" Then RespondRank = 1 : GoTo OpsF


			' FirstName is the first word of Label10, so "AB CD" gives "AB", and a single word is
			' used as it is.
			Label10.Text = Trim(Label10.Text)
			If InStr(Label10.Text, " ") <> 0 Then
				FirstName = Strings.Left(Label10.Text, InStr(Label10.Text, " ") - 1)
			Else
				FirstName = (Label10.Text)
			End If
			' When no earlier telling was matched, the current record is saved and a new one
			' started before the name is used. Otherwise the flag is only reset.
			If SuccessTellBef = False Then
				SaveCurrentTellBef()
				NewTellBef()
				CallName()
			Else
				CallName()
				SuccessTellBef = False
			End If
			GoTo gotconv
FO:
			TheLastSearch = True
			GoTo AfterPEF
NFound:
			' UNDSTND picks one of 15 replies in turn. It goes back to 0 at the 15th, so the 16th
			' miss shows the first reply again. EROR keeps counting and is shown in Label11.
			UNDSTND = UNDSTND + 1
			EROR = EROR + 1
			Label11.Text = EROR
MWU:
			If UNDSTND = 1 Then Text1.Text = "I CAN'T UNDERSTAND"
			If UNDSTND = 2 Then Text1.Text = "PLEASE HELP ME TO GET THE MEAN"
			If UNDSTND = 3 Then Text1.Text = "YOUR ENGLISH IS SO BAD"
			If UNDSTND = 4 Then Text1.Text = "PLEASE IMPROVE YOUR LANGUAGE"
			If UNDSTND = 5 Then Text1.Text = "WHY YOU ARE SPEAKING WITH THIS COMPLEX WAY ?"
			If UNDSTND = 6 Then Text1.Text = "DO YOU THINK THAT YOU SPEAK ENGLISH ?"
			If UNDSTND = 7 Then Text1.Text = "IT SEEMS THAT I WILL FACE A LOT OF TROUBLES TO GET THE MEAN"
			If UNDSTND = 8 Then Text1.Text = "WHY DO YOU INSIST ON SPEAKING WITH THIS STRANGE WAY ?"
			If UNDSTND = 9 Then Text1.Text = "DO YOU TRY TO SPEAK WITH OTHERS BEFORE ?!!"
			If UNDSTND = 10 Then Text1.Text = "MAY BE YOUR ENGLISH IS GOOD BUT YOU CAN'T TYPE ON KEYBOARD !!!"
			If UNDSTND = 11 Then Text1.Text = "I'M NOW SURE THAT YOU SHOULD LEARN HOW TO TYPE ON KEYBOARD"
			If UNDSTND = 12 Then Text1.Text = "ARE YOU THE ONLY USER FOR THIS COMPUTER OR THERE ARE OTHERS TO SPEAK WITH THEM"
			If UNDSTND = 13 Then Text1.Text = "WHERE DO YOU LEARN ENGLISH ?!!"
			If UNDSTND = 14 Then Text1.Text = "TALKING WITH YOU BECOME EXTREMELY BORING"
			If UNDSTND = 15 Then Text1.Text = "IF YOU DIDN'T KNOW HOW TO TALK WITH PEOPLE, IT'S BETTER FOR YOU AND FOR ME TO EXIT NOW AND LEAVE ME ALONE" : UNDSTND = 0
			If Panel1_3.Visible = True Then AIS = 1 : AI_CONV_S()
			GoTo TTSOp
SYSF:
			' Records a "System Failure" state in Form11, shows the message, and then End stops
			' the whole application.
			If Panel1_3.Visible = True Then AIS = 3 : AI_CONV_S()
			Form11.DefInstance.AEHStateRecog = "System Failure"
			Form11.DefInstance.SaveAEHStCurrentRecord()
			Form11.DefInstance.NewAEHSt()

			Label26.Visible = True
			ATFTimer.Stop()
			MsgBox("I HATE YOU, CHECK YOUR BEHAVIOUR THEN CHAT WITH ME, BYE.", MsgBoxStyle.Critical, "SYSTEM FAILURE")
			End
MSBFR:
			' Each warning label sets the reply and the next RS level, then skips straight to
			' speech, bypassing the AIS 2 update at gotconv.
			Text1.Text = "I FORGET TO TELL YOU THAT I HATE PEOPLE WHO REPEATS THEM SELVES"
			RS = 2
			GoTo TTSOp
HWYD:
			Text1.Text = "ARE YOU GOING TO REPEAT YOUR SELF ?"
			RS = 3
			GoTo TTSOp
letsWY:
			Text1.Text = "LOOK ... IF YOU DON'T STOP REPEATING YOUR SELF, I'LL END THIS CONVERSATION"
			RS = 4
			GoTo TTSOp
WYPeD:
			Text1.Text = "I BORED FROM TALKING TO YOU, PLEASE DON'T SAY THE SAME SENTENCES"
			RS = 5
			GoTo TTSOp
WODup:
			Text1.Text = "THAT'S THE LAST WARNING FOR YOU, STOP REPEATING AT ONCE"
			RS = 6
			GoTo TTSOp
IDK:
			Text1.Text = "I HAVE WARNED YOU BEFORE FOR REPEATING YOUR SELF ... BYE"
			RS = 1
			GoTo TTSOp
gotconv:
			' The AIS code passed depends on the path: 1 for not understood, 2 for an answer, 3
			' for failure, 4 for a repeat.
			If Panel1_3.Visible = True Then AIS = 2 : AI_CONV_S()
TTSOp:
			TTSOperation()
			' The reply is stored here so the next send can compare it with the final warning.
			RISK1 = Text1.Text

			Call ColourDia()
		End If

		If StopATFforTime = 1 Then ATFTimer.Stop()

		Me.Focus()
		Text2.Text = ""
		Text2.Focus()
	End Sub


	Private Sub Label27_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label27.Click
		If Trim(OPTIONS.DmoCon) = 1 Then
			Demo2.DefInstance.Show()
			Demo2.DefInstance.TopMost = True
		Else
			Command1_Click(Command1, New System.EventArgs())
		End If
	End Sub
	Private Sub Check4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check4.CheckedChanged
		If Check4.Checked = True Then
			File1.Enabled = True
		Else
			File1.Enabled = False
		End If
	End Sub
	Private Sub Command1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command1.Click
		ATFTimer.Stop()
		If Trim(OPTIONS.History) = 0 Then Form11.DefInstance.SaveAEHCurrentRecord()
		Form11.DefInstance.Show()
		Form11.DefInstance.ShowAEHCurrentRecord()
		Form11.DefInstance.ScrollRecogOP()
		Form11.DefInstance.ShowAEHOpCurrentRecord()
		Form11.DefInstance.ScrollRecogST()
		Form11.DefInstance.ShowAEHStCurrentRecord()

		If Form5.DefInstance.Check1.Checked = True Then
			Form11.DefInstance.PrepareUser()
		Else
			Form11.DefInstance.PrepareGuest()
		End If

		Form11.DefInstance.Button3_Click(Form11.DefInstance.Button3, New System.EventArgs())
	End Sub
	Private Sub Command3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command3.Click
		Panel1.Visible = True
		Panel2.Visible = False
	End Sub
	Private Sub Text2_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
		' Handled stops the rich text box from adding a line break. Blank input is not sent.
		If e.KeyCode = System.Windows.Forms.Keys.Enter And Trim(Text2.Text) <> "" Then
			e.Handled = True
			Label16_Click(Label16, New System.EventArgs())
		End If
		If e.KeyCode = System.Windows.Forms.Keys.PageUp Or e.KeyCode = System.Windows.Forms.Keys.Up Then
			' With an empty Send_Store, Last_Send_Store keeps its earlier value, and nothing moves
			' unless it is non-zero.
			If Send_Store.Items.Count <> 0 Then Last_Send_Store = Send_Store.SelectedIndex
			If Last_Send_Store <> 0 Then
				Last_Send_Store = Last_Send_Store - 1
				Text2.Text = Send_Store.Items.Item(Last_Send_Store)
				Send_Store.SelectedIndex = Last_Send_Store
				Text2.SelectAll()
			End If
		End If
		If e.KeyCode = System.Windows.Forms.Keys.PageDown Or e.KeyCode = System.Windows.Forms.Keys.Down Then
			Last_Send_Store = Send_Store.SelectedIndex
			' Stops at the last item, which is the spare copy of the latest send.
			If Last_Send_Store <> Send_Store.Items.Count - 1 Then
				Last_Send_Store = Last_Send_Store + 1
				Text2.Text = Send_Store.Items.Item(Last_Send_Store)
				Send_Store.SelectedIndex = Last_Send_Store
				Text2.SelectAll()
			End If
		End If

	End Sub
	''' <summary>
	''' Appends the user's line and then the reply to the end of Text6 as RTF. Each line takes its
	''' colour, italic, bold and font name from OPTIONS, with the colours stored as integer ARGB
	''' values.
	''' </summary>
	Sub ColourDia()
		Text2.Text = Trim(Text2.Text)
		' PagesBrowser gets the transcript text as it was before this exchange is added.
		PagesBrowser = Text6.Text

		PrepareFontOptions()
		Text2.SelectAll()
		Text2.SelectionColor = System.Drawing.Color.FromArgb(CInt(Trim(OPTIONS.YourFColor)))
		Text6.SelectionStart = Text6.TextLength

		If Trim(OPTIONS.YourItalic) = 1 Then
			Text2.Font = VB6.FontChangeItalic(DefInstance.Text2.Font, True)
		Else
			Text2.Font = VB6.FontChangeItalic(Text2.Font, False)
		End If

		If Trim(OPTIONS.YourBold) = 1 Then
			Text2.Font = VB6.FontChangeBold(Text2.Font, True)
		Else
			Text2.Font = VB6.FontChangeBold(Text2.Font, False)
		End If

		Text2.SelectionFont = VB6.FontChangeName(Text2.Font, Trim(OPTIONS.YourFo))

		' Moving SelectionStart to the end first makes SelectedRtf insert the styled text there,
		' not replace earlier text.
		Text6.SelectedRtf = Text2.Rtf

		Text1.SelectAll()
		Text1.SelectionColor = System.Drawing.Color.FromArgb(CInt(Trim(OPTIONS.AIFColor)))
		Text6.SelectionStart = Text6.TextLength

		If Trim(OPTIONS.RoboItalic) = 1 Then
			Text1.Font = VB6.FontChangeItalic(Text1.Font, True)
		Else
			Text1.Font = VB6.FontChangeItalic(Text1.Font, False)
		End If

		If Trim(OPTIONS.RoboBold) = 1 Then
			Text1.Font = VB6.FontChangeBold(Text1.Font, True)
		Else
			Text1.Font = VB6.FontChangeBold(Text1.Font, False)
		End If

		Text1.SelectionFont = VB6.FontChangeName(Text1.Font, Trim(OPTIONS.RoboFo))

		Text6.SelectedRtf = Text1.Rtf

		FlipPage()

		Text2.Focus()
	End Sub
	''' <summary>
	''' Reads the title of the window under the cursor into a 128-character buffer. When the title
	''' is empty, the first character is null and the class name is read instead.
	''' </summary>
	Private Sub MouseOver()
		Dim PointerPosition As POINTAPI
		Dim phwnd As Integer

		Call GetCursorPos(PointerPosition)
		phwnd = WindowFromPoint((PointerPosition.x), (PointerPosition.y))
		Dim WindowText As String

		WindowText = Space(128)

		Call GetWindowText(phwnd, WindowText, 128)
		If Asc(Strings.Left(WindowText, 1)) = 0 Then
			Call GetClassName1(phwnd, WindowText, 128)
		End If

		Label17.Text = "Mouse is over :"
		Label21.Text = WindowText
		Application.DoEvents()
	End Sub
End Class
End Namespace
