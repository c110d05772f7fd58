' Part of the main form that handles the explorer child windows, a pop-up suggestion list attached
' to the Text2 command box, the launch menu, an auto-talk timer and an operations menu read from a
' database. When a keyword is typed into Text2, OpenlistWordKey places Openlist at the caret and
' calls DoText2List. DoText2List uses ConfigureWindow(False) to find the explorer window named by
' LastFocusedWindow in Panel1 and fills the list from that window's folder or from fixed phrases.
' Openlist_KeyDown then writes the chosen item back into Text2. LastFocusedWindow,
' LastFocusedWindowNo and FrmExplore1 are shared state kept by the window-close handler, the
' window menu and ConfigureWindow. ODMenuItem.ExpWinName holds a window name, a document path or a
' request text, depending on which menu built the item.
Option Strict Off
Option Explicit On
Imports HyperCoder.Win.FileSystemControls
Imports System.IO
Imports Scripting
Imports Microsoft.Win32
Imports ADODB
Imports Microsoft.VisualBasic.Compatibility.VB6
Namespace Main
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
#Region "Window state management functions"
    ''' <summary>
    ''' Runs when an explorer window hides. It lowers the open-window count, removes the window from
    ''' Panel1, the window menu and the focus history, and makes the newest remaining history entry
    ''' LastFocusedWindow. Sender is late bound under Option Strict Off, and any exception is
    ''' swallowed.
    ''' </summary>
    Private Sub WindowExplorer_VisibleChanged(sender As Object, e As System.EventArgs)
        Try
            If sender.Visible = False Then
                Exp_Counter = Exp_Counter - 1
                Mnge_Exp.Text = ("                                      ") & Exp_Counter.ToString
                If Exp_Counter = 0 Then Mnge_Exp.Hide()
                Panel1.Controls.Remove(sender)
                Dim i As Integer
                Dim New_Choice As Object
                ' The jump leaves the loop right after the first match, because the loop's upper
                ' bound was fixed before RemoveAt shrank the collection.
                If ExpMnu.MenuItems.Count = 0 Then GoTo Skip
                For i = 0 To ExpMnu.MenuItems.Count - 1
                    New_Choice = ExpMnu.MenuItems(i)
                    If New_Choice.ExpWinName = sender.Name Then
                        ExpMnu.MenuItems.RemoveAt(i)
                        GoTo Skip
                    End If
                Next
Skip:
                ' Walking backwards lets RemoveAt drop every entry with this name without shifting
                ' indexes that are still to be visited.
                For i = (AllFocusedWindows.Items.Count - 1) To 0 Step -1
                    If AllFocusedWindows.Items.Item(i) = sender.Name Then
                        AllFocusedWindows.Items.RemoveAt(i)
                    End If
                Next i
                ' For example, a history of [A, B, A] with A closing becomes [B], so B becomes the
                ' focus target. If the history is empty, LastFocusedWindow keeps the closed
                ' window's name.
                If AllFocusedWindows.Items.Count <> 0 Then LastFocusedWindow = AllFocusedWindows.Items.Item(AllFocusedWindows.Items.Count - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Finds the Panel1 control whose Name equals the clicked item's ExpWinName and raises it. It
    ''' also records it as LastFocusedWindow so the next ConfigureWindow(False) targets it.
    ''' </summary>
    Private Sub ExpWindowItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        For i = 0 To Panel1.Controls.Count - 1
            If Panel1.Controls.Item(i).Name = sender.ExpWinName Then
                LastFocusedWindow = Panel1.Controls.Item(i).Name
                Panel1.Controls.Item(i).BringToFront()
                Exit For
            End If
        Next
    End Sub
#End Region
#Region "Openlist"
    ''' <summary>
    ''' Opens the suggestion list when the text just before the caret is WordKey, either at the
    ''' start of the text or after a space. The comparison upper-cases the text, so WordKey must be
    ''' passed in upper case. Selections are made on a copy so Text2's own selection is left alone.
    ''' </summary>
    Sub OpenlistWordKey(ByVal WordKey As String, ByVal KeyPress As Char)
        Dim Text2_Copy As New RichTextBox
        Text2_Copy.text = Text2.Text
        Text2_Copy.SelectionStart = Text2.SelectionStart
        Dim SelPos As Integer
        SelPos = Text2.SelectionStart
        Try
            If KeyPress = Chr(32) Then
                ' Space case. For example, with WordKey "GO", text "GO" and the caret at 2, this
                ' selects "GO" and SelPos equals Len, so the list opens. For "X GO" with the caret
                ' at 4, the else branch selects " GO" instead. A caret closer to the start than
                ' the word length gives a negative start, and the exception is caught below.
                Text2_Copy.Select((SelPos - Len(WordKey)), Len(WordKey))
                If UCase(Text2_Copy.SelectedText) = WordKey And SelPos = Len(WordKey) Then
                    ' The list is placed 20 pixels below and 5 pixels left of the caret, offset by
                    ' Text2's own position on the form.
                    Openlist.Top = Text2.Top + Text2.GetPositionFromCharIndex(SelPos).Y + 20
                    Openlist.Left = Text2.Left + Text2.GetPositionFromCharIndex(SelPos).X - 5
                    DoText2List(WordKey)
                    Openlist.Show()
                    Openlist.Focus()
                Else
                    Text2_Copy.Select((SelPos - (Len(WordKey) + 1)), Len(WordKey) + 1)
                    If UCase(Text2_Copy.SelectedText) = Chr(32) & WordKey Then
                        Openlist.Top = Text2.Top + Text2.GetPositionFromCharIndex(SelPos).Y + 20
                        Openlist.Left = Text2.Left + Text2.GetPositionFromCharIndex(SelPos).X - 5
                        DoText2List(WordKey)
                        Openlist.Show()
                        Openlist.Focus()
                    End If
                End If
            End If
            ' Backspace case. The word must be followed by one space ending at the caret, for
            ' example "GO " with the caret at 3, or " GO " further into the text.
            If KeyPress = ControlChars.Back Then
                Text2_Copy.Select((SelPos - (Len(WordKey) + 1)), Len(WordKey) + 1)
                If UCase(Text2_Copy.SelectedText) = WordKey & Chr(32) And SelPos = (Len(WordKey) + 1) Then
                    Openlist.Top = Text2.Top + Text2.GetPositionFromCharIndex(SelPos).Y + 20
                    Openlist.Left = Text2.Left + Text2.GetPositionFromCharIndex(SelPos).X - 5
                    DoText2List(WordKey)
                    Openlist.Show()
                    Openlist.Focus()
                Else
                    Text2_Copy.SelectionStart = SelPos
                    Text2_Copy.Select((SelPos - (Len(WordKey) + 2)), Len(WordKey) + 2)
                    If UCase(Text2_Copy.SelectedText) = Chr(32) & WordKey & Chr(32) Then
                        Openlist.Top = Text2.Top + Text2.GetPositionFromCharIndex(SelPos).Y + 20
                        Openlist.Left = Text2.Left + Text2.GetPositionFromCharIndex(SelPos).X - 5
                        DoText2List(WordKey)
                        Openlist.Show()
                        Openlist.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Appends one entry after whatever the list already holds, so callers set Folder or call Clear
    ''' first.
    ''' </summary>
    Public Sub HyperCoder_AddItems(ByVal ItemText As String)
        Dim NewItem As FileListItem
        NewItem = Openlist.CreateItem(ItemText)
        Openlist.Items.Add(NewItem)
    End Sub
    ''' <summary>
    ''' Fills Openlist for an upper-case keyword. File keywords load the active explorer window's
    ''' folder and may add fixed entries, while GO, SHOW and HIDE clear the list and add only fixed
    ''' phrases. Any other keyword keeps the default folder.
    ''' </summary>
    Public Sub DoText2List(ByVal Type As String)
        Dim ItemIndex As Integer
        Dim Openlist_Item As FileListItem
        ConfigureWindow(False)
        Openlist.Folder = Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles)
        ' This is the folder left in place for keywords that do not set their own.
        Openlist.Folder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        If Type = "RENAME" Then Openlist.Folder = FrmExplore1.lvListView.Folder
        If Type = "CUT" Then Openlist.Folder = FrmExplore1.lvListView.Folder
        If Type = "PASTE" Then Openlist.Folder = FrmExplore1.lvListView.Folder
        If Type = "PROPERTIES OF" Then Openlist.Folder = FrmExplore1.lvListView.Folder
        If Type = "EXPLORE" Then Openlist.Folder = FrmExplore1.lvListView.Folder : HyperCoder_AddItems("Path")
        If Type = "GO" Then Openlist.Clear() : HyperCoder_AddItems("to Desktop") : HyperCoder_AddItems("Up In Explorer") : HyperCoder_AddItems("Back In Explorer") : HyperCoder_AddItems("Forward In Explorer")
        If Type = "GET" Then Openlist.Folder = FrmExplore1.lvListView.Folder : HyperCoder_AddItems("Destination") : HyperCoder_AddItems("Properties of") : HyperCoder_AddItems("All Partitions Details")
        If Type = "SHOW" Or Type = "HIDE" Then Openlist.Clear() : HyperCoder_AddItems("Favorites") : HyperCoder_AddItems("Tree View") : HyperCoder_AddItems("Window TaskBar") : HyperCoder_AddItems("Window Desktop Icons")
        If Type = "OPEN" Then
            Openlist.Folder = FrmExplore1.lvListView.Folder
            HyperCoder_AddItems("Path")
            HyperCoder_AddItems("My Computer")
            HyperCoder_AddItems("My Documents")
            HyperCoder_AddItems("Recycle Bin")
            HyperCoder_AddItems("Drive")
            HyperCoder_AddItems("Desktop")
            HyperCoder_AddItems("CD Rom")
            HyperCoder_AddItems("Music")
            HyperCoder_AddItems("Control Panel")
            HyperCoder_AddItems("Paint")
            HyperCoder_AddItems("Calculator")
            HyperCoder_AddItems("MS-Dos")
        End If
        If Type = "COPY" Then Openlist.Folder = FrmExplore1.lvListView.Folder : HyperCoder_AddItems("A file") : HyperCoder_AddItems("A folder")
        If Type = "DELETE" Then Openlist.Folder = FrmExplore1.lvListView.Folder : HyperCoder_AddItems("A file") : HyperCoder_AddItems("A folder") : HyperCoder_AddItems("All Cookies")
        ' MOVE appends " To" to every item loaded from the folder before the two fixed entries are
        ' added, so "a.txt" becomes "a.txt To" and the fixed entries stay unchanged.
        If Type = "MOVE" Then
            Openlist.Folder = FrmExplore1.lvListView.Folder
            For ItemIndex = 0 To Openlist.Items.Count - 1
                Openlist_Item = Openlist.Items.Item(ItemIndex)
                Openlist_Item.Text = Openlist_Item.Text & " " & "To"
            Next
            HyperCoder_AddItems("A file")
            HyperCoder_AddItems("A folder")
        End If
        Openlist.AutoRename = True
        ' Preselects the first entry for keyboard use. If the list is empty this throws, and
        ' OpenlistWordKey's handler then skips showing the list.
        Openlist.Items.Item(0).Selected = True
        Openlist.Items.Item(0).Focused = True
    End Sub
    ''' <summary>
    ''' With False, it scans Panel1 for the control named LastFocusedWindow, storing its index and
    ''' making it FrmExplore1; the last match wins, and no match leaves both unchanged. With True,
    ''' it restores FrmExplore1 from the stored index without searching, which is only correct while
    ''' Panel1's control order has not shifted since.
    ''' </summary>
    Public Sub ConfigureWindow(ByVal Reverse As Boolean)
        Dim i As Integer
        If Reverse = False Then
            For i = 0 To (Panel1.Controls.Count - 1)
                If Panel1.Controls(i).Name = LastFocusedWindow Then
                    LastFocusedWindowNo = i
                    FrmExplore1 = Panel1.Controls.Item(i)
                End If
            Next
        Else
            FrmExplore1 = Panel1.Controls.Item(CInt(LastFocusedWindowNo))
        End If
    End Sub
    ''' <summary>
    ''' SelStart is captured before the list takes focus so inserts land where the user was typing.
    ''' Up, Down, PageUp and PageDown stay with the list for navigation, and Escape just returns to
    ''' Text2.
    ''' </summary>
    Private Sub Openlist_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Openlist.KeyDown
        Dim KeyCode As Integer = eventArgs.KeyCode
        Dim SelStart As Integer = Text2.SelectionStart
        Openlist.Focus()
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Openlist.Hide()
            Text2.Focus()
        ElseIf KeyCode = System.Windows.Forms.Keys.Enter Or KeyCode = System.Windows.Forms.Keys.Space Then
            Openlist.Hide()
            Text2.Focus()
            Text2.SelectionStart = SelStart
            ' The chosen text is inserted at the caret with a trailing space, ready for the next
            ' word.
            Text2.SelectedText = Openlist.SelectedItem.Text & " "
            ' "Properties of" is itself a keyword. Stepping the caret back over the trailing space
            ' lets OpenlistWordKey see "PROPERTIES OF" end at the caret and open a second list of
            ' folder items.
            If Openlist.SelectedItem.Text = "Properties of" Then
                Text2.SelectionStart = Text2.SelectionStart - 1
                OpenlistWordKey("PROPERTIES OF", Chr(32))
                Text2.SelectedText = Text2.SelectedText & " "
            End If
        ElseIf KeyCode = System.Windows.Forms.Keys.Down Or KeyCode = System.Windows.Forms.Keys.Up Or KeyCode = System.Windows.Forms.Keys.PageDown Or KeyCode = System.Windows.Forms.Keys.PageUp Then
            Exit Sub
        Else
            Openlist.Hide()
            Text2.Focus()
            Text2.SelectionStart = SelStart
            ' Any other key closes the list and forwards only letter key codes 65 to 90 as
            ' upper-case letters, so typing carries on; for example, KeyCode 72 inserts "H".
            If KeyCode > 64 And KeyCode < 91 Then Text2.SelectedText = Chr(KeyCode)
        End If
    End Sub
    Private Sub Openlist_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Openlist.LostFocus
        Openlist.Hide()
    End Sub
    Private Sub Openlist_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Openlist.MouseDown
        ' A double-click appends the item at the end of Text2 rather than at the caret, with no
        ' trailing space.
        If eventArgs.Clicks > 1 Then
            Openlist.Hide()
            Text2.Text = Text2.Text & Openlist.SelectedItem.Text
        End If
    End Sub

    Private Sub Lnch_Run_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lnch_Run.Click
        WindowsShell.FileRun()
    End Sub

    Private Sub Lnch_ShutDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lnch_ShutDown.Click
        WindowsShell.ShutdownWindows()
    End Sub

    Private Sub Lnch_Help_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lnch_Help.Click
        WindowsShell.Help()
    End Sub

    Private Sub Lnch_Search_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lnch_Search.Click
        WindowsShell.FindFiles()
    End Sub

    Private Sub Lnch_Settings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lnch_Settings.Click
        Shell("Control", AppWinStyle.NormalFocus, False)
    End Sub

    ''' <summary>
    ''' Marks the active window and opens a new explorer, then navigates FrmExplore1 to the Programs
    ''' folder. ConfigureWindow(True) afterwards points FrmExplore1 back at the panel control at the
    ''' index recorded before NewExp_Click ran.
    ''' </summary>
    Private Sub Lnch_Prog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lnch_Prog.Click
        ConfigureWindow(False)
        NewExp_Click(eventSender, eventArgs)
        FrmExplore1.GetDestination(Environment.GetFolderPath(Environment.SpecialFolder.Programs))
        ConfigureWindow(True)
    End Sub

    ''' <summary>
    ''' The Operations submenu is usable only while Panel1 is shown. The recent-documents submenu is
    ''' rebuilt each time the menu opens, so it reflects the current Recent folder.
    ''' </summary>
    Private Sub Launch_Mnu_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Launch_Mnu.Popup
        Lnch_Operations.Enabled = True
        If Panel1.Visible = False Then Lnch_Operations.Enabled = False
        Lnch_Doc.MenuItems.Clear()
        Lnch_Doc.Visible = False
        Lnch_Doc_Prepare()
        Lnch_Doc.Visible = True
    End Sub
    Private Sub Lnch_Doc_Prepare()
        ' Full paths go into ExpWinName and are opened through their shell association by
        ' RecentDocItem_Click.
        ' Where the system names no Recent folder (Mono on Linux) there are no recent documents.
        Dim Recent As String = Environment.GetFolderPath(Environment.SpecialFolder.Recent)
        Dim Docs() As FileInfo = If(Recent = "", New FileInfo() {}, New DirectoryInfo(Recent).GetFiles)
        Dim di As FileInfo
        Dim index As Integer
        ' An empty or absent Recent folder yields a single disabled "(Empty)" item, so the submenu
        ' never opens blank.
        If Docs.Length = 0 Then
            Dim mi As New ODMenuItem
            mi.Text = "(Empty)"
            mi.Enabled = False
            mi.BackColor = Color.Lavender
            mi.ForeColor = Color.MediumBlue
            mi.HiliteBorderColor = Color.OrangeRed
            mi.HiliteColor = Color.LightSalmon
            mi.SideBarColor = Color.Khaki
            Lnch_Doc.MenuItems.Add(mi)
        Else
            For Each di In Docs
                Dim mi As New ODMenuItem
                ' The menu is capped at 15 entries, taken in the order GetFiles returns them. The
                ' item created on the pass that exits is discarded.
                If index = 15 Then Exit For
                mi.Text = di.Name
                mi.ExpWinName = di.FullName
                mi.BackColor = Color.Lavender
                mi.ForeColor = Color.MediumBlue
                mi.HiliteBorderColor = Color.OrangeRed
                mi.HiliteColor = Color.LightSalmon
                mi.SideBarColor = Color.Khaki
                Lnch_Doc.MenuItems.Add(mi)
                index = index + 1
                AddHandler mi.Click, AddressOf RecentDocItem_Click
            Next
        End If
    End Sub

    ''' <summary>
    ''' On Error Resume Next lets each cleanup step run even when an earlier one fails. After
    ''' confirmation it empties the Browse table and deletes the guest history files. It then closes
    ''' TBFILE, deletes TellBef.DAT from the current directory, runs Operation21 and Operation22,
    ''' and ends the process.
    ''' </summary>
    Private Sub Lnch_Ex_RM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lnch_Ex_RM.Click
        On Error Resume Next
        If MsgBox("Are you sure you want to exit RoboMatic X1 ?", MsgBoxStyle.YesNo, "Confirm closing RoboMatic X1") = MsgBoxResult.Yes Then
            PBrowseCon.Execute("DELETE * FROM Browse")
            If System.IO.File.Exists(DPath & "\Data\History\Guest.AEH") = True Then
                ' The three history file numbers are closed before Kill, since files still open
                ' would not be deleted.
                FileClose(Form11.DefInstance.AEHFileNum)
                FileClose(Form11.DefInstance.AEHOpFileNum)
                FileClose(Form11.DefInstance.AEHStFileNum)
                Kill(DPath & "\Data\History\Guest.AEH")
                Kill(DPath & "\Data\History\Guest_OP.AEH")
                Kill(DPath & "\Data\History\Guest_ST.AEH")
            End If
            FileClose(AIBC.TBFILE)
            If System.IO.File.Exists("TellBef.DAT") = True Then Kill("TellBef.DAT")
            Operation21()
            Operation22()
            ' The tray icon is hidden explicitly because End terminates at once, without the form
            ' closing and disposal that would normally remove it.
            SystemTray.Visible = False
            End
        End If
    End Sub

    Private Sub RecentDocItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' ExpWinName holds the full file path stored by Lnch_Doc_Prepare, and Process.Start opens
        ' it with its associated program.
        Process.Start(sender.ExpWinName)
    End Sub

    Private Sub Lnch_ie_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lnch_ie.Click
        Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & _
                    "\Internet Explorer" & "\" & "IEXPLORE.EXE")
    End Sub
    Private Sub Lnch_WU_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lnch_WU.Click
        Process.Start("http://windowsupdate.microsoft.com/")
    End Sub
    Private Sub Lnch_Strt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lnch_Strt.Click
        ' Each Lnch_ item forwards to the matching B2_ button handler, passing the button as
        ' sender, so the action behaves the same as a button click.
        B2_13_Click(B2_13, eventArgs)
    End Sub

    Private Sub Lnch_Res_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lnch_Res.Click
        B2_11_click(B2_11, eventArgs)
    End Sub

    Private Sub Lnch_MC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lnch_MC.Click
        B2_7_Click(B2_7, eventArgs)
    End Sub

    Private Sub Lnch_Ency_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lnch_Ency.Click
        B2_3_Click(B2_3, eventArgs)
    End Sub

    Private Sub Lnch_Op_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lnch_Op.Click
        B2_5_Click(B2_5, eventArgs)
    End Sub

    Private Sub Lnch_RMB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lnch_RMB.Click
        B2_9_Click(B2_9, eventArgs)
    End Sub

    Private Sub Lnch_Cre_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Lnch_Cre.Click
        B2_1_Click(B2_1, eventArgs)
    End Sub
#End Region
#Region "Auto Text Flashing Effect"
    ''' <summary>
    ''' On each tick, it advances the tip text when TIPS is 1 and stops the writing timer when
    ''' writing is off. It then takes the next auto-talk line and appends it to Text6 before turning
    ''' the page.
    ''' </summary>
    Private Sub ATFTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ATFTimer.Tick
        If TIPS = 1 Then AIBC.NextTF() : Text3.Text = AIBC.TF
        ' Under Option Strict Off the trimmed string is converted to a number, so "0" or " 0 "
        ' matches. The current lengths of Text1 and Text2 are saved in Wln1 and Wln2 when the
        ' writing timer stops.
        If Trim(OPTIONS.Writing) = 0 Then WTimer.Stop() : Wln1 = Len(Text1.Text) : Wln2 = Len(Text2.Text)
        AIBC.NextATF()
        ' The auto-talk line joins the page in the AI's colour, as a reply does in ColourDia.
        PagesBrowser = Text6.Text : Text1.Text = UCase(AIBC.ATF) : Text1.SelectAll()
        ' OPTIONS.AIFColor holds an ARGB integer as text.
        Text1.SelectionColor = Color.FromArgb(Trim(OPTIONS.AIFColor))
        ' Appending Text1's RTF at the end of Text6 carries the colour applied to the selection.
        ' The step after that overwrites the last character of Text6 with a line feed.
        Text6.SelectionStart = Text6.TextLength : Text6.SelectedRtf = Text1.Rtf
        Text6.Select(Text6.TextLength - 1, 1) : Text6.SelectedText = vbLf
        FlipPage()
    End Sub
#End Region
#Region "OperationMenu"
    ''' <summary>
    ''' Reads every row of AI_Base from the operations database. Rows whose Menu column is "-" are
    ''' skipped, and each other row becomes an item captioned by Menu with its Request text in
    ''' ExpWinName. The submenu is never cleared here, so calling this a second time would add
    ''' duplicate entries; Form1_Load calls it once.
    ''' </summary>
    Public Sub PrepareOperationMenu()
        Dim DR As OleDb.OleDbDataReader
        OFConn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;DATA SOURCE=" & DPath & "\Data\Dialogue\Operations.Dat" & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
        OFConn.Open()
        OFCommand.CommandText = "SELECT * FROM AI_Base"
        OFCommand.Connection = OFConn
        DR = OFCommand.ExecuteReader
        Do While DR.Read
            If DR("Menu") <> "-" Then
                Dim OP_Menu As ODMenuItem
                OP_Menu = New ODMenuItem
                OP_Menu.Text = DR("Menu")
                OP_Menu.ExpWinName = DR("Request")
                OP_Menu.BackColor = Color.Lavender
                OP_Menu.ForeColor = Color.MediumBlue
                OP_Menu.HiliteBorderColor = Color.OrangeRed
                OP_Menu.HiliteColor = Color.LightSalmon
                OP_Menu.SideBarColor = Color.Khaki
                Lnch_Operations.MenuItems.Add(OP_Menu)
                AddHandler OP_Menu.Click, AddressOf OperationItem_Click
            End If
        Loop
        DR.Close() : OFConn.Close()
    End Sub

    Private Sub OperationItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The request replaces the whole contents of Text2 and focus moves there, ready for the
        ' user to submit it.
        Text2.Text = sender.ExpWinName
        Text2.Focus()
    End Sub
#End Region
    ''' <summary>
    ''' Builds the operations menu, buttons, panels and icons first, then shows the speech settings
    ''' and loads the character named in OPTIONS.Character2.
    ''' </summary>
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        PrepareOperationMenu()
        PrepareButtons()
        PreparePanels()
        SetIcons()
        AIBC.DPath = DPath
        '## Show TTS state
        If Trim$(OPTIONS.TTS) = 0 Then
            Label2.Text = "TTS Engine Enabled"
        Else
            Label2.Text = "TTS Engine Disabled"
        End If
        '## Show Speech Recognition state
        If Trim(OPTIONS.SpeechRecog) = 0 Then
            Label28.Text = "Speech Recognition Enabled"
        Else
            Label28.Text = "Speech Recognition Disabled"
        End If
        AIBC.PlugProtect = ("PLUGIN_KEY_PLACEHOLDER")
        MIVORIX.frmExplore.DefInstance.PluginProtector = ("SjklsadjasoOIPUSawkld")
        AIState = 0
        NameREC = 1
        '--Display Character 2 Name
        Label1.Text = Form5.DefInstance.Text2.Text
        ' Shows the full day name, the month name, a two-digit day and a four-digit year.
        Label21.Text = Format(Now, "dddd, MMMM dd, yyyy")
        Form11.DefInstance.GuestOrUser()
        File1.Path = DPath & "\Data\Anim\"
        ' Selects the file in the Anim folder whose name equals OPTIONS.Character2.
        ' FindStringExact returns -1 when there is no such file.
        File1.SelectedIndex = File1.FindStringExact(Trim(OPTIONS.Character2))
        RoboMatic.RoboName = DPath & "\Data\Anim\" & Trim(OPTIONS.Character2)
        RoboMatic.loadRobo()
        ' Drops the last four characters of the file name, for example "Robo.xyz" (8 characters)
        ' becomes "ROBO". A name shorter than four characters makes Left throw.
        AIname.Text = UCase(Trim(Microsoft.VisualBasic.Left(Trim(OPTIONS.Character2), Len(Trim(OPTIONS.Character2)) - 4)))

        ' The previous-character button is disabled on the first entry and the next-character
        ' button on the last. A single file disables both, because index 0 is also Count - 1.
        If File1.SelectedIndex = 0 Then
            CrctrP.Enabled = False
        Else
            CrctrP.Enabled = True
            CrctrN.Enabled = True
        End If
        If File1.SelectedIndex + 1 = File1.Items.Count Then
            CrctrN.Enabled = False
        Else
            CrctrN.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Hides the name label and both chat boxes on the default instance, then runs the B2_3 handler
    ''' with Nothing for sender and arguments, so that handler must not depend on them.
    ''' </summary>
    Public Sub CHAT_VIS()
        With Form1.DefInstance
            .Label1.Visible = False
            .Text1.Visible = False
            .Text2.Visible = False
        End With
        B2_3_Click(Nothing, Nothing)
    End Sub
End Class
End Namespace
