Namespace Main
''' <summary>
''' The two phrase files opened at start (B2_13_Click) and kept open until PrepareRestart closes
''' them: the answers to the copy/move clash question (PEF) and the operation shortcuts (OSHF).
''' </summary>
Module Module1

#Region "Pending answers (PEF)"

    ''' <summary>
    ''' Record layout of Data\Dialogue\PEF.Dat. The file is fixed-width text, one record a line of
    ''' 31 bytes: the phrase the user may type (20 characters, upper case, space-padded), the
    ''' answer it stands for (10: YES TO ALL, YES, NO TO ALL or NO) and a line feed.
    ''' </summary>
    Public Structure PEFRecord
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=20), VBFixedString(20)> Public Phrase As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=10), VBFixedString(10)> Public Answer As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> Public LineEnd As String
    End Structure

    Public PEFNUM As Short
    Public PEFfound As Boolean
    Dim PEF_SHEAT As PEFRecord
    Dim PEFLASTRECORD As Integer

    ''' <summary>
    ''' Opens Data\Dialogue\FileName for reading records of RecordLen bytes, shared so that it can
    ''' stay open until the restart, and gives its number of records in LastRecord.
    ''' </summary>
    Function OpenPhraseFile(ByVal FileName As String, ByVal RecordLen As Integer, ByRef LastRecord As Integer) As Short
        Dim FNUM As Short
        FNUM = CShort(FreeFile())
        FileOpen(FNUM, DPath & "\Data\Dialogue\" & FileName, OpenMode.Random, OpenAccess.Read, OpenShare.Shared, RecordLen)
        LastRecord = FileLen(DPath & "\Data\Dialogue\" & FileName) \ RecordLen
        Return FNUM
    End Function

    Sub PEFLoad()
        PEFNUM = OpenPhraseFile("PEF.Dat", Len(PEF_SHEAT), PEFLASTRECORD)
    End Sub

    ''' <summary>
    ''' Answers the question Operation34 (copy) or Operation36 (move) leaves in Text1 when the
    ''' destination already holds the file: YES overwrites it, NO skips it, YES TO ALL overwrites
    ''' this and every later clash, NO TO ALL skips this and the files left. The run then resumes
    ''' with the next file, or its totals are shown. PEFfound tells Label16_Click the sentence was
    ''' such an answer.
    ''' </summary>
    Sub SearchInPEF()
        Dim PEFCURRENTRECORD As Integer
        Dim Answer As String = ""
        PEFfound = False
        ' A question is pending while the run's state still names a file whose copy is in the
        ' destination: CalculatingProcesses clears that state when a run ends.
        If AllCopyingThings.Items.Count = 0 Or CopyingOrignal = "" Then Exit Sub
        If Fso.FileExists(PasteDestination & CopyingOrignal) = False Then Exit Sub
        ' Operation34/36 call here themselves on a clash once YES TO ALL was given.
        If YesToAll = True Then
            Answer = "YES TO ALL"
        Else
            For PEFCURRENTRECORD = 1 To PEFLASTRECORD
                FileGet(PEFNUM, PEF_SHEAT, PEFCURRENTRECORD)
                If UCase(Trim(Form1.DefInstance.Text2.Text)) = Trim(PEF_SHEAT.Phrase) Then
                    Answer = Trim(PEF_SHEAT.Answer)
                    Exit For
                End If
            Next
            If Answer = "" Then Exit Sub
        End If
        PEFfound = True
        If Answer = "YES TO ALL" Or Answer = "YES" Then
            If Answer = "YES TO ALL" Then YesToAll = True
            If CopyingOrMoving = "Copy" Then
                Fso.CopyFile(CopyingThing, PasteDestination, True)
            Else
                ' A move does not replace a file, so the old copy goes first.
                Fso.DeleteFile(PasteDestination & CopyingOrignal, True)
                Fso.MoveFile(CopyingThing, PasteDestination)
            End If
            SuccessToCopy = True
            OverwrittenThingNo = OverwrittenThingNo + 1
        ElseIf Answer = "NO TO ALL" Then
            ' This file and every one after it are skipped, and the run ends here.
            SkippedThingNo = SkippedThingNo + AllCopyingThings.Items.Count - CopyingThingNo
            CopyingThingNo = AllCopyingThings.Items.Count - 1
        Else
            SkippedThingNo = SkippedThingNo + 1
        End If
        If (CopyingThingNo + 1) < AllCopyingThings.Items.Count Then
            ' ContinueProcess makes the operation skip its file and folder dialogs and go on from
            ' CopyingThingNo.
            CopyingThingNo = CopyingThingNo + 1
            ContinueProcess = True
            If CopyingOrMoving = "Copy" Then Call Operation34() Else Call Operation36()
        Else
            Call CalculatingProcesses()
        End If
    End Sub

#End Region

#Region "Operation shortcuts (OSHF)"

    ''' <summary>
    ''' Record layout of Data\Dialogue\OSHF.Dat. Fixed-width text, one record a line of 71 bytes:
    ''' the short form (20 characters, upper case, space-padded), the full request it stands for
    ''' (50, as the explorer and operations files word it) and a line feed.
    ''' </summary>
    Public Structure OSHFRecord
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=20), VBFixedString(20)> Public Shortcut As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=50), VBFixedString(50)> Public Request As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=1), VBFixedString(1)> Public LineEnd As String
    End Structure

    Public OSHFNUM As Short
    Dim OSHF_SHEAT As OSHFRecord
    Dim OSHFLASTRECORD As Integer

    Sub OSHFLoad()
        OSHFNUM = OpenPhraseFile("OSHF.Dat", Len(OSHF_SHEAT), OSHFLASTRECORD)
    End Sub

    ''' <summary>
    ''' Replaces a typed short form, the whole sentence, by its full request, so the searches
    ''' that follow see the request.
    ''' </summary>
    Sub SearchFromOperationsShortcutsFile()
        Dim OSHFCURRENTRECORD As Integer
        For OSHFCURRENTRECORD = 1 To OSHFLASTRECORD
            FileGet(OSHFNUM, OSHF_SHEAT, OSHFCURRENTRECORD)
            ' Text2 is still as typed here; Label16_Click upper-cases it afterwards.
            If UCase(Trim(Form1.DefInstance.Text2.Text)) = Trim(OSHF_SHEAT.Shortcut) Then
                Form1.DefInstance.Text2.Text = Trim(OSHF_SHEAT.Request)
                Exit For
            End If
        Next
    End Sub

#End Region

End Module
End Namespace
