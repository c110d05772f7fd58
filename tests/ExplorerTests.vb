' The explorer control (MIVORIX.frmExplore) on a folder tree each test makes: browsing, history,
' views, file operations, properties and favorites.
Public Class ExplorerTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own folder tree, form and
    ''' explorer, which Dispose removes.
    ''' </summary>
    Private ReadOnly Root As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "explore" & Guid.NewGuid().ToString("N"))).FullName
    Private ReadOnly Host As New Form
    Private ReadOnly X As New MIVORIX.frmExplore

    ''' <summary>
    ''' Root holds a folder "sub" and the five-byte file "a.txt". GetDestination(Root) then makes
    ''' Root the first folder shown and the start of the history.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Root, "sub"))
        File.WriteAllText(Path.Combine(Root, "a.txt"), "hello")
        Host.Controls.Add(X)
        Host.Show()
        X.GetDestination(Root)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Host.Close()
        Directory.Delete(Root, True)
    End Sub

    ' A Friend member (the designer's controls) of an object.
    Private Shared Function Part(ByVal o As Object, ByVal name As String) As Object
        ' Reads a non-public instance property by name. Callers use its result late-bound, as in
        ' Part(f, "TextBox1").Text.
        Return o.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o, Nothing)
    End Function

    Private Sub [Select](ByVal name As String)
        For Each i As ListViewItem In X.lvListView.Items
            ' Every other item is deselected, so menu commands act on exactly the named item.
            i.Selected = (i.Text = name)
        Next
    End Sub

    Private Sub Click(ByVal b As ToolBarButton)
        ' Raises the explorer's toolbar ButtonClick with b as the button, as a press would.
        ControlsTests.Fire(Part(X, "ToolBar1"), "ButtonClick", New ToolBarButtonClickEventArgs(b))
    End Sub

    ' Runs the action on the dialog of type T once it shows (from its modal loop), then returns.
    Private Shared Sub OnDialog(Of T As Form)(ByVal action As Action(Of T))
        Dim h As EventHandler = Nothing
        ' h is declared first so that the lambda can remove itself. It runs on each idle tick
        ' until a visible form of type T is open, then acts once and stops. It must be set up
        ' before the call that shows the modal dialog, because that call returns only when the
        ' dialog closes, and the dialog's modal loop raises Idle.
        h = Sub(s, e)
                For Each f As Form In Application.OpenForms
                    If TypeOf f Is T AndAlso f.Visible Then
                        RemoveHandler Application.Idle, h
                        action(f)
                        Exit For
                    End If
                Next
            End Sub
        AddHandler Application.Idle, h
    End Sub

    <Fact>
    Public Sub OpensAFolderFromTheList()
        Assert.Equal(Root, X.lvListView.Folder)
        [Select]("sub")
        X.ConMnuOpen_Click(X, EventArgs.Empty)
        Assert.Equal(Path.Combine(Root, "sub"), X.lvListView.Folder)
        Assert.Equal(X.lvListView.Folder, X.lblPath.Text)
    End Sub

    <Fact>
    Public Sub UpGoesToTheParentAndFromARootToMyComputer()
        ' From sub, Up lands on Root. The filesystem root "/" has no parent, so Up from there goes
        ' to the My Computer view.
        X.GetDestination(Path.Combine(Root, "sub"))
        Click(X.UpButton)
        Assert.Equal(Root, X.lvListView.Folder)
        X.GetDestination("/")
        Click(X.UpButton)
        Assert.Equal("My Computer", X.lblPath.Text)
    End Sub

    ' The user's music folder is set outside the documents folder (XDG user-dirs, which Mono reads).
    <Fact>
    Public Sub MyDocumentsGoesToTheDocumentsFolder()
        Dim Config As String = Directory.CreateDirectory(Path.Combine(Root, "config")).FullName
        Directory.CreateDirectory(Path.Combine(Root, "Media", "Music"))
        ' user-dirs.dirs puts the music folder under Root/Media. XDG_CONFIG_HOME is restored in
        ' Finally even if navigation throws.
        File.WriteAllText(Path.Combine(Config, "user-dirs.dirs"), "XDG_MUSIC_DIR=""" & Path.Combine(Root, "Media", "Music") & """" & vbLf)
        Dim Before As String = Environment.GetEnvironmentVariable("XDG_CONFIG_HOME")
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Config)
        Try
            X.GetDestination("My Documents")
        Finally
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Before)
        End Try
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), X.lvListView.Folder)
    End Sub

    <Fact>
    Public Sub BackAndForwardFollowTheHistory()
        X.GetDestination(Path.Combine(Root, "sub"))
        ' After two folders, Back is enabled and Forward is not. Back then enables Forward, and
        ' Forward to the newest entry disables it again.
        Assert.True(X.Back.Enabled)
        Assert.False(X.Forward.Enabled)
        Click(X.Back)
        Assert.Equal(Root, X.lblPath.Text)
        Assert.True(X.Forward.Enabled)
        Click(X.Forward)
        Assert.Equal(Path.Combine(Root, "sub"), X.lvListView.Folder)
        Assert.False(X.Forward.Enabled)
    End Sub

    <Fact>
    Public Sub ViewsSwitchTheListAndTheirChecks()
        X.IconsButtDetails_Click(X, EventArgs.Empty)
        Assert.Equal(View.Details, X.lvListView.View)
        ' The menu check and the large-icons button follow the chosen view. Switching to small
        ' icons unchecks the context menu's Details as well.
        Assert.True(Part(X, "MnuDetails").Checked)
        Assert.False(Part(X, "IconsButtLarge").Checked)
        X.IconsButtSmall_Click(X, EventArgs.Empty)
        Assert.Equal(View.SmallIcon, X.lvListView.View)
        Assert.False(Part(X, "ConMnuDetails").Checked)
    End Sub

    <Fact>
    Public Sub CopyThenCutPasteIntoTheSelectedFolder()
        Directory.CreateDirectory(Path.Combine(Root, "other"))
        ' "other" was made after the list was filled, so a refresh is needed before it can be
        ' selected.
        X.ConMnuRefresh_Click(X, EventArgs.Empty)
        [Select]("a.txt")
        X.ConMnuCopy_Click(X, EventArgs.Empty)
        [Select]("sub")
        ' The selected folder is the paste target. A copy leaves a.txt in place, and the cut that
        ' follows moves it.
        X.ConMnuPaste_Click(X.ConMnuPaste, EventArgs.Empty)
        Assert.Equal("hello", File.ReadAllText(Path.Combine(Root, "sub", "a.txt")))
        Assert.True(File.Exists(Path.Combine(Root, "a.txt")))
        [Select]("a.txt")
        X.ConMnuCut_Click(X, EventArgs.Empty)
        [Select]("other")
        X.ConMnuPaste_Click(X.ConMnuPaste, EventArgs.Empty)
        Assert.True(File.Exists(Path.Combine(Root, "other", "a.txt")))
        Assert.False(File.Exists(Path.Combine(Root, "a.txt")))
        Assert.False(X.Paste_Failed)
    End Sub

    <Fact>
    Public Sub RenamesTheSelectedFile()
        [Select]("a.txt")
        ' This is set up before the rename call because Editing_Form is modal. It types the new
        ' name and presses Button4.
        OnDialog(Of MIVORIX.Editing_Form)(Sub(f)
                                              Part(f, "TextBox1").Text = "b.txt"
                                              Part(f, "Button4").PerformClick()
                                          End Sub)
        X.ConMnuRename_Click(X, EventArgs.Empty)
        Assert.Equal("hello", File.ReadAllText(Path.Combine(Root, "b.txt")))
        Assert.False(File.Exists(Path.Combine(Root, "a.txt")))
        Assert.Contains(X.lvListView.Items.Cast(Of ListViewItem), Function(i) i.Text = "b.txt")
    End Sub

    <Fact>
    Public Sub NewFolderShowsAfterRefresh()
        Assert.True(X.CreateDirectory(Path.Combine(Root, "new"), New MIVORIX.frmExplore.SECURITY_ATTRIBUTES))
        X.ConMnuRefresh_Click(X, EventArgs.Empty)
        Assert.Contains(X.lvListView.Items.Cast(Of ListViewItem), Function(i) i.Text = "new")
    End Sub

    <Fact>
    Public Sub DeletesAFileAndAFolderWithWhatItHolds()
        ' sub is made non-empty, so deleting it must take its contents too. Each delete's
        ' confirmation is answered by Button1, leaving Root empty.
        File.WriteAllText(Path.Combine(Root, "sub", "in.txt"), "x")
        For Each name As String In New String() {"a.txt", "sub"}
            [Select](name)
            OnDialog(Of MIVORIX.Editing_Form)(Sub(f) Part(f, "Button1").PerformClick())
            X.ConMnuDelete_Click(X, EventArgs.Empty)
        Next
        Assert.Empty(Directory.GetFileSystemEntries(Root))
        Assert.Equal(0, X.lvListView.Items.Count)
    End Sub

    <Fact>
    Public Sub FilePropertiesShowNameTypeSizeAndPlace()
        [Select]("a.txt")
        Dim shown As String = ""
        OnDialog(Of MIVORIX.Properties_Form)(Sub(f)
                                                 ' The fields are joined by "|" so that one
                                                 ' comparison checks them all. Closing the form lets
                                                 ' ConMnuPro_Click return. "hello" is five bytes.
                                                 shown = f.Text & "|" & Part(f, "Name_Label").Text & "|" & Part(f, "Type_Label").Text & "|" & Part(f, "Size_Label").Text & "|" & Part(f, "Location_Label").Text & "|" & Part(f, "Read_Only").Checked
                                                 f.Close()
                                             End Sub)
        X.ConMnuPro_Click(X, EventArgs.Empty)
        Assert.Equal("a.txt Properties|a.txt|TXT File|5 Bytes|" & Root & "|False", shown)
    End Sub

    <Fact>
    Public Sub DrivePropertiesOfC()
        X.GetDestination("My Computer")
        ' My Computer lists drives by label, so the C: drive is selected as "Local Disk (C:)".
        [Select]("Local Disk (C:)")
        Dim shown() As String = Nothing
        OnDialog(Of MIVORIX.Partitions_Properties)(Sub(f)
                                                       shown = New String() {Part(f, "Letter").Text, Part(f, "Type").Text, Part(f, "TotalSpace").Text, Part(f, "FileSystem").Text, Part(f, "SerialNumber").Text}
                                                       f.Close()
                                                   End Sub)
        X.ConMnuPro_Click(X, EventArgs.Empty)
        Assert.Equal("C:\", shown(0))
        Assert.Equal("Fixed", shown(1))
        ' Total space is a number followed by a unit. The serial number is two groups of four hex
        ' digits.
        Assert.Matches("^[0-9.]+ [KMGT]?B$", shown(2))
        Assert.NotEqual("", shown(3))
        Assert.Matches("^[0-9A-F]{4}-[0-9A-F]{4}$", shown(4))
    End Sub

    <Fact>
    Public Sub DriveSizesOnAUnitBoundaryKeepTheirText()
        ' 1073741824 is 1024^3 and 1024 is 1024^1, so each size sits exactly on a unit boundary
        ' and must read as 1 GB and 1 KB.
        Dim d As New MIVORIX.DriveInfo.CDrive("C:\", "", "", "", MIVORIX.DriveInfo.CDrive.eDriveTypes.Fixed, 1073741824, 1024)
        Assert.Equal("1 GB", d.TotalSpace.Text)
        Assert.Equal("1 KB", d.FreeSpace.Text)
    End Sub

    <Fact>
    Public Sub FavoritesListTheFolderAndShowInTheirPane()
        Dim fav As String = Path.Combine(Root, "fav")
        Directory.CreateDirectory(Path.Combine(fav, "Links"))
        File.WriteAllText(Path.Combine(fav, "Links", "News.url"), "[InternetShortcut]")
        File.WriteAllText(Path.Combine(fav, "Site.url"), "[InternetShortcut]")
        ' fav holds a folder Links with News.url, and a shortcut Site.url. Its tree node has the
        ' children Links and then Site, and a shortcut node's Tag is the file's full path.
        X.LoadFavorites(fav)
        Dim top As TreeNode = X.tvFavorites.Nodes(0)
        Assert.Equal("Links|Site", String.Join("|", top.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text)))
        Assert.Equal(Path.Combine(fav, "Links", "News.url"), top.Nodes(0).Nodes(0).Tag)
        X.FavoriteButton.Pushed = True
        ' FavoriteButton is pushed before its click, so the left pane shows the favorites and the
        ' folder tree is hidden.
        Click(X.FavoriteButton)
        Assert.True(X.PanelLeft.Visible)
        Assert.False(X.Foldertree1.Visible)
    End Sub
End Class
