' Browses and records a conversation history kept in three random-access files: one fixed-size
' record per conversation page, plus operation and state records that point back to a page by
' holding its number as text. GuestOrUser opens the three files for the user selected in Form5 or
' for the guest, and puts each current record on the last one. The save and new-record methods
' write the shared record buffers at those positions, and the show methods read them back into
' labels. Every page change runs ScrollRecogOP and ScrollRecogST before ShowAEHOpCurrentRecord and
' ShowAEHStCurrentRecord, because the recog methods reset the scroll offsets that the show methods
' continue from. Each scroll-bar step then shows the next or previous two operation and state
' records of that page.
Namespace Main
Friend Class Form11

    ''' <summary>
    ''' Background images for Panel1, Panel2 and Panel3, loaded from files in Form11_Load.
    ''' </summary>
    Dim PanChange1 As Image
    Dim PanChange2 As Image
    Dim PanChange3 As Image

    ''' <summary>
    ''' Default instance returned by DefInstance. The constructor fills it when DefInstance is
    ''' creating the form, or when this form's class holds the program entry point.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As Form11
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' A form created while DefInstance is initializing becomes the default instance. Otherwise it
    ''' does so only if its class declares the entry point, and any exception from that reflection
    ''' check is swallowed so construction still finishes. An existing default instance is never
    ''' replaced here.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Creates a new form on first use or after the stored one is disposed. It sets
    ''' m_InitializingDefInstance around the constructor call so the constructor registers that form
    ''' as the default. The setter replaces the stored instance directly.
    ''' </summary>
    Public Shared Property DefInstance() As Form11
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New Form11()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As Form11)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    'keep all user conversations in pages saved on the hard disk
    Public AEHSheat As AEH
    ''' <summary>
    ''' File number, record length and current and last record positions of the page file. Records
    ''' are numbered from 1, and GuestOrUser sets all four.
    ''' </summary>
    Public AEHFileNum As Short
    Public AEHRecordLen As Integer
    Public AEHCurrentRecord As Integer
    Public AEHLastRecord As Integer
    ''' <summary>
    ''' These values are copied into the LastState, Warn and Operation fields by
    ''' SaveAEHCurrentRecord; AEHStCount adds 1 to AEHWarn.
    ''' </summary>
    Public AEHRoboLastState As String
    Public AEHWarn As Integer
    Public AEHOperations As Integer

    ''' <summary>
    ''' Saves the record being filled before appending, because SaveAEHOpCurrentRecord writes at
    ''' AEHOpCurrentRecord, which moves to the new blank last record only at the end. The blank
    ''' record is written at once so the file length already counts it.
    ''' </summary>
    Sub NewAEHOp()
        SaveAEHOpCurrentRecord()
        AEHOpLastRecord = AEHOpLastRecord + 1
        AEHOpSheat.Page = ""
        AEHOpSheat.Operation = ""
        FilePut(AEHOpFileNum, AEHOpSheat, AEHOpLastRecord)

        AEHOpCurrentRecord = AEHOpLastRecord
    End Sub

    ''' <summary>
    ''' Buffer, file number and positions for the operations file. The buffer is shared by reads and
    ''' writes, so each FileGet overwrites whatever was put into it.
    ''' </summary>
    Public AEHOpSheat As AEHOp
    Public AEHOpFileNum As Short
    Public AEHOpRecordLen As Integer
    Public AEHOpCurrentRecord As Integer
    Public AEHOpLastRecord As Integer

    'To save the records in AEH_OP file
    Public Sub SaveAEHOpCurrentRecord()
        ' Tags the operation with the page number as trimmed text, which is how ScrollRecogOP and
        ' ShowAEHOpCurrentRecord match it to a page later; the operation text comes from Form1's
        ' Text2.
        AEHOpSheat.Page = Trim(AEHCurrentRecord)
        AEHOpSheat.Operation = Trim(Form1.DefInstance.Text2.Text)
        FilePut(AEHOpFileNum, AEHOpSheat, AEHOpCurrentRecord)
    End Sub

    'record scrolling to specify how many operations take place in each conversation
    Dim ScrollOP1 As Integer
    Dim ScrollOP2 As Integer
    ''' <summary>
    ''' Last Scroll1 value that was handled; Scroll1_Scroll compares against it to tell the
    ''' direction of a move.
    ''' </summary>
    Dim OriginalScrollOP As Integer
    ''' <summary>
    ''' Counts matching records in pairs while ScrollRecogOP sizes Scroll1.
    ''' </summary>
    Dim Item2ScrollOP As Integer

    ''' <summary>
    ''' Sizes Scroll1 so each position shows two operation records of the current page. The counter
    ''' starts at -1, and the maximum grows on every second match from the third on: 0 to 2 matches
    ''' give a maximum of 1, 3 or 4 give 2, and 5 or 6 give 3. It also resets ScrollOP2 and the
    ''' remembered value so the show method searches again from record 1.
    ''' </summary>
    Sub ScrollRecogOP()
        ScrollOP2 = 0
        'make the value of the scroll bar = 1
        Scroll1.Maximum = 1
        Scroll1.Value = 1
        OriginalScrollOP = 1
        Item2ScrollOP = -1
        'read the AEHOP file from the beginning
        For AEHOpCurrentRecord = 1 To AEHOpLastRecord
            FileGet(AEHOpFileNum, AEHOpSheat, AEHOpCurrentRecord)
            'if the page number is equal with the current record of the conversation file
            If Trim(AEHOpSheat.Page) = Trim(AEHCurrentRecord) Then
                'increase the counter by 1
                Item2ScrollOP = Item2ScrollOP + 1
                'if the counter = 2
                If Item2ScrollOP = 2 Then
                    'increase the length of the scroll bar by 1
                    Scroll1.Maximum = Scroll1.Maximum + 1
                    'reset the counter
                    Item2ScrollOP = 0
                End If
            End If
        Next
        'if the scroll bar max value = 1
        If Scroll1.Maximum = 1 Then
            'disable the scroll bar
            Scroll1.Enabled = False
        Else
            'enable the scroll bar
            Scroll1.Enabled = True
        End If
    End Sub

    'To fill up labels with data in the current record of conversation
    Public Sub ShowAEHOpCurrentRecord()
        ' Shows up to two operation records of the current page. The first match after ScrollOP2
        ' goes to Label5, with its record number in Label1; the next match goes to Label6 and
        ' Label3. ScrollOP2 is then left two below the second match, or two below the last record
        ' when there is none, so adding 2 on a forward scroll starts the next search just after
        ' the records shown. Example with page records at 3, 4, 5 and 6: ScrollOP2 0 shows 3 and 4
        ' and leaves 2; a forward scroll makes it 4, which shows 5 and 6.
        Label7.Text = CStr(AEHCurrentRecord)
        'read the AEHOP file from the end of the first scroll
        'until the beginning of the second scroll
        For ScrollOP1 = ScrollOP2 + 1 To AEHOpLastRecord
            FileGet(AEHOpFileNum, AEHOpSheat, ScrollOP1)
            'if the first label equal with the page number
            If Trim(AEHOpSheat.Page) = Trim(AEHCurrentRecord) Then
                Label5.Text = Trim(AEHOpSheat.Operation)
                Label1.Text = CStr(ScrollOP1)
                Exit For
            ElseIf ScrollOP1 = AEHOpLastRecord Then
                Label1.Text = ""
                Label5.Text = ""
                Label3.Text = ""
                Label6.Text = ""
                Exit Sub
            End If
        Next ScrollOP1
        'read the AEHOP file from the beginning of the second scroll
        'until the end of the second scroll
        For ScrollOP2 = ScrollOP1 + 1 To AEHOpLastRecord
            FileGet(AEHOpFileNum, AEHOpSheat, ScrollOP2)
            'if the first label equal with the page number
            If Trim(AEHOpSheat.Page) = Trim(AEHCurrentRecord) Then
                'show the sentence in the 2nd label
                Label6.Text = Trim(AEHOpSheat.Operation)
                Label3.Text = CStr(ScrollOP2)
                ScrollOP2 = ScrollOP2 - 2
                Exit For
                'if it read all the second scroll and did not find the page number
            ElseIf ScrollOP2 = AEHOpLastRecord Then
                'clear the label3
                Label3.Text = ""
                Label6.Text = ""
                ScrollOP2 = ScrollOP2 - 2
                Exit For
            End If
        Next ScrollOP2
    End Sub

    'New record for state recognition
    Sub NewAEHSt()
        ' Same order as NewAEHOp. The filled state record is saved at AEHStCurrentRecord before a
        ' blank one, with empty page, sentence and state, is appended and made current.
        SaveAEHStCurrentRecord()
        AEHStLastRecord = AEHStLastRecord + 1
        AEHStSheat.Page = ""
        AEHStSheat.SEN = ""
        AEHStSheat.State = ""
        FilePut(AEHStFileNum, AEHStSheat, AEHStLastRecord)

        AEHStCurrentRecord = AEHStLastRecord
    End Sub

    ''' <summary>
    ''' Buffer and positions for the states file. AEHStateRecog is the state text that
    ''' SaveAEHStCurrentRecord writes with each record.
    ''' </summary>
    Public AEHStSheat As AEHSt
    Public AEHStFileNum As Short
    Public AEHStRecordLen As Integer
    Public AEHStCurrentRecord As Integer
    Public AEHStLastRecord As Integer
    Public AEHStateRecog As String

    'To save the records in AEH_ST file
    Public Sub SaveAEHStCurrentRecord()
        ' Stores the page number as trimmed text for matching, Form1's Text2 as the sentence and
        ' AEHStateRecog as the state.
        AEHStSheat.Page = Trim(AEHCurrentRecord)
        AEHStSheat.SEN = Trim(Form1.DefInstance.Text2.Text)
        AEHStSheat.State = AEHStateRecog
        FilePut(AEHStFileNum, AEHStSheat, AEHStCurrentRecord)
    End Sub

    'record scrolling to specify how many states take place in each conversation
    Dim ScrollST1 As Integer
    ''' <summary>
    ''' Where ShowAEHStCurrentRecord begins its next search, kept two below the last record it
    ''' showed.
    ''' </summary>
    Dim ScrollST2 As Integer
    ''' <summary>
    ''' Last Scroll2 value that was handled, used by Scroll2_Scroll to detect direction.
    ''' </summary>
    Dim OriginalScrollST As Integer
    Dim Item2ScrollST As Integer

    ''' <summary>
    ''' Same pairing as ScrollRecogOP, applied to the states file: 4 state records on the current
    ''' page give Scroll2 a maximum of 2, and a single position leaves the bar disabled. The loop
    ''' counter is AEHStCurrentRecord, which ends at AEHStLastRecord + 1.
    ''' </summary>
    Sub ScrollRecogST()
        ScrollST2 = 0
        'make the value of the scroll bar = 1
        Scroll2.Maximum = 1
        Scroll2.Value = 1
        OriginalScrollST = 1
        Item2ScrollST = -1

        'read the AEHST file from the beginning
        For AEHStCurrentRecord = 1 To AEHStLastRecord
            FileGet(AEHStFileNum, AEHStSheat, AEHStCurrentRecord)
            'if the page number is equal with the current record of the conversation file
            If Trim(AEHStSheat.Page) = Trim(AEHCurrentRecord) Then
                'increase the counter by 1
                Item2ScrollST = Item2ScrollST + 1
                'if the counter = 2
                If Item2ScrollST = 2 Then
                    'increase the length of the scroll bar by 1
                    Scroll2.Maximum = Scroll2.Maximum + 1
                    'reset the counter
                    Item2ScrollST = 0
                End If
            End If
        Next
        'if the scroll bar max value = 1
        If Scroll2.Maximum = 1 Then
            'disable the scroll bar
            Scroll2.Enabled = False
        Else
            'enable the scroll bar
            Scroll2.Enabled = True
        End If
    End Sub

    'To fill up labels with data in the current record of conversation
    Public Sub ShowAEHStCurrentRecord()
        ' Works like ShowAEHOpCurrentRecord with two label pairs. The first match fills Label12
        ' with the sentence and Label10 with the state; the second fills Label11 and Label9. No
        ' record numbers are shown.
        Label8.Text = CStr(AEHCurrentRecord)
        'read the AEHST file from the end of the first scroll
        'until the beginning of the second scroll
        For ScrollST1 = ScrollST2 + 1 To AEHStLastRecord
            FileGet(AEHStFileNum, AEHStSheat, ScrollST1)
            'if the first label equal with the page number
            If Trim(AEHStSheat.Page) = Trim(AEHCurrentRecord) Then
                Label12.Text = Trim(AEHStSheat.SEN)
                Label10.Text = Trim(AEHStSheat.State)
                Exit For
            ElseIf ScrollST1 = AEHStLastRecord Then
                Label9.Text = ""
                Label10.Text = ""
                Label11.Text = ""
                Label12.Text = ""
                Exit Sub
            End If
        Next ScrollST1
        'read the AEHST file from the beginning of the second scroll
        'until the end of the second scroll
        For ScrollST2 = ScrollST1 + 1 To AEHStLastRecord
            FileGet(AEHStFileNum, AEHStSheat, ScrollST2)
            'if the first label equal with the page number
            If Trim(AEHStSheat.Page) = Trim(AEHCurrentRecord) Then
                'show the sentence in the 2nd label
                Label11.Text = Trim(AEHStSheat.SEN)
                Label9.Text = Trim(AEHStSheat.State)
                ScrollST2 = ScrollST2 - 2
                Exit For
                'if it read all the second scroll and did not find the page number
            ElseIf ScrollST2 = AEHStLastRecord Then
                'clear the second labels
                Label9.Text = ""
                Label11.Text = ""
                ScrollST2 = ScrollST2 - 2
                Exit For
            End If
        Next ScrollST2
    End Sub

    'To show up the data in the current record
    Public Sub ShowAEHCurrentRecord()
        ' Reads page AEHCurrentRecord into the shared AEHSheat buffer and copies its trimmed
        ' fields to the default instance's controls, so the text appears there whichever instance
        ' calls this. HISPAGE shows position over count, such as "3 / 7".
        FileGet(AEHFileNum, AEHSheat, AEHCurrentRecord)
        DefInstance.Conv.Text = Trim(AEHSheat.Coversation)
        DefInstance.RoboName.Text = Trim(AEHSheat.RoboName)
        DefInstance.UserName.Text = Trim(AEHSheat.UserName)
        DefInstance.AEHDate.Text = Trim(AEHSheat.AEHDate)
        DefInstance.AEHTime.Text = Trim(AEHSheat.AEHTime)
        DefInstance.Err.Text = Trim(AEHSheat.AllError)
        DefInstance.Oper.Text = Trim(AEHSheat.Operation)
        DefInstance.Warn.Text = Trim(AEHSheat.Warn)
        DefInstance.Rep.Text = Trim(AEHSheat.AllReplies)
        DefInstance.HISPAGE.Text = AEHCurrentRecord.ToString & " / " & AEHLastRecord.ToString
        DefInstance.AEHLastState.Text = Trim(AEHSheat.LastState)
    End Sub

    'To save the data to the current record
    Sub SaveAEHCurrentRecord()
        ' Form1 shows "???" when no user name is known, and that case is stored as a blank name
        ' rather than as the marker.
        If Trim(Form1.DefInstance.Label10.Text) = "???" Then
            AEHSheat.UserName = ""
        Else
            AEHSheat.UserName = Form1.DefInstance.Label10.Text
        End If
        AEHSheat.RoboName = Form1.DefInstance.Label1.Text
        ' Date and time are taken at the moment of saving. The date pattern gives weekday, day,
        ' month name and year.
        AEHSheat.AEHDate = Format(Now, "dddd,dd MMMM, yyyy")
        AEHSheat.AEHTime = Format(Now, "h:mm:ss tt")
        AEHSheat.AllError = Form1.DefInstance.Label11.Text
        AEHSheat.AllReplies = Form1.DefInstance.Label8.Text
        AEHSheat.Coversation = Form1.DefInstance.Text6.Text
        ' The integer counters are converted to text for the four-character Operation and Warn
        ' fields.
        AEHSheat.Operation = AEHOperations
        AEHSheat.Warn = AEHWarn
        AEHSheat.LastState = AEHRoboLastState
        ' Overwrites the record at AEHCurrentRecord, so callers must position it first, as NewAEH
        ' does before appending.
        FilePut(AEHFileNum, AEHSheat, AEHCurrentRecord)
    End Sub

    Private Sub HISBUTTON2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HISBUTTON2.Click
        ' Moving forward always makes Previous usable. Next is turned off when the move lands on
        ' the last page, for example going from 6 to 7 of 7.
        HISBUTTON5.Enabled = True

        If AEHCurrentRecord = AEHLastRecord - 1 Then
            HISBUTTON2.Enabled = False
        End If

        AEHCurrentRecord = AEHCurrentRecord + 1

        ShowAEHCurrentRecord()
        ' The recog methods run before the show methods because they reset the scroll offsets the
        ' show methods read; otherwise a new page would be searched from the old page's offset.
        ScrollRecogOP()
        ShowAEHOpCurrentRecord()
        ScrollRecogST()
        ShowAEHStCurrentRecord()

    End Sub
    ''' <summary>
    ''' Opens the page, operations and states files in random mode. When Form5's Check1 is set, it
    ''' uses the selected user's files and creates that user's history folder first; otherwise it
    ''' uses the shared guest files. Each last record is the file length divided by the record
    ''' length, so a file five records long gives 5, and the current record is placed on it. The
    ''' files stay open until a caller closes them with FileClose.
    ''' </summary>
    Sub GuestOrUser()
        If Form5.DefInstance.Check1.Checked = True Then

            If System.IO.Directory.Exists(DPath + "\Data\History\" + Form5.DefInstance.UserCombo.SelectedItem) = False Then
                System.IO.Directory.CreateDirectory(DPath + "\Data\History\" + Form5.DefInstance.UserCombo.SelectedItem)
            End If
            'To read conversation file
            AEHRecordLen = Len(AEHSheat)
            ' FreeFile is called just before each FileOpen, because it only skips numbers that are
            ' already open; three calls made before any FileOpen would return the same number each
            ' time.
            AEHFileNum = FreeFile()
            FileOpen(AEHFileNum, DPath + "\Data\History\" + Form5.DefInstance.UserCombo.SelectedItem + "\" + Form5.DefInstance.UserCombo.SelectedItem + ".AEH", OpenMode.Random, , , AEHRecordLen)

            AEHLastRecord = FileLen(DPath + "\Data\History\" + Form5.DefInstance.UserCombo.SelectedItem + "\" + Form5.DefInstance.UserCombo.SelectedItem + ".AEH") / AEHRecordLen
            ' Zero means a new, empty file. Counting it as one record gives the views a first page
            ' to show and a position 1 to write later.
            If AEHLastRecord = 0 Then
                AEHLastRecord = 1
                AEHCurrentRecord = 1
            End If
            AEHCurrentRecord = AEHLastRecord

            'to read AEH_OP file
            AEHOpRecordLen = Len(AEHOpSheat)
            AEHOpFileNum = FreeFile()
            FileOpen(AEHOpFileNum, DPath + "\Data\History\" + Form5.DefInstance.UserCombo.SelectedItem + "\" + Form5.DefInstance.UserCombo.SelectedItem + "_OP.AEH", OpenMode.Random, , , AEHOpRecordLen)

            AEHOpLastRecord = FileLen(DPath + "\Data\History\" + Form5.DefInstance.UserCombo.SelectedItem + "\" + Form5.DefInstance.UserCombo.SelectedItem + "_OP.AEH") / AEHOpRecordLen
            If AEHOpLastRecord = 0 Then
                AEHOpLastRecord = 1
                AEHOpCurrentRecord = 1
            End If
            AEHOpCurrentRecord = AEHOpLastRecord

            'to read AEH_ST file
            AEHStRecordLen = Len(AEHStSheat)
            AEHStFileNum = FreeFile()
            FileOpen(AEHStFileNum, DPath + "\Data\History\" + Form5.DefInstance.UserCombo.SelectedItem + "\" + Form5.DefInstance.UserCombo.SelectedItem + "_ST.AEH", OpenMode.Random, , , AEHStRecordLen)

            AEHStLastRecord = FileLen(DPath + "\Data\History\" + Form5.DefInstance.UserCombo.SelectedItem + "\" + Form5.DefInstance.UserCombo.SelectedItem + "_ST.AEH") / AEHStRecordLen
            If AEHStLastRecord = 0 Then
                AEHStLastRecord = 1
                AEHStCurrentRecord = 1
            End If
            AEHStCurrentRecord = AEHStLastRecord
        Else
            'To read conversation file
            AEHRecordLen = Len(AEHSheat)
            AEHFileNum = FreeFile()
            FileOpen(AEHFileNum, DPath & "\Data\History\" & "Guest.AEH", OpenMode.Random, , , AEHRecordLen)

            AEHLastRecord = FileLen(DPath & "\Data\History\" & "Guest.AEH") / AEHRecordLen
            If AEHLastRecord = 0 Then
                AEHLastRecord = 1
                AEHCurrentRecord = 1
            End If
            AEHCurrentRecord = AEHLastRecord

            'To read AEH_OP file
            AEHOpRecordLen = Len(AEHOpSheat)
            AEHOpFileNum = FreeFile()
            FileOpen(AEHOpFileNum, DPath & "\Data\History\" & "Guest_OP.AEH", OpenMode.Random, , , AEHOpRecordLen)

            AEHOpLastRecord = FileLen(DPath & "\Data\History\" & "Guest_OP.AEH") / AEHOpRecordLen
            If AEHOpLastRecord = 0 Then
                AEHOpLastRecord = 1
                AEHOpCurrentRecord = 1
            End If
            AEHOpCurrentRecord = AEHOpLastRecord

            'To read AEH_ST file
            AEHStRecordLen = Len(AEHStSheat)
            AEHStFileNum = FreeFile()
            FileOpen(AEHStFileNum, DPath & "\Data\History\" & "Guest_ST.AEH", OpenMode.Random, , , AEHStRecordLen)

            AEHStLastRecord = FileLen(DPath & "\Data\History\" & "Guest_ST.AEH") / AEHStRecordLen
            If AEHStLastRecord = 0 Then
                AEHStLastRecord = 1
                AEHStCurrentRecord = 1
            End If
            AEHStCurrentRecord = AEHStLastRecord
        End If
    End Sub

    'Creating a new record
    Sub NewAEH()
        'Save the current record which is filled
        SaveAEHCurrentRecord()
        ' Saves the filled page at AEHCurrentRecord, then clears the shared buffer and writes it
        ' as a new last record so the next save fills that page. The save must come first because
        ' it uses the current record before that record is moved.
        AEHLastRecord = AEHLastRecord + 1
        'Clear the new record
        AEHSheat.Coversation = ""
        AEHSheat.UserName = ""
        AEHSheat.RoboName = ""
        AEHSheat.AEHDate = ""
        AEHSheat.AEHTime = ""
        AEHSheat.AllError = ""
        AEHSheat.AllReplies = ""
        AEHSheat.Warn = ""
        AEHSheat.Operation = ""
        AEHSheat.LastState = ""

        FilePut(AEHFileNum, AEHSheat, AEHLastRecord)

        AEHCurrentRecord = AEHLastRecord

    End Sub

    Private Sub HISBUTTON5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HISBUTTON5.Click
        ' Going back always re-enables Next. Previous is turned off when the move reaches page 1,
        ' that is, when leaving page 2; the views then refresh in the same order as for Next.
        HISBUTTON2.Enabled = True

        If AEHCurrentRecord = 2 Then
            HISBUTTON5.Enabled = False
        End If

        AEHCurrentRecord = AEHCurrentRecord - 1

        ShowAEHCurrentRecord()
        ScrollRecogOP()
        ShowAEHOpCurrentRecord()
        ScrollRecogST()
        ShowAEHStCurrentRecord()

    End Sub

    Private Sub HISBUTTON6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HISBUTTON6.Click
        ' All three files are closed before the guest files are deleted, since Kill cannot remove
        ' a file that is still open. GuestOrUser then reopens the files; random-mode FileOpen
        ' creates deleted guest files again empty, so their count starts at 1.
        FileClose(AEHFileNum)
        FileClose(AEHOpFileNum)
        FileClose(AEHStFileNum)
        If Form5.DefInstance.Check2.Checked = True Then
            Kill(DPath & "\Data\History\" & "Guest" & ".AEH")
            Kill(DPath & "\Data\History\" & "Guest_OP.AEH")
            Kill(DPath & "\Data\History\" & "Guest_ST.AEH")
        End If
        GuestOrUser()
        ShowAEHCurrentRecord()
        ScrollRecogOP()
        ShowAEHOpCurrentRecord()
        ScrollRecogST()
        ShowAEHStCurrentRecord()
        ' The view is on the last page: one page after the guest's history is cleared, while a
        ' user's pages stay, so Previous is on only when pages come before it.
        HISBUTTON5.Enabled = AEHCurrentRecord > 1
        HISBUTTON2.Enabled = False
    End Sub

    Private Sub HISBUTTON7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HISButton7.Click
        ' Switches to the guest history, shows the states panel and locks the user login controls.
        Label55.Text = "Guest events"
        HISButton8.Enabled = True
        HISButton7.Enabled = False
        User.Enabled = False
        Pass.Enabled = False
        Button2.Enabled = False
        Panel2.Visible = False
        Panel3.Visible = True
        ' A user's files, opened here by Form5.UserAccess, give way to the guest's.
        FileClose(AEHFileNum, AEHOpFileNum, AEHStFileNum)
        ' GuestOrUser picks its files by Check1, while PrepareGuest acts only when Check2 is set.
        Form5.DefInstance.Check2.Checked = True
        GuestOrUser()

        ' GuestOrUser leaves the current page on the last one; the guest view starts at page 1
        ' instead, and PrepareGuest sets the buttons for that page.
        AEHCurrentRecord = 1
        PrepareGuest()

        ShowAEHCurrentRecord()
        ScrollRecogOP()
        ShowAEHOpCurrentRecord()
        ScrollRecogST()
        ShowAEHStCurrentRecord()
    End Sub

    Private Sub HISBUTTON8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HISButton8.Click

        ' Only the controls change here; the open files stay as they are. Pass and Button2 stay
        ' off until a user is chosen in User, which raises User_SelectedIndexChanged.
        Label55.Text = "User events"
        HISButton8.Enabled = False
        HISButton7.Enabled = True
        User.Enabled = True
        Pass.Enabled = False
        Button2.Enabled = False

    End Sub

    Private Sub Scroll2_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Scroll2.Scroll
        ' Scroll can fire more than once for the same value, so only a change from
        ' OriginalScrollST moves the search start. Each change shifts ScrollST2 by two records,
        ' one scroll position's worth.
        If Scroll2.Value > OriginalScrollST Then
            OriginalScrollST = Scroll2.Value
            ScrollST2 = ScrollST2 + 2
            ShowAEHStCurrentRecord()
        End If
        If Scroll2.Value < OriginalScrollST Then
            OriginalScrollST = Scroll2.Value
            ScrollST2 = ScrollST2 - 2
            ShowAEHStCurrentRecord()
        End If
    End Sub

    Private Sub Scroll1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Scroll1.Scroll
        ' Same as Scroll2_Scroll, for operations: forward adds 2 to ScrollOP2 so the next search
        ' starts just after the two records shown, and backward subtracts 2.
        If Scroll1.Value > OriginalScrollOP Then
            OriginalScrollOP = Scroll1.Value
            ScrollOP2 = ScrollOP2 + 2
            ShowAEHOpCurrentRecord()
        End If
        If Scroll1.Value < OriginalScrollOP Then
            OriginalScrollOP = Scroll1.Value
            ScrollOP2 = ScrollOP2 - 2
            ShowAEHOpCurrentRecord()
        End If
    End Sub
    ''' <summary>
    ''' Each MouseMove handler puts a hint for the control under the pointer in Label14.
    ''' </summary>
    Private Sub Button2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button2.MouseMove
        Label14.Text = "Click this button after choosing user name and writing the password"
    End Sub
    Private Sub Pass_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pass.MouseMove
        Label14.Text = "Write the password of selected user name"
    End Sub
    Private Sub User_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles User.MouseMove
        Label14.Text = "Choose user name to open his/her events and history"
    End Sub
    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        Label14.Text = "AEH Engine - Version 1"
    End Sub
    Private Sub HISBUTTON6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HISBUTTON6.MouseMove
        Label14.Text = "Delete all recorded conversations and events"
    End Sub
    Private Sub Button4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseMove
        Label14.Text = "Switch to recorded operations"
    End Sub
    Private Sub Button3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button3.MouseMove
        Label14.Text = "Switch to recorded states"
    End Sub
    Private Sub Button1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseMove
        Label14.Text = "Close this window"
    End Sub
    Private Sub HISBUTTON2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HISBUTTON2.MouseMove
        Label14.Text = "Next page"
    End Sub
    Private Sub HISBUTTON5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HISBUTTON5.MouseMove
        Label14.Text = "Previous page"
    End Sub
    Private Sub HISButton8_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HISButton8.MouseMove
        Label14.Text = "Switch to user events"
    End Sub
    Private Sub HISButton7_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HISButton7.MouseMove
        Label14.Text = "Switch to guest events"
    End Sub

    ''' <summary>
    ''' Acts only in guest mode, marked by Form5's Check2.
    ''' </summary>
    Sub PrepareGuest()

        If Form5.DefInstance.Check2.Checked = True Then

            ' The last page disables both buttons, page 1 disables Previous, any page before the
            ' last enables Next, and any page after the first enables Previous.
            If AEHCurrentRecord = AEHLastRecord Then
                HISBUTTON5.Enabled = False
                HISBUTTON2.Enabled = False
            End If

            If AEHCurrentRecord = 1 Then
                HISBUTTON5.Enabled = False
            End If

            If AEHCurrentRecord < AEHLastRecord Then
                HISBUTTON2.Enabled = True
            End If

            If AEHCurrentRecord > 1 Then
                HISBUTTON5.Enabled = True
            End If


            ' The guest view opens on the states panel, so the button that switches to states is
            ' turned off and the user list is locked.
            Label55.Text = "Guest events"
            HISButton7.Enabled = False
            Button3.Enabled = False
            User.Enabled = False
            Panel2.Visible = False
            Panel3.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' User-mode counterpart of PrepareGuest, gated by Check1, with the same button rules.
    ''' </summary>
    Sub PrepareUser()

        If Form5.DefInstance.Check1.Checked = True Then

            If AEHCurrentRecord = AEHLastRecord Then
                HISBUTTON5.Enabled = False
                HISBUTTON2.Enabled = False
            End If

            If AEHCurrentRecord = 1 Then
                HISBUTTON5.Enabled = False
            End If

            If AEHCurrentRecord < AEHLastRecord Then
                HISBUTTON2.Enabled = True
            End If

            If AEHCurrentRecord > 1 Then
                HISBUTTON5.Enabled = True
            End If

            Label55.Text = "User events"
            HISButton8.Enabled = False
            Button3.Enabled = False
            User.Enabled = True
            Panel2.Visible = False
            Panel3.Visible = True
            ' Form5 fills its user list, and the same user is selected here. Selecting it can
            ' raise User_SelectedIndexChanged, which enables Pass and Button2, so those two are
            ' disabled after the selection.
            Form5.DefInstance.ADDINGUSERS()
            User.SelectedItem = Form5.DefInstance.UserCombo.SelectedItem

            Pass.Enabled = False
            Button2.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' When OPTIONS.History is 0, records a "Warning" state for the current page and counts it in
    ''' AEHWarn. It acts through DefInstance, so the default form's files and counters are used
    ''' whichever instance calls it.
    ''' </summary>
    Sub AEHStCount()
        If Trim(OPTIONS.History) = 0 Then
            DefInstance.AEHStateRecog = "Warning"
            ' NewAEHSt saves the same record once more before appending a blank one, so the
            ' warning stays on the record that was current and later states go to the new one.
            DefInstance.SaveAEHStCurrentRecord()
            DefInstance.NewAEHSt()
            DefInstance.AEHWarn = DefInstance.AEHWarn + 1
        End If
    End Sub

    Private Sub Form11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The images are read from the data folder. The three history files must already be open,
        ' because the show methods read them right after.
        PanChange1 = Image.FromFile(DPath & "\Data\PICS\AEH.X1")
        PanChange2 = Image.FromFile(DPath & "\Data\PICS\AEH_Operations.X1")
        PanChange3 = Image.FromFile(DPath & "\Data\PICS\AEH_States.X1")

        Panel1.BackgroundImage = PanChange1
        Panel2.BackgroundImage = PanChange2
        Panel3.BackgroundImage = PanChange3

        ShowAEHCurrentRecord()
        ScrollRecogOP()
        ShowAEHOpCurrentRecord()
        ScrollRecogST()
        ShowAEHStCurrentRecord()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The files are reopened before closing because the dialog is only hidden and DefInstance
        ' keeps using it. GuestOrUser also puts the current records back on the last page. The
        ' dialog result ends the dialog, which enables the main window again (Hide does not).
        FileClose(AEHFileNum)
        FileClose(AEHOpFileNum)
        FileClose(AEHStFileNum)
        GuestOrUser()
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Button4 and Button3 toggle between the operations panel, Panel2, and the states panel,
        ' Panel3. Each disables its own button while its panel is shown.
        Button3.Enabled = True
        Button4.Enabled = False
        Label13.Text = "Operations in details"
        Panel3.Visible = False
        Panel2.Visible = True
    End Sub

    Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Button3.Enabled = False
        Button4.Enabled = True
        Label13.Text = "States in details"
        Panel3.Visible = True
        Panel2.Visible = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Form5.DefInstance.UserAccess()
    End Sub

    Private Sub User_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles User.SelectedIndexChanged
        ' Choosing another user clears any typed password and enables the password box and the
        ' login button.
        Pass.Enabled = True
        Pass.Text = ""
        Button2.Enabled = True
    End Sub


    ''' <summary>
    ''' Page record of the history file. The fixed lengths give every record the same size, as
    ''' random-mode FileGet and FilePut need to find record n.
    ''' </summary>
    Public Structure AEH
        <VBFixedString(500), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=500)> Dim Coversation As String
        <VBFixedString(20), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=20)> Dim UserName As String
        <VBFixedString(20), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=20)> Dim RoboName As String
        <VBFixedString(15), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=15)> Dim AEHTime As String
        <VBFixedString(30), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=30)> Dim AEHDate As String
        <VBFixedString(40), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=40)> Dim LastState As String
        <VBFixedString(4), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=4)> Dim Warn As String
        <VBFixedString(4), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=4)> Dim Operation As String
        <VBFixedString(4), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=4)> Dim AllError As String
        <VBFixedString(4), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=4)> Dim AllReplies As String
    End Structure

    ''' <summary>
    ''' Operation record. Page holds the page number as up to three characters of text, compared
    ''' after trimming.
    ''' </summary>
    Public Structure AEHOp
        <VBFixedString(3), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=3)> Dim Page As String
        <VBFixedString(50), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=50)> Dim Operation As String
    End Structure

    ''' <summary>
    ''' State record, tied to a page the same way, holding the sentence and the recognized state.
    ''' </summary>
    Public Structure AEHSt
        <VBFixedString(3), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=3)> Dim Page As String
        <VBFixedString(40), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=40)> Dim SEN As String
        <VBFixedString(20), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=20)> Dim State As String
    End Structure
End Class
End Namespace
