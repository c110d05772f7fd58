' Declares the controls, images, shared state fields and Win32 imports of a Windows Forms window,
' and covers how that window is created and torn down. The constructor may record the instance in
' a shared field before it calls InitializeComponent to build the controls. Dispose releases the
' component container and then lets the base form free its window. With Option Strict Off, the
' fields typed As Object are late-bound, so members used on them are resolved at run time.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing.Imaging
Imports System.Threading
Imports System.ComponentModel
Imports Microsoft.Win32
Namespace RendaNex
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Declaring controls WithEvents lets Handles clauses in the class attach event handlers to
    ''' them, and assigning a new object to a field moves those handlers onto the new object.
    ''' </summary>
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents RBforward As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents RBback As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread through the message loop, so its
    ''' handlers can touch controls directly but stall while that thread is busy.
    ''' </summary>
    Friend WithEvents ReservedTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' The Ax types wrap COM ActiveX controls in AxHost, so the matching COM component must be
    ''' registered on the machine for the form to build.
    ''' </summary>
    Friend WithEvents MenuFla As AxShockwaveFlashObjects.AxShockwaveFlash
    Friend WithEvents VisualTitle As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Panel1_4 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Panel1_3 As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Panel1_2 As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Text6 As System.Windows.Forms.RichTextBox
    Friend WithEvents Text5 As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel1_1 As System.Windows.Forms.Panel
    Friend WithEvents Text2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Tray_Features As System.Windows.Forms.MenuItem
    Friend WithEvents MainPanel1 As System.Windows.Forms.Panel
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Tray_Register As System.Windows.Forms.MenuItem
    Friend WithEvents Send_Store As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Color1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents PageNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents AIEvent As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents DeletingPagesBrowser As System.Windows.Forms.Panel
    Friend WithEvents Radio2 As System.Windows.Forms.RadioButton
    Friend WithEvents State As System.Windows.Forms.Label
    Friend WithEvents Radio3 As System.Windows.Forms.RadioButton
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents FolderDia1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents DatTim As System.Windows.Forms.Label
    Friend WithEvents FileDia1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SeeMe As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Tip As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Check10 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents WTimer As System.Windows.Forms.Timer
    Friend WithEvents SystemTray As System.Windows.Forms.NotifyIcon
    Friend WithEvents Check8 As System.Windows.Forms.CheckBox
    Friend WithEvents Tray_Exit As System.Windows.Forms.MenuItem
    Friend WithEvents RoboBook As AxSHDocVw.AxWebBrowser
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents RoboMatic As AxSeeMe.AxRoboMatic
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Check9 As System.Windows.Forms.CheckBox
    Friend WithEvents Check7 As System.Windows.Forms.CheckBox
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents MediaList As System.Windows.Forms.ListBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents AM_ARE_Trans1 As WindowsControlLibrary1.AM_ARE_Trans
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents MainPlayer As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents FontCounter1 As AxFontRec.AxFontCounter
    ''' <summary>
    ''' This is the classic ContextMenu type, which pairs with the MenuItem fields declared here
    ''' rather than with ContextMenuStrip items.
    ''' </summary>
    Friend WithEvents Tray_Menu As System.Windows.Forms.ContextMenu
    Friend WithEvents Tray_Restore As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Options As System.Windows.Forms.MenuItem
    Friend WithEvents EncycCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Tray_Dis_His As System.Windows.Forms.MenuItem
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Tray_Dis_TTS As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Character As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_RoboMatic As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Media As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Open_Music As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Add_Music As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents Encyc1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Tray_Play_Music As System.Windows.Forms.MenuItem
    Friend WithEvents Text1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Tray_Pause_Music As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Stop_Music As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Restart As System.Windows.Forms.MenuItem
    Friend WithEvents DaTi As System.Windows.Forms.Panel
    Friend WithEvents Tray_Credits As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents VisualInfo As System.Windows.Forms.Panel
    Friend WithEvents Tray_Next_Music As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Pre_Music As System.Windows.Forms.MenuItem
    Friend WithEvents EncycList As System.Windows.Forms.ListBox
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Chat As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_History As System.Windows.Forms.MenuItem
    Friend WithEvents AIFlash As AxShockwaveFlashObjects.AxShockwaveFlash
    Friend WithEvents RoboFo As System.Windows.Forms.ComboBox
    Friend WithEvents Tray_Encyclopedia As System.Windows.Forms.MenuItem
    Friend WithEvents YourFo As System.Windows.Forms.ComboBox
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_RM_Book As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The container collects components created alongside the controls so that Dispose can release
    ''' all of them in one call.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A shared field holds at most one Form1 per AppDomain, and the constructor sets it only while
    ''' it is still Nothing.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As Form1
    ''' <summary>
    ''' When this flag is True, the constructor stores the new instance as the shared one without
    ''' checking the entry point.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Image implements IDisposable, so each image stays alive, with its GDI+ resources, for as
    ''' long as one of these fields refers to it.
    ''' </summary>
    Private IMChange1 As System.Drawing.Image
    Private IMChange2 As System.Drawing.Image
    Private IMChange3 As System.Drawing.Image
    Private IMChange4 As System.Drawing.Image
    Private IMChange5 As System.Drawing.Image
    Private IMChange6 As System.Drawing.Image
    Private IMChange7 As System.Drawing.Image
    Private IMChange8 As System.Drawing.Image
    Private IMChange9 As System.Drawing.Image
    Private IMChange10 As System.Drawing.Image
    Private IMChange11 As System.Drawing.Image
    Private IMChange12 As System.Drawing.Image
    Private IMChange13 As System.Drawing.Image
    Private IMChange14 As System.Drawing.Image
    Private IMChange15 As System.Drawing.Image
    Private IMChange16 As System.Drawing.Image
    Private IMChange17 As System.Drawing.Image
    Private IMChange18 As System.Drawing.Image
    Private IMChange19 As System.Drawing.Image
    Private IMChange20 As System.Drawing.Image
    Private IMChange21 As System.Drawing.Image
    Private IMChange22 As System.Drawing.Image
    Private IMChange23 As System.Drawing.Image
    Private IMChange24 As System.Drawing.Image
    Private IMChange25 As System.Drawing.Image
    Private IMChange26 As System.Drawing.Image
    Private IMChange27 As System.Drawing.Image
    Private IMChange28 As System.Drawing.Image
    Private IMChange29 As System.Drawing.Image
    Private IMChange30 As System.Drawing.Image
    Private IMChange31 As System.Drawing.Image
    Private IMChange32 As System.Drawing.Image
    Private IMChange33 As System.Drawing.Image
    Private IMChange34 As System.Drawing.Image
    Private IMChange35 As System.Drawing.Image
    Private IMChange36 As System.Drawing.Image
    Private BackGround1 As System.Drawing.Image
    Private PANChange1 As System.Drawing.Image
    Private PANChange1_1 As System.Drawing.Image
    Private PANChange1_2 As System.Drawing.Image
    Private PANChange1_3 As System.Drawing.Image
    Private PANChange1_4 As System.Drawing.Image
    Private PANChange2 As System.Drawing.Image
    Private PANChange3 As System.Drawing.Image
    Private PANChange4 As System.Drawing.Image
    Private PANChange5 As System.Drawing.Image
    Private PANChange6 As System.Drawing.Image
    ''' <summary>
    ''' Integer fields already start at 0, so the explicit initializer only makes the starting value
    ''' visible.
    ''' </summary>
    Public WakeUp As Integer = 0 'Creating Waking up system
    Private UNDSTND As Integer 'Creating the Understand System
    ''' <summary>
    ''' Fields typed As Object are late-bound under Option Strict Off, so a wrong member or
    ''' conversion on them fails only when that line runs.
    ''' </summary>
    Private RS As Object 'Record Size
    Private AIS As Integer  'RoboMatic Send or Store Text Key
    Private RT As Object 'Recording Time
    Private NameREC As Object 'Recording Name
    Private ON1 As Object ' On or Off recording
    Private EROR As Integer 'Creating Error System
    ''' <summary>
    ''' Public members of a Friend class are reachable from anywhere in the same assembly, not from
    ''' other assemblies.
    ''' </summary>
    Public RISK1 As String 'WORD:--------------------------------------------Some word to Say
    Public Last_Send_Store As Integer 'Anti-Cheat System countiing
    Public SAH As Integer 'Show always Hidden Data
    Public TIPS As Integer
    Public AIState As Integer 'Setting RoboMatic State
    Public EVE As Integer ' Creating the Event Header
    Public DAATI As Integer 'Date and Time system Loop Key
    Public AIC As Integer 'RoboMatic Counter
    Public WRT As Integer 'Writing System Key Loop
    Public Wln1 As Integer 'How Many Alphabets There?
    Public Wln2 As Integer 'How Many Alphabets There?
    Public Wln As Integer 'How Many Alphabets There?
    Public PAGE1 As Integer ' Encyclopedia Registered P1
    Public PAGE2 As Integer ' Encyclopedia Registered P2
	Public PAGERECORD As SHEAT
    Public PAGEFILENUM As Short
    Public PAGERECORDLEN As Integer
	Public PAGECURRENTRECORD As Integer       'Current Record
    Public PAGELASTRECORD As Integer
    'WORD: -----------------------------------------------------------------------------------------
    Public PagesBrowser As String
    Public FPage As Integer
    Public APage As Object
    Public SaveHis As String
    Private DIRPageBRESULT As Object
    Public PageBTMPRECNUM As Integer
    Public PageBTMPFILENUM As Object
    Public PageBRECNUM As Integer
    Public TMPPageB As SHEAT
	'WORD: -----------------------------------------------------------------------------------------
	Protected htmlDocActiveX As mshtml.IHTMLDocument2
    Private Count_Character As Boolean = False
    Private FirstName As String
    ''' <summary>
    ''' It starts True, so any check against it is on from the moment the form is created.
    ''' </summary>
    Public ExitConfirm As Boolean = True
    ''' <summary>
    ''' GetTickCount returns milliseconds since system start. Read into a signed Int32, it turns
    ''' negative after 2^31 ms, about 24.9 days, and wraps to 0 after 2^32 ms, about 49.7 days, so
    ''' differences between two readings stay valid only across short spans.
    ''' </summary>
    Private Declare Function GetTickCount Lib "Kernel32.dll" () As Int32
    ''' <summary>
    ''' Declare without a charset marshals strings as ANSI, matching the A alias. The caller must
    ''' pass a preallocated buffer such as Space(256) with nMaxCount 256. A return of 6 means the
    ''' first 6 characters hold the class name, and 0 means failure.
    ''' </summary>
    Private Declare Function GetClassName1 Lib "user32" Alias "GetClassNameA" (ByVal hWnd As Integer, ByVal lpClassName As String, ByVal nMaxCount As Integer) As Integer
    ''' <summary>
    ''' Like the class-name call, this fills a caller-sized buffer and returns the number of
    ''' characters copied. For example, a result of 0 on a window without a title means there is
    ''' nothing to take from the buffer.
    ''' </summary>
    Private Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hWnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer
    ''' <summary>
    ''' The ByRef structure is filled with screen coordinates of the cursor, so POINTAPI must lay
    ''' out as two 32-bit integers, x then y, to match the Win32 POINT layout.
    ''' </summary>
    Private Declare Function GetCursorPos Lib "user32" (ByRef lpPoint As POINTAPI) As Integer
    ''' <summary>
    ''' Feeding it the x and y from GetCursorPos gives the handle of the window under the mouse.
    ''' That handle can then go to GetClassName1 or GetWindowText, and a return of 0 means no window
    ''' is at that point.
    ''' </summary>
    Private Declare Function WindowFromPoint Lib "user32" (ByVal xPoint As Integer, ByVal yPoint As Integer) As Integer

    ''' <summary>
    ''' The constructor chooses whether this instance becomes the shared one and then always builds
    ''' the controls. Later instances never replace an instance already stored.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' Only the first construction can set the shared field. Any later Form1 is an ordinary
        ' separate window.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' The empty Catch stops a failure here from aborting construction. For example,
                ' EntryPoint is Nothing when the executing assembly is a library, and the
                ' resulting exception only leaves the shared field unset.
                Try
                    ' This matches when the application's entry method is declared in Form1
                    ' itself, so a form started that way becomes the shared instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Disposing is True for an explicit Dispose call and False from the finalizer. Managed objects
    ''' are only touched in the True case, because during finalization they may already be
    ''' collected.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases, so the window handle and the base form's resources are
        ' released even when the container is Nothing.
        MyBase.Dispose(Disposing)
    End Sub
End Class
End Namespace
