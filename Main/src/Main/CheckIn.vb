Option Strict Off
Option Explicit On
Imports System.IO
Imports DxVBLib

Namespace Main
''' <summary>
''' Registration dialog and program entry point. On load it first looks for another window with its
''' title and stops if one exists. It then reads a fixed-layout record from stech202.dll in the
''' system directory and either starts the intro at once for a registered record or shows the
''' request and authorization boxes. CodeLoad leaves that file open on CodeNUM, and SerRegCode and
''' CMD1_Click write through or close that handle, so CodeLoad must run before them. Registering
''' copies the updated record to Bup.dll under DPath, which SerRegCode reads back on later runs.
''' </summary>
Public Class CheckIn

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread, and Application.Run keeps
    ''' the process alive until this form's message loop ends.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        Application.Run(New CheckIn())
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As CheckIn
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Returns one shared dialog, building a new one when none exists or the last was disposed;
    ''' m_InitializingDefInstance is True only while that constructor runs.
    ''' </summary>
    Public Shared Property DefInstance() As CheckIn
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New CheckIn()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As CheckIn)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

#Region "Structures"

    ''' <summary>
    ''' One record of the file. The fixed widths 25 + 20 + 30 + 32 add up to 107, which Len(Code)
    ''' returns as the record length, and FilePut pads or cuts each field to its width.
    ''' </summary>
    Public Structure CodeINFO
        <VBFixedString(25), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=25)> Public ProgID1 As String '  String * 25
        <VBFixedString(20), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=20)> Public CheckReg As String '  String * 20
        <VBFixedString(30), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=30)> Public ProgID2 As String '  String * 30
        <VBFixedString(32), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, sizeconst:=32)> Public ReqCode As String '  String * 32
    End Structure

#End Region

#Region "Declarations"

    ''' <summary>
    ''' EnumWindows calls the callback once for each top-level window until it returns False. The
    ''' ANSI GetWindowText fills the StringBuilder with at most nMaxCount - 1 characters.
    ''' </summary>
    Declare Function EnumWindows Lib "user32.dll" (ByVal callback As EnumWindowsCallback, ByVal lParam As Integer) As Integer
    Declare Sub GetWindowText Lib "user32.dll" Alias "GetWindowTextA" (ByVal hWnd As Integer, ByVal lpString As System.Text.StringBuilder, ByVal nMaxCount As Integer)

    '**************************
    Delegate Function EnumWindowsCallback(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean
    ''' <summary>
    ''' Set only by FillActiveProcessList when a window title contains the registration title.
    ''' </summary>
    Dim RMOpened As Boolean

    ''' <summary>
    ''' System directory, set in CheckIn_Load before CodeLoad builds the record path from it.
    ''' </summary>
    Public FSYS As String
    ''' <summary>
    ''' Last digit of the current minute, chosen in SerRegCode.
    ''' </summary>
    Public SerialReg As String

    'Code
    Public Code As CodeINFO
    ''' <summary>
    ''' File number and record bookkeeping shared by CodeLoad, SerRegCode and CMD1_Click; every read
    ''' and write here uses record 1.
    ''' </summary>
    Public CodeNUM As Short, CodeRECORDLEN As Integer, CodeCURRENTRECORD As Integer, CodeLASTRECORD As Integer

#End Region

    ''' <summary>
    ''' Opens the record file in Random mode on a fresh file number and leaves it open. A 107-byte
    ''' file gives a record count of 1, and an empty one gives 0, which is raised to 1.
    ''' </summary>
    Public Sub CodeLoad()

        CodeRECORDLEN = Len(Code)
        CodeNUM = FreeFile()
        FileOpen(CodeNUM, FSYS & "\stech202.dll", OpenMode.Random, OpenAccess.Default, OpenShare.Default, CodeRECORDLEN)
        CodeCURRENTRECORD = 1
        ' The division yields a Double that is rounded when it is assigned to the Integer, so a
        ' 214-byte file gives 2.
        CodeLASTRECORD = FileLen(FSYS & "\stech202.dll") / CodeRECORDLEN
        If CodeLASTRECORD = 0 Then
            CodeLASTRECORD = 1
        End If
        ' Reads record 1 and writes it back at the same position through the handle that stays
        ' open for CMD1_Click.
        FileGet(CodeNUM, Code, CodeCURRENTRECORD)
        FilePut(CodeNUM, Code, CodeCURRENTRECORD)

    End Sub

    ''' <summary>
    ''' Fills Text1 with a request code. When Bup.dll exists, the code saved there is used;
    ''' otherwise one of ten fixed strings is picked by the current minute and saved to Bup.dll.
    ''' Both paths close the record file first and end with CodeLoad, so CodeNUM refers to the
    ''' system record file again.
    ''' </summary>
    Public Sub SerRegCode()

        If File.Exists(DPath & "\Data\Users\Bup.dll") = True Then
            ' Closes the handle CodeLoad left open before the variable is reused for Bup.dll.
            FileClose(CodeNUM)

            CodeRECORDLEN = Len(Code)
            CodeNUM = FreeFile()
            FileOpen(CodeNUM, DPath & "\Data\Users\Bup.dll", OpenMode.Random, OpenAccess.Default, OpenShare.Default, CodeRECORDLEN)
            CodeCURRENTRECORD = 1
            CodeLASTRECORD = FileLen(DPath & "\Data\Users\Bup.dll") / CodeRECORDLEN
            If CodeLASTRECORD = 0 Then
                CodeLASTRECORD = 1
            End If
            FileGet(CodeNUM, Code, CodeCURRENTRECORD)
            Text1.Text = Code.ReqCode
            FileClose(CodeNUM)
            CodeLoad()

        Else

            ' Format with "mm" gives the minute as two digits, and Right keeps the last one. At
            ' 14:37 that is "7", so the eighth string below is shown.
            SerialReg = Strings.Right(Format(Now, "mm"), 1)

            ' Under Option Strict Off the digit string is converted to a number for each
            ' comparison, so exactly one branch matches.
            If Trim(SerialReg) = 0 Then
                Text1.Text = "Ashd23daaskl34jasd4534dskfjlkaja"
            ElseIf Trim(SerialReg) = 1 Then
                Text1.Text = "Hasjhdj423askfj3294akoias23ashha"
            ElseIf Trim(SerialReg) = 2 Then
                Text1.Text = "PjnjkasfJosdui38wqkdsakiqha92djk"
            ElseIf Trim(SerialReg) = 3 Then
                Text1.Text = "PSFDJoasiofewoifaaksuew83hqseaad"
            ElseIf Trim(SerialReg) = 4 Then
                Text1.Text = "MVyd9wqyHa89shqwi231939apsjdkljh"
            ElseIf Trim(SerialReg) = 5 Then
                Text1.Text = "Ja99ewirhxysarqHuaf99w0efusdiffo"
            ElseIf Trim(SerialReg) = 6 Then
                Text1.Text = "podjfdsif90324jskaosadoiiroi02ks"
            ElseIf Trim(SerialReg) = 7 Then
                Text1.Text = "lsajjsd9324asioiqwriooafopasjfjd"
            ElseIf Trim(SerialReg) = 8 Then
                Text1.Text = "39djahdakshirqwiuasdifqfyqryqwrq"
            ElseIf Trim(SerialReg) = 9 Then
                Text1.Text = "954jklfkjskja993sahashhoiu3qurqw"
            End If

            FileClose(CodeNUM)

            CodeRECORDLEN = Len(Code)
            CodeNUM = FreeFile()
            FileOpen(CodeNUM, DPath & "\Data\Users\Bup.dll", OpenMode.Random, OpenAccess.Default, OpenShare.Default, CodeRECORDLEN)
            CodeCURRENTRECORD = 1
            CodeLASTRECORD = FileLen(DPath & "\Data\Users\Bup.dll") / CodeRECORDLEN
            If CodeLASTRECORD = 0 Then
                CodeLASTRECORD = 1
            End If
            ' Code still holds the record CodeLoad read from the system file, so Bup.dll receives
            ' those fields with only ReqCode replaced.
            Code.ReqCode = Text1.Text
            FilePut(CodeNUM, Code, CodeCURRENTRECORD)
            FileClose(CodeNUM)
            CodeLoad()

        End If

    End Sub


    ''' <summary>
    ''' Registers, or starts demo mode when the authorization box is empty, and then hides the
    ''' dialog for the intro. When Form1 is already shown, an empty box does nothing.
    ''' </summary>
    Private Sub CMD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD1.Click
        If Trim(Text2.Text) = "" And Form1.DefInstance.Visible = True Then
            Exit Sub
        End If
        If Trim(Text2.Text) = "" Then
            ' Yes stores DmoCon = 1 in the options record, closes the record file and falls
            ' through to the intro; No leaves the dialog open.
            Select Case MsgBox("Do you want to use the program as demo user ? " & Chr(13) & " Note : Limited features for demo version", MsgBoxStyle.YesNo, "Enquiry")
                Case MsgBoxResult.Yes
                    OPTIONS.DmoCon = 1
                    FilePut(OPTIONSNUM, OPTIONS, OPTIONSCURRENTRECORD)
                    FileClose(CodeNUM)
                Case MsgBoxResult.No
                    Exit Sub

            End Select


        Else
            ' Each branch accepts one request code together with its own authorization code, and
            ' the empty branches just mean a match. The comparison is binary, so letter case
            ' matters, as the error message says.
            If Text1.Text = "Ashd23daaskl34jasd4534dskfjlkaja" And Trim(Text2.Text) = "shw2ush4dnds4jf9ske7" Then
            ElseIf Text1.Text = "Hasjhdj423askfj3294akoias23ashha" And Trim(Text2.Text) = "73jasj82ysauI3wid2kS" Then
            ElseIf Text1.Text = "PjnjkasfJosdui38wqkdsakiqha92djk" And Trim(Text2.Text) = "djso26azhaiud329LKJS" Then
            ElseIf Text1.Text = "PSFDJoasiofewoifaaksuew83hqseaad" And Trim(Text2.Text) = "9JUWsajkaDwiiwido921" Then
            ElseIf Text1.Text = "MVyd9wqyHa89shqwi231939apsjdkljh" And Trim(Text2.Text) = "dsou389jjasjISWEDUef" Then
            ElseIf Text1.Text = "Ja99ewirhxysarqHuaf99w0efusdiffo" And Trim(Text2.Text) = "d320psdIUWopwqpor32e" Then
            ElseIf Text1.Text = "podjfdsif90324jskaosadoiiroi02ks" And Trim(Text2.Text) = "fssd42iodsjfhzicbhEE" Then
            ElseIf Text1.Text = "lsajjsd9324asioiqwriooafopasjfjd" And Trim(Text2.Text) = "rwr3dsadoi28asuho238" Then
            ElseIf Text1.Text = "39djahdakshirqwiuasdifqfyqryqwrq" And Trim(Text2.Text) = "213iu982374yd7fy32as9" Then
            ElseIf Text1.Text = "954jklfkjskja993sahashhoiu3qurqw" And Trim(Text2.Text) = "00wsr82387sajEESewrd" Then
            Else
                MsgBox("Invalid authorization code. ( Note : Case sensitive [ A not equal a ] )", 16, "Error")
                Text2.Text = ""
                Exit Sub
            End If
            MsgBox("Thank you for registering our product.", vbOKOnly, "Program Registered")
            ' The record is written through the handle CodeLoad opened on the system file.
            ' CheckReg is 20 characters wide, so the one 21-character authorization code is stored
            ' cut to 20, which is the form CheckIn_Load accepts.
            Code.CheckReg = Trim(Text2.Text)
            Code.ReqCode = Text1.Text
            FilePut(CodeNUM, Code, CodeCURRENTRECORD)
            OPTIONS.DmoCon = "0"
            FilePut(OPTIONSNUM, OPTIONS, OPTIONSCURRENTRECORD)
            ' The file is closed before the copy so the new record is on disk; the copy then
            ' replaces Bup.dll.
            FileClose(CodeNUM)
            FileCopy(FSYS & "\stech202.dll", DPath & "\Data\Users\stech202.dll")
            If File.Exists(DPath & "\Data\Users\Bup.dll") = True Then
                Kill(DPath & "\Data\Users\Bup.dll")
            End If
            Rename(DPath & "\Data\Users\stech202.dll", DPath & "\Data\Users\Bup.dll")
            If Form1.DefInstance.Visible = True Then
                MsgBox("RoboMatic will exit now, the registeration will be applied next time you open RoboMatic.", vbOKOnly, "RoboMatic need to restart")
                Form1.DefInstance.Label20_Click(sender, e)
            End If

        End If

        Me.Hide()

        ' Creates a DirectDraw object through Form5 and switches the display to 800 x 600 at 32
        ' bits per pixel before the intro plays.
        Form5.DefInstance.ScreenProp = Form5.DefInstance.ScreenProp2.DirectDrawCreate("")
        Form5.DefInstance.ScreenProp.SetDisplayMode(800, 600, 32, 0, DxVBLib.CONST_DDSDMFLAGS.DDSDM_DEFAULT)

        Form7.DefInstance.Flash.Movie = DPath & "\Data\PICS\I_1.5.TIC"
        Form7.DefInstance.Show()
        Cursor.Hide()
        Form7.DefInstance.flashBrowser.Start()
        Form7.DefInstance.FlashType = "Intro"
        ' ShowDialog blocks until the credits window closes, with Form7 as its owner. Dispose
        ' makes DefInstance build a fresh window next time.
        TransCredits.DefInstance.ShowDialog(Form7.DefInstance)
        TransCredits.DefInstance.Dispose()


    End Sub

    ''' <summary>
    ''' Hides the dialog when the main window or its tray icon is showing; otherwise End stops the
    ''' program.
    ''' </summary>
    Private Sub CMD2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD2.Click
        If Form1.DefInstance.Visible = True Or Form1.DefInstance.SystemTray.Visible = True Then
            Me.Hide()
        Else
            End
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds ProcessList with the title of every top-level window. The callback runs
    ''' synchronously, so RMOpened is settled when EnumWindows returns.
    ''' </summary>
    Sub Search_Open_State()
        ProcessList.Items.Clear()
        EnumWindows(AddressOf FillActiveProcessList, 0)

    End Sub

    ''' <summary>
    ''' Returning True continues the enumeration. When the title contains the registration title,
    ''' the function sets RMOpened and ends without a Return, so it yields False and the enumeration
    ''' stops.
    ''' </summary>
    Function FillActiveProcessList(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean
        Dim TheWindowText As System.Text.StringBuilder = New _
        System.Text.StringBuilder(255)

        GetWindowText(hWnd, TheWindowText, 255)

        ProcessList.Items.Add(TheWindowText.ToString)
        If InStr(TheWindowText.ToString, "Register RoboMatic X1") <> 0 Then
            RMOpened = True
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' The single-instance check is skipped when Form1 or its tray icon is visible. Otherwise, a
    ''' window already carrying this dialog's title makes this form invisible and disabled, and
    ''' Frm_AlreadyRun is shown instead.
    ''' </summary>
    Private Sub CheckIn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Form1.DefInstance.Visible = True Or Form1.DefInstance.SystemTray.Visible = True Then
        Else
            Search_Open_State()
            If RMOpened = True Then
                Me.Height = 0
                Me.Width = 0
                Me.Enabled = False
                Me.Opacity = 0

                Frm_AlreadyRun.DefInstance.Show()
                Exit Sub
            Else

                Me.TopMost = True
                ' Sets the title the search looks for, so a later start finds this window.
                Me.Text = "Register RoboMatic X1"
            End If
        End If


        ' FSYS must be set before CodeLoad runs.
        FSYS = Environment.SystemDirectory
        PrepareAIOptions()
        'RegCode
        CodeLoad()
        ' Both program IDs must match, or the program reports corruption and ends. CheckReg then
        ' decides the path: the unregistered marker shows the dialog with a request code from
        ' SerRegCode, and any of the ten authorization codes skips the dialog and starts the
        ' intro.
        If Code.ProgID1 = "opQj4dhs2jd3Wi2ngap5sh3ne" Then
            If Code.ProgID2 = "hsjw4eya6Dke3SmD9jao61Opsaj82j" Then
                If Code.CheckReg = "ahasdHAieuwiashdIS3e" Then
                    SerRegCode()
                    Exit Sub
                ElseIf Code.CheckReg = "shw2ush4dnds4jf9ske7" Or Code.CheckReg = "73jasj82ysauI3wid2kS" Or Code.CheckReg = "djso26azhaiud329LKJS" Or Code.CheckReg = "9JUWsajkaDwiiwido921" Or Code.CheckReg = "dsou389jjasjISWEDUef" Or Code.CheckReg = "d320psdIUWopwqpor32e" Or Code.CheckReg = "fssd42iodsjfhzicbhEE" Or Code.CheckReg = "rwr3dsadoi28asuho238" Or Code.CheckReg = "213iu982374yd7fy32as" Or Code.CheckReg = "00wsr82387sajEESewrd" Then
                    Form5.DefInstance.ScreenProp = Form5.DefInstance.ScreenProp2.DirectDrawCreate("")
                    Form5.DefInstance.ScreenProp.SetDisplayMode(800, 600, 32, 0, DxVBLib.CONST_DDSDMFLAGS.DDSDM_DEFAULT)
                    ' Zero size, a disabled state and full transparency keep the form out of sight
                    ' while Load finishes.
                    Me.Height = 0
                    Me.Width = 0
                    Me.Enabled = False
                    Me.Opacity = 0
                    Form7.DefInstance.Flash.Movie = DPath & "\Data\PICS\I_1.5.TIC"
                    Form7.DefInstance.Show()
                    Cursor.Hide()
                    Form7.DefInstance.flashBrowser.Start()
                    Form7.DefInstance.FlashType = "Intro"
                    ' The registered path never reaches CMD1_Click, so the handle CodeLoad opened
                    ' is closed here.
                    FileClose(CodeNUM)
                    TransCredits.DefInstance.ShowDialog(Form7.DefInstance)
                    TransCredits.DefInstance.Dispose()
                    Exit Sub
                End If
            End If
        Else
            MsgBox("The program is corrupted", 16, "Error")
            End
        End If
        ' Reached when ProgID1 matched but ProgID2 or CheckReg did not; End stops the program at
        ' once.
        MsgBox("The program is corrupted", 16, "Error")
        End

    End Sub

    ''' <summary>
    ''' Sends the dialog behind other windows and opens the purchase page in the default browser
    ''' through the shell.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.SendToBack()
        System.Diagnostics.Process.Start("https://www.regnow.com/softsell/nph-softsell.cgi?item=11923-1")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Shows the shared features window without blocking the dialog.
        Demo.DefInstance.Show()

    End Sub

End Class
End Namespace
