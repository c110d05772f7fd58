' Stand-in for HyperCoder.Win.FileSystemControls (a third-party folder tree and file list): the
' members the code calls, listing the real drives, folders and files. Drive C: is the root "/".
Namespace HyperCoder.Win.FileSystemControls

    Public Class FileListItem
        Inherits ListViewItem

        Public Enum ItemTypes
            File
            Directory
            Drive
            MyComputer
        End Enum

        Public Type As ItemTypes
        ''' <summary>The item's path; a folder's or drive's ends with the separator.</summary>
        Public FullName As String
        Public ParentDir As String

        Public Sub New(ByVal Text As String, ByVal Type As ItemTypes, ByVal FullName As String, ByVal ParentDir As String, ByVal Size As String, ByVal Kind As String, ByVal Modified As String)
            MyBase.New(New String() {Text, Size, Kind, Modified})
            Me.Name = Text
            Me.Type = Type
            Me.FullName = FullName
            Me.ParentDir = ParentDir
        End Sub
    End Class

    Public Class FileListItemCollection
        Implements IEnumerable
        Private ReadOnly List As ListView.ListViewItemCollection

        Friend Sub New(ByVal List As ListView.ListViewItemCollection)
            Me.List = List
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As FileListItem
            Get
                Return List(Index)
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Sub Add(ByVal Item As FileListItem)
            List.Add(Item)
        End Sub

        Public Sub Clear()
            List.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class FileListColumnHeader
        Inherits ColumnHeader

        Public Enum ColumnTypes
            File
            Size
        End Enum

        Public ColumnType As ColumnTypes
    End Class

    ''' <summary>
    ''' Lists the contents of Folder: "My Computer" lists the drives, any other value a folder.
    ''' </summary>
    Public Class FileList
        Inherits ListView

        Friend Const DriveC As String = "Local Disk (C:)"
        Private m_Folder As String = ""
        Private m_Tree As FolderTree
        Public FileNameBackColor As Color
        Public ShowFolders As Boolean = True

        Public Sub New()
            ' One item at a time is selected: its callers know only SelectedItem.
            MultiSelect = False
            For Each c As String In New String() {"Name", "Size", "Type", "Modified"}
                Dim h As New FileListColumnHeader
                h.Text = c
                h.Width = 100
                Columns.Add(h)
            Next
        End Sub

        Public Property FolderTree() As FolderTree
            Get
                Return m_Tree
            End Get
            Set(ByVal Value As FolderTree)
                m_Tree = Value
                Value.List = Me
            End Set
        End Property

        Public Property Folder() As String
            Get
                Return m_Folder
            End Get
            Set(ByVal Value As String)
                m_Folder = Value
                Refresh()
            End Set
        End Property

        ''' <summary>The list's items, as FileListItems.</summary>
        Public Shadows ReadOnly Property Items() As FileListItemCollection
            Get
                Return New FileListItemCollection(MyBase.Items)
            End Get
        End Property

        ''' <summary>Labels can be edited in place.</summary>
        Public Property AutoRename() As Boolean
            Get
                Return LabelEdit
            End Get
            Set(ByVal Value As Boolean)
                LabelEdit = Value
            End Set
        End Property

        ''' <summary>A new item of this list's folder with the text given, not yet added.</summary>
        Public Function CreateItem(ByVal Text As String) As FileListItem
            Return New FileListItem(Text, FileListItem.ItemTypes.File, Path.Combine(m_Folder, Text), m_Folder, "", "", "")
        End Function

        Public ReadOnly Property SelectedItem() As FileListItem
            Get
                If SelectedItems.Count = 0 Then Return Nothing
                Return SelectedItems(0)
            End Get
        End Property

        ''' <summary>Lists the folder again from disk, then repaints.</summary>
        Public Shadows Sub Refresh()
            BeginUpdate()
            Items.Clear()
            Try
                If UCase(m_Folder) = "MY COMPUTER" Then
                    Items.Add(New FileListItem(DriveC, FileListItem.ItemTypes.Drive, "/", m_Folder, "", "Local Disk", ""))
                Else
                    If m_Folder = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) Then
                        Items.Add(New FileListItem("My Computer", FileListItem.ItemTypes.MyComputer, "My Computer", m_Folder, "", "System Folder", ""))
                    End If
                    Dim dir As New DirectoryInfo(m_Folder)
                    If ShowFolders Then
                        For Each d As DirectoryInfo In dir.GetDirectories()
                            Items.Add(New FileListItem(d.Name, FileListItem.ItemTypes.Directory, d.FullName.TrimEnd("/"c) & "/", dir.FullName, "", "File Folder", d.LastWriteTime.ToString("g")))
                        Next
                    End If
                    For Each f As FileInfo In dir.GetFiles()
                        Dim kind As String = UCase(f.Extension.TrimStart("."c)) & " File"
                        Items.Add(New FileListItem(f.Name, FileListItem.ItemTypes.File, f.FullName, dir.FullName, Math.Ceiling(f.Length / 1024) & " KB", kind.Trim, f.LastWriteTime.ToString("g")))
                    Next
                End If
            Catch
            End Try
            EndUpdate()
            MyBase.Refresh()
        End Sub
    End Class

    ''' <summary>
    ''' Desktop, then My Computer with drive C: ("/"), then the folders, read from disk when a node is
    ''' first expanded. Each node's Tag is what its list shows. Selecting a node lists it in the
    ''' FileList bound to the tree before AfterSelect is raised.
    ''' </summary>
    Public Class FolderTree
        Inherits TreeView

        Friend List As FileList
        Private Computer As TreeNode
        Private Folding As Boolean

        Public Sub New()
            Sorted = True
            Dim desktop As TreeNode = Add(Nodes, "Desktop", Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
            Fill(desktop)
            desktop.Expand()
        End Sub

        ''' <summary>Selects the node of a folder path, or of "My Computer".</summary>
        Public Sub SelectNodeFromFilePath(ByVal FilePath As String)
            Dim node As TreeNode = Computer
            ' A Windows path on drive C: is one from the root.
            If FilePath.ToUpper.StartsWith("C:") Then FilePath = "/" & FilePath.Substring(2).Replace("\"c, "/"c).TrimStart("/"c)
            If UCase(FilePath) <> "MY COMPUTER" Then
                Fill(Computer)
                node = Computer.Nodes(0)
                For Each part As String In Path.GetFullPath(FilePath).Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
                    Fill(node)
                    Dim found As TreeNode = Nothing
                    ' Names ignore case, as on Windows; the name as written wins.
                    For Each n As TreeNode In node.Nodes
                        If n.Text = part OrElse (found Is Nothing AndAlso UCase(n.Text) = UCase(part)) Then found = n
                    Next
                    If found Is Nothing Then Exit For
                    node = found
                Next
            End If
            SelectedNode = node
        End Sub

        ''' <summary>Reads what the node holds from disk again.</summary>
        Public Overloads Sub Refresh(ByVal Node As TreeNode)
            Node.Nodes.Clear()
            Node.Nodes.Add("")
            Fill(Node)
        End Sub

        ''' <summary>Replaces a node's placeholder child with what it holds.</summary>
        Private Sub Fill(ByVal Node As TreeNode)
            If Node.Nodes.Count <> 1 OrElse Node.Nodes(0).Tag IsNot Nothing Then Exit Sub
            Node.Nodes.Clear()
            If Node.Parent Is Nothing Then Computer = Add(Node.Nodes, "My Computer", "My Computer")
            If Node Is Computer Then
                Add(Node.Nodes, FileList.DriveC, "/")
                Exit Sub
            End If
            Try
                For Each d As DirectoryInfo In New DirectoryInfo(Node.Tag).GetDirectories()
                    Add(Node.Nodes, d.Name, d.FullName)
                Next
            Catch
            End Try
        End Sub

        Private Shared Function Add(ByVal Nodes As TreeNodeCollection, ByVal Text As String, ByVal Tag As String) As TreeNode
            Add = Nodes.Add(Text)
            Add.Tag = Tag
            Add.Nodes.Add("")
        End Function

        Protected Overrides Sub OnBeforeExpand(ByVal e As TreeViewCancelEventArgs)
            Fill(e.Node)
            MyBase.OnBeforeExpand(e)
        End Sub

        ''' <summary>
        ''' Folds every node. The selection leaves a folded node quietly: the list keeps its folder
        ''' and AfterSelect is not raised.
        ''' </summary>
        Public Shadows Sub CollapseAll()
            Folding = True
            MyBase.CollapseAll()
            Folding = False
        End Sub

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            If Folding Then Exit Sub
            If List IsNot Nothing Then List.Folder = e.Node.Tag
            MyBase.OnAfterSelect(e)
        End Sub
    End Class

End Namespace
