' Typed commands, sent as Enter sends them, on a started main window (as after the login) whose
' explorer shows a folder tree each test makes: explorer commands, operations, shortcuts, the
' Operations menu and the answers to a copy clash.
<Collection("Main window")>
Public Class TypedCommandTests
    Implements IDisposable

    Private ReadOnly Folder As String = Directory.GetCurrentDirectory()
    Private ReadOnly F As Main.Form1
    Private ReadOnly Root As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "typed" & Guid.NewGuid().ToString("N"))).FullName
    ' What to do with each dialog a command shows, in order; any other dialog (a MsgBox) is closed
    ' and named here.
    Private ReadOnly Dialogs As New Queue(Of Action(Of Form))
    Private Unexpected As String = ""

    Public Sub New()
        ' A main window other tests made but never showed is put aside: it can no longer load.
        Main.Form1.DefInstance.Dispose()
        F = StartTests.Opened()
        Directory.CreateDirectory(Path.Combine(Root, "docs"))
        Directory.CreateDirectory(Path.Combine(Root, "pics"))
        File.WriteAllText(Path.Combine(Root, "notes.txt"), "new")
        ' The told-before file is opened in the working folder.
        Directory.SetCurrentDirectory(Main.Module3.DPath)
        F.B2_13_Click(F.B2_13, EventArgs.Empty)
        F.FrmExplore1.GetDestination(Root)
        AddHandler Application.Idle, AddressOf OnDialog
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.Idle, AddressOf OnDialog
        F.Close()
        FileClose()
        Directory.SetCurrentDirectory(Folder)
        Directory.Delete(Root, True)
    End Sub

    Private Sub OnDialog(ByVal sender As Object, ByVal e As EventArgs)
        For Each D As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If D.Modal AndAlso D.Visible Then
                If Dialogs.Count = 0 Then Unexpected &= D.GetType.Name & " " : D.Close() Else Dialogs.Dequeue()(D)
            End If
        Next
    End Sub

    ' Types a sentence and presses Enter in the input box; returns the reply.
    Private Function Say(ByVal Text As String) As String
        F.Text2.Text = Text
        F.Text2.GetType().GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(F.Text2, {New KeyEventArgs(Keys.Enter)})
        Assert.Equal("", Unexpected)
        Return F.RISK1
    End Function

    Private Function Dir(ByVal ParamArray Parts() As String) As String
        Return Path.Combine(Root, Path.Combine(Parts))
    End Function

    ' A Friend member of an object of another assembly (a dialog's controls).
    Private Shared Function Part(ByVal o As Object, ByVal name As String) As Object
        Return o.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o, Nothing)
    End Function

    ' The next dialog answered with a path: a file typed in the file dialog and opened, or a
    ' folder picked in Folder's dialog.
    Private Sub Pick(ByVal Chosen As String, Optional ByVal Folder As FolderBrowserDialog = Nothing)
        Dialogs.Enqueue(Sub(D)
                            If Folder IsNot Nothing Then
                                Folder.SelectedPath = Chosen
                                D.DialogResult = DialogResult.OK
                            Else
                                D.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Chosen
                                D.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                            End If
                        End Sub)
    End Sub

    <Fact>
    Public Sub OpenShowsTheFolderNamed()
        Assert.Equal("docs OPENED", Say("OPEN DOCS"))
        Assert.Equal(Dir("docs"), F.FrmExplore1.lvListView.Folder)
    End Sub

    ' Explorer5 had already set the flag: any sentence with EXPLORE was taken as handled and got
    ' no reply.
    <Fact>
    Public Sub ExploreWithoutAnItemGoesOnToTheChat()
        Say("I WANT TO EXPLORE THE WORLD")
        Assert.False(Main.Module2.FoundInExplorer)
        Assert.Equal("docs OPENED IN EXPLORATION MODE", Say("EXPLORE DOCS"))
    End Sub

    ' DiaScan's pattern was in mixed case, after the text was upper-cased.
    <Fact>
    Public Sub OpenDotDotGoesUp()
        F.FrmExplore1.GetDestination(Dir("docs"))
        Say("open ..")
        Assert.Equal(Root, F.FrmExplore1.lvListView.Folder)
    End Sub

    ' The path kept the space that ends it, which no folder has. Sent to the dispatcher as typed:
    ' the send upper-cases it, and this folder's path is in lower case.
    <Fact>
    Public Sub OpenPathGoesThere()
        F.Text2.Text = "OPEN PATH " & Dir("docs")
        Main.Module2.SearchFromExplorerFile()
        Assert.Equal(Dir("docs"), F.FrmExplore1.lvListView.Folder)
    End Sub

    ' Sent as typed, the path is upper-cased; the folder, in lower case, is found in any case.
    <Fact>
    Public Sub OpenPathInAnyCase()
        File.WriteAllText(Dir("docs", "memo.txt"), "")
        Say("open path " & Dir("docs"))
        Assert.Equal({"memo.txt"}, F.FrmExplore1.lvListView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Equal(UCase(Dir("none")) & "  is invalid path, make sure that this path is exist", Say("open path " & Dir("none")))
    End Sub

    ' The item the paste named was selected besides the copied one, which, listed first, took it.
    <Fact>
    Public Sub CopyThenPasteIntoAFolder()
        Assert.Equal("notes.txt COPIED", Say("COPY NOTES.TXT"))
        Assert.EndsWith(" is pasted in pics", Say("PASTE PICS"))
        Assert.Equal("new", File.ReadAllText(Dir("pics", "notes.txt")))
        Assert.True(File.Exists(Dir("notes.txt")))
    End Sub

    ' The reply named whatever item the refreshed list held at the moved one's place.
    <Fact>
    Public Sub MoveToTheFolderPicked()
        Pick(Dir("pics"), Part(F.FrmExplore1, "FolderDia"))
        Assert.Equal("notes.txt MOVE TO PROCESS OPENED", Say("MOVE NOTES.TXT"))
        Assert.True(File.Exists(Dir("pics", "notes.txt")))
        Assert.False(File.Exists(Dir("notes.txt")))
    End Sub

    ' The reply said "CUT".
    <Fact>
    Public Sub RenameTakesTheNewName()
        Dialogs.Enqueue(Sub(D)
                            Part(D, "TextBox1").Text = "memo.txt"
                            Part(D, "Button4").PerformClick()
                        End Sub)
        Assert.Equal("notes.txt RENAMED", Say("RENAME NOTES.TXT"))
        Assert.True(File.Exists(Dir("memo.txt")))
    End Sub

    ' The reply was read from the refreshed list, past its end once the last item had gone.
    <Fact>
    Public Sub DeleteRemovesTheFile()
        Dialogs.Enqueue(Sub(D) Part(D, "Button1").PerformClick())
        Assert.Equal("notes.txt DELETED", Say("DELETE NOTES.TXT"))
        Assert.False(File.Exists(Dir("notes.txt")))
    End Sub

    <Fact>
    Public Sub PropertiesShowTheItem()
        Dim Shown As String = ""
        Dialogs.Enqueue(Sub(D)
                            Shown = Part(D, "Name_Label").Text
                            D.Close()
                        End Sub)
        Assert.Equal("HERE YOU ARE notes.txt PROPERTIES", Say("SHOW THE PROPERTIES OF NOTES.TXT"))
        Assert.Equal("notes.txt", Shown)
    End Sub

    ' A position was used as a length, so words after the letter made it no drive.
    <Fact>
    Public Sub DriveOpensItsRoot()
        Assert.Equal("C:\ OPENED", Say("OPEN DRIVE C PLEASE"))
        Assert.Equal("/", F.FrmExplore1.lvListView.Folder)
    End Sub

    ' The letter test was always true, so any character after DRIVE was taken for a drive.
    <Fact>
    Public Sub DriveNeedsALetter()
        Say("I CAN DRIVE 4 HOURS")
        Assert.False(Main.Module2.FoundInExplorer)
    End Sub

    ' LIST VIEW showed small icons.
    <Fact>
    Public Sub ListView()
        Say("LIST VIEW")
        Assert.Equal(View.List, F.FrmExplore1.lvListView.View)
    End Sub

    ' Forward tested the Back button, so back at the first place it was refused.
    <Fact>
    Public Sub BackThenForward()
        Say("BACK IN EXPLORER")
        Assert.Equal("My Computer", F.FrmExplore1.lvListView.Folder)
        Say("FORWARD IN EXPLORER")
        Assert.Equal(Root, F.FrmExplore1.lvListView.Folder)
    End Sub

    <Fact>
    Public Sub FavoritesPaneShows()
        Say("SHOW FAVORITES")
        Assert.True(F.FrmExplore1.FavoriteButton.Pushed)
        Assert.True(F.FrmExplore1.PanelLeft.Visible)
    End Sub

    ' The short form, as typed, becomes its request.
    <Fact>
    Public Sub DateByItsShortForm()
        Assert.Equal(Format(Now, "dddd, d MMMM yyyy"), Say("date"))
    End Sub

    <Fact>
    Public Sub PlaysTheSelectedMedia()
        F.MediaList.Items.Add(Dir("notes.txt"))
        F.MediaList.SelectedIndex = 0
        Assert.Equal("MUSIC PLAYED", Say("PLAY THE MUSIC"))
    End Sub

    <Fact>
    Public Sub MediaCenterPanelOpens()
        Assert.Equal("MEDIA CENTER OPENED", Say("OPEN THE MEDIA CENTER"))
        Assert.True(F.Panel4.Visible)
    End Sub

    <Fact>
    Public Sub TaskbarHiddenThenShown()
        Assert.Equal("TASKBAR HIDDEN", Say("HIDE WINDOW TASKBAR"))
        Assert.Equal("THE TASK BAR IS ALREADY HIDDEN", Say("PLEASE HIDE WINDOW TASKBAR"))
        Assert.Equal("TASKBAR SHOWN", Say("SHOW WINDOW TASKBAR"))
    End Sub

    ' Under Mono, vbNullString for the window name threw before the call.
    <Fact>
    Public Sub DesktopIconsHiddenThenShown()
        Assert.Equal("DESKTOP ICONS HIDDEN", Say("HIDE WINDOW DESKTOP ICONS"))
        Assert.Equal("DESKTOP ICONS SHOWN", Say("SHOW WINDOW DESKTOP ICONS"))
    End Sub

    ' The windows of the display: a shown form with a title is listed, a hidden one is not. Each
    ' title is a line: Mono's RichTextBox breaks no line at a lone CR.
    <Fact>
    Public Sub OpenWindowsAreListed()
        Dim Shown As New Form With {.Text = "Shown window"}
        Dim Hidden As New Form With {.Text = "Hidden window"}
        Try
            Shown.Show() : Hidden.Show() : Hidden.Hide()
            Application.DoEvents()
            Dim Reply As String = Say("WHICH WINDOWS ARE OPEN")
            Assert.Contains("Shown window", F.Text1.Lines)
            Assert.DoesNotContain("Hidden window", Reply)
        Finally
            Shown.Dispose() : Hidden.Dispose()
        End Try
    End Sub

    ' The free bytes were read into 32 bits. Each detail is a line.
    <Fact>
    Public Sub PartitionsDetailsGiveTheFreeBytes()
        Dim Reply As String = Say("GET ALL PARTITIONS DETAILS")
        Assert.Contains("Drive Letter : C:\", F.Text1.Lines)
        Dim Free As Long = CLng(Split(Split(Reply, "Number Of Bytes  :  ")(1), vbLf)(0))
        Assert.InRange(Free, New DriveInfo("/").TotalFreeSpace - 100000000, New DriveInfo("/").TotalFreeSpace + 100000000)
    End Sub

    <Fact>
    Public Sub OperationsMenuItemTypesItsRequest()
        Dim Item As MenuItem = F.Lnch_Operations.MenuItems.Cast(Of MenuItem).First(Function(m) m.Text = "Time")
        Item.PerformClick()
        Assert.Equal("WHAT TIME IS IT", F.Text2.Text)
    End Sub

    ' The file dialog allowed one file only, unless the playlist had been added to last.
    <Fact>
    Public Sub CopyAFileThatClashesAnsweredYes()
        File.WriteAllText(Dir("docs", "notes.txt"), "old")
        Main.Module3.MainFDLG.Multiselect = False
        Pick(Dir("notes.txt"))
        Pick(Dir("docs"), F.FolderDia1)
        Assert.StartsWith("THE PASTE DESTINATION IS ALREADY CONTAIN THE FILE NOTES.TXT", Say("COPY A FILE"))
        Assert.True(Main.Module3.MainFDLG.Multiselect)
        Assert.Equal("0 File Copied    0 File Skipped    1 File Overwritten", Say("YES"))
        Assert.Equal("new", File.ReadAllText(Dir("docs", "notes.txt")))
    End Sub

    <Fact>
    Public Sub MoveAFileThatClashesAnsweredNo()
        File.WriteAllText(Dir("docs", "notes.txt"), "old")
        Pick(Dir("notes.txt"))
        Pick(Dir("docs"), F.FolderDia1)
        Assert.EndsWith("( YES TO ALL )  ( YES )  ( NO TO ALL )  ( NO )", Say("MOVE A FILE"))
        Assert.Equal("0 File Moved    1 File Skipped    0 File Overwritten", Say("NO"))
        Assert.Equal("old", File.ReadAllText(Dir("docs", "notes.txt")))
    End Sub

    ' The folder went into the item selected in the explorer, not the destination picked.
    <Fact>
    Public Sub CopyAFolderToTheDestinationPicked()
        Pick(Dir("pics"), F.FolderDia1)
        Pick(Dir("docs"), F.FolderDia1)
        Assert.Equal("FOLDER COPIED", Say("COPY A FOLDER"))
        Assert.True(Directory.Exists(Dir("docs", "pics")))
    End Sub
End Class
