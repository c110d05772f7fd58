Partial Public Class frmExplore
    Inherits System.Windows.Forms.UserControl

#Region "Upgrade Support "
    ''' <summary>
    ''' Creates a new control when none exists or the last one was disposed. The flag tells the
    ''' constructor to register the new control as the default.
    ''' </summary>
    Public Shared Property DefInstance() As frmExplore
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmExplore()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmExplore)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Fills the Favorites node from the favorites folder (or the one given): a node for each
    ''' subfolder and each shortcut, whose Tag is the shortcut file.
    ''' </summary>
    Public Sub LoadFavorites(Optional ByVal Folder As String = "")
        If Folder = "" Then Folder = Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
        tvFavorites.Nodes(0).Nodes.Clear()
        AddFileNodes(tvFavorites.Nodes(0).Nodes, Folder, "*.url")
        tvFavorites.Nodes(0).Expand()
    End Sub

    ''' <summary>Lists the cookie files, each node's Tag being the file.</summary>
    Public Sub LoadCookies()
        tvCookies.Nodes.Clear()
        AddFileNodes(tvCookies.Nodes, Environment.GetFolderPath(Environment.SpecialFolder.Cookies), "*.txt")
    End Sub

    Private Sub AddFileNodes(ByVal Nodes As TreeNodeCollection, ByVal Folder As String, ByVal Pattern As String)
        Try
            For Each SubFolder As String In Directory.GetDirectories(Folder)
                AddFileNodes(Nodes.Add(Path.GetFileName(SubFolder)).Nodes, SubFolder, Pattern)
            Next
            For Each FileName As String In Directory.GetFiles(Folder, Pattern)
                Nodes.Add(Path.GetFileNameWithoutExtension(FileName)).Tag = FileName
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the path box's text with its parent folder. A drive root's parent is My Computer,
    ''' and My Computer's is the Desktop.
    ''' </summary>
    Public Sub ExtractParentPath()
        Dim Folder As String = lblPath.Text
        If Len(Folder) > 1 Then Folder = Folder.TrimEnd("/"c, "\"c)
        Dim Parent As String = Path.GetDirectoryName(Folder)
        If Parent Is Nothing Then Parent = "My Computer"
        If Parent = "" Then Parent = "Desktop"
        lblPath.Text = Parent
    End Sub

    ''' <summary>Opens the selected item: a folder, drive or My Computer is shown, a file started.</summary>
    Public Sub MnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuOpen.Click
        Call GetDestination(lvListView.SelectedItem.FullName)
    End Sub
    Public Sub ConMnuOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConMnuOpen.Click
        Call MnuOpen_Click(sender, e)
    End Sub

    Public Sub MnuLarge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuLarge.Click, ConMnuLarge.Click
        ShowView(View.LargeIcon, MnuLarge, ConMnuLarge, IconsButtLarge)
    End Sub
    Public Sub MnuSmall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuSmall.Click, ConMnuSmall.Click
        ShowView(View.SmallIcon, MnuSmall, ConMnuSmall, IconsButtSmall)
    End Sub
    Public Sub MnuList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuList.Click, ConMnuList.Click
        ShowView(View.List, MnuList, ConMnuList, IconsButtList)
    End Sub
    Public Sub MnuDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuDetails.Click, ConMnuDetails.Click
        ShowView(View.Details, MnuDetails, ConMnuDetails, IconsButtDetails)
    End Sub

    ''' <summary>Shows the list in a view and checks that view's items in the menus.</summary>
    Private Sub ShowView(ByVal Mode As View, ByVal ParamArray Checked() As MenuItem)
        lvListView.View = Mode
        For Each Item As MenuItem In New MenuItem() {MnuLarge, MnuSmall, MnuList, MnuDetails, ConMnuLarge, ConMnuSmall, ConMnuList, ConMnuDetails, IconsButtLarge, IconsButtSmall, IconsButtList, IconsButtDetails}
            Item.Checked = Array.IndexOf(Checked, Item) >= 0
        Next
    End Sub

    ''' <summary>Shows or hides the folder tree; its menu items and button follow.</summary>
    Public Sub MnuTree_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuTree.Click, ConMnuViewTree.Click, ConTreeMnu.Click
        MnuTree.Checked = Not MnuTree.Checked
        ConMnuViewTree.Checked = MnuTree.Checked
        ConTreeMnu.Checked = MnuTree.Checked
        TreeViewButton.Pushed = MnuTree.Checked
        Foldertree1.Visible = MnuTree.Checked
        Splitter1.Visible = MnuTree.Checked
    End Sub

    ''' <summary>Turns selection of the full row on or off.</summary>
    Public Sub ConMnuRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConMnuRow.Click, MnuRow.Click
        ConMnuRow.Checked = Not ConMnuRow.Checked
        MnuRow.Checked = ConMnuRow.Checked
        lvListView.FullRowSelect = ConMnuRow.Checked
    End Sub

    Private Sub MnuAuto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuAuto.Click, ConMnuAuto.Click
        MnuAuto.Checked = Not MnuAuto.Checked
        ConMnuAuto.Checked = MnuAuto.Checked
        lvListView.AutoArrange = MnuAuto.Checked
    End Sub

    ''' <summary>
    ''' Enables what applies to the selected item: without one, only the views and refresh. Drives
    ''' and My Computer are not cut, copied, renamed or deleted; Paste goes into a selected folder or
    ''' drive once something was cut or copied.
    ''' </summary>
    Private Sub ConMnu_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConMnu.Popup
        Dim Item As FileListItem = lvListView.SelectedItem
        ConMnuOpen.Enabled = Item IsNot Nothing
        ConMnuPro.Enabled = Item IsNot Nothing
        Dim Editable As Boolean = Item IsNot Nothing AndAlso Item.Type <= FileListItem.ItemTypes.Directory
        For Each Entry As MenuItem In New MenuItem() {ConMnuCut, ConMnuCopy, ConMnuCopyTo, ConMnuMoveTo, ConMnuRename, ConMnuDelete}
            Entry.Enabled = Editable
        Next
        ConMnuPaste.Enabled = Copied_Thing <> "" AndAlso Item IsNot Nothing AndAlso (Item.Type = FileListItem.ItemTypes.Directory Or Item.Type = FileListItem.ItemTypes.Drive)
    End Sub

    ''' <summary>
    ''' Keeps the path box and the Back/Forward history in step with the folder shown. A step made by
    ''' Back or Forward (BFConf) moves within the history; any other drops the entries ahead of the
    ''' current one and adds the folder. The drop-down menus list the entries behind and ahead.
    ''' </summary>
    Private Sub Foldertree1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Foldertree1.AfterSelect
        lblPath.Text = lvListView.Folder
        If BFConf Then
            BFConf = False
        ElseIf BFList.SelectedIndex < 0 OrElse BFList.SelectedItem <> lvListView.Folder Then
            While BFList.Items.Count > BFList.SelectedIndex + 1
                BFList.Items.RemoveAt(BFList.Items.Count - 1)
            End While
            BFList.SelectedIndex = BFList.Items.Add(lvListView.Folder)
        End If
        Back.Enabled = BFList.SelectedIndex > 0
        Forward.Enabled = BFList.SelectedIndex < BFList.Items.Count - 1
        BckMnu.MenuItems.Clear()
        FrdMnu.MenuItems.Clear()
        For i As Integer = 0 To BFList.Items.Count - 1
            Dim Entry As New MenuItem(BFList.Items(i), AddressOf BckItem_Click)
            Entry.Tag = i
            If i < BFList.SelectedIndex Then BckMnu.MenuItems.Add(0, Entry)
            If i > BFList.SelectedIndex Then FrdMnu.MenuItems.Add(Entry)
        Next
    End Sub

    ''' <summary>Goes to the history entry of a Back or Forward drop-down item.</summary>
    Private Sub BckItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BckItem.Click
        Call GoToHistory(sender.Tag)
    End Sub

    Private Sub GoToHistory(ByVal Index As Integer)
        BFConf = True
        BFList.SelectedIndex = Index
        Call GetDestination(BFList.SelectedItem)
    End Sub

    ''' <summary>
    ''' Back and Forward step through the history, Up goes to the parent, Folders shows or hides the
    ''' tree and Favorites the favorites pane, which closes the tree.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        If e.Button Is Back Then
            Call GoToHistory(BFList.SelectedIndex - 1)
        ElseIf e.Button Is Forward Then
            Call GoToHistory(BFList.SelectedIndex + 1)
        ElseIf e.Button Is UpButton Then
            lblPath.Text = lvListView.Folder
            Call ExtractParentPath()
            Call GetDestination(lblPath.Text)
        ElseIf e.Button Is TreeViewButton Then
            Call MnuTree_Click(sender, e)
        ElseIf e.Button Is FavoriteButton Then
            If MnuTree.Checked And FavoriteButton.Pushed Then Call MnuTree_Click(sender, e)
            PanelLeft.Visible = FavoriteButton.Pushed
        End If
    End Sub

    ''' <summary>Close Sidebar hides the favorites pane.</summary>
    Private Sub ToolBar3_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar3.ButtonClick
        If e.Button Is ToolBarButton11 Then
            FavoriteButton.Pushed = False
            PanelLeft.Visible = False
        End If
    End Sub
End Class
