' Who is talking: the user logged in on the login form (Form5) is the name the main window answers
' with; the guest has none.
<Collection("Main window")>
Public Class LoginNameTests
    Implements IDisposable

    Private ReadOnly Folder As String = Directory.GetCurrentDirectory()

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Form1.DefInstance.Dispose()
        Main.Form5.DefInstance.Dispose()
        FileClose()
        Directory.SetCurrentDirectory(Folder)
    End Sub

    ' Goes in through the login form, as on a new start (in a working folder of its own, where the
    ' chat keeps its told-before file): as a new user when Name is given, else as the guest; then
    ' starts the chat and sends each line with Enter, returning the replies.
    Private Shared Function Chat(ByVal Name As String, ByVal ParamArray Lines() As String) As String()
        Main.Module3.PrepareRestart()
        Main.Form1.DefInstance.Dispose()
        Main.Form5.DefInstance.Dispose()
        Directory.SetCurrentDirectory(Directory.CreateDirectory(Main.Module3.DPath & "/" & Name & "Start").FullName)
        Dim L As Main.Form5 = Main.Form5.DefInstance
        If Name <> "" Then
            L.Check1.Checked = True
            L.UserCombo.Text = Name
            L.Text1.Text = "pw"
            ControlsTests.Fire(L.Command2, "Click", EventArgs.Empty)
        Else
            L.Check2.Checked = True
        End If
        ControlsTests.Fire(L.Command1, "Click", EventArgs.Empty)
        Main.Form7.DefInstance.Close()
        Dim F As Main.Form1 = Main.Form1.DefInstance
        F.B2_13_Click(F.B2_13, EventArgs.Empty)
        Return Lines.Select(Function(Line)
                                F.Text2.Text = Line
                                ControlsTests.Fire(F.Text2, "KeyDown", New KeyEventArgs(Keys.Enter))
                                Return F.RISK1
                            End Function).ToArray()
    End Function

    <Fact>
    Public Sub LoggedInUserIsNamedAndTheGuestIsAsked()
        StartTests.Opened()
        Dim Replies As String() = Chat("Sam Lee", "WHAT IS MY NAME", "THANK YOU", "HELLO", "THANK YOU")
        Assert.Equal({"YOUR NAME IS Sam Lee", "YOU ARE WELCOME, Sam.", "Sam, I TOLD YOU BEFORE THAT YOU ARE WELCOME."}, Replies.Where(Function(R, i) i <> 2))
        Assert.Equal("Sam Lee", Main.Form1.DefInstance.Label10.Text)
        Assert.Equal({"YOUR NAME IS, WHO IS TALKING ?", "YOU ARE WELCOME."}, Chat("", "WHAT IS MY NAME", "THANK YOU"))
    End Sub
End Class
