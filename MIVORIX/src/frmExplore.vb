' Declares the fields, construction and disposal of a Windows Forms user control whose designer
' fields hold a main menu, a context menu, a toolbar with separators, a splitter, panels and file
' list column headers. The constructor first decides whether this instance becomes the shared
' default instance, then builds the designer controls through InitializeComponent. Dispose
' releases the designer component container before handing off to the base control. Public fields
' below expose state for other code to share, such as a FileSystemObject, a list box and several
' copy and paste flags and strings, alongside an ANSI Win32 declaration for creating directories.
Imports System.Drawing
Imports System.Threading
Imports HyperCoder.Win.FileSystemControls
Imports System.Reflection
Imports Scripting

Partial Public Class frmExplore
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        ' The default instance is set at most once: after m_vb6FormDefInstance holds a control,
        ' later constructions leave it untouched.
        If m_vb6FormDefInstance Is Nothing Then
            ' When the shared initializing flag is True, this instance is taken as the default
            ' without any further check.
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' Otherwise the instance becomes the default only if the running assembly's entry
                ' point is declared on this exact type. The empty Catch means any failure of that
                ' lookup just leaves the default unset, for example Assembly.EntryPoint returning
                ' Nothing when the assembly is a library.
                Try
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The component container is disposed only on an explicit Dispose, not when called from
        ' finalization, while the base Dispose runs in both cases.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field lets Handles clauses in this class attach to the control once
    ''' InitializeComponent assigns it, and assigning a different object moves those handlers to the
    ''' new one.
    ''' </summary>
    Friend WithEvents ConMnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents ConMnuDetails As System.Windows.Forms.MenuItem
    Friend WithEvents ConMnuList As System.Windows.Forms.MenuItem
    Friend WithEvents ConMnuSmall As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents ConMnuLarge As System.Windows.Forms.MenuItem
    Friend WithEvents ConMnu As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents ConMnuAuto As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents ConMnuView As System.Windows.Forms.MenuItem
    Friend WithEvents ConMnuCut As System.Windows.Forms.MenuItem
    Friend WithEvents ConMnuCopy As System.Windows.Forms.MenuItem
    Friend WithEvents ConMnuCopyTo As System.Windows.Forms.MenuItem
    Friend WithEvents ConMnuMoveTo As System.Windows.Forms.MenuItem
    Friend WithEvents ConMnuRename As System.Windows.Forms.MenuItem
    Friend WithEvents ConMnuDelete As System.Windows.Forms.MenuItem
    Friend WithEvents ConMnuPro As System.Windows.Forms.MenuItem
    Friend WithEvents ConTreeMnu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents ConMnuViewTree As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ConMnuArrange As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents MnuOpen As System.Windows.Forms.MenuItem
    Friend WithEvents MnuOpenFile As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuView As System.Windows.Forms.MenuItem
    Friend WithEvents MnuLarge As System.Windows.Forms.MenuItem
    Friend WithEvents MnuSmall As System.Windows.Forms.MenuItem
    Friend WithEvents MnuList As System.Windows.Forms.MenuItem
    Friend WithEvents MnuDetails As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuAuto As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuRow As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuTree As System.Windows.Forms.MenuItem
    Friend WithEvents MnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents MnuCut As System.Windows.Forms.MenuItem
    Friend WithEvents MnuCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuPaste As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuCopyTo As System.Windows.Forms.MenuItem
    Friend WithEvents MnuMoveTo As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MnuHowUse As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' These column header types come from the HyperCoder FileSystemControls library imported at
    ''' the top.
    ''' </summary>
    Friend WithEvents FileListColumnHeader1 As HyperCoder.Win.FileSystemControls.FileListColumnHeader
    Friend WithEvents FileListColumnHeader2 As HyperCoder.Win.FileSystemControls.FileListColumnHeader
    Friend WithEvents FileListColumnHeader3 As HyperCoder.Win.FileSystemControls.FileListColumnHeader
    Friend WithEvents FileListColumnHeader4 As HyperCoder.Win.FileSystemControls.FileListColumnHeader
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Main_Exp_Panel As System.Windows.Forms.Panel
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents Separator1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Separator2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Separator3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Separator4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Separator5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents FileListColumnHeader5 As HyperCoder.Win.FileSystemControls.FileListColumnHeader
    Friend WithEvents FileListColumnHeader6 As HyperCoder.Win.FileSystemControls.FileListColumnHeader
    Friend WithEvents FileListColumnHeader7 As HyperCoder.Win.FileSystemControls.FileListColumnHeader
    Friend WithEvents FileListColumnHeader8 As HyperCoder.Win.FileSystemControls.FileListColumnHeader
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem

#End Region

    ''' <summary>
    ''' Shared by all instances of the class, it holds the first control that passed the
    ''' constructor's checks, or Nothing if none has.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmExplore
    ''' <summary>
    ''' Defaults to False, so unless it is set before construction only the entry point check can
    ''' choose the default instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Public BFConf As Boolean = False

    ''' <summary>
    ''' Win32 CreateDirectoryA, the ANSI form, so the path is marshaled as ANSI characters. It
    ''' returns True when the directory is created and False otherwise, for example when the path
    ''' already exists.
    ''' </summary>
    Public Declare Function CreateDirectory Lib "kernel32" Alias "CreateDirectoryA" (ByVal lpPathName As String, ByVal lpSecurityAttributes As SECURITY_ATTRIBUTES) As Boolean
    Public PluginProtector As String
    ''' <summary>
    ''' Each control gets its own list box when constructed, separate from the designer controls.
    ''' </summary>
    Public BFList As New ListBox
    ''' <summary>
    ''' Private and Nothing until a tree node is assigned to it.
    ''' </summary>
    Dim CurNode As TreeNode
    ''' <summary>
    ''' A Scripting runtime FileSystemObject is created through its COM class wrapper at
    ''' construction, one per control instance.
    ''' </summary>
    Public Fso As FileSystemObject = New FileSystemObjectClass
    Public Exists As Boolean
    ''' <summary>
    ''' Copying, Copied_Thing and Paste_Destination are public, so any code holding the control can
    ''' change them, and they start as False, Nothing and Nothing.
    ''' </summary>
    Public Copying As Boolean
    Public Copied_Thing As String
    Public Paste_Destination As String
    ''' <summary>
    ''' Initialized explicitly to False, so a newly constructed control reports no failed paste
    ''' until something sets the flag.
    ''' </summary>
    Public Paste_Failed As Boolean = False
    ''' <summary>
    ''' Private integer that starts at zero.
    ''' </summary>
    Dim Alpha As Integer
End Class
