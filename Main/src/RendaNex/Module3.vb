' Connects a shared speech recognition context and a dictation grammar to Form1's text boxes, and
' hands reply text to a speech component on that form. It also looks up replies: it walks a fixed
' list of random-access dialogue files and stops at the first record whose request keywords match
' the sentence in Text2, then copies one of that record's responses into Text1. The loaders and
' searches share module-level state (AINUM, AILASTRECORD, TMPAI, SuccessToFind), so a loader must
' open a file and set the record count before a search routine reads it. SpeechRECPrepare must run
' before ControlRecognition because it creates Grammar and sets fGrammarLoaded. RNFChecker and
' SayRNF post a timed comment at fixed clock times, and RiskRNF stops the same minute from being
' handled twice.
Option Strict Off
Option Explicit On
Imports SpeechLib
Imports System.IO
Imports System.Messaging
Imports Microsoft.VisualBasic.Compatibility.VB6
Namespace RendaNex
Module Module3
	Declare Function sndPlaySound Lib "WINMM" Alias "sndPlaySoundA" (ByVal lpszSoundName As String, ByVal uFlags As Integer) As Integer
	''' <summary>
	''' Holds the latest result from any of the three recognition events; each handler stores it
	''' before calling Reco_Text, which reads only this field.
	''' </summary>
	Dim RecoResult As ISpeechRecoResult


    Private WithEvents Voice As SpVoice


    Private m_speakFlags As SpeechVoiceSpeakFlags


    Const EWX_LOGOFF As Short = 0
    Const EWX_SHUTDOWN As Short = 1
    Const EWX_REBOOT As Short = 2

    ''' <summary>
    ''' Stays Nothing until SpeechRECPrepare runs LoadGrammarObj, so ControlRecognition and
    ''' LoadDefaultCnCGrammar depend on that call coming first.
    ''' </summary>
    Public Grammar As ISpeechRecoGrammar
    'RC is the recognition context
    Public WithEvents RC As SpSharedRecoContext
    Dim indent As Short ' used for displaying properties
    Public fRecoEnabled As Boolean ' if the grammar is activated or not.
    ''' <summary>
    ''' Becomes True only after sol.xml loads from one of the two locations; while it is False,
    ''' ControlRecognition does nothing.
    ''' </summary>
    Dim fGrammarLoaded As Boolean
    ' set the speech recognition engine

    Public Sub SpeechRECPrepare()
        ' Any failure while creating the context, grammar or voice jumps to the message box and
        ' skips the remaining steps, so Voice can remain Nothing.
        On Error GoTo SpeechErrPoint
        Dim RC_Rec As ISpeechObjectToken ' the recognition enigne
        indent = 0
        fRecoEnabled = False
        fGrammarLoaded = False


        'initialize the recognition context
        RC = New SpSharedRecoContextClass

        For Each RC_Rec In RC.Recognizer.GetRecognizers()
            RC_Rec.GetDescription()
        Next

        ' The grammar object has to exist before LoadDefaultCnCGrammar loads command rules into
        ' it.
        LoadGrammarObj()
        LoadDefaultCnCGrammar()


        Voice = New SpVoice
        ' The three enum values are separate bits, so adding them gives the same value as Or:
        ' speak asynchronously, discard queued speech first, and read the text as SAPI XML.
        m_speakFlags = SpeechVoiceSpeakFlags.SVSFlagsAsync + SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak + SpeechVoiceSpeakFlags.SVSFIsXML

        Exit Sub

SpeechErrPoint:
        MsgBox("Error loading SAPI objects! Please make sure SAPI5.1 is correctly installed.", MsgBoxStyle.Critical)

    End Sub

    'activate the speech recognition engine
    Public Sub ControlRecognition()
        On Error GoTo Recoerror
        'activate or deactivate the recognition
        If fGrammarLoaded = True Then
            If fRecoEnabled = False Then
                Grammar.DictationSetState(SpeechRuleState.SGDSActive)
                'the grammar will be activated until you disable it.
                fRecoEnabled = True
            Else
                Grammar.DictationSetState(SpeechRuleState.SGDSInactive)
                fRecoEnabled = False
                Form1.DefInstance.Label16_Click(Form1.DefInstance.Label16, New System.EventArgs)
                Form1.DefInstance.Text2.Text = ""
                fRecoEnabled = True
                Grammar.DictationSetState(SpeechRuleState.SGDSActive)
            End If
        End If
        Exit Sub
Recoerror:
        MsgBox("Failed to activate the grammar. It is possible that your audio device is used by other application.")

    End Sub

    ''' <summary>
    ''' The final result is written to Text2 before ControlRecognition runs, so Label16_Click still
    ''' sees the recognised phrase before Text2 is cleared.
    ''' </summary>
    Private Sub RC_Recognition(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal RecognitionType As SpeechRecognitionType, ByVal Result As ISpeechRecoResult) Handles RC.Recognition
        RecoResult = Result

        Reco_Text()

        ControlRecognition()

    End Sub
    ''' <summary>
    ''' A false recognition still shows its text, but it does not go through ControlRecognition, so
    ''' Text2 keeps that text.
    ''' </summary>
    Private Sub RC_FalseRecognition(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Result As ISpeechRecoResult) Handles RC.FalseRecognition
        RecoResult = Result
        Reco_Text()
    End Sub

    ''' <summary>
    ''' Hypotheses refresh Text2 with partial text while the user is speaking; the later Recognition
    ''' event overwrites it.
    ''' </summary>
    Private Sub RC_Hypothesis(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Result As ISpeechRecoResult) Handles RC.Hypothesis
        RecoResult = Result
        Reco_Text()
    End Sub

    Private Sub Reco_Text()

        ' GetText(0, -1, True) returns every element from the first one and applies display
        ' attributes such as spacing.
        Form1.DefInstance.Text2.Text = RecoResult.PhraseInfo.GetText(0, -1, True)

    End Sub


    'create a dictation grammar obj

    Private Sub LoadGrammarObj()
        ' The grammar is created with ID 1. Dictation is loaded and then set inactive, so nothing
        ' is recognised until ControlRecognition activates it.
        Grammar = RC.CreateGrammar(1)
        Grammar.DictationLoad()
        Grammar.DictationSetState(SpeechRuleState.SGDSInactive)
    End Sub

    'load default voice commands and controls
    Private Sub LoadDefaultCnCGrammar()
        ' Resume Next lets the first load fail without stopping, so that Err.Number can be checked
        ' straight after it.
        On Error Resume Next
        'load the grammar from the current directory.

        Grammar.CmdLoadFromFile("sol.xml", SpeechLoadOption.SLODynamic)
        ' The first attempt uses the current directory. The retry uses GetPath() under GoTo
        ' handling, so a second failure reaches GramError and leaves fGrammarLoaded False.
        If Err.Number Then
            On Error GoTo GramError
            Grammar.CmdLoadFromFile(GetPath() + "\sol.xml", SpeechLoadOption.SLODynamic)
        End If
        ' SAPI treats rule ID 0 as all top-level rules, so every command rule starts inactive and
        ' only the dictation state changes later.
        Grammar.CmdSetRuleIdState(0, SpeechRuleState.SGDSInactive)
        fGrammarLoaded = True
        Exit Sub
GramError:
        fGrammarLoaded = False
    End Sub
    Public ConvertTTS As String
    Public AutoTTS As Integer
    ''' <summary>
    ''' With Option Strict Off the trimmed OPTIONS.TTS string is compared numerically, so a value of
    ''' 1 turns speech off. AutoTTS = 1 takes the upper-cased ATF.AutoTalk text, and any other value
    ''' speaks Text1 as it is.
    ''' </summary>
    Public Sub TTSOperation()
        If Trim(OPTIONS.TTS) = 1 Then Exit Sub
        If AutoTTS = 1 Then
            ConvertTTS = Trim(UCase(ATF.AutoTalk))
        Else
            ConvertTTS = Form1.DefInstance.Text1.Text
        End If
        Form1.DefInstance.RoboMatic.ConvertTTS = ConvertTTS
        Form1.DefInstance.RoboMatic.SpeakRobo()

    End Sub
    ''' <summary>
    ''' Name of a file under Data\Dialogue; it must be set before SpecialFileLoad or MainFileLoad is
    ''' called.
    ''' </summary>
    Dim FileLoad As String
    ''' <summary>
    ''' Reset to 0 when a search starts and set to -1 by a search routine on a match, at which point
    ''' TMPAI holds the matching record.
    ''' </summary>
    Public SuccessToFind As Short
    ''' <summary>
    ''' Chooses which of Respond1 through Respond9 to show; 0 is treated as 1.
    ''' </summary>
    Public RespondRank As Integer
    ''' <summary>
    ''' The S_ files are searched first with SpecialFileLoad (whole-sentence match), then the same
    ''' names without the prefix with MainFileLoad (keyword match), then the two fallback files. The
    ''' first match wins. Each file that does not match is closed before the next one is opened, so
    ''' FreeFile can hand out a number again.
    ''' </summary>
    Public Sub SearchFromAIBase()
        'All steps of IA happens here
        SuccessToFind = 0
        FileLoad = "S_Afraid.Dat"
        SpecialFileLoad()
        ' A match jumps straight to SuccessSearch and skips this FileClose, so the matching file
        ' stays open until ThisIsTheRespond.
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "S_Angry.Dat"
        SpecialFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "S_End.Dat"
        SpecialFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "S_Laugh.Dat"
        SpecialFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)

        FileLoad = "S_Smile.Dat"
        SpecialFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "S_Start.Dat"
        SpecialFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "S_Worried.Dat"
        SpecialFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "S_About.Dat"
        SpecialFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "S_Danger.Dat"
        SpecialFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "S_Architect.Dat"
        SpecialFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "S_Architect.Dat"
        SpecialFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "S_Normal.Dat"
        SpecialFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)

        FileLoad = "Afraid.Dat"
        MainFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "Angry.Dat"
        MainFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "End.Dat"
        MainFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "Laugh.Dat"
        MainFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "Smile.Dat"
        MainFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "Start.Dat"
        MainFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "Worried.Dat"
        MainFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "About.Dat"
        MainFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "Danger.Dat"
        MainFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "Architect.Dat"
        MainFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "Architect.Dat"
        MainFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)
        FileLoad = "Normal.Dat"
        MainFileLoad()
        If SuccessToFind = -1 Then GoTo SuccessSearch
        FileClose(AINUM)

        ' The fallback files are searched only when Text2 does not contain Label10's text, because
        ' InStr returns 0 when no match is found.
        If InStr(Form1.DefInstance.Text2.Text, Form1.DefInstance.Label10.Text) = 0 Then
            AIRECORDLEN = Len(AI)
            AINUM = FreeFile()
            FileOpen(AINUM, GetPath() + "\Data\Dialogue\FinalAM_ARE.Dat", OpenMode.Random, OpenAccess.Default, , AIRECORDLEN)
            AICURRENTRECORD = 1
            ' The record count is the file length divided by the record length; for example, a
            ' 2000-byte file with 200-byte records gives 10.
            AILASTRECORD = (FileLen(GetPath() + "\Data\Dialogue\FinalAM_ARE.DAT") / AIRECORDLEN)
            SearchLevels()
            If SuccessToFind = -1 Then GoTo SuccessSearch
            FileClose(AINUM)

            AIRECORDLEN = Len(AI)
            AINUM = FreeFile()
            FileOpen(AINUM, GetPath() + "\Data\Dialogue\OneWord.Dat", OpenMode.Random, OpenAccess.Default, , AIRECORDLEN)
            AICURRENTRECORD = 1
            AILASTRECORD = (FileLen(GetPath() + "\Data\Dialogue\OneWord.DAT") / AIRECORDLEN)
            ' OneWord.Dat switches to SearchLevels3 under TheLastSearch, but FinalAM_ARE.Dat
            ' always uses SearchLevels.
            If TheLastSearch = True Then
                SearchLevels3()
            Else
                SearchLevels()
            End If

            If SuccessToFind = -1 Then GoTo SuccessSearch
            FileClose(AINUM)
        End If
        ' When nothing matches, the reply step is skipped and Text1 keeps its previous text.
        GoTo ThisIsTheRespond
SuccessSearch:

        ' With RespondRank 3, only Respond3 is copied, trimmed and upper-cased. If that field is
        ' blank, no branch assigns anything and Text1 stays unchanged.
        If RespondRank = 0 Then RespondRank = 1
        If TMPAI.Respond1 = "" Then
        ElseIf RespondRank = 1 Then
            Form1.DefInstance.Text1.Text = Trim(UCase(TMPAI.Respond1))
        End If

        If TMPAI.Respond2 = "" Then
        ElseIf RespondRank = 2 Then
            Form1.DefInstance.Text1.Text = Trim(UCase(TMPAI.Respond2))
        End If
        If TMPAI.Respond3 = "" Then
        ElseIf RespondRank = 3 Then
            Form1.DefInstance.Text1.Text = Trim(UCase(TMPAI.Respond3))
        End If
        If TMPAI.Respond4 = "" Then
        ElseIf RespondRank = 4 Then
            Form1.DefInstance.Text1.Text = Trim(UCase(TMPAI.Respond4))
        End If
        If TMPAI.Respond5 = "" Then
        ElseIf RespondRank = 5 Then
            Form1.DefInstance.Text1.Text = Trim(UCase(TMPAI.Respond5))
        End If
        If TMPAI.Respond6 = "" Then
        ElseIf RespondRank = 6 Then
            Form1.DefInstance.Text1.Text = Trim(UCase(TMPAI.Respond6))
        End If
        If TMPAI.Respond7 = "" Then
        ElseIf RespondRank = 7 Then
            Form1.DefInstance.Text1.Text = Trim(UCase(TMPAI.Respond7))
        End If
        If TMPAI.Respond8 = "" Then
        ElseIf RespondRank = 8 Then
            Form1.DefInstance.Text1.Text = Trim(UCase(TMPAI.Respond8))
        End If
        If TMPAI.Respond9 = "" Then
        ElseIf RespondRank = 9 Then
            Form1.DefInstance.Text1.Text = Trim(UCase(TMPAI.Respond9))
        End If
ThisIsTheRespond:
        FileClose(AINUM)
    End Sub
    ''' <summary>
    ''' When True, both loaders and the OneWord search use SearchLevels3 instead of their usual
    ''' routine.
    ''' </summary>
    Public TheLastSearch As Boolean = False
    ''' <summary>
    ''' A record matches only when Request1 and every other keyword that is not blank are found in
    ''' Text2 as whole words. Padding both the sentence and each keyword with spaces is what keeps
    ''' "IT" from matching inside "WAIT".
    ''' </summary>
    Public Sub SearchLevels()
        ' A count of zero is raised to 1, so the loop always reads at least record 1. On Exit For,
        ' TMPAI keeps the matched record for SearchFromAIBase.
        If AILASTRECORD = 0 Then AILASTRECORD = 1
        For AIRECNUM = 1 To AILASTRECORD
            FileGet(AINUM, TMPAI, AIRECNUM)
            If InStr(" " & UCase(Form1.DefInstance.Text2.Text) & " ", " " & UCase(Trim(TMPAI.Request1)) & " ", CompareMethod.Text) Then
                If Trim(TMPAI.Request2) = "" Or InStr(" " & UCase(Form1.DefInstance.Text2.Text) & " ", " " & UCase(Trim(TMPAI.Request2)) & " ", CompareMethod.Text) Then
                    If Trim(TMPAI.Request3) = "" Or InStr(" " & UCase(Form1.DefInstance.Text2.Text) & " ", " " & UCase(Trim(TMPAI.Request3)) & " ", CompareMethod.Text) Then
                        If Trim(TMPAI.Request4) = "" Or InStr(" " & UCase(Form1.DefInstance.Text2.Text) & " ", " " & UCase(Trim(TMPAI.Request4)) & " ", CompareMethod.Text) Then
                            If Trim(TMPAI.Request5) = "" Or InStr(" " & UCase(Form1.DefInstance.Text2.Text) & " ", " " & UCase(Trim(TMPAI.Request5)) & " ", CompareMethod.Text) Then
                                If Trim(TMPAI.Request6) = "" Or InStr(" " & UCase(Form1.DefInstance.Text2.Text) & " ", " " & UCase(Trim(TMPAI.Request6)) & " ", CompareMethod.Text) Then
                                    If Trim(TMPAI.Request7) = "" Or InStr(" " & UCase(Form1.DefInstance.Text2.Text) & " ", " " & UCase(Trim(TMPAI.Request7)) & " ", CompareMethod.Text) Then
                                        If Trim(TMPAI.Request8) = "" Or InStr(" " & UCase(Form1.DefInstance.Text2.Text) & " ", " " & UCase(Trim(TMPAI.Request8)) & " ", CompareMethod.Text) Then
                                            If Trim(TMPAI.Request9) = "" Or InStr(" " & UCase(Form1.DefInstance.Text2.Text) & " ", " " & UCase(Trim(TMPAI.Request9)) & " ", CompareMethod.Text) Then
                                                SuccessToFind = -1
                                                Exit For
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Holds the minute in which SayRNF last ran. Its starting value of 100 can never equal a
    ''' minute, so the first check always continues.
    ''' </summary>
    Public RiskRNF As Integer = 100 '---------- for RNF Search to happen once.
    ''' <summary>
    ''' Compares the whole trimmed, upper-cased Text2 with Request1 through Request8 in turn; for
    ''' example, " hello " matches a Request3 of "HELLO". A keyword contained in a longer sentence
    ''' does not count.
    ''' </summary>
    Public Sub SearchLevels2()
        If AILASTRECORD = 0 Then AILASTRECORD = 1
        For AIRECNUM = 1 To AILASTRECORD
            FileGet(AINUM, TMPAI, AIRECNUM)
            If Trim(UCase(Form1.DefInstance.Text2.Text)) = Trim(UCase(TMPAI.Request1)) Then
                SuccessToFind = -1
                Exit For
            ElseIf Trim(UCase(Form1.DefInstance.Text2.Text)) = Trim(UCase(TMPAI.Request2)) Then
                SuccessToFind = -1
                Exit For
            ElseIf Trim(UCase(Form1.DefInstance.Text2.Text)) = Trim(UCase(TMPAI.Request3)) Then
                SuccessToFind = -1
                Exit For
            ElseIf Trim(UCase(Form1.DefInstance.Text2.Text)) = Trim(UCase(TMPAI.Request4)) Then
                SuccessToFind = -1
                Exit For
            ElseIf Trim(UCase(Form1.DefInstance.Text2.Text)) = Trim(UCase(TMPAI.Request5)) Then
                SuccessToFind = -1
                Exit For
            ElseIf Trim(UCase(Form1.DefInstance.Text2.Text)) = Trim(UCase(TMPAI.Request6)) Then
                SuccessToFind = -1
                Exit For
            ElseIf Trim(UCase(Form1.DefInstance.Text2.Text)) = Trim(UCase(TMPAI.Request7)) Then
                SuccessToFind = -1
                Exit For
            ElseIf Trim(UCase(Form1.DefInstance.Text2.Text)) = Trim(UCase(TMPAI.Request8)) Then
                SuccessToFind = -1
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Opens FileLoad on a fresh file number and leaves it open, because SearchFromAIBase decides
    ''' when to close it. It differs from MainFileLoad only by using the exact-match search when
    ''' TheLastSearch is False.
    ''' </summary>
    Public Sub SpecialFileLoad()
        AIRECORDLEN = Len(AI)
        AINUM = FreeFile()
        FileOpen(AINUM, GetPath() + "\Data\Dialogue\" + FileLoad, OpenMode.Random, OpenAccess.Default, , AIRECORDLEN)
        AICURRENTRECORD = 1
        AILASTRECORD = (FileLen(GetPath() + "\Data\Dialogue\" + FileLoad) / AIRECORDLEN)
        If TheLastSearch = True Then
            SearchLevels3()
        Else
            SearchLevels2()
        End If
    End Sub
    Public Sub MainFileLoad()
        AIRECORDLEN = Len(AI)
        AINUM = FreeFile()
        FileOpen(AINUM, GetPath() + "\Data\Dialogue\" + FileLoad, OpenMode.Random, OpenAccess.Default, , AIRECORDLEN)
        AICURRENTRECORD = 1
        AILASTRECORD = (FileLen(GetPath() + "\Data\Dialogue\" + FileLoad) / AIRECORDLEN)
        If TheLastSearch = True Then
            SearchLevels3()
        Else
            SearchLevels()
        End If
    End Sub
    ''' <summary>
    ''' Records with a blank Request1 are skipped. Each keyword passes if it is found with a space
    ''' after it or a space before it, so only one side needs a word boundary: "IT" passes in "WAIT
    ''' HERE" because "WAIT HERE " contains "IT ". A blank keyword after Request1 turns into a
    ''' search for " " in text ending with a space, so it always passes.
    ''' </summary>
    Public Sub SearchLevels3()
        If AILASTRECORD = 0 Then AILASTRECORD = 1
        For AIRECNUM = 1 To AILASTRECORD
            FileGet(AINUM, TMPAI, AIRECNUM)
            If Trim(TMPAI.Request1) = "" Then
            Else
                If InStr(1, UCase(Form1.DefInstance.Text2.Text) & " ", UCase(Trim(TMPAI.Request1)) & " ") Or InStr(1, " " & UCase(Form1.DefInstance.Text2.Text), " " & UCase(Trim(TMPAI.Request1))) Then
                    If InStr(1, UCase(Form1.DefInstance.Text2.Text) & " ", UCase(Trim(TMPAI.Request2)) & " ") Or InStr(1, " " & UCase(Form1.DefInstance.Text2.Text), " " & UCase(Trim(TMPAI.Request2))) Then
                        If InStr(1, UCase(Form1.DefInstance.Text2.Text) & " ", UCase(Trim(TMPAI.Request3)) & " ") Or InStr(1, " " & UCase(Form1.DefInstance.Text2.Text), " " & UCase(Trim(TMPAI.Request3))) Then
                            If InStr(1, UCase(Form1.DefInstance.Text2.Text) & " ", UCase(Trim(TMPAI.Request4)) & " ") Or InStr(1, " " & UCase(Form1.DefInstance.Text2.Text), " " & UCase(Trim(TMPAI.Request4))) Then
                                If InStr(1, UCase(Form1.DefInstance.Text2.Text) & " ", UCase(Trim(TMPAI.Request5)) & " ") Or InStr(1, " " & UCase(Form1.DefInstance.Text2.Text), " " & UCase(Trim(TMPAI.Request5))) Then
                                    If InStr(1, UCase(Form1.DefInstance.Text2.Text) & " ", UCase(Trim(TMPAI.Request6)) & " ") Or InStr(1, " " & UCase(Form1.DefInstance.Text2.Text), " " & UCase(Trim(TMPAI.Request6))) Then
                                        If InStr(1, UCase(Form1.DefInstance.Text2.Text) & " ", UCase(Trim(TMPAI.Request7)) & " ") Or InStr(1, " " & UCase(Form1.DefInstance.Text2.Text), " " & UCase(Trim(TMPAI.Request7))) Then
                                            If InStr(1, UCase(Form1.DefInstance.Text2.Text) & " ", UCase(Trim(TMPAI.Request8)) & " ") Or InStr(1, " " & UCase(Form1.DefInstance.Text2.Text), " " & UCase(Trim(TMPAI.Request8))) Then
                                                If InStr(1, UCase(Form1.DefInstance.Text2.Text) & " ", UCase(Trim(TMPAI.Request9)) & " ") Or InStr(1, " " & UCase(Form1.DefInstance.Text2.Text), " " & UCase(Trim(TMPAI.Request9))) Then
                                                    SuccessToFind = -1
                                                    Exit For
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Closes the file numbers kept by this module, Form1 and Form11, and deletes RMWP.TIC from the
    ''' current directory if it exists.
    ''' </summary>
    Public Sub PrepareRestart()
        FileClose(ATFNUM)
        FileClose(PEFNUM)
        FileClose(TFNUM)
        FileClose(OFNUM)
        FileClose(OSHFNUM)
        FileClose(TBFILE)
        FileClose(RNFNUM)
        FileClose(Form1.DefInstance.PAGEFILENUM)
        FileClose(Form11.DefInstance.AEHFileNum)
        FileClose(Form11.DefInstance.AEHOpFileNum)
        FileClose(Form11.DefInstance.AEHStFileNum)
        If System.IO.File.Exists("RMWP.TIC") = True Then Kill("RMWP.TIC")

    End Sub
    Public RNHour As Integer
    Public RNMinute As Integer
    Public RNAMPM As String
    Public RNDay As Integer
    Public RNMonth As Integer
    Public RNYear As Integer
    Public RNToday As String
    ''' <summary>
    ''' "hh" gives a 12-hour value from 01 to 12, so midnight shows as 12 with the AM designator.
    ''' "tt" returns the current culture's designator, which is then compared with "AM" and "PM".
    ''' </summary>
    Public Sub RNFChecker()
        RNHour = CInt(Format(Now(), "hh"))
        RNMinute = CInt(Format(Now(), "mm"))
        RNAMPM = Format(Now(), "tt")
        RNDay = CInt(Format(Now(), "dd"))
        RNMonth = CInt(Format(Now(), "MM"))
        RNYear = CInt(Format(Now(), "yyyy"))
        RNToday = Format(Now(), "dddd")
        ' Once SayRNF stores a minute, any later call in that same minute exits here. A later
        ' minute resets the guard to 100: after a comment at 2:00 AM the stored value is 0, and at
        ' 2:01 the check 1 > 0 resets it.
        If RNMinute > RiskRNF Then RiskRNF = 100
        If RiskRNF = RNMinute Then Exit Sub
        ' On 1 January this first branch is true at every minute of the day, so the time branches
        ' below do not apply that day.
        If RNDay = 1 And RNMonth = 1 Then
            SearchInRNF() '----------- Happy New Year !!
        ElseIf RNHour = 2 And RNMinute = 0 And RNAMPM = "AM" Then
            SearchInRNF()
        ElseIf RNHour = 4 And RNMinute = 31 And RNAMPM = "AM" Then
            SearchInRNF()
        ElseIf RNHour = 7 And RNMinute = 1 And RNAMPM = "PM" Then
            SearchInRNF()
        ElseIf RNHour = 1 And RNMinute = 1 And RNAMPM = "PM" Then
            SearchInRNF()
        ElseIf RNHour = 9 And RNMinute = 1 And RNAMPM = "AM" Then
            SearchInRNF()
        ElseIf RNHour = 12 And RNMinute = 0 And RNAMPM = "AM" Then
            SearchInRNF()
        ElseIf RNHour = 9 And RNMinute = 1 And RNAMPM = "AM" Then
            SearchInRNF()
        End If

    End Sub

    ''' <summary>
    ''' When OPTIONS.Writing is 0, the WTimer is stopped and the current lengths of Text1 and Text2
    ''' are recorded before Text1 is overwritten.
    ''' </summary>
    Public Sub SayRNF()
        If Trim(OPTIONS.Writing) = 0 Then
            Form1.DefInstance.WTimer.Stop()
            Form1.DefInstance.Wln1 = Len(Form1.DefInstance.Text1.Text)
            Form1.DefInstance.Wln2 = Len(Form1.DefInstance.Text2.Text)
        End If
        If Form1.DefInstance.Text1.Text = "WELCOME" Or Form1.DefInstance.Text1.Text = "LETS START MUSIC" Or Form1.DefInstance.Text1.Text = "MUSIC STOPED AND THE PLAYER HIDDEN" Then Form1.DefInstance.Text1.Text = ""
        ' Text6 is copied to PagesBrowser before the new comment is appended to it.
        Form1.DefInstance.PagesBrowser = Form1.DefInstance.Text6.Text
        Form1.DefInstance.Text1.Text = Trim(UCase(RNF.RNComment))
        Dim p As Integer
        ' Only the first "<TOD>" is replaced with the upper-cased weekday. InStr is 1-based and
        ' Select is 0-based, so in "HAVE A NICE <TOD>" p is 13 and selecting from 12 for 5
        ' characters gives "HAVE A NICE MONDAY".
        p = InStr(Form1.DefInstance.Text1.Text, "<TOD>")
        If p Then
            Form1.DefInstance.Text1.Select(p - 1, 5)
            Form1.DefInstance.Text1.SelectedText = UCase(RNToday)
        End If

        PrepareFontOptions()
        ' Placing the caret at the end makes the SelectedRtf assignment append Text1's formatted
        ' text to Text6 rather than replace it.
        Form1.DefInstance.Text6.SelectionStart = Form1.DefInstance.Text6.TextLength

        Form1.DefInstance.Text6.SelectedRtf = Form1.DefInstance.Text1.Rtf
        ' A TTS option of 0 speaks the comment; TTSOperation uses the same option and skips speech
        ' when it is 1.
        If Trim(OPTIONS.TTS) = 0 Then
            Form1.DefInstance.RoboMatic.ConvertTTS = Form1.DefInstance.Text1.Text
            Form1.DefInstance.RoboMatic.SpeakRobo()
        End If
        Form1.DefInstance.FlipPage()
        ' Stores the minute that RNFChecker last read, which blocks repeats until the clock moves
        ' on to another minute.
        RiskRNF = RNMinute
    End Sub

End Module
End Namespace
