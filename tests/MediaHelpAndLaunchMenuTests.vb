' The media centre, help book, launch menu and explorer windows of the main window, opened as the
' login opens it (not the demo), on a copy of the shipped data.
<Collection("Main window")>
Public Class MediaHelpAndLaunchMenuTests
    Implements IDisposable

    Private ReadOnly F As Main.Form1 = Fresh()

    ' A new window: one that an earlier test used without showing it cannot be shown under Mono.
    Private Shared Function Fresh() As Main.Form1
        Main.Form1.DefInstance = Nothing
        Return StartTests.Opened("0")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        F.Close()
        FileClose()
    End Sub

    ' A silent WAV file of the given length in seconds, as a user would play.
    Private Shared Function Wav(ByVal Seconds As Integer) As String
        Dim Name As String = Path.Combine(Path.GetTempPath(), "media" & Guid.NewGuid().ToString("N") & ".wav")
        Using W As New BinaryWriter(File.Create(Name))
            W.Write("RIFF".ToCharArray()) : W.Write(36 + 8000 * Seconds) : W.Write("WAVEfmt ".ToCharArray())
            W.Write(16) : W.Write(CShort(1)) : W.Write(CShort(1)) : W.Write(8000) : W.Write(8000) : W.Write(CShort(1)) : W.Write(CShort(8))
            W.Write("data".ToCharArray()) : W.Write(8000 * Seconds) : W.Write(New Byte(8000 * Seconds - 1) {})
        End Using
        Return Name
    End Function

    ' Clicks an image button (R_Butt), whose inner label takes the click.
    Private Shared Sub Press(ByVal Button As Control)
        ControlsTests.Fire(Button.Controls(0), "Click", EventArgs.Empty)
    End Sub

    ' Clicks the button that shows a menu; the action runs from the menu's loop once it is up, then
    ' Mono's popup window (the menu's Wnd) is hidden, which ends that loop.
    Private Sub WithMenu(ByVal Button As Control, ByVal Menu As Menu, ByVal Action As Action)
        Threading.ThreadPool.QueueUserWorkItem(Sub()
                                                   Threading.Thread.Sleep(300)
                                                   F.BeginInvoke(Sub()
                                                                     Action()
                                                                     CType(GetType(Menu).GetField("Wnd", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Menu), Control).Hide()
                                                                 End Sub)
                                               End Sub)
        ControlsTests.Fire(Button, "Click", EventArgs.Empty)
    End Sub

    ' The menu is measured item by item before its side bar is drawn down their whole height.
    <Fact>
    Public Sub LaunchMenuOpensWithItsEntries()
        Dim Heights As New List(Of Integer)
        WithMenu(F.LaunchButt, F.Launch_Mnu, Sub()
                                                 For Each M As MenuItem In F.Launch_Mnu.MenuItems
                                                     If TypeOf M Is Main.ODMenuItem And M.Text <> "-" Then Heights.Add(CType(M, Main.ODMenuItem).Height)
                                                 Next
                                             End Sub)
        Assert.DoesNotContain(0, Heights)
        Assert.Equal({"(Empty)"}, F.Lnch_Doc.MenuItems.Cast(Of MenuItem).Select(Function(M) M.Text).ToArray())
        ' An operation puts its request in the send box; Programs opens an explorer window.
        Dim Op As MenuItem = F.Lnch_Operations.MenuItems.Cast(Of MenuItem).First(Function(M) M.Text = "Date")
        Op.PerformClick()
        Assert.Equal("WHAT IS THE DATE", F.Text2.Text)
        F.Lnch_Prog.PerformClick()
        Assert.Equal(1, F.ExpMnu.MenuItems.Count)
    End Sub

    ' An entry hidden (Programs, in the demo) draws nothing in its row of no height, as on Windows.
    <Fact>
    Public Sub HiddenLaunchEntryDrawsNothing()
        F.Lnch_Prog.Visible = False
        Using Row As New Bitmap(200, 30), G As Graphics = Graphics.FromImage(Row)
            G.Clear(Color.White)
            GetType(Main.ODMenuItem).GetMethod("OnDrawItem", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(F.Lnch_Prog, {New DrawItemEventArgs(G, F.Font, New Rectangle(0, 10, 200, 0), 0, DrawItemState.None)})
            For X As Integer = 0 To 199
                For Y As Integer = 0 To 29
                    Assert.Equal(Color.White.ToArgb(), Row.GetPixel(X, Y).ToArgb())
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub MediaCentrePlaysPausesStopsAndSteps()
        F.B2_7_Click(F.B2_7, EventArgs.Empty)
        Assert.True(F.Panel4.Visible)
        ' Two files as Add leaves them in the playlist; choosing the first plays it.
        F.MediaList.Items.AddRange({Wav(20), Wav(30)})
        Main.Operations_Part1.MusicCountList = 2
        F.MediaList.SelectedIndex = 0
        Assert.Equal("Length: 00:20", F.lblDF.Text)
        Assert.Equal("Playing Status: playing", F.lblPStat.Text)
        ' The tray's Pause; the next file plays though the first was paused.
        F.Tray_Pause_Music.PerformClick()
        Assert.Equal("Playing Status: paused", F.lblPStat.Text)
        ' The tray's Pause when paused resumes, and the next one pauses again.
        F.Tray_Pause_Music.PerformClick()
        Assert.Equal("Playing Status: playing", F.lblPStat.Text)
        F.Tray_Pause_Music.PerformClick()
        Assert.Equal("Playing Status: paused", F.lblPStat.Text)
        Press(F.B13_7)
        Assert.Equal(1, F.MediaList.SelectedIndex)
        Assert.Equal("Length: 00:30", F.lblDF.Text)
        Assert.Equal("Playing Status: playing", F.lblPStat.Text)
        Press(F.B13_7)
        Assert.Equal(1, F.MediaList.SelectedIndex)
        ' Play after a stop starts the file again, also when it was paused before.
        Press(F.B13_5)
        Press(F.B13_11)
        Assert.Equal("Playing Status: stopped", F.lblPStat.Text)
        Press(F.B13_9)
        Assert.Equal("Playing Status: playing", F.lblPStat.Text)
        ' Pause, Play (resuming), Stop: Play is not left disabled.
        Press(F.B13_5) : Press(F.B13_9) : Press(F.B13_11)
        Assert.True(F.B13_9.Enabled)
        Press(F.B13_3)
        Assert.Equal(0, F.MediaList.SelectedIndex)
        ' Removing the entries: the next one plays, and with none left playback stops.
        Press(F.B13_17)
        Assert.Equal("Length: 00:30", F.lblDF.Text)
        Press(F.B13_17)
        Assert.Equal(0, F.MediaList.Items.Count)
        Assert.Equal("Playing Status: stopped", F.lblPStat.Text)
    End Sub

    <Fact>
    Public Sub HelpBookShowsChaptersAndGoesBackAndForward()
        Dim Page As Func(Of String) = Function() F.RoboBook.Controls(0).Text
        F.B2_9_Click(F.B2_9, EventArgs.Empty)
        Assert.StartsWith("The book", Page())
        Press(F.R_Butt1)
        Press(F.R_Butt2)
        Assert.StartsWith("The engine", Page())
        Press(F.RBback)
        Assert.StartsWith("Personality", Page())
        Press(F.RBforward)
        Assert.StartsWith("The engine", Page())
    End Sub

    ' Two windows, the first raised through the window list, the second closed by its close button.
    <Fact>
    Public Sub ExplorerWindowsOpenSwitchAndClose()
        F.NewExp_Click(F.NewExp, EventArgs.Empty)
        F.NewExp_Click(F.NewExp, EventArgs.Empty)
        Dim First As Control = F.Panel1.Controls("WindowExplore1"), Second As Control = F.Panel1.Controls("WindowExplore2")
        Assert.Equal(490, First.Controls.Find("Panel1", False)(0).Height)
        Assert.Equal(0, F.Panel1.Controls.GetChildIndex(Second))
        WithMenu(F.Mnge_Exp, F.ExpMnu, Sub() F.ExpMnu.MenuItems(0).PerformClick())
        Assert.Equal(0, F.Panel1.Controls.GetChildIndex(First))
        Press(Second.Controls.Find("Label1", True)(0))
        Assert.False(F.Panel1.Controls.Contains(Second))
        Assert.Equal(1, F.ExpMnu.MenuItems.Count)
        Assert.EndsWith(" 1", F.Mnge_Exp.Text)
    End Sub
End Class
