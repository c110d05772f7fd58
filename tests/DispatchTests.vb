' The typed-command dispatchers of the main window, on a copy of the shipped data: shortcuts, the
' answers to the copy clash question, the explorer commands and the operations.
<Collection("Main window")>
Public Class DispatchTests

    Private Shared Function Window() As Main.Form1
        Main.Module3.DPath = ChatEngineTests.DataCopy()
        Return Main.Form1.DefInstance
    End Function

    ' An explorer window as the registered program opens it (the demo gives it no name).
    Private Shared Function Explorer() As Main.Form1
        Dim F As Main.Form1 = Window()
        Main.Module6.OPTIONS.DmoCon = "0"
        F.NewExp_Click(Nothing, Nothing)
        Return F
    End Function

    <Fact>
    Public Sub ShortFormBecomesItsRequest()
        Dim F As Main.Form1 = Window()
        Main.Module1.OSHFLoad()
        Try
            F.Text2.Text = "time"
            Main.Module1.SearchFromOperationsShortcutsFile()
            Assert.Equal("WHAT TIME IS IT", F.Text2.Text)
            F.Text2.Text = "time flies"
            Main.Module1.SearchFromOperationsShortcutsFile()
            Assert.Equal("time flies", F.Text2.Text)
        Finally
            FileClose(Main.Module1.OSHFNUM)
        End Try
    End Sub

    <Fact>
    Public Sub TimeRequestRunsTheTimeOperation()
        Dim F As Main.Form1 = Window()
        F.Text2.Text = "WHAT TIME IS IT ?"
        Main.Module2.SearchFromOperationsFile()
        Assert.True(Main.Module2.FoundOperation)
        Assert.Matches("^\d{1,2}:\d\d:\d\d", F.Text1.Text)
    End Sub

    ' The row's reply is in Text1 before the operation adds the character's name to it.
    <Fact>
    Public Sub OperationAddsToTheRowsReply()
        Dim F As Main.Form1 = Window()
        F.Label1.Text = "ROBO"
        F.Text2.Text = "SO WHAT IS YOUR NAME"
        Main.Module2.SearchFromOperationsFile()
        Assert.Equal("MY NAME IS ROBO", F.Text1.Text)
    End Sub

    <Fact>
    Public Sub UnknownSentenceIsLeftAlone()
        Dim F As Main.Form1 = Window()
        F.Text1.Text = "OLD"
        F.Text2.Text = "THE SKY IS BLUE"
        Main.Module2.SearchFromExplorerFile()
        Main.Module2.SearchFromOperationsFile()
        Assert.False(Main.Module2.FoundInExplorer)
        Assert.False(Main.Module2.FoundOperation)
        Assert.Equal("OLD", F.Text1.Text)
        Assert.Equal("THE SKY IS BLUE", F.Text2.Text)
    End Sub

    <Fact>
    Public Sub ExplorerCommandRunsItsRoutine()
        Dim F As Main.Form1 = Explorer()
        F.FrmExplore1.TreeViewButton.Pushed = False
        F.Text2.Text = "SHOW THE TREE VIEW"
        Main.Module2.SearchFromExplorerFile()
        Assert.True(Main.Module2.FoundInExplorer)
        Assert.True(F.FrmExplore1.TreeViewButton.Pushed)
    End Sub

    ' OPEN picks Explorer1, which finds no such item: the sentence goes on to the operations
    ' as it was sent, not padded by the routine.
    <Fact>
    Public Sub KeywordWithoutItemIsNotTaken()
        Dim F As Main.Form1 = Explorer()
        F.Text2.Text = "OPEN NOTHING OF THAT NAME"
        Main.Module2.SearchFromExplorerFile()
        Assert.False(Main.Module2.FoundInExplorer)
        Assert.Equal("OPEN NOTHING OF THAT NAME", F.Text2.Text)
    End Sub

    ' Two files to copy, the first already in the destination: Operation34 stops at it with the
    ' question, as after its dialogs (ContinueProcess skips them here).
    Private Shared Function CopyClash(ByVal F As Main.Form1, ByVal BothThere As Boolean) As String
        Dim Source As String = Path.Combine(Main.Module3.DPath, "From")
        Dim Target As String = Path.Combine(Main.Module3.DPath, "To")
        Directory.CreateDirectory(Source)
        Directory.CreateDirectory(Target)
        File.WriteAllText(Path.Combine(Source, "a.txt"), "new")
        File.WriteAllText(Path.Combine(Source, "b.txt"), "new")
        File.WriteAllText(Path.Combine(Target, "a.txt"), "old")
        If BothThere Then File.WriteAllText(Path.Combine(Target, "b.txt"), "old")
        Main.Operations_Part2.CLEAR_FILES_PROCESSES()
        Main.Operations_Part2.CopyingOrMoving = "Copy"
        ' Windows paths, as the file dialog gives them; the name is taken after the last "\".
        Main.Operations_Part2.AllCopyingThings.Items.Add(Source & "\a.txt")
        Main.Operations_Part2.AllCopyingThings.Items.Add(Source & "\b.txt")
        Main.Operations_Part2.ContinueProcess = True
        F.FolderDia1.SelectedPath = Target
        Main.Operations_Part2.Operation34()
        Assert.StartsWith("THE PASTE DESTINATION IS ALREADY CONTAIN THE FILE A.TXT", F.Text1.Text)
        Return Target
    End Function

    ' Sends an answer through SearchInPEF, with the phrase file open as after start.
    Private Shared Function Answer(ByVal F As Main.Form1, ByVal Text As String) As Boolean
        Main.Module1.PEFLoad()
        Try
            F.Text2.Text = Text
            Main.Module1.SearchInPEF()
            Return Main.Module1.PEFfound
        Finally
            FileClose(Main.Module1.PEFNUM)
        End Try
    End Function

    <Fact>
    Public Sub NoSkipsTheFileAndTheCopyGoesOn()
        Dim F As Main.Form1 = Window()
        ' With no question pending, NO is not an answer.
        Assert.False(Answer(F, "NO"))
        Dim Target As String = CopyClash(F, False)
        Assert.True(Answer(F, "NO"))
        Assert.Equal("1 File Copied    1 File Skipped    0 File Overwritten", F.Text1.Text)
        Assert.Equal("old", File.ReadAllText(Path.Combine(Target, "a.txt")))
        Assert.Equal("new", File.ReadAllText(Path.Combine(Target, "b.txt")))
    End Sub

    ' Operation34 answers the second clash itself once YES TO ALL was given.
    <Fact>
    Public Sub YesToAllOverwritesEveryClash()
        Dim F As Main.Form1 = Window()
        Dim Target As String = CopyClash(F, True)
        Assert.True(Answer(F, "YES TO ALL"))
        Assert.Equal("0 File Copied    0 File Skipped    2 File Overwritten", F.Text1.Text)
        Assert.Equal("new", File.ReadAllText(Path.Combine(Target, "a.txt")))
        Assert.Equal("new", File.ReadAllText(Path.Combine(Target, "b.txt")))
    End Sub

End Class
