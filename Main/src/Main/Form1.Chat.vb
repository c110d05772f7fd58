' Handles chat turns in the main form. Label16's click uppercases the text in Text2 and normalizes
' it through DiaScan, then builds a reply in Text1. It tries, in order, a repetition check, the
' PEF, explorer and operations lookups, and finally AIBC's matching, through labeled GoTo jumps
' that end in speech output and clearing the input. Reply state carries between turns through RT,
' RS and RISK1. The other members build the launch menu's owner-drawn gradient sidebar and load
' its icons. They also manage explorer windows in Panel1, where each window's Name links it to its
' ODMenuItem in ExpMnu so Mnge_Exp_Click can retitle and stripe the entries.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports ADODB
Imports AxSHDocVw
Imports AxWMPLib
Imports AxShockwaveFlashObjects
Imports HyperCoder.Win.FileSystemControls
Imports RevoBox.Controls
Imports RMC.RobflatButton
Imports ShDocVw
Imports System.EventArgs
Imports System.Drawing.Color


Namespace Main
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form


	''' <summary>
	''' Rewrites Text2 in place into a canonical form for the lookups that follow; it expects
	''' uppercase text with single spaces, as Label16_Click leaves it, since the patterns match
	''' uppercase words split by exactly one space.
	''' </summary>
	Private Sub DiaScan()
        ' Padding with spaces lets a space-bounded pattern match at the very start or end of the
        ' input.
        Text2.Text = " " & Text2.Text & " "
        Text2.Text = Replace(Text2.Text, " OPEN .. ", " Up in explorer ")
        Text2.Text = Trim(Text2.Text)
        ' A trailing question mark becomes its own token: "WHERE?" becomes "WHERE ?", while "WHERE
        ' ?" briefly becomes "WHERE  ?" before the next line folds it back, so both spellings end
        ' as "WHERE ?".
        If Strings.Right(Text2.Text, 1) = "?" Then Text2.Text = Strings.Left(Text2.Text, Len(Text2.Text) - 1) & " ?"
        If Strings.Right(Text2.Text, 3) = "  ?" Then Text2.Text = Strings.Left(Text2.Text, Len(Text2.Text) - 3) & " ?"
        If Strings.Right(Text2.Text, 1) = " " Then Text2.Text = Strings.Left(Text2.Text, Len(Text2.Text) - 1)
        ' Only one trailing period is dropped, so "HI." becomes "HI" but "HI.." becomes "HI.". An
        ' empty input passes through unchanged, because each trimming step runs only after its
        ' character matched.
        If Strings.Right(Text2.Text, 1) = "." Then Text2.Text = Strings.Left(Text2.Text, Len(Text2.Text) - 1)
        If Strings.Left(Text2.Text, 1) = " " Then Text2.Text = Strings.Right(Text2.Text, Len(Text2.Text) - 1)
        ' Re-padded so the replacements below hit whole words only: " NA " leaves NAME alone, and
        ' "YEAH I 'M FINE" ends as "YES I'M FINE".
        Text2.Text = " " & Text2.Text & " "
        Text2.Text = Replace(Text2.Text, " I 'M ", " I'M ")
        Text2.Text = Replace(Text2.Text, " SHE 'S ", " SHE'S ")
        Text2.Text = Replace(Text2.Text, " HE 'S ", " HE'S ")
        Text2.Text = Replace(Text2.Text, " THEY 'RE ", " THEY'RE ")
        Text2.Text = Replace(Text2.Text, " WE 'RE ", " WE'RE ")
        Text2.Text = Replace(Text2.Text, " YOU 'RE ", " YOU'RE ")
        Text2.Text = Replace(Text2.Text, " I 'D ", " I'D ")
        Text2.Text = Replace(Text2.Text, " LETS ", " LET'S ")
		Text2.Text = Replace(Text2.Text, " YEP ", " YES ")
		Text2.Text = Replace(Text2.Text, " YUP ", " YES ")
		Text2.Text = Replace(Text2.Text, " YEAH ", " YES ")
		Text2.Text = Replace(Text2.Text, " YEA ", " YES ")
		Text2.Text = Replace(Text2.Text, " YEH ", " YES ")
		Text2.Text = Replace(Text2.Text, " NOPE ", " NO ")
		Text2.Text = Replace(Text2.Text, " NOP ", " NO ")
		Text2.Text = Replace(Text2.Text, " NAH ", " NO ")
		Text2.Text = Replace(Text2.Text, " NA ", " NO ")
		Text2.Text = Trim(Text2.Text)
	End Sub

''' <summary>
''' Runs one chat turn for the text in Text2 and writes the reply into Text1. An exception is shown
''' in a message box and skips the final clearing of the input.
''' </summary>
Public Sub Label16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label16.Click
		Try
		StopATFforTime = 0
		' Each turn leaves the latest input in Send_Store twice, and the last copy is replaced on
		' the next send: after A the list is [A, A], after B it is [A, B, B], so every earlier
		' input stays once.
		If Send_Store.Items.Count <> 0 Then Send_Store.Items.RemoveAt(Send_Store.Items.Count - 1)
		Send_Store.Items.Add(Text2.Text)
		Send_Store.Items.Add(Text2.Text)
		Send_Store.SelectedIndex = Send_Store.Items.Count - 1
		' This lookup sees the input before it is uppercased and normalized below.
		SearchFromOperationsShortcutsFile()
		' CDbl throws on a non-numeric option value, which the Catch turns into a message box.
		If CDbl(Trim(OPTIONS.Writing)) = 0 Then
			WRT = 0
			WTimer.Stop()
			TextBox1.Rtf = Text1.Rtf
			Wln1 = TextBox1.TextLength
			Wln2 = Text2.TextLength
		End If
		' Stopping before starting restarts ATFTimer's interval from this send.
		ATFTimer.Stop()
		ATFTimer.Start()
		Text2.Text = UCase(Text2.Text)
		' One Replace pass is not enough for longer runs, since three spaces become two, so the
		' loop repeats until no double space remains.
		Do 
			Text2.Text = Replace(Text2.Text, "  ", " ")
        Loop Until InStr(Text2.Text, "  ") = 0
        DiaScan()
		' Empty or lone-period input gets no reply and no count; it only jumps to the final
		' clearing step.
		If (Trim(Text2.Text) = "") Or (Trim(Text2.Text) = ".") Then GoTo Loc_2010
		Label8.Text = CDbl(Label8.Text) + 1
		' RISK1 holds the reply stored at the end of the previous turn, so after the goodbye from
		' the repeat chain, the next send closes the form whatever is typed.
		Text1.Text = RISK1
		If Text1.Text = "I HAVE WARNED YOU BEFORE FOR REPEATING YOUR SELF ... BYE" Then DefInstance.Close()
        ' RT holds the previous normalized input, or is blank after a command match, so this
        ' branch runs only for an exact repeat.
        If RT = Text2.Text Then
        Else
            GoTo Loc_0140
        End If
        If Panel1_3.Visible Then
            AIS = 4
            AI_CONV_S()
        Else

        End If
        WavFile = "Alarm"
        PlaySound1()
        ' RS is the repeat stage and a new sentence does not reset it. Sending one sentence seven
        ' times from RS = 1 yields the warnings at Loc_0120 through Loc_0240 (RS 2 to 6), then the
        ' goodbye at Loc_0270, which sets RS back to 1.
        If RT = Text2.Text And RS = 6 Then
            Form11.DefInstance.AEHStCount()
            GoTo Loc_0270
        Else
            If RT = Text2.Text And RS = 5 Then
                Form11.DefInstance.AEHStCount()
                GoTo Loc_0240
            Else
                If RT = Text2.Text And RS = 4 Then
                    Form11.DefInstance.AEHStCount()
                    GoTo Loc_0210
                Else
                    If RT = Text2.Text And RS = 3 Then
                        Form11.DefInstance.AEHStCount()
                        GoTo Loc_0180
                    Else
                        If RT = Text2.Text And RS = 2 Then
                            Form11.DefInstance.AEHStCount()
                            GoTo Loc_0150
                        Else
                            If RT = Text2.Text Then
                                Form11.DefInstance.AEHStCount()
                                GoTo Loc_0120
                            Else
                                GoTo Loc_0140
                            End If
                        End If
                    End If
                End If
            End If
        End If
Loc_0140:
        RT = Text2.Text
        ' With LRNActive, the PEF, explorer and operations searches are skipped on the first pass
        ' and the input goes straight to AIBC.
        If AIBC.LRNActive Then GoTo Loc_0280
        SearchInPEF()
        If PEFfound = True Then
            ' Blanking RT after a command match lets the same command be sent again without
            ' counting as a repeat.
            RT = ""
            GoTo Loc_2FFF
        End If
Loc_0160:
		SearchFromExplorerFile()
		' RISKFullScr ends the turn at once, skipping speech, storing the reply and clearing the
		' input.
		If RISKFullScr Then
			RISKFullScr = False
			Exit Sub
		End If
        ' TopAngerState leads to Loc_03C0, which ends the whole application.
        If TopAngerState Then
            TopAngerState = False
            GoTo Loc_03C0
        End If
        If FoundInExplorer = True Then
            RT = ""
            ' With History at 0, each matched explorer command closes the current AEH operation
            ' record, opens a new one and raises the count; the operations-file branch below does
            ' the same.
            If (CDbl(Trim(OPTIONS.History)) = 0) Then
                Form11.DefInstance.SaveAEHOpCurrentRecord()
                Form11.DefInstance.NewAEHOp()
                Form11.DefInstance.AEHOperations = Form11.DefInstance.AEHOperations + 1
            End If
            GoTo Loc_2FFF
        End If
        SearchFromOperationsFile()
        If RISKFullScr Then
            RISKFullScr = False
            Exit Sub
        End If
        If TopAngerState Then
            TopAngerState = False
            GoTo Loc_03C0
        End If
        If FoundOperation = True Then
            RT = ""
            If (CDbl(Trim(OPTIONS.History)) = 0) Then
                Form11.DefInstance.SaveAEHOpCurrentRecord()
                Form11.DefInstance.NewAEHOp()
                Form11.DefInstance.AEHOperations = Form11.DefInstance.AEHOperations + 1
            End If
            GoTo Loc_2FFF
        End If
Loc_0280:
        PutAIBC()
        AIBC.Matrix1()
        ' If the first AIBC pass finds nothing, Loc_02C0 sets TheLastSearch and reruns the
        ' explorer and operations searches before a second pass. That pass takes this branch,
        ' which never returns to Loc_02C0, so the retry happens once, and a second miss goes to
        ' Loc_03E0.
        If AIBC.TheLastSearch = True Then
            If AIBC.SuccessToFind = True And Trim(AIBC.Text1.Text) = "" Then
                GoTo Loc_0380
            ElseIf AIBC.SuccessToFind = True And Trim(AIBC.Text1.Text) <> "" Then
                AIBC.TheLastSearch = False
                GoTo Loc_02E0
            Else
                AIBC.TheLastSearch = False
                GoTo Loc_03E0
            End If
        Else
            If AIBC.SuccessToFind = True Then
                GoTo Loc_02E0
            Else
                GoTo Loc_02C0
            End If
        End If
Loc_02C0:
		AIBC.TheLastSearch = True
		GoTo Loc_0160
Loc_02E0:
		AIBC.YOUAREareyou()
		' When AIBC's answer holds nothing but <AM> markers, SuccessTellBef2 is set before
		' TellingBefore; the markers are removed from Text1 after GetAIBC.
		If (AIBC.SuccessToFind = True) And (Replace(AIBC.Text1.Text, "<AM>", "") = "") Then AIBC.SuccessTellBef2 = True
        AIBC.TellingBefore()
		GetAIBC()
		Text1.Text = Replace(Text1.Text, "<AM>", "")
' When SuccessTellBef is False, the current TellBef record is saved and a new one started;
' otherwise the flag is cleared for the next turn. CallName runs either way.
Loc_0380: If AIBC.SuccessTellBef = False Then
            AIBC.SaveCurrentTellBef()
            AIBC.NewTellBef()
            CallName()
        Else
            CallName()
            AIBC.SuccessTellBef = False
        End If
        GoTo Loc_2FFF
' Logs a System Failure state, stops ATFTimer and shows the message; End then terminates the
' application, so control never falls into Loc_03E0.
Loc_03C0:
		If Panel1_3.Visible Then
			AIS = 3
			AI_CONV_S()
		Else
		
		End If
        Form11.DefInstance.AEHStateRecog = "System Failure"
        Form11.DefInstance.SaveAEHStCurrentRecord()
        Form11.DefInstance.NewAEHSt()
        ATFTimer.Stop()
        MsgBox("I HATE YOU, CHECK YOUR BEHAVIOUR THEN CHAT WITH ME, BYE.", MsgBoxStyle.Critical, "SYSTEM FAILURE")
        End
Loc_03E0:
        ' EROR counts unmatched inputs and is shown in Label11; the reply becomes AIBC's IntroTXT,
        ' uppercased.
        EROR = EROR + 1
        Label11.Text = EROR
        AIBC.UnderStand()
        Text1.Text = UCase(Trim(AIBC.IntroTXT))
' AIS tells AI_CONV_S which case occurred when Panel1_3 is shown: 4 for a repeat, 3 before the
' shutdown, 1 here for a miss, and 2 at Loc_2FFF for an answer or command.
Loc_0400: If Panel1_3.Visible Then
            AIS = 1
            AI_CONV_S()
        Else

        End If
        GoTo Loc_2FF0
' The repeat replies jump past Loc_2FFF, so AIS keeps the value 4 set for the repeat.
Loc_0120:
        Text1.Text = "I FORGET TO TELL YOU THAT I HATE PEOPLE WHO REPEATS THEM SELVES"
        RS = 2
        GoTo Loc_2FF0
Loc_0150:
        Text1.Text = "ARE YOU GOING TO REPEAT YOUR SELF ?"
        RS = 3
        GoTo Loc_2FF0
Loc_0180:
        Text1.Text = "LOOK ... IF YOU DON'T STOP REPEATING YOUR SELF, I'LL END THIS CONVERSATION"
        RS = 4
        GoTo Loc_2FF0
Loc_0210:
        Text1.Text = "I BORED FROM TALKING TO YOU, PLEASE DON'T SAY THE SAME SENTENCES"
        RS = 5
        GoTo Loc_2FF0
Loc_0240:
        Text1.Text = "THAT'S THE LAST WARNING FOR YOU, STOP REPEATING AT ONCE"
        RS = 6
        GoTo Loc_2FF0
Loc_0270:
        Text1.Text = "I HAVE WARNED YOU BEFORE FOR REPEATING YOUR SELF ... BYE"
        RS = 1
        GoTo Loc_2FF0
Loc_2FFF:
        If Panel1_3.Visible Then
            AIS = 2
            AI_CONV_S()
        Else

        End If
' Common tail for every reply: after TTSOperation, Text1 is stored in RISK1 for the next turn's
' check.
Loc_2FF0:
        TTSOperation()
		RISK1 = Text1.Text
        ColourDia()
Loc_2010:
        ' StopATFforTime was cleared at the top, so the timer stops here only if a call during
        ' this turn set it to 1.
        If StopATFforTime = 1 Then ATFTimer.Stop()
        Me.Focus()
        Text2.Text = ""
        Text2.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

''' <summary>
''' Gives the sidebar item a 5-pixel width; DrawItem paints its strip 3 pixels wider than the
''' bounds.
''' </summary>
Private Sub Lnch_SideBar_MeasureItem(ByVal sender As Object, ByVal e As System.Windows.Forms.MeasureItemEventArgs) Handles Lnch_SideBar.MeasureItem
  e.ItemWidth = 5
End Sub

''' <summary>
''' Paints the launch menu's sidebar as one vertical black-to-blue strip, then writes the item
''' caption rotated along it.
''' </summary>
Private Sub Lnch_SideBar_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles Lnch_SideBar.DrawItem
    Dim maxHt As Integer
    ' The strip's height comes from MenuHeight rather than e.Bounds, so it spans every item of the
    ' parent menu, not just this one.
    maxHt = MenuHeight(CType(sender, MenuItem).Parent)
    Dim r As Rectangle = _
      New Rectangle(e.Bounds.X, e.Bounds.Y, e.Bounds.Width + 3, maxHt)
    Dim lgBrush As Drawing2D.LinearGradientBrush = _
      New System.Drawing.Drawing2D.LinearGradientBrush(r, _
      Color.Black, Color.Blue, Drawing2D.LinearGradientMode.Vertical)
    Dim sFont As Font = _
      New Font("Arial", 14.0F, FontStyle.Bold, GraphicsUnit.Pixel)
    Dim sFormat As New StringFormat
    ' For right-to-left menus the strip shifts 3 pixels left, cancelling the extra width on that
    ' side.
    If Launch_Mnu.RightToLeft = Windows.Forms.RightToLeft.Yes Then
        r.Offset(-3, 0)
    End If
    e.Graphics.FillRectangle(lgBrush, r)
    lgBrush.Dispose()

    ' The transforms rotate the canvas so the caption reads bottom to top. That is why the
    ' destination rectangle swaps Top/Left and Height/Width. Mono draws the other items with the
    ' same Graphics, so its state is restored at the end.
    Dim Unrotated As Drawing2D.GraphicsState = e.Graphics.Save()
    e.Graphics.RotateTransform(270)
    ' The translation applies before the rotation, so a text point (x, y) lands at device (y + 3,
    ' maxHt - x): larger x moves up the strip, and x = 0 sits at its bottom edge.
    e.Graphics.TranslateTransform(-maxHt, 3)

    e.Graphics.DrawString(CType(sender, MenuItem).Text, sFont, _
    Brushes.White, New RectangleF(r.Top, r.Left, r.Height, r.Width), _
    sFormat)
    sFormat.Dispose()
    sFont.Dispose()
    e.Graphics.Restore(Unrotated)
End Sub

''' <summary>
''' Sums the Height of the menu's ODMenuItem entries. Other item types add nothing, so a menu with
''' none gives 0 and the sidebar strip has no height.
''' </summary>
Private Function MenuHeight(ByVal m As Menu) As Integer
    Dim totHt As Integer = 0
    For i As Integer = 0 To m.MenuItems.Count - 1
        If TypeOf m.MenuItems(i) Is ODMenuItem Then
            Dim oMI As ODMenuItem = CType(m.MenuItems(i), ODMenuItem)
            totHt += oMI.Height
        End If
    Next
    Return totHt
End Function

''' <summary>
''' Loads the launch menu images: shell icons into ShellImages through ShellIcon, and the rest from
''' files under DPath, where Image.FromFile throws if a file is missing.
''' </summary>
Private Sub SetIcons()
    Dim icons(0) As IntPtr
    ExtractSmallIconEx("shell32.dll", 23, IntPtr.Zero, icons, 1)
    DestroyIcon(icons(0))
    ' The five calls append 13 icons in call order (9, then one each). If ShellImages starts
    ' empty, indices 0 to 8 come from the first call and 9 to 12 from the others, which the
    ' assignments below rely on; indices 6 and 7 go unused.
    ShellIcon(19, 9)
    ShellIcon(46, 1)
    ShellIcon(220, 1)
    ShellIcon(131, 1)
    ShellIcon(112, 1)
    Lnch_Prog.Image = ShellImages.Images.Item(0)
    Lnch_Doc.Image = ShellImages.Images.Item(1)
    Lnch_Settings.Image = ShellImages.Images.Item(2)
    Lnch_Search.Image = ShellImages.Images.Item(3)
    Lnch_Help.Image = ShellImages.Images.Item(4)
    Lnch_Run.Image = ShellImages.Images.Item(5)
    Lnch_ShutDown.Image = ShellImages.Images.Item(8)
    Lnch_WU.Image = ShellImages.Images.Item(9)
    Lnch_ie.Image = ShellImages.Images.Item(10)
    Lnch_Ex_RM.Image = ShellImages.Images.Item(11)
    Lnch_Operations.Image = ShellImages.Images.Item(12)
    Lnch_RM.Image = Image.FromFile(DPath & "\Data\AI Options\Robo.ico")
    Lnch_Strt.Image = Image.FromFile(DPath & "\Data\Buttons\Butt_2_13.X1")
    Lnch_Ency.Image = Image.FromFile(DPath & "\Data\Buttons\Butt_2_3.X1")
    Lnch_Op.Image = Image.FromFile(DPath & "\Data\Buttons\Butt_2_5.X1")
    Lnch_MC.Image = Image.FromFile(DPath & "\Data\Buttons\Butt_2_7.X1")
    Lnch_RMB.Image = Image.FromFile(DPath & "\Data\Buttons\Butt_2_9.X1")
    Lnch_Cre.Image = Image.FromFile(DPath & "\Data\Buttons\Butt_2_1.X1")
    Lnch_Res.Image = Image.FromFile(DPath & "\Data\Buttons\Butt_2_11.X1")
End Sub

Private Sub ShellIcon(ByVal StartIndex As Integer, ByVal qty As Integer)
    ' Get an array of icon handles, one for each
    ' shell32 icon from StartIndex to StartIndex + qty-1
    Dim icons(0) As IntPtr
    icons(0) = Nothing
    ' ReDim gives qty + 1 slots, enough for the qty handles ExtractSmallIconEx fills; the loop
    ' reads only the first qty.
    ReDim icons(qty)
    ExtractSmallIconEx("shell32.dll", StartIndex, IntPtr.Zero, icons, qty)
    Dim i As Integer
    For i = 0 To qty - 1
        ' Convert each icon handle into an icon object and add
        ' it to the image list
        ShellImages.Images.Add(System.Drawing.Icon.FromHandle(icons(i)))
        ' The image list keeps its own copy, so the handle is freed.
        DestroyIcon(icons(i))
    Next
End Sub

''' <summary>
''' In DmoCon mode 1 the Lnch_Prog entry is hidden before the menu shows, and nothing here makes it
''' visible again.
''' </summary>
Private Sub LaunchButt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LaunchButt.Click
    If CDbl(Trim(OPTIONS.DmoCon)) = 1 Then
        Lnch_Prog.visible = False
    End If
    ' Point(0, 0) is relative to LaunchButt, so the menu opens at the button's top-left corner.
    Call Launch_Mnu.Show(LaunchButt, New Point(0, 0))
End Sub

''' <summary>
''' Refreshes each ExpMnu entry before showing the menu. The caption is copied from the title of the
''' Panel1 window whose Name equals the entry's ExpWinName, set by NewExp_Click. Members are reached
''' late-bound through Object, so an entry or window lacking them fails at run time.
''' </summary>
Public Sub Mnge_Exp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnge_Exp.Click
    Dim a, c As Integer
    For a = 0 To ExpMnu.MenuItems.Count - 1
        Dim b As Object = ExpMnu.MenuItems.Item(a)
        For c = 0 To Panel1.Controls.Count - 1
            If (b.ExpWinName = Panel1.Controls.Item(c).Name) Then
                Dim WindTitle As Object = Panel1.Controls.Item(c)
                b.Text = WindTitle.Title.Text
            End If
        Next
        ' a / 2 has a decimal point only for odd a: a = 1 gives 0.5, light steel blue and black
        ' text, while a = 2 gives 1, royal blue and white text.
        If InStr(Val(a / 2), ".") Then
            b.BackColor = LightSteelBlue
            b.ForeColor = Black
        Else
            b.BackColor = RoyalBlue
            b.ForeColor = White
        End If
        b.SideBarColor = Navy
        b.HiliteBorderColor = OrangeRed
        b.HiliteColor = LightSalmon
    Next a
    Call ExpMnu.Show(Mnge_Exp, New Point(0, 0))
    ExpMnu.RightToLeft = RightToLeft.No
End Sub

''' <summary>
''' Adds an explorer window to Panel1 at (286, 0). Outside DmoCon mode 1 the window is also named,
''' counted in the Mnge_Exp caption, tracked as the focused window and given an ODMenuItem linked by
''' name; in mode 1 it is only added.
''' </summary>
Public Sub NewExp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewExp.Click
    If Mnge_Exp.Visible = False Then Mnge_Exp.visible = True
    Dim NewWindow As New MIVORIX.frmExplore
    ' ExpWinNo rises on every call, mode 1 included, so the names built from it do not repeat
    ' here.
    ExpWinNo = ExpWinNo + 1
    If CDbl(Trim(OPTIONS.DmoCon)) <> 1 Then
        NewWindow.PluginProtector = "SjklsadjasoOIPUSawkld"
        ' This Name is the key Mnge_Exp_Click matches against ExpWinName to retitle the window's
        ' menu entry.
        NewWindow.Name = "WindowExplore" & ExpWinNo.ToString
        NewWindow.Text = "TextExplorer2"
        Exp_Counter = Exp_Counter + 1
        Mnge_Exp.Text = "                                      " & Exp_Counter.ToString
    End If
    Panel1.Controls.Add(NewWindow)
    NewWindow.Location = New System.Drawing.Point(286, 0)
    NewWindow.BringToFront()
    If CDbl(Trim(OPTIONS.DmoCon)) <> 1 Then
        AddHandler NewWindow.VisibleChanged, AddressOf WindowExplorer_VisibleChanged
        Dim m1 As New ODMenuItem
        m1.ExpWinName = NewWindow.Name
        ExpMnu.MenuItems.Add(m1)
        LastFocusedWindow = NewWindow.Name
        AllFocusedWindows.Items.Add(NewWindow.Name)
        AddHandler m1.Click, AddressOf ExpWindowItem_Click
        ConfigureWindow(0)
        FrmExplore1.GetDestination("My Computer")
        ConfigureWindow(1)
        Panel1.Hide()
        Panel1.Show()
        Panel1.BringToFront()
    End If
End Sub
End Class
End Namespace
