' Declares what a Windows Forms window holds: its controls as WithEvents fields, cached images,
' integer and string status values, an ADO connection and recordset, an HTML document reference,
' bookkeeping for focused explorer windows, a Shell32 shell object, and native entry points that
' extract and destroy icons and read the system uptime. Nothing here runs logic; the fields only
' hold controls and data for the form's handlers to share. Option Strict Off allows late binding
' on the Object fields below and implicit narrowing conversions without casts, while Option
' Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On


Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.Compatibility
Imports DAO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Management
Imports ADODB
Imports System.Net.Sockets
Imports VB = Microsoft.VisualBasic
Imports mshtml
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Windows.Forms.Form
Imports System.Web


Namespace Main
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' A WithEvents field lets methods with a Handles clause receive this control's events, and
    ''' assigning a different instance to the field moves those handlers from the old object to the
    ''' new one.
    ''' </summary>
    Friend WithEvents B13_9 As R_Butt.R_Butt
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents EncycCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Send_Store As System.Windows.Forms.ComboBox
    Friend WithEvents Encyc1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Lnch_Help As ODMenuItem
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Radio3 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio2 As System.Windows.Forms.RadioButton
    Friend WithEvents Lnch_Run As ODMenuItem
    Friend WithEvents DeletingPagesBrowser As System.Windows.Forms.Panel
    Friend WithEvents Lnch_ShutDown As ODMenuItem
    Friend WithEvents EncycList As System.Windows.Forms.ListBox
    Friend WithEvents Lnch_Settings As ODMenuItem
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Tray_Register As System.Windows.Forms.MenuItem
    Friend WithEvents Mnge_Exp As System.Windows.Forms.Label
    Friend WithEvents VisualInfo As System.Windows.Forms.Panel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents ExpMnu As System.Windows.Forms.ContextMenu
    Friend WithEvents Openlist As HyperCoder.Win.FileSystemControls.FileList
    Friend WithEvents FrmExplore1 As MIVORIX.frmExplore
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents PageNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Tray_Features As System.Windows.Forms.MenuItem
    Friend WithEvents B2_139 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents B2_138 As System.Windows.Forms.Label
    Friend WithEvents Button19 As System.Windows.Forms.Button
    ''' <summary>
    ''' An ActiveX wrapper around the browser control, so the form must be created on a
    ''' single-threaded apartment thread or the control cannot be hosted.
    ''' </summary>
    Friend WithEvents RoboBook As AxSHDocVw.AxWebBrowser
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents LaunchButt As System.Windows.Forms.Label
    Friend WithEvents CrctrP As System.Windows.Forms.Label
    Friend WithEvents Color1 As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread through the message loop, so its handlers
    ''' can touch controls directly but run late if that thread is busy.
    ''' </summary>
    Friend WithEvents ReservedTimer As System.Windows.Forms.Timer
    Friend WithEvents CrctrN As System.Windows.Forms.Label
    Friend WithEvents VisualTitle As System.Windows.Forms.Label
    Friend WithEvents B2_137 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents YourFo As System.Windows.Forms.ComboBox
    Friend WithEvents AIBC As AIBC.AIBC
    Friend WithEvents B2_136 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Visual Basic compatibility file list box; the files it shows follow its Path and Pattern
    ''' properties.
    ''' </summary>
    Friend WithEvents File1 As Microsoft.VisualBasic.Compatibility.VB6.FileListBox
    Friend WithEvents AIname As System.Windows.Forms.Label
    Friend WithEvents B2_135 As System.Windows.Forms.Label
    Friend WithEvents RoboFo As System.Windows.Forms.ComboBox
    Friend WithEvents Text5 As System.Windows.Forms.RichTextBox
    Friend WithEvents R_Butt1 As R_Butt.R_Butt
    Friend WithEvents R_Butt2 As R_Butt.R_Butt
    Friend WithEvents R_Butt3 As R_Butt.R_Butt
    Friend WithEvents Text6 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents R_Butt4 As R_Butt.R_Butt
    Friend WithEvents B2_134 As System.Windows.Forms.Label
    Friend WithEvents R_Butt5 As R_Butt.R_Butt
    Friend WithEvents R_Butt6 As R_Butt.R_Butt
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents R_Butt7 As R_Butt.R_Butt
    Friend WithEvents B2_13 As R_Butt.R_Butt
    Friend WithEvents B2_11 As R_Butt.R_Butt
    Friend WithEvents Check6 As System.Windows.Forms.CheckBox
    Friend WithEvents Check7 As System.Windows.Forms.CheckBox
    Friend WithEvents Check5 As System.Windows.Forms.CheckBox
    Friend WithEvents B2_7 As R_Butt.R_Butt
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents B2_3 As R_Butt.R_Butt
    Friend WithEvents B2_5 As R_Butt.R_Butt
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Check9 As System.Windows.Forms.CheckBox
    Friend WithEvents B2_9 As R_Butt.R_Butt
    Friend WithEvents Command3 As System.Windows.Forms.Button
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents B2_1 As R_Butt.R_Butt
    Friend WithEvents B8_7 As R_Butt.R_Butt
    Friend WithEvents Check8 As System.Windows.Forms.CheckBox
    Friend WithEvents B8_9 As R_Butt.R_Butt
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Panel1_3 As System.Windows.Forms.Panel
    Friend WithEvents B8_5 As R_Butt.R_Butt
    Friend WithEvents TextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel1_1 As System.Windows.Forms.Panel
    Friend WithEvents MainPanel1 As System.Windows.Forms.Panel
    Friend WithEvents Check10 As System.Windows.Forms.CheckBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents B8_3 As R_Butt.R_Butt
    Friend WithEvents B8_1 As R_Butt.R_Butt
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents B13_13 As R_Butt.R_Butt
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents B13_1 As R_Butt.R_Butt
    Friend WithEvents B13_7 As R_Butt.R_Butt
    Friend WithEvents State As System.Windows.Forms.Label
    Friend WithEvents B13_11 As R_Butt.R_Butt
    Friend WithEvents FolderDia1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents B13_5 As R_Butt.R_Butt
    Friend WithEvents B13_3 As R_Butt.R_Butt
    Friend WithEvents Tip As System.Windows.Forms.Label
    Friend WithEvents lblBPP As System.Windows.Forms.Label
    Friend WithEvents MediaList As System.Windows.Forms.ListBox
    Friend WithEvents lblPRate As System.Windows.Forms.Label
    Friend WithEvents WTimer As System.Windows.Forms.Timer
    Friend WithEvents lblDF As System.Windows.Forms.Label
    Friend WithEvents lblFPos As System.Windows.Forms.Label
    Friend WithEvents lblnfr As System.Windows.Forms.Label
    Friend WithEvents NewExp As R_Butt.R_Butt
    Friend WithEvents FileListColumnHeader1 As HyperCoder.Win.FileSystemControls.FileListColumnHeader
    Friend WithEvents FileListColumnHeader2 As HyperCoder.Win.FileSystemControls.FileListColumnHeader
    Friend WithEvents lblfps As System.Windows.Forms.Label
    Friend WithEvents FileListColumnHeader3 As HyperCoder.Win.FileSystemControls.FileListColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents FileListColumnHeader4 As HyperCoder.Win.FileSystemControls.FileListColumnHeader
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents VduScrn As System.Windows.Forms.Panel
    Friend WithEvents Lnch_RM As ODMenuItem
    ''' <summary>
    ''' Declared without WithEvents, so its events can only be handled by attaching handlers with
    ''' AddHandler.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Lnch_Ex_RM As ODMenuItem
    Friend WithEvents Tray_Menu As System.Windows.Forms.ContextMenu
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Lnch_Doc As ODMenuItem
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Lnch_Sep1 As ODMenuItem
    Friend WithEvents Lnch_Sep3 As ODMenuItem
    Friend WithEvents Lnch_Sep2 As ODMenuItem
    Friend WithEvents Lnch_Sep4 As ODMenuItem
    Friend WithEvents Lnch_Strt As ODMenuItem
    Friend WithEvents Lnch_Operations As ODMenuItem
    Friend WithEvents Lnch_ie As ODMenuItem
    Friend WithEvents Lnch_WU As ODMenuItem
    Friend WithEvents Lnch_Res As ODMenuItem
    Friend WithEvents Lnch_Ency As ODMenuItem
    Friend WithEvents Lnch_Prog As ODMenuItem
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Lnch_SideBar As System.Windows.Forms.MenuItem
    Friend WithEvents Lnch_Op As ODMenuItem
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Lnch_RMB As ODMenuItem
    Friend WithEvents Lnch_Cre As ODMenuItem
    Friend WithEvents Tray_Restore As System.Windows.Forms.MenuItem
    Friend WithEvents Lnch_MC As ODMenuItem
    ''' <summary>
    ''' The tray icon stays in the notification area until Visible is set to False or the icon is
    ''' disposed, which is why exiting paths need to take it down.
    ''' </summary>
    Friend WithEvents SystemTray As System.Windows.Forms.NotifyIcon
    Friend WithEvents Launch_Mnu As System.Windows.Forms.ContextMenu
    Friend WithEvents hsPosition As System.Windows.Forms.HScrollBar
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Text1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Text3 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents RBforward As R_Butt.R_Butt
    Friend WithEvents hsVol As System.Windows.Forms.HScrollBar
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents RBback As R_Butt.R_Butt
    Friend WithEvents Text2 As System.Windows.Forms.RichTextBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ShellImages As System.Windows.Forms.ImageList
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Robo_State1 As Robo_State.Robo_State
    Friend WithEvents B13_17 As R_Butt.R_Butt
    Friend WithEvents Tray_Exit As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Options As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Restart As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Credits As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Dis_His As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Tray_Dis_TTS As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_RM_Book As System.Windows.Forms.MenuItem
    Friend WithEvents hsRate As System.Windows.Forms.HScrollBar
    Friend WithEvents Tray_Encyclopedia As System.Windows.Forms.MenuItem
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Tray_History As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents B13_15 As R_Butt.R_Butt
    Friend WithEvents Tray_Chat As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Character As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Pre_Music As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Next_Music As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Unlike the Windows Forms timers, a System.Timers.Timer raises Elapsed on a thread pool
    ''' thread unless SynchronizingObject is set, so its handler must marshal to the form with
    ''' Invoke before touching any control.
    ''' </summary>
    Friend WithEvents RoboMedia As System.Timers.Timer
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents RoboMatic As AxSeeMe.AxRoboMatic
    Friend WithEvents Tray_Stop_Music As System.Windows.Forms.MenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Tray_Pause_Music As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Play_Music As System.Windows.Forms.MenuItem
    Friend WithEvents lblPStat As System.Windows.Forms.Label
    Friend WithEvents Tray_Media As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents Lnch_Search As ODMenuItem
    Friend WithEvents Tray_Add_Music As System.Windows.Forms.MenuItem
    Friend WithEvents Tray_Open_Music As System.Windows.Forms.MenuItem
    Friend WithEvents lblFilename As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Designer container; components added to it are disposed together when the form is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Shared, so one slot exists per process rather than per form: every Form1 reads the same
    ''' stored instance and the same initializing flag below it.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As Form1
    Private Shared m_InitializingDefInstance As Boolean
#End Region

#Region "The Variables and WinAPI"
    ''' <summary>
    ''' Each Image owns GDI+ resources; replacing one of these fields without disposing the previous
    ''' image leaves that image alive until the finalizer runs.
    ''' </summary>
    Private Butt_3_1 As System.Drawing.Image
    Private Butt_3_2 As System.Drawing.Image
    Private Butt_3_3 As System.Drawing.Image
    Private Butt_3_4 As System.Drawing.Image
    Private Butt_11_1 As System.Drawing.Image
    Private Butt_11_2 As System.Drawing.Image
    Private Butt_11_3 As System.Drawing.Image
    Private Butt_11_4 As System.Drawing.Image
    Private Butt_12_1 As System.Drawing.Image
    Private Butt_12_2 As System.Drawing.Image
    Private Butt_12_3 As System.Drawing.Image
    Private Butt_12_4 As System.Drawing.Image
    Private IMChange13 As System.Drawing.Image
    Private IMChange14 As System.Drawing.Image
    Private IMChange15 As System.Drawing.Image
    Private IMChange16 As System.Drawing.Image
    Private IMChange17 As System.Drawing.Image
    Private IMChange18 As System.Drawing.Image
    Private IMChange19 As System.Drawing.Image
    Private IMChange20 As System.Drawing.Image
    Private IMChange21 As System.Drawing.Image
    Private BackGround1 As System.Drawing.Image
    Private PANChange1_1 As System.Drawing.Image
    Private PANChange1_3 As System.Drawing.Image
    Private PANChange2 As System.Drawing.Image
    Private PANChange3 As System.Drawing.Image
    Private PANChange4 As System.Drawing.Image
    Private PANChange5 As System.Drawing.Image
    Private PANChange6 As System.Drawing.Image
    Private VduScrn1 As System.Drawing.Image
    ''' <summary>
    ''' These public Integer fields start at 0 and can be written by any code holding the form, so a
    ''' value read in one handler may differ when read again in another.
    ''' </summary>
    Public SAH As Integer
    Public TIPS As Integer
    Public AIState As Integer
    Public AIC As Integer
    Public WRT As Integer
    Public Wln1 As Integer
    Public Wln2 As Integer
    Public Wln As Integer

    ''' <summary>
    ''' Created with the form but not opened; a Recordset can only be opened against it after Open
    ''' succeeds, and its State property reports whether it is currently open.
    ''' </summary>
    Public PBrowseCon As New ADODB.Connection
    ''' <summary>
    ''' A class-level Dim is Private, so only this class sees the recordset; PBCurrRec starts at 0
    ''' like every Integer field.
    ''' </summary>
    Dim PBrowseRec As New ADODB.Recordset
    Dim PBCurrRec As Integer
    Public PAGE2 As Integer
    Public PagesBrowser As String
    Public SaveHis As String
    ''' <summary>
    ''' Protected, so derived forms can read it too; it stays Nothing until a document interface
    ''' from the MSHTML library is assigned.
    ''' </summary>
    Protected htmlDocActiveX As IHTMLDocument2
    ''' <summary>
    ''' True: closing the window exits the program. The restart clears it before it closes the
    ''' window.
    ''' </summary>
    Public ExitConfirm As Boolean = True
    ''' <summary>
    ''' ExpWinNo and Exp_Counter both start at 0; the two focus fields after them are Strings and
    ''' start as Nothing, not as an empty string.
    ''' </summary>
    Dim ExpWinNo As Integer
    Dim LastFocusedWindow As String
    Dim LastFocusedWindowNo As String
    ''' <summary>
    ''' The names of the explorer windows in the order they were focused.
    ''' </summary>
    Dim AllFocusedWindows As New ComboBox
    Dim Exp_Counter As Integer
    ''' <summary>
    ''' The desktop shell, for the launch menu's Run, Shut Down, Help and Search.
    ''' </summary>
    Dim WindowsShell As New Shell32.Shell
    Public WakeUp As Integer
    ''' <summary>
    ''' In VB.NET the trailing As Object applies to all four names, so each is an Object; with
    ''' Option Strict Off, member calls on them are resolved at run time and a wrong member name
    ''' only fails when that call executes.
    ''' </summary>
    Dim RS, RT, NameREC, ON1 As Object
    Dim AIS As Integer
    Dim EROR As Integer
    Public RISK1 As String
    Public Last_Send_Store As Integer

    ''' <summary>
    ''' Binds ExtractIconEx under another name; with no CharSet given, the path string is marshaled
    ''' as ANSI and the ANSI entry point is used. It writes up to nIcons small icon handles into
    ''' phiconSmall starting at nIconIndex, so the array needs at least nIcons elements, and passing
    ''' IntPtr.Zero as phiconLarge skips large icons. The native count is read as a Boolean, so 1
    ''' extracted icon gives True and 0 gives False.
    ''' </summary>
    <DllImport("shell32.dll", EntryPoint:="ExtractIconEx", CallingConvention:=CallingConvention.StdCall)>
    Private Shared Function ExtractSmallIconEx(ByVal lpszFile As String, ByVal nIconIndex As Integer, ByVal phiconLarge As IntPtr, ByVal phiconSmall() As IntPtr, ByVal nIcons As Integer) As Boolean
    End Function
    ''' <summary>
    ''' Every handle that ExtractSmallIconEx writes must be freed exactly once here; an Icon made
    ''' with Icon.FromHandle does not own the handle, so clone it before destroying the handle if
    ''' the Icon is still needed.
    ''' </summary>
    <DllImport("user32", EntryPoint:="DestroyIcon", CallingConvention:=CallingConvention.StdCall)>
    Private Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Boolean
    End Function

    'This api gets the time elapsed since the Operating System was started in milliseconds
    Private Declare Function GetTickCount Lib "Kernel32.dll" () As Int32

#End Region

End Class
End Namespace
