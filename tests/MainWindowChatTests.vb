' Chat in the main window: start chat, send, the input history, the typewriter, auto-talk and tips,
' the Tip and State toggles and the command pick-list, through the window's own controls.
<Collection("Main window")>
Public Class MainWindowChatTests
    Implements IDisposable

    Private ReadOnly Folder As String = Directory.GetCurrentDirectory()
    Private ReadOnly F As Main.Form1

    ' A new main window with chat started (not one other tests used unshown), on a copy of the data;
    ' the told-before file (TellBef.DAT, in the working folder) starts empty in the copy.
    Public Sub New()
        Main.Form1.DefInstance.Dispose()
        F = StartTests.Opened("0")
        Directory.SetCurrentDirectory(Main.Module3.DPath)
        F.B2_13_Click(F.B2_13, EventArgs.Empty)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        F.Close()
        FileClose()
        Directory.SetCurrentDirectory(Folder)
    End Sub

    ' Raises a control's event as Windows Forms does, so the Handles clauses run.
    Private Shared Sub Raise(ByVal Target As Object, ByVal Name As String, ByVal Args As Object)
        Target.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, {Args})
    End Sub

    ' Types a line and presses Enter in the input box; returns the reply. The Enter key's character
    ' must not follow into the emptied box.
    Private Function Say(ByVal Line As String) As String
        Dim Enter As New KeyEventArgs(Keys.Enter)
        F.Text2.Text = Line
        Raise(F.Text2, "OnKeyDown", Enter)
        Assert.True(Enter.SuppressKeyPress)
        Return F.RISK1
    End Function

    <Fact>
    Public Sub StartChatShowsTheIntroAndStartsAutoTalk()
        Assert.NotEqual("", Trim(F.AIBC.IntroTXT))
        Assert.Equal(UCase(F.AIBC.IntroTXT & Main.Module4.RNFEvent), F.TextBox1.Text)
        Assert.True(F.TextBox1.Visible)
        Assert.Equal(F.Text1.Text, F.RoboMatic.ConvertTTS)
        Assert.True(F.ATFTimer.Enabled)
        Assert.Equal(40000, F.ATFTimer.Interval)
        Assert.True(F.Tip.Enabled And F.State.Enabled)
        F.Lnch_Strt.PerformClick()
        Assert.Equal("YOU ARE ALREADY STARTED !!!", F.Text1.Text)
    End Sub

    ' The engine answers (the host's key is the one it checks), and the exchange joins the page.
    <Fact>
    Public Sub EnterSendsAndTheReplyJoinsThePage()
        Assert.Equal("HELLO, NICE TO MEET YOU.", Say("hello"))
        Assert.Equal("HELLO" & vbLf & "HELLO, NICE TO MEET YOU." & vbLf, F.Text6.Text)
        Assert.Equal({"HELLO", "HELLO, NICE TO MEET YOU."}, F.Text1.Lines.Take(2))
        Assert.Equal("1", F.Label8.Text)
        Assert.Equal("0", Trim(F.Label11.Text))
        Assert.Equal("HELLO, NICE TO MEET YOU.", F.RoboMatic.ConvertTTS)
        Assert.Equal("", F.Text2.Text)
    End Sub

    <Fact>
    Public Sub EmptySendLabelChangesNothing()
        F.Text2.Text = "  "
        Raise(F.Label16, "OnClick", EventArgs.Empty)
        Assert.Equal("0", Trim(F.Label8.Text))
        Assert.Equal("", F.Text6.Text)
    End Sub

    ' Each message is kept once, and Up from the empty box brings back the last one.
    <Fact>
    Public Sub UpAndDownWalkTheEarlierInputs()
        Say("hello")
        Say("what is 2 plus 3")
        Assert.Equal({"hello", "what is 2 plus 3", "what is 2 plus 3"}, F.Send_Store.Items.Cast(Of String)().ToArray())
        Raise(F.Text2, "OnKeyDown", New KeyEventArgs(Keys.Up))
        Assert.Equal("what is 2 plus 3", F.Text2.Text)
        Raise(F.Text2, "OnKeyDown", New KeyEventArgs(Keys.Up))
        Assert.Equal("hello", F.Text2.Text)
        Raise(F.Text2, "OnKeyDown", New KeyEventArgs(Keys.Down))
        Assert.Equal("what is 2 plus 3", F.Text2.Text)
    End Sub

    ' Each repeat climbs one step and writes a warning record; the sixth says bye.
    <Fact>
    Public Sub RepeatingASentenceClimbsTheWarningLadder()
        Dim Warnings As Integer = Main.Form11.DefInstance.AEHWarn
        Say("hello")
        Assert.Equal("I FORGET TO TELL YOU THAT I HATE PEOPLE WHO REPEATS THEM SELVES", Say("hello"))
        Assert.Equal("ARE YOU GOING TO REPEAT YOUR SELF ?", Say("hello"))
        Assert.Equal(Warnings + 2, Main.Form11.DefInstance.AEHWarn)
        Say("hello") : Say("hello") : Say("hello")
        Assert.Equal("I HAVE WARNED YOU BEFORE FOR REPEATING YOUR SELF ... BYE", Say("hello"))
    End Sub

    ' A question answered before gets the "told you before" prefix in the shown reply.
    <Fact>
    Public Sub AnsweredQuestionAgainIsToldBefore()
        Dim First As String = Say("what is the capital of france")
        Say("hello")
        Assert.Equal("I TOLD YOU BEFORE THAT " & First, Say("what is the capital of france"))
    End Sub

    ' <N> becomes the user's first name, or goes with its comma for a guest (???).
    <Fact>
    Public Sub NamePlaceholderTakesTheUsersName()
        F.Text1.Text = "HELLO, <N>."
        F.CallName()
        Assert.Equal("HELLO.", F.Text1.Text)
        F.Label10.Text = "SAM SMITH" : Main.Module3.FirstName = "SAM"
        Try
            F.Text1.Text = "HELLO, <N>."
            F.CallName()
            Assert.Equal("HELLO, SAM.", F.Text1.Text)
        Finally
            Main.Module3.FirstName = "???"
        End Try
    End Sub

    ' The page is typed out one character a tick until it matches the reply pane.
    <Fact>
    Public Sub TypewriterWritesThePageOut()
        Say("hello")
        Assert.True(F.WTimer.Enabled)
        Assert.True(F.TextBox1.TextLength < F.Text1.TextLength)
        Dim Limit As Date = Now.AddSeconds(30)
        While F.WTimer.Enabled And Now < Limit
            Application.DoEvents()
        End While
        Assert.Equal(F.Text1.Text, F.TextBox1.Text)
    End Sub

    ' Every interval an auto-talk line joins the page; with the Tip pane open a tip shows too.
    <Fact>
    Public Sub AutoTalkAndTipsAppearEachInterval()
        Raise(F.ATFTimer, "OnTick", EventArgs.Empty)
        Assert.Equal(UCase(F.AIBC.ATF) & vbLf, F.Text6.Text)
        Raise(F.Tip, "OnClick", EventArgs.Empty)
        Assert.True(F.Text3.Visible)
        Raise(F.ATFTimer, "OnTick", EventArgs.Empty)
        Assert.NotEqual("", Trim(F.AIBC.TF))
        Assert.Equal(F.AIBC.TF, F.Text3.Text)
        Raise(F.Tip, "OnClick", EventArgs.Empty)
        Assert.False(F.Text3.Visible)
    End Sub

    ' One click shows the state graph; a reply then sets the normal state.
    <Fact>
    Public Sub StateShowsTheGraphAtTheFirstClick()
        Raise(F.State, "OnClick", EventArgs.Empty)
        Assert.True(F.Panel1_3.Visible)
        Say("hello")
        Assert.Equal("RendaNex in normal state", F.Label23.Text)
    End Sub

    ' Space after a command word opens the pick-list with that word's entries.
    <Fact>
    Public Sub CommandWordOpensThePickList()
        F.Text2.Text = "open"
        F.Text2.SelectionStart = 4
        Raise(F.Text2, "OnKeyPress", New KeyPressEventArgs(" "c))
        Assert.True(F.Openlist.Visible)
        Assert.Contains("My Computer", F.Openlist.Items.Cast(Of Object)().Select(Function(I) CStr(I.Text)))
    End Sub

    ' Each exchange adds two lines to the page; the one that brings it to line 18 stores the page and
    ' starts a new page with itself.
    <Fact>
    Public Sub FullPageFlipsToANewOne()
        For N As Integer = 1 To 8
            Say("what is " & N & " plus 1")
        Next
        Assert.Equal("1", F.B2_134.Text)
        Dim Reply As String = Say("what is 9 plus 1")
        Assert.Equal("2", F.B2_134.Text)
        Assert.Equal("WHAT IS 9 PLUS 1" & vbLf & Reply & vbLf, F.Text6.Text)
    End Sub

    ' The transcript keeps the bold and italic options (all on in the shipped options).
    <Fact>
    Public Sub PageKeepsBoldAndItalic()
        Say("hello")
        Assert.Contains("\b\i ", F.Text6.Rtf)
    End Sub
End Class
