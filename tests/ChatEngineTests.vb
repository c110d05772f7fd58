' The chat engine on the shipped dialogue data, driven as the main window drives it.
Public Class ChatEngineTests

    ' A copy of the shipped Data folder, so that learning writes to the copy.
    Friend Shared Function DataCopy() As String
        ' The forms and fonts that earlier tests left are finalized now, while this thread waits,
        ' not while it builds the next window (the host was seen to abort in libgdiplus's
        ' GdipDeleteFont on the finalizer thread then, and hang).
        GC.Collect()
        GC.WaitForPendingFinalizers()
        Dim Source As String = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(Path.Combine(Source, "Main", "src", "Data"))
            Source = Path.GetDirectoryName(Source)
        End While
        Source = Path.Combine(Source, "Main", "src", "Data")
        Dim Root As String = Path.Combine(Path.GetTempPath(), "chat" & Guid.NewGuid().ToString("N"))
        For Each F As String In Directory.GetFiles(Source, "*", SearchOption.AllDirectories)
            Dim Target As String = Path.Combine(Root, "Data", F.Substring(Source.Length + 1))
            Directory.CreateDirectory(Path.GetDirectoryName(Target))
            File.Copy(F, Target)
        Next
        Return Root
    End Function

    Private Shared Function Engine(Optional ByVal Root As String = Nothing) As AIBC.AIBC
        Dim AI As New AIBC.AIBC
        AI.DPath = If(Root, DataCopy())
        AI.RoboName = "ROBO"
        AI.PlugProtect = "PLUGIN_KEY_PLACEHOLDER"
        Return AI
    End Function

    ' The main window's order: a first pass, a second (TheLastSearch) pass on a miss, the <AM>
    ' filling on a hit, and the "not understood" line after two misses.
    Private Shared Function Ask(ByVal AI As AIBC.AIBC, ByVal Sentence As String) As String
        AI.Text2.Text = Sentence
        AI.Matrix1()
        If Not AI.SuccessToFind And Not AI.LRNActive Then
            AI.TheLastSearch = True
            AI.Text2.Text = Sentence
            AI.Matrix1()
            AI.TheLastSearch = False
        End If
        If Not AI.SuccessToFind Then
            AI.UnderStand()
            Return UCase(Trim(AI.IntroTXT))
        End If
        AI.YOUAREareyou()
        Return Replace(AI.Text1.Text, "<AM>", "")
    End Function

    <Fact>
    Public Sub GreetingRepliesAndCyclesThroughItsAlternatives()
        Dim AI As AIBC.AIBC = Engine()
        Assert.Equal("HELLO, NICE TO MEET YOU.", Ask(AI, "HELLO"))
        Assert.Equal("HI, HOW ARE YOU TODAY?", Ask(AI, "HI"))
        Assert.Equal("HEY THERE, GOOD TO SEE YOU.", Ask(AI, "HEY"))
        Assert.Equal("HELLO, NICE TO MEET YOU.", Ask(AI, "HELLO"))
        ' The counter is shared by every record: the next reply of another record is its second.
        Assert.Equal("BYE, TAKE CARE.", Ask(AI, "BYE"))
    End Sub

    <Fact>
    Public Sub WithoutTheKeyNothingIsSearched()
        Dim AI As AIBC.AIBC = Engine()
        AI.PlugProtect = "0"
        AI.Text1.Text = "OLD"
        AI.Text2.Text = "HELLO"
        AI.Matrix1()
        Assert.False(AI.SuccessToFind)
        Assert.Equal("OLD", AI.Text1.Text)
    End Sub

    <Fact>
    Public Sub SecondPassFillsTheStatementAndQuestionTags()
        Dim AI As AIBC.AIBC = Engine()
        Assert.Equal("WHY ARE YOU TIRED?", Ask(AI, "I AM TIRED"))
        Assert.Equal("DO YOU WANT ME TO BE TIRED", Ask(AI, "ARE YOU TIRED"))
    End Sub

    ' "YOU," is no whole word, so only the loose pass finds each word of "HOW OLD YOU" on its own.
    <Fact>
    Public Sub LoosePassFindsEachRequestWordApart()
        Assert.Equal("I AM AS OLD AS THIS PROGRAM.", Ask(Engine(), "HOW OLD ARE YOU, FRIEND"))
    End Sub

    <Fact>
    Public Sub CalculatorWorksOutTheSumAndRefusesAHalfOne()
        Dim AI As AIBC.AIBC = Engine()
        Assert.Equal("2+3 = 5", Ask(AI, "WHAT IS 2 PLUS 3"))
        Assert.Equal("16+2 = 18", Ask(AI, "WHAT IS SIXTEEN PLUS TWO"))
        Assert.Equal("1+2+3 = 6", Ask(AI, "WHAT IS 1 PLUS 2 PLUS 3"))
        Assert.Equal("I CAN'T CALCULATE THIS EQUATION, BE SURE THAT YOU TYPED IT RIGHT.", Ask(AI, "5 PLUS"))
    End Sub

    <Fact>
    Public Sub QuizzesLookUpCapitalsCountriesColoursAndOpposites()
        Dim AI As AIBC.AIBC = Engine()
        Assert.Equal("YES, THE CAPITAL OF FRANCE IS PARIS", Ask(AI, "IS PARIS THE CAPITAL OF FRANCE"))
        Assert.Equal("NO, THE CAPITAL OF ITALY IS ROME", Ask(AI, "WHAT IS THE CAPITAL OF ITALY"))
        Assert.Equal("YES, THE COUNTRY OF PARIS IS FRANCE", Ask(AI, "IS FRANCE THE COUNTRY OF PARIS"))
        Assert.Equal("NO, THE COUNTRY OF PARIS IS FRANCE", Ask(AI, "WHAT IS THE COUNTRY OF PARIS"))
        Assert.Contains("THE COLOR OF THE SKY", Ask(AI, "WHAT IS THE COLOR OF THE SKY"))
        Assert.Contains("BLUE", Ask(AI, "WHAT IS THE COLOR OF THE SKY"))
        Assert.Contains("IS BAD", Ask(AI, "WHAT IS THE OPPOSITE OF GOOD"))
    End Sub

    ' An article before the capital reaches the extras, which must still record the capital.
    <Fact>
    Public Sub CountryQuizKeepsTheCapitalAfterAnArticle()
        Assert.EndsWith("IS FRANCE", Ask(Engine(), "WHAT IS THE COUNTRY OF THE PARIS"))
    End Sub

    <Fact>
    Public Sub SpecialSubjectFillsTheTitle()
        Assert.Equal("SPORTS ARE GOOD FOR YOUR HEALTH.", Ask(Engine(), "TELL ME ABOUT FOOTBALL"))
    End Sub

    <Fact>
    Public Sub LearnedReplyIsFoundAgainAfterANewConnection()
        Dim Root As String = DataCopy()
        Dim AI As AIBC.AIBC = Engine(Root)
        Assert.Contains(Ask(AI, "XYZZY PLUGH"), {"I DIDN'T UNDERSTAND THAT, CAN YOU SAY IT ANOTHER WAY?", "SORRY, I DON'T KNOW WHAT YOU MEAN."})
        Assert.Equal("I DON'T KNOW, TELL ME WHAT IT IS.", Ask(AI, "WHAT IS A ZEBRA ?"))
        Assert.Equal("SHALL I SAVE IT?", Ask(AI, "AN ANIMAL WITH STRIPES"))
        Assert.Equal("SAVED, THANK YOU FOR TEACHING ME.", Ask(AI, "YES"))
        Assert.Equal("AN ANIMAL WITH STRIPES", Ask(Engine(Root), "WHAT IS A ZEBRA"))
    End Sub

    <Fact>
    Public Sub LearningIsCancelledByNo()
        Dim AI As AIBC.AIBC = Engine()
        Ask(AI, "XYZZY PLUGH")
        Ask(AI, "WHAT IS A ZEBRA ?")
        Assert.Equal("OK, I WON'T SAVE IT.", Ask(AI, "NO"))
        Assert.False(AI.LRNActive)
    End Sub

    <Fact>
    Public Sub IntroJokeAutoTalkAndTipsComeFromTheirFiles()
        Dim AI As AIBC.AIBC = Engine()
        AI.IntroEngine()
        Assert.Contains(AI.IntroTXT, File.ReadAllText(AI.DPath & "/Data/Dialogue/Intro.Dat"))
        AI.JokeDB()
        Assert.StartsWith("WHY DID THE COMPUTER", AI.IntroTXT.Replace("I WOULD TELL YOU A UDP", "WHY DID THE COMPUTER"))
        AI.ATFLoad()
        AI.ATFRecNo.SelectedIndex = -1
        AI.NextATF()
        Assert.Equal("ARE YOU STILL THERE?", AI.ATF)
        AI.NextATF() : AI.NextATF() : AI.NextATF()
        Assert.Equal("ARE YOU STILL THERE?", AI.ATF)
        AI.TFLoad()
        AI.TFRecNo.SelectedIndex = -1
        AI.NextTF() : AI.NextTF()
        Assert.Equal("USE THE UP AND DOWN KEYS TO BRING BACK WHAT YOU TYPED.", AI.TF)
    End Sub

    <Fact>
    Public Sub RepeatedSentenceIsToldBefore()
        Dim AI As AIBC.AIBC = Engine()
        Dim Here As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = AI.DPath
        Try
            AI.TellBefLoad()
            For Each Expected As String In {"I AM FINE, THANK YOU.", "I TOLD YOU BEFORE THAT VERY WELL, AND YOU?"}
                Ask(AI, "HOW ARE YOU ?")
                AI.TellingBefore()
                If Not AI.SuccessTellBef Then AI.SaveCurrentTellBef() : AI.NewTellBef()
                Assert.Equal(Expected, AI.Text1.Text)
            Next
            FileClose(AI.TBFILE)
        Finally
            Environment.CurrentDirectory = Here
        End Try
    End Sub
End Class
