' Handles the main conversation window: recalling and sending typed lines, appending each exchange
' to the transcript, switching panels, stepping through character files, showing the clock and
' uptime, and opening the history dialog. Several handlers first check the demo option. When it is
' 1 they show the demo form on top and return without doing anything else. The input box walks a
' history kept in Send_Store with the arrow and page keys, and Enter calls Label16_Click.
' AI_CONV_S reads AIS to pick the robot state it shows, then writes AIS for its next call.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports mshtml

Namespace Main
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are declared WithEvents so the Handles clauses below can bind to them.
    ''' ATFTimer is stopped when history opens, Label23 shows the robot state text, Label5 the hover
    ''' hint, Label21 the date, and Check4 enables File1.
    ''' </summary>
    Public WithEvents ATFTimer As System.Windows.Forms.Timer
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Check4 As System.Windows.Forms.CheckBox
    Public WithEvents Check1 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Shows one state and sets AIS for the next call: 2 shows normal and sets 1, and 1 shows bad
    ''' and sets 2, so repeated calls alternate between them. 3 (failure) and 4 (warning) also set
    ''' 2, so the call after either shows normal. Any other value matches none of the jumps and
    ''' falls through into NORMAL.
    ''' </summary>
    Public Sub AI_CONV_S()


        If AIS = 2 Then GoTo NORMAL
        If AIS = 1 Then GoTo BAD
        If AIS = 3 Then GoTo FAILURE
        If AIS = 4 Then GoTo NORMAL2
NORMAL:

        Label23.Text = "RendaNex in normal state"
        Robo_State1.State(1, 7, "NORMAL", True)
        AIS = 1
        Exit Sub
BAD:
        Label23.Text = "RendaNex in bad state"
        Robo_State1.State(1, 15, "BAD", True)
        AIS = 2
        Exit Sub
FAILURE:
        Label23.Text = "RendaNex stoped"
        Robo_State1.State(0, 0, "FAILURE", True)
        AIS = 2
        Exit Sub
NORMAL2:
        Label23.Text = "RendaNex in normal state"
        Robo_State1.State(1, 9, "WARNING", True)
        AIS = 2
    End Sub
    Private Sub WTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WTimer.Tick

        ' Stopping first makes the timer one-shot, so each Start runs Writing once.
        WTimer.Stop()
        Writing()

    End Sub

    Public Sub B2_7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles B2_7.Click
        ' With the demo option at 1 the demo form is shown on top and the handler returns before
        ' the click sound or any panel change; the trimmed text is compared as a number.
        If Trim(OPTIONS.DmoCon) = 1 Then
            Demo2.DefInstance.Show()
            Demo2.DefInstance.TopMost = True
            Exit Sub
        End If
        WavFile = "Click"
        PlaySound1()
        ' Toggles between Panel4 and Panel1; Panels 2, 3 and 6 are hidden either way.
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
    End Sub
    Private Sub Label25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label25.Click

        System.Diagnostics.Process.Start("http://www.product-home.example")
    End Sub
    Private Sub Check4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check4.CheckedChanged

        ' File1's enabled state follows Check4.
        If Check4.Checked = True Then
            File1.Enabled = True
        Else
            File1.Enabled = False
        End If

    End Sub


    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        Panel1.Visible = True
        Panel2.Visible = False
    End Sub

    Private Sub Text2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress

        On Error Resume Next

        ' Each keystroke is offered to OpenlistWordKey once per command word, in this order; On
        ' Error Resume Next lets the later words run even if an earlier call fails.
        Call OpenlistWordKey("OPEN", e.KeyChar)
        Call OpenlistWordKey("EXPLORE", e.KeyChar)
        Call OpenlistWordKey("GET", e.KeyChar)
        Call OpenlistWordKey("GO", e.KeyChar)
        Call OpenlistWordKey("SHOW", e.KeyChar)
        Call OpenlistWordKey("HIDE", e.KeyChar)
        Call OpenlistWordKey("CUT", e.KeyChar)
        Call OpenlistWordKey("PASTE", e.KeyChar)
        Call OpenlistWordKey("COPY", e.KeyChar)
        Call OpenlistWordKey("DELETE", e.KeyChar)
        Call OpenlistWordKey("MOVE", e.KeyChar)
        Call OpenlistWordKey("RENAME", e.KeyChar)
        Call OpenlistWordKey("PROPERTIES OF", e.KeyChar)

    End Sub

    Private Sub Text2_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
        On Error Resume Next
        ' Up or PageUp steps back through Send_Store: unless the current entry is the first, the
        ' previous one is copied into Text2, selected in the list and highlighted so typing
        ' replaces it. With an empty list the previous Last_Send_Store value is used.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.PageUp Then
            If Send_Store.Items.Count <> 0 Then
                Last_Send_Store = Send_Store.SelectedIndex
            End If
            If Last_Send_Store <> 0 Then
                Last_Send_Store = Last_Send_Store - 1
                Text2.Text = Send_Store.Items.Item(Last_Send_Store)
                Send_Store.SelectedIndex = Last_Send_Store
                Text2.SelectAll()
            End If
        End If
        ' Down or PageDown steps forward the same way and stops at the last entry; with three
        ' entries and index 1 selected, Down loads entry 2 and a second Down does nothing.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.PageDown Then
            Last_Send_Store = Send_Store.SelectedIndex
            If Last_Send_Store <> Send_Store.Items.Count - 1 Then
                Last_Send_Store = Last_Send_Store + 1
                Text2.Text = Send_Store.Items.Item(Last_Send_Store)
                Send_Store.SelectedIndex = Last_Send_Store
                Text2.SelectAll()
            End If
        End If
        ' Enter sends only non-blank text but its key press is always suppressed, so no newline
        ' reaches the box.
        If e.KeyCode = Keys.Enter And Trim(Text2.Text) <> "" Then Label16_Click(Label16, New System.EventArgs())
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If

    End Sub

    ''' <summary>
    ''' Appends the user's line from Text2 and then the AI's line from Text1 to the end of the
    ''' transcript Text6, each with its own colour, face and style from OPTIONS, then calls FlipPage
    ''' and returns focus to Text2. PagesBrowser gets the transcript as it was before this exchange.
    ''' </summary>
    Public Sub ColourDia()

        Text2.Text = Trim(Text2.Text)
        PagesBrowser = Text6.Text

        Call PrepareFontOptions()
        Text2.SelectAll()
        ' The colour option holds an ARGB value as text; CInt throws if it is not numeric.
        Text2.SelectionColor = Color.FromArgb(CInt(Trim(OPTIONS.YourFColor)))
        ' Putting the caret at the end makes the SelectedRtf assignment below insert rather than
        ' replace.
        Text6.SelectionStart = Text6.TextLength

        ' Italic and bold are set on Text2.Font before the selection font is built, because that
        ' font copies Text2.Font.Style.
        If Trim(OPTIONS.YourItalic) = 1 Then
            Text2.Font = VB6.FontChangeItalic(Text2.Font, True)
        Else
            Text2.Font = VB6.FontChangeItalic(Text2.Font, False)
        End If

        If Trim(OPTIONS.YourBold) = 1 Then
            Text2.Font = VB6.FontChangeBold(Text2.Font, True)
        Else
            Text2.Font = VB6.FontChangeBold(Text2.Font, False)
        End If

        ' The font size is fixed at 8 points; the face name and the bold/italic style come from
        ' the options.
        Text2.SelectionFont = New System.Drawing.Font(Trim(OPTIONS.YourFo), 8, Text2.Font.Style)
        Text6.SelectedRtf = Text2.Rtf
        ' Under Mono the paragraph mark SelectedRtf appends stays inside the last line, so the next
        ' text would join it (Rtf and GetLineFromCharIndex see one line); typed again, it splits.
        Text6.Select(Text6.TextLength - 1, 1) : Text6.SelectedText = vbLf
        ' The same steps repeat for the AI's reply in Text1, using the Robo options.
        Text1.SelectAll()
        Text1.SelectionColor = Color.FromArgb(CInt(Trim(OPTIONS.AIFColor)))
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
        Text1.SelectionFont = New System.Drawing.Font(Trim(OPTIONS.RoboFo), 8, Text1.Font.Style)
        Text6.SelectedRtf = Text1.Rtf
        Text6.Select(Text6.TextLength - 1, 1) : Text6.SelectedText = vbLf
        FlipPage()
        Text2.Focus()

    End Sub

    Private Sub ReservedTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReservedTimer.Tick

        ' Errors in any step are skipped so every tick still updates the labels.
        On Error Resume Next
        Label17.Text = Format(Now, "hh:mm:ss tt")
        Label21.Text = Format(Now, "dd-MM-yyyy")
        ' Dividing by 1000 and 60 turns a millisecond count into minutes; Math.Round rounds halves
        ' to even, so 90,000 (1.5) shows 2 and 150,000 (2.5) also shows 2.
        Label22.Text = Math.Round(GetTickCount() / 1000 / 60) & " minutes"
        RNFChecker()

    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

        If Trim(OPTIONS.DmoCon) = 1 Then
            Demo2.DefInstance.Show()
            Demo2.DefInstance.TopMost = True
            Exit Sub
        End If
        ' ATFTimer is stopped while the history dialog is open and this handler does not restart
        ' it.
        ATFTimer.Stop()
        ' With the history option at 0 the current record is saved before the dialog loads its
        ' records.
        If Trim(OPTIONS.History) = 0 Then Form11.DefInstance.SaveAEHCurrentRecord()
        ' The last page, its operations and states and the page buttons are shown afresh on each
        ' opening; closing (Form11.Button1) puts the current records back on the last page.
        Form11.DefInstance.ShowAEHCurrentRecord()
        Form11.DefInstance.ScrollRecogOP()
        Form11.DefInstance.ShowAEHOpCurrentRecord()
        Form11.DefInstance.ScrollRecogST()
        Form11.DefInstance.ShowAEHStCurrentRecord()

        ' Form5's Check1 picks the user or the guest view of the history.
        If Form5.DefInstance.Check1.Checked = True Then
            Form11.DefInstance.PrepareUser()
        Else
            Form11.DefInstance.PrepareGuest()
        End If

        ' Button3's click handler runs before the dialog is shown; ShowDialog then blocks here
        ' until it closes, with this form as owner.
        Form11.DefInstance.Button3_Click(Form11.DefInstance.Button3, New System.EventArgs())
        Form11.DefInstance.ShowDialog(DefInstance)

    End Sub

    Private Sub Button19_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button19.MouseEnter

        Label5.Text = "Open the advanced events and history of conversation"
        WavFile = "M_Move"
        PlaySound1()

    End Sub


    Private Sub CrctrN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrctrN.Click

        If Trim(OPTIONS.DmoCon) = 1 Then
            Demo2.DefInstance.Show()
            Demo2.DefInstance.TopMost = True
            Exit Sub
        End If
        ' The current character is found by its file name, AIname plus ".tjm", in any case.
        File1.SelectedIndex = File1.FindStringExact(AIname.Text & ".tjm")
        ' One past the found index is the next file; if the name is not found FindStringExact
        ' gives -1, so the first file is chosen. CrctrN is disabled on the last file.
        File1.SelectedIndex = File1.SelectedIndex + 1
        CrctrP.Enabled = True
        If File1.SelectedIndex + 1 = File1.Items.Count Then
            CrctrN.Enabled = False
        Else
            CrctrN.Enabled = True
        End If
        ' The name drops the last four characters, the extension, so alpha.tjm gives ALPHA, and
        ' the file's path under Data\Anim goes to RoboMatic before loadRobo.
        AIname.Text = UCase(Trim(VB.Left(CStr(File1.SelectedItem), Len(File1.SelectedItem) - 4)))
        RoboMatic.RoboName = DPath & "\Data\Anim\" & Trim(CStr(File1.SelectedItem))

        RoboMatic.loadRobo()

    End Sub

    Private Sub CrctrP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrctrP.Click

        If Trim(OPTIONS.DmoCon) = 1 Then
            Demo2.DefInstance.Show()
            Demo2.DefInstance.TopMost = True
            Exit Sub
        End If
        File1.SelectedIndex = File1.FindStringExact(AIname.Text & ".tjm")
        ' Mirrors CrctrN: one back from the current file, with CrctrP disabled on the first file
        ' and CrctrN enabled.
        File1.SelectedIndex = File1.SelectedIndex - 1
        CrctrN.Enabled = True
        If File1.SelectedIndex = 0 Then
            CrctrP.Enabled = False
        Else
            CrctrP.Enabled = True
        End If
        AIname.Text = UCase(Trim(VB.Left(CStr(File1.SelectedItem), Len(File1.SelectedItem) - 4)))
        RoboMatic.RoboName = DPath & "\Data\Anim\" & Trim(CStr(File1.SelectedItem))
        RoboMatic.loadRobo()

    End Sub

    Private Sub Text2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text2.TextChanged

    End Sub

    ''' <summary>
    ''' Delegate type for a callback that receives an MSHTML IHTMLDocument2.
    ''' </summary>
    Public Delegate Sub OnCompleteDelegate(ByVal htmlDoc As IHTMLDocument2)
End Class
End Namespace
