Partial Class frmExplore
    Inherits System.Windows.Forms.UserControl

    Public WithEvents Title As System.Windows.Forms.Label
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tvCookies As System.Windows.Forms.TreeView
    Friend WithEvents ToolBar3 As System.Windows.Forms.ToolBar
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmCookies As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem61 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem65 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem63 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem66 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem67 As System.Windows.Forms.MenuItem
    Public WithEvents IconsButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents IconsButtMnu As System.Windows.Forms.ContextMenu
    Friend WithEvents IconsButtSmall As System.Windows.Forms.MenuItem
    Friend WithEvents IconsButtList As System.Windows.Forms.MenuItem
    Friend WithEvents IconsButtDetails As System.Windows.Forms.MenuItem
    Public WithEvents FavoriteButton As System.Windows.Forms.ToolBarButton

    Public WithEvents TreeViewButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents CookiesOpen As System.Windows.Forms.MenuItem
    Friend WithEvents IconsButtLarge As System.Windows.Forms.MenuItem
    Friend WithEvents BckItem As System.Windows.Forms.MenuItem
    Friend WithEvents BckMnu As System.Windows.Forms.ContextMenu
    Friend WithEvents FrdMnu As System.Windows.Forms.ContextMenu
    Public WithEvents Foldertree1 As HyperCoder.Win.FileSystemControls.FolderTree
    Public WithEvents Forward As System.Windows.Forms.ToolBarButton
    Public WithEvents UpButton As System.Windows.Forms.ToolBarButton
    Public WithEvents tvFavorites As System.Windows.Forms.TreeView
    Public WithEvents PanelLeft As System.Windows.Forms.Panel
    Public WithEvents ConMnuRow As System.Windows.Forms.MenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents MenuItem64 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents FolderDia As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ConMnuRefresh As System.Windows.Forms.MenuItem
    Public WithEvents Back As System.Windows.Forms.ToolBarButton
    Public WithEvents ConMnuPaste As System.Windows.Forms.MenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As R_Butt.R_Butt
End Class
