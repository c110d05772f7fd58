' Sets up shared SAPI speech recognition with a dictation grammar and a command grammar loaded
' from sol.xml, and shows recognized text in Form1's Text2 box. It also handles text-to-speech and
' timed "RNF" announcements. SpeechRECPrepare must run first: it creates the context RC, then the
' grammar, then the voice, and ControlRecognition does nothing until fGrammarLoaded is set.
' RNFChecker matches the clock against fixed times to call SearchInRNFtime. SayRNF shows, logs and
' optionally speaks the event text, then stores the minute in RiskRNF so that minute does not fire
' again.
Namespace Main
Module Module3
    Public SuccessToFind As Short
Private Const EWX_LOGOFF As Short = 0
    Private Const EWX_SHUTDOWN As Short = 1
    Private Const EWX_REBOOT As Short = 2

    'Declare sndPlaySound Function Lib API used for sound playing-----------

    'Returns a positive integer if successful (nonzero), or 0 if an error occurs.
    'Requires the winmm.dll installed in the System (Windows) directory.

    Declare Function sndPlaySound Lib "WINMM" Alias "sndPlaySoundA" (ByVal lpszSoundName As String, ByVal uFlags As Integer) As Integer

    'Recognize Enabling
    Public Grammar As SpeechLib.ISpeechRecoGrammar
''' <summary>
''' RC raises the Recognition, FalseRecognition and Hypothesis events handled below, and each of
''' them copies its result into RecoResult.
''' </summary>
Public WithEvents RC As SpeechLib.SpSharedRecoContext
Private WithEvents Voice As SpeechLib.SpVoice

    Dim indent As Short
Public fRecoEnabled As Boolean
    ''' <summary>
    ''' Set only after the command grammar loads and rule 0 is activated, and it gates
    ''' ControlRecognition.
    ''' </summary>
    Dim fGrammarLoaded As Boolean
Private RecoResult As SpeechLib.ISpeechRecoResult

Private m_speakFlags As SpeechLib.SpeechVoiceSpeakFlags
Sub SpeechRECPrepare()
    Dim Token As SpeechLib.ISpeechObjectToken


    ' Any failure from creating the context onward lands in ErrProc, which leaves fGrammarLoaded
    ' False.
    On Error GoTo ErrProc
    indent = 0
    fRecoEnabled = False
    fGrammarLoaded = False

    RC = New SpeechLib.SpSharedRecoContext

    For Each Token In RC.Recognizer.GetRecognizers()
        Token.GetDescription()
    Next Token

    ' Order matters here: the grammar needs RC, and the command grammar needs Grammar.
    LoadGrammarObj()
    LoadDefaultCnCGrammar()
    Voice = New SpeechLib.SpVoice

    ' These enum values are bit flags, so adding them combines asynchronous speech, purging of
    ' pending speech, and plain non-XML text.
    m_speakFlags = SpeechLib.SpeechVoiceSpeakFlags.SVSFlagsAsync + SpeechLib.SpeechVoiceSpeakFlags.SVSFPurgeBeforeSpeak + SpeechLib.SpeechVoiceSpeakFlags.SVSFIsNotXML
    Exit Sub

ErrProc:
    MsgBox("You haven't installed speech recognition, Please make sure SAPI5.1 is correctly installed.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
    System.Diagnostics.Process.Start("http://www.speechvendor.example/RoboMatic_X1.html")

End Sub
Sub ControlRecognition()
    On Error GoTo Mybox
    If Not fGrammarLoaded Then Exit Sub
    ' When dictation is inactive it is switched on. Otherwise it is stopped, the Label16 click
    ' handler runs, Text2 is cleared and dictation is restarted, so dictation always ends active.
    If Not fRecoEnabled Then

        Grammar.DictationSetState(SpeechLib.SpeechRuleState.SGDSActive)
        fRecoEnabled = True
    Else
        Grammar.DictationSetState(SpeechLib.SpeechRuleState.SGDSInactive)
        fRecoEnabled = False
        Form1.DefInstance.Label16_Click(Form1.DefInstance.Label16, New System.EventArgs())
        Form1.DefInstance.Text2.Text = ""
        fRecoEnabled = True

        Grammar.DictationSetState(SpeechLib.SpeechRuleState.SGDSActive)
    End If

    Exit Sub
Mybox:
    MsgBox("Failed to activate the grammar. It is possible that your audio device is used by other application.")
End Sub
Private Sub RC_Recognition(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal RecognitionType As SpeechLib.SpeechRecognitionType, ByVal Result As SpeechLib.ISpeechRecoResult) Handles RC.Recognition
    RecoResult = Result
    Call Reco_Text()
    ' fRecoEnabled is already True at this point, so this call takes the restart branch after each
    ' final result.
    Call ControlRecognition()
End Sub
Private Sub RC_FalseRecognition(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Result As SpeechLib.ISpeechRecoResult) Handles RC.FalseRecognition
    RecoResult = Result
    Call Reco_Text()
End Sub
''' <summary>
''' Hypotheses update Text2 with partial text while the user is still speaking.
''' </summary>
Private Sub RC_Hypothesis(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Result As SpeechLib.ISpeechRecoResult) Handles RC.Hypothesis
    RecoResult = Result
    Call Reco_Text()
End Sub
Private Sub Reco_Text()
    Form1.DefInstance.Text2.Text = RecoResult.PhraseInfo.GetText
End Sub
Private Sub LoadGrammarObj()

    Grammar = RC.CreateGrammar(1)

    ' Dictation is loaded but left inactive until ControlRecognition turns it on.
    Grammar.DictationLoad("", SpeechLib.SpeechLoadOption.SLOStatic)

    Grammar.DictationSetState(SpeechLib.SpeechRuleState.SGDSInactive)

End Sub

Private Sub LoadDefaultCnCGrammar()
    On Error Resume Next
    ' The first attempt uses the current working directory. On failure it retries in DPath, and if
    ' the retry also fails, ErrProc2 leaves fGrammarLoaded False.
    Grammar.CmdLoadFromFile("sol.xml", SpeechLib.SpeechLoadOption.SLOStatic)

    If Err.Number Then
        ' Try the Application.Path
        On Error GoTo ErrProc2
        Grammar.CmdLoadFromFile(DPath & "\sol.xml", SpeechLib.SpeechLoadOption.SLOStatic)

    End If
    Grammar.CmdSetRuleIdState(0, SpeechLib.SpeechRuleState.SGDSActive)
    fGrammarLoaded = True
    Exit Sub
ErrProc2:
    fGrammarLoaded = False
End Sub

Public MainFDLG As New System.Windows.Forms.OpenFileDialog
Public MainSDLG As New System.Windows.Forms.SaveFileDialog
Public DPath As String = System.Windows.Forms.Application.StartupPath
Public ConvertTTS As String
Public AutoTTS As Integer
Public FirstName As String = "???"
''' <summary>
''' Holds the minute of the last announcement. 100 means none, because no minute value reaches 100.
''' </summary>
Public RiskRNF As Integer = 100
Sub TTSOperation() 'TTS Operation
    If Trim(OPTIONS.TTS) = 1 Then Exit Sub
    ' AutoTTS 1 speaks the upper-cased, trimmed ATF value. Any other value speaks Text1.
    If AutoTTS = 1 Then ConvertTTS = Trim(UCase(Form1.DefInstance.AIBC.ATF)) Else ConvertTTS = Form1.DefInstance.Text1.Text
    Form1.DefInstance.RoboMatic.ConvertTTS = ConvertTTS
    Form1.DefInstance.RoboMatic.SpeakRobo()
End Sub
Sub PrepareRestart()
    On Error Resume Next
    ' Resume Next lets the remaining closes and the Browse table clear run even if a file number
    ' is not open.
    FileClose(PEFNUM)
    FileClose(OSHFNUM)
    FileClose(Form1.DefInstance.AIBC.TBFILE)
    FileClose(Form11.DefInstance.AEHFileNum)
    FileClose(Form11.DefInstance.AEHOpFileNum)
    FileClose(Form11.DefInstance.AEHStFileNum)
    Form1.DefInstance.PBrowseCon.Execute("DELETE * FROM Browse")
End Sub
Public RNHour As Integer
Public RNMinute As Integer
Public RNAMPM As String
Public RNDay As Integer
Public RNMonth As Integer
Public RNToday As String
Sub RNFChecker()
    ' "hh" is a 12-hour clock, so the hour is 1–12 and RNAMPM tells AM from PM. For example, 19:01
    ' gives RNHour 7 with "PM".
    RNHour = Format(Now, "hh")
    RNMinute = Format(Now, "mm")
    ' The invariant culture keeps "tt" as AM/PM whatever the system locale is.
    RNAMPM = Now.ToString("tt", Globalization.CultureInfo.InvariantCulture)
    RNDay = Format(Now, "dd")
    RNMonth = Format(Now, "MM")
    RNToday = Format(Now, "dddd")
    ' Example: an announcement at 9:01 AM sets RiskRNF to 1, and later calls in that minute exit
    ' on the next line. At 9:02, 2 > 1 resets RiskRNF to 100.
    If RNMinute > RiskRNF Then RiskRNF = 100
    If RiskRNF = RNMinute Then Exit Sub
    ' Each match calls SearchInRNFtime and returns, so each call runs at most one search.
    If RNHour = 2 And RNMinute = 0 And RNAMPM = "AM" Then SearchInRNFtime() : Exit Sub
    If RNHour = 4 And RNMinute = 31 And RNAMPM = "AM" Then SearchInRNFtime() : Exit Sub
    If RNHour = 7 And RNMinute = 1 And RNAMPM = "PM" Then SearchInRNFtime() : Exit Sub
    If RNHour = 1 And RNMinute = 1 And RNAMPM = "PM" Then SearchInRNFtime() : Exit Sub
    If RNHour = 9 And RNMinute = 1 And RNAMPM = "AM" Then SearchInRNFtime() : Exit Sub
    If RNHour = 12 And RNMinute = 0 And RNAMPM = "AM" Then SearchInRNFtime() : Exit Sub
    If RNHour = 9 And RNMinute = 1 And RNAMPM = "AM" Then SearchInRNFtime() : Exit Sub
End Sub
Sub SayRNF()
    ' With Writing set to 0, it stops WTimer and records the current lengths of Text1 and Text2.
    If Trim(OPTIONS.Writing) = 0 Then
        Form1.DefInstance.WTimer.Stop()
        Form1.DefInstance.Wln1 = Len(Form1.DefInstance.Text1.Text)
        Form1.DefInstance.Wln2 = Len(Form1.DefInstance.Text2.Text)
    End If
    Form1.DefInstance.PagesBrowser = Form1.DefInstance.Text6.Text
    Form1.DefInstance.Text1.Text = Trim(UCase(RNFEvent))
    Dim Y As Integer
    ' InStr is 1-based and Select is 0-based, hence Y - 1, and 5 is the length of "<TOD>". For "IT
    ' IS <TOD>", Y is 7, so the selection starts at index 6. Only the first tag is replaced.
    Y = InStr(Form1.DefInstance.Text1.Text, "<TOD>")
    If Not Y = 0 Then Form1.DefInstance.Text1.Select(Y - 1, 5) : Form1.DefInstance.Text1.SelectedText = UCase(RNToday)
    PrepareFontOptions()
    ' Text1's formatted text is appended at the end of Text6, and then its last character is
    ' replaced by a line feed.
    Form1.DefInstance.Text6.SelectionStart = Form1.DefInstance.Text6.TextLength
    Form1.DefInstance.Text6.SelectedRtf = Form1.DefInstance.Text1.Rtf
    Form1.DefInstance.Text6.Select(Form1.DefInstance.Text6.TextLength - 1, 1) : Form1.DefInstance.Text6.SelectedText = vbLf
    If Trim(OPTIONS.TTS) = 0 Then Form1.DefInstance.RoboMatic.ConvertTTS = Form1.DefInstance.Text1.Text : Form1.DefInstance.RoboMatic.SpeakRobo()
    Form1.DefInstance.FlipPage()
    RiskRNF = RNMinute
End Sub


End Module
End Namespace
