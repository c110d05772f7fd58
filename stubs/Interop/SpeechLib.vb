' Stand-in for the Speech API type library (SpeechLib, SAPI 5): a recognition context with no
' speech engine behind it. No recognizer is installed, so none is listed and no recognition event
' is ever raised; grammars keep the states they are given, and a command grammar file is read as
' XML, so a missing or broken file fails as it would with SAPI. Only the members the program calls.
Namespace SpeechLib

    Public Enum SpeechVoiceSpeakFlags
        SVSFlagsAsync = 1
        SVSFPurgeBeforeSpeak = 2
        SVSFIsNotXML = 16
    End Enum

    Public Enum SpeechRuleState
        SGDSInactive = 0
        SGDSActive = 1
    End Enum

    Public Enum SpeechLoadOption
        SLOStatic = 0
    End Enum

    Public Enum SpeechRecognitionType
        SRTStandard = 0
    End Enum

    Public Interface ISpeechObjectToken
        Function GetDescription() As String
    End Interface

    Public Interface ISpeechPhraseInfo
        Function GetText() As String
    End Interface

    Public Interface ISpeechRecoResult
        ReadOnly Property PhraseInfo() As ISpeechPhraseInfo
    End Interface

    Public Interface ISpeechRecoGrammar
        Sub DictationLoad(ByVal TopicName As String, ByVal LoadOption As SpeechLoadOption)
        Sub DictationSetState(ByVal State As SpeechRuleState)
        Sub CmdLoadFromFile(ByVal FileName As String, ByVal LoadOption As SpeechLoadOption)
        Sub CmdSetRuleIdState(ByVal RuleId As Integer, ByVal State As SpeechRuleState)
    End Interface

    Public Class SpSharedRecognizer
        ' The recognition engines installed: none.
        Public Function GetRecognizers() As ISpeechObjectToken()
            Return New ISpeechObjectToken() {}
        End Function
    End Class

    Public Class SpSharedRecoContext
        Public Event Recognition(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal RecognitionType As SpeechRecognitionType, ByVal Result As ISpeechRecoResult)
        Public Event FalseRecognition(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Result As ISpeechRecoResult)
        Public Event Hypothesis(ByVal StreamNumber As Integer, ByVal StreamPosition As Object, ByVal Result As ISpeechRecoResult)

        Public ReadOnly Recognizer As New SpSharedRecognizer

        Public Function CreateGrammar(ByVal GrammarId As Object) As ISpeechRecoGrammar
            Return New SpeechRecoGrammar
        End Function
    End Class

    Friend Class SpeechRecoGrammar
        Implements ISpeechRecoGrammar
        Private DictationState As SpeechRuleState
        Private RuleStates As New Collections.Generic.Dictionary(Of Integer, SpeechRuleState)

        Public Sub DictationLoad(ByVal TopicName As String, ByVal LoadOption As SpeechLoadOption) Implements ISpeechRecoGrammar.DictationLoad
        End Sub

        Public Sub DictationSetState(ByVal State As SpeechRuleState) Implements ISpeechRecoGrammar.DictationSetState
            DictationState = State
        End Sub

        Public Sub CmdLoadFromFile(ByVal FileName As String, ByVal LoadOption As SpeechLoadOption) Implements ISpeechRecoGrammar.CmdLoadFromFile
            Dim Rules As New Xml.XmlDocument
            Rules.Load(FileName)
        End Sub

        Public Sub CmdSetRuleIdState(ByVal RuleId As Integer, ByVal State As SpeechRuleState) Implements ISpeechRecoGrammar.CmdSetRuleIdState
            RuleStates(RuleId) = State
        End Sub
    End Class

    Public Class SpVoice
    End Class

End Namespace
