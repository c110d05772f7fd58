Option Strict Off
Option Explicit On 
Imports HyperCoder.Win.FileSystemControls
Imports System.Threading
Imports System.Resources



Partial Public Class frmExplore
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmExplore))
        Me.lvListView = New HyperCoder.Win.FileSystemControls.FileList
        Me.ConMnu = New System.Windows.Forms.ContextMenu
        Me.ConMnuOpen = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.ConMnuView = New System.Windows.Forms.MenuItem
        Me.ConMnuLarge = New System.Windows.Forms.MenuItem
        Me.ConMnuSmall = New System.Windows.Forms.MenuItem
        Me.ConMnuList = New System.Windows.Forms.MenuItem
        Me.ConMnuDetails = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.ConMnuViewTree = New System.Windows.Forms.MenuItem
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.ConMnuRow = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.ConMnuArrange = New System.Windows.Forms.MenuItem
        Me.MenuItem23 = New System.Windows.Forms.MenuItem
        Me.MenuItem22 = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.ConMnuAuto = New System.Windows.Forms.MenuItem
        Me.ConTreeMnu = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.ConMnuRefresh = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.ConMnuCut = New System.Windows.Forms.MenuItem
        Me.ConMnuCopy = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.ConMnuPaste = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.ConMnuCopyTo = New System.Windows.Forms.MenuItem
        Me.ConMnuMoveTo = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.ConMnuRename = New System.Windows.Forms.MenuItem
        Me.ConMnuDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.ConMnuPro = New System.Windows.Forms.MenuItem
        Me.Foldertree1 = New HyperCoder.Win.FileSystemControls.FolderTree
        Me.MnuFile = New System.Windows.Forms.MenuItem
        Me.MnuOpen = New System.Windows.Forms.MenuItem
        Me.MnuOpenFile = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MnuView = New System.Windows.Forms.MenuItem
        Me.MnuLarge = New System.Windows.Forms.MenuItem
        Me.MnuSmall = New System.Windows.Forms.MenuItem
        Me.MnuList = New System.Windows.Forms.MenuItem
        Me.MnuDetails = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.MenuItem27 = New System.Windows.Forms.MenuItem
        Me.MenuItem26 = New System.Windows.Forms.MenuItem
        Me.MenuItem25 = New System.Windows.Forms.MenuItem
        Me.MnuAuto = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MnuRow = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.MnuTree = New System.Windows.Forms.MenuItem
        Me.MnuEdit = New System.Windows.Forms.MenuItem
        Me.MnuCut = New System.Windows.Forms.MenuItem
        Me.MnuCopy = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MnuPaste = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MnuCopyTo = New System.Windows.Forms.MenuItem
        Me.MnuMoveTo = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuHelp = New System.Windows.Forms.MenuItem
        Me.MnuHowUse = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MnuAbout = New System.Windows.Forms.MenuItem
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.Main_Exp_Panel = New System.Windows.Forms.Panel
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.PanelLeft = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.tvFavorites = New System.Windows.Forms.TreeView
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.tvCookies = New System.Windows.Forms.TreeView
        Me.cmCookies = New System.Windows.Forms.ContextMenu
        Me.CookiesOpen = New System.Windows.Forms.MenuItem
        Me.MenuItem67 = New System.Windows.Forms.MenuItem
        Me.MenuItem61 = New System.Windows.Forms.MenuItem
        Me.MenuItem65 = New System.Windows.Forms.MenuItem
        Me.MenuItem63 = New System.Windows.Forms.MenuItem
        Me.MenuItem66 = New System.Windows.Forms.MenuItem
        Me.MenuItem64 = New System.Windows.Forms.MenuItem
        Me.ToolBar3 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.FileListColumnHeader1 = New HyperCoder.Win.FileSystemControls.FileListColumnHeader
        Me.FileListColumnHeader2 = New HyperCoder.Win.FileSystemControls.FileListColumnHeader
        Me.FileListColumnHeader3 = New HyperCoder.Win.FileSystemControls.FileListColumnHeader
        Me.FileListColumnHeader4 = New HyperCoder.Win.FileSystemControls.FileListColumnHeader
        Me.ToolBar1 = New System.Windows.Forms.ToolBar
        Me.Separator1 = New System.Windows.Forms.ToolBarButton
        Me.Back = New System.Windows.Forms.ToolBarButton
        Me.BckMnu = New System.Windows.Forms.ContextMenu
        Me.Forward = New System.Windows.Forms.ToolBarButton
        Me.FrdMnu = New System.Windows.Forms.ContextMenu
        Me.Separator2 = New System.Windows.Forms.ToolBarButton
        Me.UpButton = New System.Windows.Forms.ToolBarButton
        Me.Separator3 = New System.Windows.Forms.ToolBarButton
        Me.TreeViewButton = New System.Windows.Forms.ToolBarButton
        Me.FavoriteButton = New System.Windows.Forms.ToolBarButton
        Me.Separator4 = New System.Windows.Forms.ToolBarButton
        Me.IconsButton = New System.Windows.Forms.ToolBarButton
        Me.IconsButtMnu = New System.Windows.Forms.ContextMenu
        Me.BckItem = New System.Windows.Forms.MenuItem
        Me.IconsButtLarge = New System.Windows.Forms.MenuItem
        Me.IconsButtSmall = New System.Windows.Forms.MenuItem
        Me.IconsButtList = New System.Windows.Forms.MenuItem
        Me.IconsButtDetails = New System.Windows.Forms.MenuItem
        Me.Separator5 = New System.Windows.Forms.ToolBarButton
        Me.lblPath = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New R_Butt.R_Butt
        Me.Label2 = New System.Windows.Forms.Label
        Me.Title = New System.Windows.Forms.Label
        Me.FileListColumnHeader5 = New HyperCoder.Win.FileSystemControls.FileListColumnHeader
        Me.FileListColumnHeader6 = New HyperCoder.Win.FileSystemControls.FileListColumnHeader
        Me.FileListColumnHeader7 = New HyperCoder.Win.FileSystemControls.FileListColumnHeader
        Me.FileListColumnHeader8 = New HyperCoder.Win.FileSystemControls.FileListColumnHeader
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.FolderDia = New System.Windows.Forms.FolderBrowserDialog
        Me.Main_Exp_Panel.SuspendLayout()
        Me.PanelLeft.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvListView
        '
        Me.lvListView.ContextMenu = Me.ConMnu
        Me.lvListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvListView.FileNameBackColor = System.Drawing.Color.WhiteSmoke
        Me.lvListView.Folder = "C:\Documents and Settings\Sample  User.SAMPLEPC\Desktop"
        Me.lvListView.FolderTree = Me.Foldertree1
        Me.lvListView.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvListView.Location = New System.Drawing.Point(0, 285)
        Me.lvListView.Name = "lvListView"
        Me.lvListView.ShowFolders = True
        Me.lvListView.Size = New System.Drawing.Size(282, 77)
        Me.lvListView.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvListView.TabIndex = 27
        '
        'ConMnu
        '
        Me.ConMnu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ConMnuOpen, Me.MenuItem6, Me.ConMnuView, Me.MenuItem31, Me.ConMnuRow, Me.MenuItem30, Me.ConMnuArrange, Me.ConTreeMnu, Me.MenuItem33, Me.ConMnuRefresh, Me.MenuItem8, Me.ConMnuCut, Me.ConMnuCopy, Me.MenuItem17, Me.ConMnuPaste, Me.MenuItem11, Me.ConMnuCopyTo, Me.ConMnuMoveTo, Me.MenuItem9, Me.ConMnuRename, Me.ConMnuDelete, Me.MenuItem16, Me.ConMnuPro})
        Me.ConMnu.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'ConMnuOpen
        '
        Me.ConMnuOpen.DefaultItem = True
        Me.ConMnuOpen.Index = 0
        Me.ConMnuOpen.Text = "Open"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 1
        Me.MenuItem6.Text = "-"
        '
        'ConMnuView
        '
        Me.ConMnuView.Index = 2
        Me.ConMnuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ConMnuLarge, Me.ConMnuSmall, Me.ConMnuList, Me.ConMnuDetails, Me.MenuItem5, Me.ConMnuViewTree})
        Me.ConMnuView.Text = "View"
        '
        'ConMnuLarge
        '
        Me.ConMnuLarge.Checked = True
        Me.ConMnuLarge.Index = 0
        Me.ConMnuLarge.RadioCheck = True
        Me.ConMnuLarge.Text = "Large Icons"
        '
        'ConMnuSmall
        '
        Me.ConMnuSmall.Index = 1
        Me.ConMnuSmall.RadioCheck = True
        Me.ConMnuSmall.Text = "Small Icons"
        '
        'ConMnuList
        '
        Me.ConMnuList.Index = 2
        Me.ConMnuList.RadioCheck = True
        Me.ConMnuList.Text = "List"
        Me.ConMnuList.Visible = False
        '
        'ConMnuDetails
        '
        Me.ConMnuDetails.Index = 3
        Me.ConMnuDetails.RadioCheck = True
        Me.ConMnuDetails.Text = "Details"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 4
        Me.MenuItem5.Text = "-"
        '
        'ConMnuViewTree
        '
        Me.ConMnuViewTree.Checked = True
        Me.ConMnuViewTree.Index = 5
        Me.ConMnuViewTree.Text = "Tree View ..."
        '
        'MenuItem31
        '
        Me.MenuItem31.Index = 3
        Me.MenuItem31.Text = "-"
        '
        'ConMnuRow
        '
        Me.ConMnuRow.Index = 4
        Me.ConMnuRow.Text = "Full selected Row ..."
        '
        'MenuItem30
        '
        Me.MenuItem30.Index = 5
        Me.MenuItem30.Text = "-"
        '
        'ConMnuArrange
        '
        Me.ConMnuArrange.Index = 6
        Me.ConMnuArrange.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem23, Me.MenuItem22, Me.MenuItem21, Me.MenuItem19, Me.MenuItem20, Me.ConMnuAuto})
        Me.ConMnuArrange.Text = "Arrange Icons"
        Me.ConMnuArrange.Visible = False
        '
        'MenuItem23
        '
        Me.MenuItem23.Checked = True
        Me.MenuItem23.Index = 0
        Me.MenuItem23.RadioCheck = True
        Me.MenuItem23.Text = "Default"
        '
        'MenuItem22
        '
        Me.MenuItem22.Index = 1
        Me.MenuItem22.RadioCheck = True
        Me.MenuItem22.Text = "Left"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 2
        Me.MenuItem21.RadioCheck = True
        Me.MenuItem21.Text = "Top"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 3
        Me.MenuItem19.RadioCheck = True
        Me.MenuItem19.Text = "Snap to Grid"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 4
        Me.MenuItem20.Text = "-"
        '
        'ConMnuAuto
        '
        Me.ConMnuAuto.Checked = True
        Me.ConMnuAuto.Index = 5
        Me.ConMnuAuto.Text = "Auto Arrange"
        '
        'ConTreeMnu
        '
        Me.ConTreeMnu.Checked = True
        Me.ConTreeMnu.Index = 7
        Me.ConTreeMnu.Text = "Tree View ..."
        '
        'MenuItem33
        '
        Me.MenuItem33.Index = 8
        Me.MenuItem33.Text = "-"
        '
        'ConMnuRefresh
        '
        Me.ConMnuRefresh.Index = 9
        Me.ConMnuRefresh.Text = "Refresh"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 10
        Me.MenuItem8.Text = "-"
        '
        'ConMnuCut
        '
        Me.ConMnuCut.Index = 11
        Me.ConMnuCut.Text = "Cut"
        '
        'ConMnuCopy
        '
        Me.ConMnuCopy.Index = 12
        Me.ConMnuCopy.Text = "Copy"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 13
        Me.MenuItem17.Text = "-"
        '
        'ConMnuPaste
        '
        Me.ConMnuPaste.Index = 14
        Me.ConMnuPaste.Text = "Paste"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 15
        Me.MenuItem11.Text = "-"
        '
        'ConMnuCopyTo
        '
        Me.ConMnuCopyTo.Index = 16
        Me.ConMnuCopyTo.Text = "Copy to"
        '
        'ConMnuMoveTo
        '
        Me.ConMnuMoveTo.Index = 17
        Me.ConMnuMoveTo.Text = "Move to"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 18
        Me.MenuItem9.Text = "-"
        '
        'ConMnuRename
        '
        Me.ConMnuRename.Index = 19
        Me.ConMnuRename.Text = "Rename"
        '
        'ConMnuDelete
        '
        Me.ConMnuDelete.Index = 20
        Me.ConMnuDelete.Text = "Delete"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 21
        Me.MenuItem16.Text = "-"
        '
        'ConMnuPro
        '
        Me.ConMnuPro.Index = 22
        Me.ConMnuPro.Text = "Properties"
        '
        'Foldertree1
        '
        Me.Foldertree1.ContextMenu = Me.ConMnu
        Me.Foldertree1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Foldertree1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Foldertree1.HotTracking = True
        Me.Foldertree1.ImageIndex = -1
        Me.Foldertree1.Location = New System.Drawing.Point(0, 160)
        Me.Foldertree1.Name = "Foldertree1"
        Me.Foldertree1.SelectedImageIndex = -1
        Me.Foldertree1.Size = New System.Drawing.Size(282, 122)
        Me.Foldertree1.TabIndex = 23
        '
        'MnuFile
        '
        Me.MnuFile.Index = 0
        Me.MnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuOpen, Me.MnuOpenFile, Me.MenuItem15, Me.MenuItem1, Me.MenuItem2})
        Me.MnuFile.Text = "&File"
        '
        'MnuOpen
        '
        Me.MnuOpen.Index = 0
        Me.MnuOpen.Text = "Open"
        '
        'MnuOpenFile
        '
        Me.MnuOpenFile.Index = 1
        Me.MnuOpenFile.Text = "Open File"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 2
        Me.MenuItem15.Text = "Open Explorer"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 3
        Me.MenuItem1.Text = "-"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 4
        Me.MenuItem2.Text = "E&xit"
        '
        'MnuView
        '
        Me.MnuView.Index = 1
        Me.MnuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuLarge, Me.MnuSmall, Me.MnuList, Me.MnuDetails, Me.MenuItem3, Me.MenuItem18, Me.MenuItem7, Me.MnuRow, Me.MenuItem24, Me.MnuTree})
        Me.MnuView.Text = "&View"
        '
        'MnuLarge
        '
        Me.MnuLarge.Index = 0
        Me.MnuLarge.RadioCheck = True
        Me.MnuLarge.Text = "La&rge Icons"
        '
        'MnuSmall
        '
        Me.MnuSmall.Index = 1
        Me.MnuSmall.RadioCheck = True
        Me.MnuSmall.Text = "&Small Icons"
        '
        'MnuList
        '
        Me.MnuList.Index = 2
        Me.MnuList.RadioCheck = True
        Me.MnuList.Text = "&List"
        Me.MnuList.Visible = False
        '
        'MnuDetails
        '
        Me.MnuDetails.Checked = True
        Me.MnuDetails.Index = 3
        Me.MnuDetails.RadioCheck = True
        Me.MnuDetails.Text = "&Details"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 4
        Me.MenuItem3.Text = "-"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 5
        Me.MenuItem18.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem29, Me.MenuItem28, Me.MenuItem27, Me.MenuItem26, Me.MenuItem25, Me.MnuAuto})
        Me.MenuItem18.Text = "Arrange Icons"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 0
        Me.MenuItem29.RadioCheck = True
        Me.MenuItem29.Text = "Default"
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 1
        Me.MenuItem28.RadioCheck = True
        Me.MenuItem28.Text = "Top"
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 2
        Me.MenuItem27.RadioCheck = True
        Me.MenuItem27.Text = "Left"
        '
        'MenuItem26
        '
        Me.MenuItem26.Index = 3
        Me.MenuItem26.RadioCheck = True
        Me.MenuItem26.Text = "Snap to Grid"
        '
        'MenuItem25
        '
        Me.MenuItem25.Index = 4
        Me.MenuItem25.Text = "-"
        '
        'MnuAuto
        '
        Me.MnuAuto.Checked = True
        Me.MnuAuto.Index = 5
        Me.MnuAuto.Text = "Auto Arrange"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "-"
        '
        'MnuRow
        '
        Me.MnuRow.Index = 7
        Me.MnuRow.Text = "Full Selected Row"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 8
        Me.MenuItem24.Text = "-"
        '
        'MnuTree
        '
        Me.MnuTree.Checked = True
        Me.MnuTree.Index = 9
        Me.MnuTree.Text = "Tree View ..."
        '
        'MnuEdit
        '
        Me.MnuEdit.Index = 2
        Me.MnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuCut, Me.MnuCopy, Me.MenuItem14, Me.MnuPaste, Me.MenuItem13, Me.MnuCopyTo, Me.MnuMoveTo, Me.MenuItem10, Me.MenuItem12})
        Me.MnuEdit.Text = "&Edit"
        '
        'MnuCut
        '
        Me.MnuCut.Index = 0
        Me.MnuCut.Text = "Cu&t"
        '
        'MnuCopy
        '
        Me.MnuCopy.Index = 1
        Me.MnuCopy.Text = "Co&py"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 2
        Me.MenuItem14.Text = "-"
        '
        'MnuPaste
        '
        Me.MnuPaste.Index = 3
        Me.MnuPaste.Text = "&Paste"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 4
        Me.MenuItem13.Text = "-"
        '
        'MnuCopyTo
        '
        Me.MnuCopyTo.Index = 5
        Me.MnuCopyTo.Text = "C&opy to"
        '
        'MnuMoveTo
        '
        Me.MnuMoveTo.Index = 6
        Me.MnuMoveTo.Text = "Mo&ve to"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 7
        Me.MenuItem10.Text = "-"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 8
        Me.MenuItem12.Text = "Properties"
        '
        'MenuHelp
        '
        Me.MenuHelp.Index = 3
        Me.MenuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuHowUse, Me.MenuItem4, Me.MnuAbout})
        Me.MenuHelp.Text = "&Help"
        '
        'MnuHowUse
        '
        Me.MnuHowUse.Index = 0
        Me.MnuHowUse.Text = "How To &Use Super Conveyor ?"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "-"
        '
        'MnuAbout
        '
        Me.MnuAbout.Index = 2
        Me.MnuAbout.Text = "&About Super Conveyor ..."
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MnuFile, Me.MnuView, Me.MnuEdit, Me.MenuHelp})
        '
        'Main_Exp_Panel
        '
        Me.Main_Exp_Panel.Controls.Add(Me.lvListView)
        Me.Main_Exp_Panel.Controls.Add(Me.Splitter1)
        Me.Main_Exp_Panel.Controls.Add(Me.Foldertree1)
        Me.Main_Exp_Panel.Controls.Add(Me.PanelLeft)
        Me.Main_Exp_Panel.Location = New System.Drawing.Point(0, 127)
        Me.Main_Exp_Panel.Name = "Main_Exp_Panel"
        Me.Main_Exp_Panel.Size = New System.Drawing.Size(282, 362)
        Me.Main_Exp_Panel.TabIndex = 29
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.White
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 282)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(282, 3)
        Me.Splitter1.TabIndex = 29
        Me.Splitter1.TabStop = False
        '
        'PanelLeft
        '
        Me.PanelLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLeft.Controls.Add(Me.TabControl1)
        Me.PanelLeft.Controls.Add(Me.ToolBar3)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(282, 160)
        Me.PanelLeft.TabIndex = 35
        Me.PanelLeft.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(280, 130)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.tvFavorites)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(272, 104)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Favorites"
        '
        'tvFavorites
        '
        Me.tvFavorites.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.tvFavorites.Dock = System.Windows.Forms.DockStyle.Top
        Me.tvFavorites.HotTracking = True
        Me.tvFavorites.ImageIndex = 10
        Me.tvFavorites.ImageList = Me.ImageList2
        Me.tvFavorites.Location = New System.Drawing.Point(0, 0)
        Me.tvFavorites.Name = "tvFavorites"
        Me.tvFavorites.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Favorites", 10, 10)})
        Me.tvFavorites.Size = New System.Drawing.Size(272, 104)
        Me.tvFavorites.TabIndex = 0
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Empty
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.tvCookies)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(272, 104)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Cookies"
        Me.TabPage2.Visible = False
        '
        'tvCookies
        '
        Me.tvCookies.ContextMenu = Me.cmCookies
        Me.tvCookies.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvCookies.ImageList = Me.ImageList2
        Me.tvCookies.Location = New System.Drawing.Point(0, 0)
        Me.tvCookies.Name = "tvCookies"
        Me.tvCookies.Size = New System.Drawing.Size(272, 104)
        Me.tvCookies.TabIndex = 0
        '
        'cmCookies
        '
        Me.cmCookies.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CookiesOpen, Me.MenuItem67, Me.MenuItem61, Me.MenuItem65, Me.MenuItem63, Me.MenuItem66, Me.MenuItem64})
        '
        'CookiesOpen
        '
        Me.CookiesOpen.Index = 0
        Me.CookiesOpen.Text = "Open Cookie"
        '
        'MenuItem67
        '
        Me.MenuItem67.Index = 1
        Me.MenuItem67.Text = "-"
        '
        'MenuItem61
        '
        Me.MenuItem61.Index = 2
        Me.MenuItem61.Text = "View Cookie"
        '
        'MenuItem65
        '
        Me.MenuItem65.Index = 3
        Me.MenuItem65.Text = "-"
        '
        'MenuItem63
        '
        Me.MenuItem63.Index = 4
        Me.MenuItem63.Text = "Delete Cookie"
        '
        'MenuItem66
        '
        Me.MenuItem66.Index = 5
        Me.MenuItem66.Text = "-"
        '
        'MenuItem64
        '
        Me.MenuItem64.Index = 6
        Me.MenuItem64.Text = "Delete All Cookies"
        '
        'ToolBar3
        '
        Me.ToolBar3.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar3.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton10, Me.ToolBarButton11})
        Me.ToolBar3.DropDownArrows = True
        Me.ToolBar3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBar3.ImageList = Me.ImageList2
        Me.ToolBar3.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar3.Name = "ToolBar3"
        Me.ToolBar3.ShowToolTips = True
        Me.ToolBar3.Size = New System.Drawing.Size(280, 28)
        Me.ToolBar3.TabIndex = 0
        Me.ToolBar3.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 15
        Me.ToolBarButton8.Tag = "Add"
        Me.ToolBarButton8.Text = "Add"
        Me.ToolBarButton8.ToolTipText = "Add a favorite"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.ImageIndex = 17
        Me.ToolBarButton9.Tag = "Manage"
        Me.ToolBarButton9.Text = "Organize"
        Me.ToolBarButton9.ToolTipText = "Organize Favorites"
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.ImageIndex = 5
        Me.ToolBarButton11.Tag = "Close"
        Me.ToolBarButton11.ToolTipText = "Close Sidebar"
        '
        'FileListColumnHeader1
        '
        Me.FileListColumnHeader1.ColumnType = HyperCoder.Win.FileSystemControls.FileListColumnHeader.ColumnTypes.File
        Me.FileListColumnHeader1.Text = "Name"
        Me.FileListColumnHeader1.Width = 200
        '
        'FileListColumnHeader2
        '
        Me.FileListColumnHeader2.ColumnType = HyperCoder.Win.FileSystemControls.FileListColumnHeader.ColumnTypes.Size
        Me.FileListColumnHeader2.Text = "Size"
        Me.FileListColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FileListColumnHeader3
        '
        Me.FileListColumnHeader3.ColumnType = HyperCoder.Win.FileSystemControls.FileListColumnHeader.ColumnTypes.File
        Me.FileListColumnHeader3.Text = "Type"
        '
        'FileListColumnHeader4
        '
        Me.FileListColumnHeader4.ColumnType = HyperCoder.Win.FileSystemControls.FileListColumnHeader.ColumnTypes.File
        Me.FileListColumnHeader4.Text = "Modified"
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.Separator1, Me.Back, Me.Forward, Me.Separator2, Me.UpButton, Me.Separator3, Me.TreeViewButton, Me.FavoriteButton, Me.Separator4, Me.IconsButton, Me.Separator5})
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolBar1.ImageList = Me.ImageList2
        Me.ToolBar1.Location = New System.Drawing.Point(0, 25)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(282, 72)
        Me.ToolBar1.TabIndex = 30
        Me.ToolBar1.TextAlign = System.Windows.Forms.ToolBarTextAlign.Right
        '
        'Separator1
        '
        Me.Separator1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Back
        '
        Me.Back.DropDownMenu = Me.BckMnu
        Me.Back.Enabled = False
        Me.Back.ImageIndex = 7
        Me.Back.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.Back.Tag = ""
        Me.Back.Text = "Back"
        '
        'BckMnu
        '
        Me.BckMnu.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'Forward
        '
        Me.Forward.DropDownMenu = Me.FrdMnu
        Me.Forward.Enabled = False
        Me.Forward.ImageIndex = 4
        Me.Forward.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.Forward.Text = "Forward"
        '
        'FrdMnu
        '
        Me.FrdMnu.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'Separator2
        '
        Me.Separator2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'UpButton
        '
        Me.UpButton.ImageIndex = 1
        Me.UpButton.Tag = ""
        Me.UpButton.Text = "Up"
        '
        'Separator3
        '
        Me.Separator3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'TreeViewButton
        '
        Me.TreeViewButton.ImageIndex = 19
        Me.TreeViewButton.Pushed = True
        Me.TreeViewButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.TreeViewButton.Text = "Folders"
        '
        'FavoriteButton
        '
        Me.FavoriteButton.ImageIndex = 10
        Me.FavoriteButton.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.FavoriteButton.Text = "Favorites"
        '
        'Separator4
        '
        Me.Separator4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'IconsButton
        '
        Me.IconsButton.DropDownMenu = Me.IconsButtMnu
        Me.IconsButton.ImageIndex = 20
        Me.IconsButton.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        '
        'IconsButtMnu
        '
        Me.IconsButtMnu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.BckItem, Me.IconsButtLarge, Me.IconsButtSmall, Me.IconsButtList, Me.IconsButtDetails})
        Me.IconsButtMnu.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'BckItem
        '
        Me.BckItem.Index = 0
        Me.BckItem.Text = "a"
        Me.BckItem.Visible = False
        '
        'IconsButtLarge
        '
        Me.IconsButtLarge.Checked = True
        Me.IconsButtLarge.Index = 1
        Me.IconsButtLarge.RadioCheck = True
        Me.IconsButtLarge.Text = "Large Icons"
        '
        'IconsButtSmall
        '
        Me.IconsButtSmall.Index = 2
        Me.IconsButtSmall.RadioCheck = True
        Me.IconsButtSmall.Text = "Small Icons"
        '
        'IconsButtList
        '
        Me.IconsButtList.Index = 3
        Me.IconsButtList.RadioCheck = True
        Me.IconsButtList.Text = "List"
        Me.IconsButtList.Visible = False
        '
        'IconsButtDetails
        '
        Me.IconsButtDetails.Index = 4
        Me.IconsButtDetails.RadioCheck = True
        Me.IconsButtDetails.Text = "Details"
        '
        'Separator5
        '
        Me.Separator5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'lblPath
        '
        Me.lblPath.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPath.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPath.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPath.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPath.Location = New System.Drawing.Point(2, 104)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPath.Size = New System.Drawing.Size(254, 20)
        Me.lblPath.TabIndex = 33
        Me.lblPath.Text = ""
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblPath)
        Me.Panel1.Controls.Add(Me.ToolBar1)
        Me.Panel1.Controls.Add(Me.Title)
        Me.Panel1.Controls.Add(Me.Main_Exp_Panel)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(282, 0)
        Me.Panel1.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Location = New System.Drawing.Point(264, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 17)
        Me.Label1.TabIndex = 38
        '
        'Label2
        '
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(256, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 20)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Go"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Title
        '
        Me.Title.BackColor = System.Drawing.Color.Transparent
        Me.Title.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Title.ForeColor = System.Drawing.Color.Black
        Me.Title.Location = New System.Drawing.Point(3, 4)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(243, 15)
        Me.Title.TabIndex = 36
        Me.Title.Text = "TEST"
        Me.Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FileListColumnHeader5
        '
        Me.FileListColumnHeader5.ColumnType = HyperCoder.Win.FileSystemControls.FileListColumnHeader.ColumnTypes.File
        Me.FileListColumnHeader5.Text = "Name"
        Me.FileListColumnHeader5.Width = -2
        '
        'FileListColumnHeader6
        '
        Me.FileListColumnHeader6.ColumnType = HyperCoder.Win.FileSystemControls.FileListColumnHeader.ColumnTypes.Size
        Me.FileListColumnHeader6.Text = "Size"
        Me.FileListColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FileListColumnHeader6.Width = -2
        '
        'FileListColumnHeader7
        '
        Me.FileListColumnHeader7.ColumnType = HyperCoder.Win.FileSystemControls.FileListColumnHeader.ColumnTypes.File
        Me.FileListColumnHeader7.Text = "Type"
        Me.FileListColumnHeader7.Width = -2
        '
        'FileListColumnHeader8
        '
        Me.FileListColumnHeader8.ColumnType = HyperCoder.Win.FileSystemControls.FileListColumnHeader.ColumnTypes.File
        Me.FileListColumnHeader8.Text = "Modified"
        Me.FileListColumnHeader8.Width = -2
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Navy
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(0, 469)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(282, 21)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "Selected Copied"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label4.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'frmExplore
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmExplore"
        Me.Size = New System.Drawing.Size(282, 490)
        Me.Main_Exp_Panel.ResumeLayout(False)
        Me.PanelLeft.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
