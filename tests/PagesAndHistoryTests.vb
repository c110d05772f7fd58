' What is said is kept: the conversation pages (PBrowser.Dat), the history viewer (Form11) and the
' guest and user login (Form5), on a copy of the shipped data.
<Collection("Main window")>
Public Class PagesAndHistoryTests
    Implements IDisposable

    Private F As Main.Form1 = StartTests.Opened()

    Public Sub Dispose() Implements IDisposable.Dispose
        F.Close()
        Main.Form5.DefInstance.Dispose()
        Main.Form11.DefInstance.Dispose()
        FileClose()
    End Sub

    ' One exchange as the chat joins it (ColourDia) on a page already full, so FlipPage turns it.
    Private Sub Turn(ByVal Page As String)
        F.Text6.Text = Page & StrDup(18, vbLf)
        F.Text2.Text = "HI"
        F.Text1.Text = "HELLO"
        F.ColourDia()
    End Sub

    ' A click on a button, or on the label of an image button (R_Butt), which raises its Click.
    Private Sub Click(ByVal c As Control)
        ControlsTests.Fire(If(TypeOf c Is R_Butt.R_Butt, c.Controls(0), c), "Click", EventArgs.Empty)
    End Sub

    ' Runs Action on the form of type Name once it shows, from its modal loop.
    Private Shared Sub Meanwhile(ByVal Name As String, ByVal Action As Action(Of Form))
        Dim h As EventHandler = Nothing
        h = Sub(s, e)
                Dim d As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.GetType().Name = Name AndAlso o.Visible)
                If d Is Nothing Then Exit Sub
                RemoveHandler Application.Idle, h
                Action(d)
            End Sub
        AddHandler Application.Idle, h
    End Sub

    ' The history viewer opened from the main window (Button19): Action runs in it, then it closes.
    Private Sub View(ByVal Action As Action(Of Main.Form11))
        Dim Failed As Exception = Nothing
        Meanwhile("Form11", Sub(d)
                                Try
                                    Action(d)
                                Catch Ex As Exception
                                    Failed = Ex
                                End Try
                                Click(CType(d, Main.Form11).Button1)
                            End Sub)
        Click(F.Button19)
        If Not Failed Is Nothing Then Throw Failed
    End Sub

    <Fact>
    Public Sub PagesTurnedByTheChatAreBrowsedAndFoundAfterARestart()
        F.PagesBrowserLoad()
        Turn("ONE") : Turn("TWO") : Turn("THREE")
        Click(F.B8_9)
        Assert.Equal({"THREE", "3"}, {F.Text1.Text.Trim(), F.B2_134.Text})
        Click(F.B8_9) : Click(F.B8_9)
        Assert.Equal({"ONE", "1"}, {F.Text1.Text.Trim(), F.B2_134.Text})
        Assert.False(F.B8_9.Enabled)
        Click(F.B8_7)
        Assert.Equal({"TWO", "2"}, {F.Text1.Text.Trim(), F.B2_134.Text})

        ' The table as a new start finds it.
        F.PBrowseCon.Close()
        F.PagesBrowserLoad()
        Assert.Equal("4", F.B2_134.Text)
        Assert.True(F.B8_9.Enabled)
        Click(F.B8_9)
        Assert.Equal({"THREE", "3"}, {F.Text1.Text.Trim(), F.B2_134.Text})
    End Sub

    <Fact>
    Public Sub ModifiedPageIsKept()
        F.PAGE2 = 100
        F.PagesBrowserLoad()
        Turn("ONE") : Turn("TWO")
        Click(F.B8_9) : Click(F.B8_9)
        Click(F.B8_3)
        Assert.False(F.TextBox1.ReadOnly)
        F.TextBox1.Text = "CHANGED"
        Click(F.B8_7) : Click(F.B8_9)
        Assert.Equal("CHANGED", F.Text1.Text.Trim())
    End Sub

    <Fact>
    Public Sub OnePageDeleted()
        F.PagesBrowserLoad()
        Turn("ONE") : Turn("TWO") : Turn("THREE")
        Click(F.B8_5)
        Assert.Equal(4, F.PageNumber.Value)
        F.PageNumber.Value = 2
        Click(F.Button7)
        Assert.Equal({"ONE", "1", "3"}, {F.Text1.Text.Trim(), F.B2_134.Text, F.PageNumber.Maximum.ToString})
        Click(F.Button6)
        Assert.False(F.DeletingPagesBrowser.Visible)
        Click(F.B8_7)
        Assert.Equal("THREE", F.Text1.Text.Trim())
        ' The page shown before the delete was not saved over the first.
        Click(F.B8_9)
        Assert.Equal("ONE", F.Text1.Text.Trim())
    End Sub

    ' The learning file itself, picked in the dialog (which writes its path with "/"), is neither
    ' imported nor backed up over itself: each is refused with its message and the file is kept.
    <Fact>
    Public Sub LearningFileIsNotCopiedOverItself()
        Dim Learned As String = Main.Module3.DPath & "/Data/Dialogue/Learned.Dat"
        Dim Kept As String = File.ReadAllText(Learned)
        Dim Said As New List(Of String)
        Dim Answer As EventHandler = Sub()
                                         Dim d As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(o) o.Visible)
                                         If d.GetType().Name = "MessageBoxForm" Then
                                             Said.Add(d.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(d))
                                             d.DialogResult = DialogResult.Yes
                                         ElseIf d.GetType().Name = "DialogForm" Then
                                             GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Main.Module3.MainSDLG).Text = Learned
                                             GetType(FileDialog).GetField("openSaveButton", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Main.Module3.MainSDLG).PerformClick()
                                         End If
                                     End Sub
        AddHandler Application.Idle, Answer
        Try
            Click(F.Button12)
            Click(F.Button11)
        Finally
            RemoveHandler Application.Idle, Answer
        End Try
        Assert.Equal(Kept, File.ReadAllText(Learned))
        Assert.Contains("You can't import over the original file, choose another name or different path.", Said)
        Assert.Equal("You can't backup over the original file, choose another name or different path.", Said.Last())
    End Sub

    <Fact>
    Public Sub AllPagesDeleted()
        F.PagesBrowserLoad()
        Turn("ONE") : Turn("TWO")
        Click(F.B8_5)
        F.Radio2.Checked = True
        Meanwhile("MessageBoxForm", Sub(d) d.DialogResult = DialogResult.Yes)
        Click(F.Button7)
        Assert.Equal({"", "1", "1"}, {F.Text1.Text.Trim(), F.B2_134.Text, F.PageNumber.Maximum.ToString})
        Assert.False(F.DeletingPagesBrowser.Visible)
    End Sub

    <Fact>
    Public Sub GuestHistoryIsViewedPageByPage()
        Dim Seen As New List(Of String)
        View(Sub(H) Seen.Add(H.HISPAGE.Text & " " & H.HISBUTTON5.Enabled))
        Assert.True(F.Enabled)
        Turn("ONE") : Turn("TWO")
        View(Sub(H)
                 Seen.Add(H.HISPAGE.Text)
                 Click(H.HISBUTTON5)
                 Seen.Add(H.HISPAGE.Text & " " & Strings.Left(H.Conv.Text, 3))
                 Click(H.HISBUTTON2)
                 Seen.Add(H.HISPAGE.Text & " " & H.HISBUTTON2.Enabled)
                 Click(H.HISBUTTON5)
             End Sub)
        View(Sub(H) Seen.Add(H.HISPAGE.Text & " " & H.HISBUTTON2.Enabled))
        Assert.Equal({"1 / 1 False", "3 / 3", "2 / 3 TWO", "3 / 3 False", "3 / 3 False"}, Seen)
    End Sub

    ' Operations and states as the chat records them (Form1.Chat.vb), the first after a viewing.
    <Fact>
    Public Sub OperationsAndStatesScrollAndClearHistoryEmptiesThem()
        Dim H As Main.Form11 = Main.Form11.DefInstance
        Dim Seen As New List(Of String)
        View(Sub(V) V.Refresh())
        For Each Op As String In {"OPEN A", "OPEN B", "OPEN C"}
            F.Text2.Text = Op
            H.SaveAEHOpCurrentRecord()
            H.NewAEHOp()
        Next
        F.Text2.Text = "SAME AGAIN"
        H.AEHStCount()
        View(Sub(V)
                 Seen.Add(V.Label5.Text & "/" & V.Label6.Text & " " & V.Label12.Text & "/" & V.Label10.Text)
                 V.Scroll1.Value = 2
                 ControlsTests.Fire(V.Scroll1, "Scroll", New ScrollEventArgs(ScrollEventType.SmallIncrement, 2))
                 Seen.Add(V.Label5.Text & "/" & V.Label6.Text)
                 Click(V.HISBUTTON6)
                 Seen.Add(V.Label5.Text & "/" & V.Label6.Text)
             End Sub)
        Assert.Equal({"OPEN A/OPEN B SAME AGAIN/Warning", "OPEN C/", "/"}, Seen)
    End Sub

    ' A user added on the login form (Form5) as a user adds one.
    Private Shared Function AddUser(ByVal Name As String, ByVal Password As String) As Main.Form5
        Dim L As Main.Form5 = Main.Form5.DefInstance
        L.Check1.Checked = True
        L.UserCombo.Text = Name
        L.Text1.Text = Password
        ControlsTests.Fire(L.Command2, "Click", EventArgs.Empty)
        Assert.Equal({Name}, L.UserCombo.Items.Cast(Of String)())
        Assert.Equal({Name}, Main.Form11.DefInstance.User.Items.Cast(Of String)())
        Return L
    End Function

    ' After the guest's session, a new user logs in and chats; each has its own history files.
    <Fact>
    Public Sub GuestAndAddedUserKeepTheirOwnHistory()
        Dim History As String = Main.Module3.DPath & "/Data/History/"
        Turn("ONE")
        Main.Module3.PrepareRestart()
        F.Close()
        Application.DoEvents()
        Dim L As Main.Form5 = AddUser("ANN", "pw")
        ControlsTests.Fire(L.Command1, "Click", EventArgs.Empty)
        F = Main.Form1.DefInstance
        F.ExitConfirm = False
        Main.Form7.DefInstance.Close()
        Assert.True(F.Visible)
        Turn("ONE")
        Assert.Equal(2 * 641, FileLen(History & "Guest.AEH"))
        Assert.Equal(2 * 641, FileLen(History & "ANN/ANN.AEH"))
        Assert.True(File.Exists(History & "ANN/ANN_OP.AEH") And File.Exists(History & "ANN/ANN_ST.AEH"))
    End Sub

    ' From the guest's history, with an operation on each page, to a user's (its password given)
    ' and back.
    <Fact>
    Public Sub ViewerSwitchesBetweenGuestAndUserEvents()
        Dim H As Main.Form11 = Main.Form11.DefInstance
        F.Text2.Text = "OPEN A"
        H.SaveAEHOpCurrentRecord() : H.NewAEHOp()
        Turn("ONE")
        F.Text2.Text = "OPEN B"
        H.SaveAEHOpCurrentRecord() : H.NewAEHOp()
        AddUser("ANN", "pw").Check2.Checked = True
        Dim Seen As New List(Of String)
        View(Sub(V)
                 Seen.Add(V.Label55.Text & " " & V.HISPAGE.Text & " " & V.Label5.Text)
                 Click(V.HISButton8) : Click(V.HISButton7)
                 Seen.Add(V.HISPAGE.Text & " " & V.HISBUTTON5.Enabled)
                 Click(V.HISButton8)
                 V.User.SelectedItem = "ANN"
                 V.Pass.Text = "pw"
                 Click(V.Button2)
                 Seen.Add(V.Label55.Text & " " & V.HISPAGE.Text & " " & V.Label5.Text)
                 Click(V.HISButton7)
                 Seen.Add(V.Label55.Text & " " & V.HISPAGE.Text & " " & V.Label5.Text)
             End Sub)
        Assert.Equal({"Guest events 2 / 2 OPEN B", "1 / 2 False", "User events 1 / 1 ", "Guest events 1 / 2 OPEN A"}, Seen)
    End Sub
End Class
