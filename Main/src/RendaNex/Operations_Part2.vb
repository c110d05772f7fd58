' Runs a set of numbered desktop commands through Win32 and shell calls and reports results in the
' main form's Text1 box. The commands hide or show the taskbar and desktop icons, empty the
' Recycle Bin, set the screen saver and mouse buttons, list top-level windows, report the OS
' version and per-drive space, and copy, move or delete files and folders through
' Scripting.FileSystemObject. Module-level flags record what these commands last hid, so a
' repeated command only reports. File copy and move keep their progress in shared public fields,
' so an overwrite prompt can end the call and a later call with ContinueProcess set resumes at the
' same item. CLEAR_FILES_PROCESSES resets that state.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Namespace RendaNex
Module Operations_Part2
    ''' <summary>
    ''' These are Win32 window indices and extended-style bits that ProcessIsActiveWindow uses to
    ''' decide which windows count as application windows.
    ''' </summary>
    Private Const GWL_EXSTYLE As Integer = -20
    Private Const GW_OWNER As Integer = 4
    Private Const WS_EX_TOOLWINDOW As Integer = &H80
    Private Const WS_EX_APPWINDOW As Integer = &H40000
    ''' <summary>
    ''' Buffer capacity for window titles; longer titles come back truncated.
    ''' </summary>
    Private Const STRING_BUFFER_LENGTH As Integer = 255
    ''' <summary>
    ''' Count of recognized drives printed on the current page by Operation32; it wraps from 4 back
    ''' to 1.
    ''' </summary>
    Public PARTITIONNO As Integer
    ''' <summary>
    ''' Copy and move state shared across calls. ContinueProcess makes Operation34 and Operation36
    ''' resume at the current item instead of starting over, and YesToAll is checked when the
    ''' destination already holds the file.
    ''' </summary>
    Public SuccessToCopy, YesToAll, ContinueProcess As Boolean
    Public CopyingThing, CopyingOrignal, PasteDistination As String
    Public CopyingOrMoving As String
    ''' <summary>
    ''' CopyingThingNo indexes AllCopyingThings for the item in progress; the other three are the
    ''' totals shown by CalculatingProcesses.
    ''' </summary>
    Public CopyingThingNo, CopyiedThingNo, SkippedThingNo, OverwrittenThingNo As Integer
    ''' <summary>
    ''' Both start True and change only through Operation21 to Operation24, so they reflect what
    ''' these commands last did rather than the live window state.
    ''' </summary>
    Dim CheckTaskVis As Boolean = True
    Dim CheckIconsVis As Boolean = True
    ''' <summary>
    ''' ASCII code of the next drive Operation32 probes; it persists between calls and is reset to
    ''' "A" when a scan finishes.
    ''' </summary>
    Public DriveLetter As Integer = Asc("A")
    ''' <summary>
    ''' Holds the last drive description; Operation32 looks for " Unrecognized" in it to decide
    ''' whether a blank separator line is due.
    ''' </summary>
    Public PARTITIONTYPE As String = "Unrecognized"
    Public Fso As New Scripting.FileSystemObject
    ''' <summary>
    ''' A ComboBox that is never shown, used only as a list of the paths picked in the file dialog.
    ''' </summary>
    Public AllCopyingThings As New System.Windows.Forms.ComboBox

    Private Declare Ansi Function SetWindowPos Lib "user32" (ByVal hWnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal Y As Integer, ByVal cX As Integer, ByVal cY As Integer, ByVal wFlags As Integer) As Integer
    Private Declare Ansi Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    Private Declare Ansi Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, ByVal lpsz1 As String, ByVal lpsz2 As String) As Integer
    Private Declare Ansi Function ShowWindow Lib "user32" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer
    Private Declare Ansi Function SHEmptyRecycleBin Lib "shell32.dll" Alias "SHEmptyRecycleBinA" (ByVal hWnd As Integer, ByVal pszRootPath As String, ByVal dwFlags As Integer) As Integer
    Private Declare Ansi Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As Integer, ByVal fuWinIni As Integer) As Integer
    Declare Function SwapMouseButton Lib "user32.dll" (ByVal bSwap As Integer) As Integer
    Declare Ansi Function EnumWindowsDllImport Lib "user32.dll" Alias "EnumWindows" (ByVal callback As EnumWindowsCallback, ByVal lParam As Integer) As Integer
    Declare Function EnumWindows Lib "user32.dll" (ByVal callback As EnumWindowsCallback, ByVal lParam As Integer) As Integer
    Private Declare Ansi Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hWnd As Integer, ByVal lpString As String, ByVal cch As Integer) As Integer
    Private Declare Sub GetWindowText Lib "user32.dll" Alias "GetWindowTextA" (ByVal hWnd As Integer, ByVal lpString As System.Text.StringBuilder, ByVal nMaxCount As Integer)
    Declare Function GetWindow Lib "user32.dll" (ByVal hwnd As Integer, ByVal wCmd As Integer) As Integer
    Declare Function GetWindowLong Lib "user32.dll" Alias "GetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
    Declare Function IsWindowVisible Lib "user32.dll" (ByVal hwnd As Integer) As Boolean
    Declare Function GetParent Lib "user32.dll" (ByVal hwnd As Integer) As Integer
    Public Declare Function GetVersionEx Lib "kernel32.dll" Alias "GetVersionExA" (ByRef osvi As OSVersionInfo) As Boolean
    Declare Ansi Function GetDiskFreeSpace Lib "kernel32" Alias "GetDiskFreeSpaceA" (ByVal lpRootPathName As String, ByRef lpSectorsPerCluster As Integer, ByRef lpBytesPerSector As Integer, ByRef lpNumberOfFreeClusters As Integer, ByRef lpTotalNumberOfClusters As Integer) As Integer
    Declare Ansi Function GetDiskFreeSpaceEx Lib "kernel32" Alias "GetDiskFreeSpaceExA" (ByVal lpRootPathName As String, ByRef lpFreeBytesAvailableToCaller As Long, ByRef lpTotalNumberOfBytes As Long, ByRef lpTotalNumberOfFreeBytes As Long) As Integer
    Declare Ansi Function GetDriveType Lib "kernel32" Alias "GetDriveTypeA" (ByVal nDrive As String) As Integer
    Private Declare Ansi Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)

    ''' <summary>
    ''' The callback returns True to keep EnumWindows enumerating.
    ''' </summary>
    Public Delegate Function EnumWindowsCallback(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean

    Public Structure OSVersionInfo
        Dim OSVersionInfoSize As Integer
        Dim majorVersion As Integer
        Dim minorVersion As Integer
        Dim buildNumber As Integer
        Dim platformId As Integer
        ''' <summary>
        ''' ByValTStr with 128 gives an inline fixed buffer, so Marshal.SizeOf comes to 5 × 4 + 128
        ''' = 148 bytes under the default Ansi layout.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=128)> Dim versionString As String
    End Structure

    Public Sub Operation21()
        If (CheckTaskVis) Then
            ' Flag &H80 asks SetWindowPos to hide the window found by the class name
            ' "Shell_traywnd".
            SetWindowPos(FindWindow("Shell_traywnd", ""), 0, 0, 0, 0, 0, &H80)
            CheckTaskVis = False
        Else
            Form1.DefInstance.Text1.Text = "THE TASK BAR IS ALREADY HIDDEN"
        End If
    End Sub

    Public Sub Operation22()
        If (Not CheckTaskVis) Then
            ' Flag &H40 shows the tray window again.
            SetWindowPos(FindWindow("Shell_traywnd", ""), 0, 0, 0, 0, 0, &H40)
            CheckTaskVis = True
        Else
            Form1.DefInstance.Text1.Text = "THE TASK BAR IS ALREADY SHOWN"
        End If
    End Sub

    Public Sub Operation24()
        If (Not CheckIconsVis) Then
            ' ShowWindow command 5 shows the "Progman" desktop window again; Operation23 passes 0
            ' to hide it.
            ShowWindow(FindWindowEx(0, 0, "Progman", Nothing), 5)
            CheckIconsVis = True
        Else
            Form1.DefInstance.Text1.Text = "DESKTOP ICONS IS ALREADY SHOWN"
        End If
    End Sub

    Public Sub Operation23()
        If (CheckIconsVis) Then
            ShowWindow(FindWindowEx(0, 0, "Progman", Nothing), 0)
            CheckIconsVis = False
        Else
            Form1.DefInstance.Text1.Text = "DESKTOP ICONS IS ALREADY HIDDEN"
        End If
    End Sub

    Public Sub Operation25()
        ' Flag 2 suppresses the progress dialog, and the form's handle is the owner of any
        ' confirmation.
        SHEmptyRecycleBin(Form1.DefInstance.Handle.ToInt32, "", 2)
    End Sub

    ''' <summary>
    ''' Sets the screen-saver-active setting rather than flipping it: True passes 1 and False passes
    ''' 0 as uParam. fuWinIni 0 leaves the user profile unwritten. Returns True when the call
    ''' reports nonzero success.
    ''' </summary>
    Public Function ToggleScreenSaverActive(ByRef Active As Boolean) As Boolean
        Const ScreenSaveActive As Integer = 17
        Dim PutIn, Result As Integer
        PutIn = IIf(Active, 1, 0)
        Result = SystemParametersInfo(ScreenSaveActive, PutIn, 0, 0)
        ToggleScreenSaverActive = (Result > 0)
    End Function

    Public Sub Operation26()
        ToggleScreenSaverActive(True)
    End Sub

    Public Sub Operation27()
        ToggleScreenSaverActive(False)
    End Sub

    Public Sub Operation28() 'SWAP MOUSE
        ' Nonzero swaps the left and right buttons; Operation29 passes 0 to restore them.
        SwapMouseButton(1)
    End Sub

    Public Sub Operation29() 'Restore Mouse
        SwapMouseButton(0)
    End Sub

    ''' <summary>
    ''' EnumWindows callback for Operation30. It runs once per top-level window and appends the
    ''' title on a new line of Text1 when ProcessIsActiveWindow accepts it. It always returns True
    ''' so enumeration covers every window.
    ''' </summary>
    Public Function FillActiveWindowsList(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean
        Dim wText As New System.Text.StringBuilder(STRING_BUFFER_LENGTH)
        GetWindowText(hWnd, wText, STRING_BUFFER_LENGTH)
        If ProcessIsActiveWindow(hWnd) Then
            Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbCr & wText.ToString()
        End If
        Return True
    End Function

    ''' <summary>
    ''' A window counts when it is visible, has a non-empty title and has no parent. An unowned tool
    ''' window is rejected, and an owned window is kept only if it carries WS_EX_APPWINDOW. Example:
    ''' a visible owned dialog without that bit returns False at the last test.
    ''' </summary>
    Public Function ProcessIsActiveWindow(ByVal hWnd As Integer) As Boolean
        Dim wText As New System.Text.StringBuilder(STRING_BUFFER_LENGTH)
        GetWindowText(hWnd, wText, STRING_BUFFER_LENGTH)
        ' The owner and extended style are read before the visibility test, so every check below
        ' can use them.
        Dim HasOwner As Boolean = (GetWindow(hWnd, GW_OWNER) <> 0)
        Dim exStyle As Integer = GetWindowLong(hWnd, GWL_EXSTYLE)
        If Not IsWindowVisible(hWnd) Then
            Return False
        End If
        If wText.ToString.Equals("") Then
            Return False
        End If
        If GetParent(hWnd) <> 0 Then
            Return False
        End If
        ' Comparisons bind tighter than And, so this reads ((exStyle And WS_EX_TOOLWINDOW) <> 0)
        ' And (Not HasOwner).
        If ((exStyle And WS_EX_TOOLWINDOW) <> 0 And Not HasOwner) Then
            Return False
        End If
        If ((exStyle And WS_EX_APPWINDOW) = 0 And HasOwner) Then
            Return False
        End If
        Return True
    End Function

    Public Sub Operation30()
        ' "WELCOME" is treated as placeholder text and cleared, so only real content counts as
        ' occupying the page.
        If (Form1.DefInstance.TextBox1.Text = "WELCOME") Then
            Form1.DefInstance.TextBox1.Text = ""
        End If
        ' When the input box holds content, it is moved into Text1 and saved as a page with a
        ' notice appended to Text6. Then Label30_Click is invoked before the window list is
        ' written.
        If (Trim(Form1.DefInstance.TextBox1.Text) <> "") Then
            Form1.DefInstance.Text1.Text = Form1.DefInstance.TextBox1.Text
            Form1.DefInstance.Text6.Text = Form1.DefInstance.Text6.Text & "THE PAGE IS OCCUPIED SO ACTIVE WINDOWS BE SHOWN IN THE NEXT PAGE"
            Form1.DefInstance.SavePageBrowser()
            ' The line index holding character 800 of Text6 decides whether another notice page is
            ' saved; a value below 19 adds the notice to Text1 and saves again.
            Dim LINENUMBER As Integer = Form1.DefInstance.Text6.GetLineFromCharIndex(800)
            If LINENUMBER < 19 Then
                Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & "THE PAGE IS OCCUPIED SO ACTIVE WINDOWS BE SHOWN IN THE NEXT PAGE"
                Form1.DefInstance.SavePageBrowser()
            End If
            Form1.DefInstance.SavePageBrowser()
            Form1.DefInstance.Label30_Click(Form1.DefInstance.Label30, New System.EventArgs)
        End If
        ' The call is synchronous, so all of FillActiveWindowsList's appends to Text1 are done
        ' when it returns.
        EnumWindowsDllImport(AddressOf FillActiveWindowsList, 0)
    End Sub

    Public Sub Operation31()
        Dim OS As New OSVersionInfo
        ' GetVersionEx expects the size field to hold the structure size (148 bytes) before the
        ' call; otherwise the version fields stay zero.
        OS.OSVersionInfoSize = Marshal.SizeOf(OS)
        GetVersionEx(OS)
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & "Build Number is: " & OS.buildNumber.ToString & vbCrLf
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & "Major Version Number is: " & OS.majorVersion.ToString
    End Sub

    Public Sub Operation32()
        If (Form1.DefInstance.TextBox1.Text = "WELCOME") Then
            Form1.DefInstance.TextBox1.Text = ""
        End If
        If (Trim(Form1.DefInstance.TextBox1.Text) <> "") Then
            Form1.DefInstance.Text1.Text = Form1.DefInstance.TextBox1.Text
            Form1.DefInstance.Text6.Text = Form1.DefInstance.Text6.Text & "THE PAGE IS OCCUPIED SO ACTIVE WINDOWS BE SHOWN IN THE NEXT PAGE"
            Form1.DefInstance.SavePageBrowser()
            Dim LINENUMBER As Integer = Form1.DefInstance.Text6.GetLineFromCharIndex(800)
            If LINENUMBER < 19 Then
                Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & "THE PAGE IS OCCUPIED SO PARTITIONS DETAILS BE SHOWN IN THE NEXT PAGE. MAY BE IT TAKE MORE THAN ONE PAGE IT'S DEPENDS ON NUMBER OF PARTITIONS"
                Form1.DefInstance.SavePageBrowser()
            End If
            Form1.DefInstance.SavePageBrowser()
            Form1.DefInstance.Label30_Click(Form1.DefInstance.Label30, New System.EventArgs)
        End If
        ' Overwrites Text1 with the heading, replacing anything written to it above.
        Form1.DefInstance.Text1.Text = "GET PARTITIONS DETAILS" & vbCr
' A GoTo loop over drive letters: each pass probes DriveLetter, prints the drive if recognized,
' and advances until it passes "Z".
LOOPPART:
        ' Padding with spaces lets the initial "Unrecognized" match too. When the previous drive
        ' was recognized, for example "C     : Fixed", there is no match and vbCr adds a blank
        ' separator line.
        If InStr(" " & PARTITIONTYPE & " ", " Unrecognized") Then
        Else
            Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbCr
        End If
        Dim Result As Integer
        Dim Drive As String = Chr(DriveLetter) & ":\"
        Result = GetDriveType(Drive)
        ' GetDriveType codes 2 to 6 name removable, fixed, remote, CD-ROM and RAM drives. Any
        ' other code, such as for a letter with no drive, skips all output for that letter.
        Select Case Result

            Case 2

                PARTITIONTYPE = Chr(DriveLetter) & "     : Removable"

            Case 3

                PARTITIONTYPE = Chr(DriveLetter) & "     : Fixed"

            Case 4

                PARTITIONTYPE = Chr(DriveLetter) & "     : Remote"

            Case 5

                PARTITIONTYPE = Chr(DriveLetter) & "     : Cd-Rom"

            Case 6

                PARTITIONTYPE = Chr(DriveLetter) & "     : Ram disk"

            Case Else

                PARTITIONTYPE = Chr(DriveLetter) & "     : Unrecognized"
                GoTo CONTINUEHERE
        End Select
        ' Only recognized drives are counted. The fourth one sets the count to 4, which resets it
        ' to 1 and calls Label30_Click before that drive is printed, so at most three drives go
        ' between calls.
        PARTITIONNO = PARTITIONNO + 1
        If PARTITIONNO = 4 Then
            PARTITIONNO = 1
            Form1.DefInstance.Label30_Click(Form1.DefInstance.Label30, New System.EventArgs)
        End If
        Dim BytesPerSector, TotalClusters, SectorsPerCluster, FreeClusters As Integer
        Drive = Chr(DriveLetter) & ":\"
        ' Only FreeClusters from this call is shown, under the label "Number Of Clusters".
        GetDiskFreeSpace(Drive, SectorsPerCluster, BytesPerSector, FreeClusters, TotalClusters)
        Dim FreeBytesToCaller, TotalBytes As Long
        Dim TotalFreeBytes As Long
        ' TotalFreeBytes is a Long so large volumes fit; it is printed under "Number Of Bytes".
        GetDiskFreeSpaceEx(Chr(DriveLetter) & ":\", FreeBytesToCaller, TotalBytes, TotalFreeBytes)
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbCr & PARTITIONTYPE.ToString
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbCr & "Number Of Clusters  :  " & FreeClusters.ToString
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbCr & "Number Of Bytes  :  " & TotalFreeBytes.ToString
' Unrecognized letters jump here, skipping the count and the output.
CONTINUEHERE:
        DriveLetter = DriveLetter + 1
        If DriveLetter <= Asc("Z") Then
            GoTo LOOPPART
        End If
        ' Resetting the shared fields lets the next call scan again from A with a fresh count.
        DriveLetter = Asc("A")
        PARTITIONTYPE = "Unrecognized"
        PARTITIONNO = 0
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbCr & _
                                       "                                     Press Previous Page Button"
    End Sub

    Public Sub Operation33() 'OPEN MSDOS PROMPT
        ' Starts cmd in a normal, focused window and returns without waiting.
        Shell("cmd", AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' Sets CopyingOrignal to the text after the last backslash of CopyingThing. Trace
    ''' "C:\dir\a.txt": matches come at 3 and 7, the next search returns 0, and Right takes 12 - 7 =
    ''' 5 characters, "a.txt". With no backslash LastAnti stays 0 and the whole string is kept;
    ''' because the search starts at position 2, a leading backslash is not counted.
    ''' </summary>
    Public Sub ExtractCopyingOrignal()
        Dim i As Integer = 1
        Dim LastAnti As Integer
DOWHILEHERE:
        i = InStr(i + 1, CopyingThing, "\")
        If i = 0 Then
            CopyingOrignal = Right(CopyingThing, Len(CopyingThing) - LastAnti)
            Exit Sub
        End If
        LastAnti = i
        GoTo DOWHILEHERE
    End Sub

    ''' <summary>
    ''' Writes the copied or moved, skipped and overwritten totals to Text1, then clears all shared
    ''' copy/move state.
    ''' </summary>
    Public Sub CalculatingProcesses()
        If CopyingOrMoving = "Copy" Then
            Form1.DefInstance.Text1.Text = CopyiedThingNo & " File Copied"
        Else
            Form1.DefInstance.Text1.Text = CopyiedThingNo & " File Moved"
        End If
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & "    " & SkippedThingNo.ToString & " File Skipped"
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & "    " & OverwrittenThingNo.ToString & " File Overwritten"
        CLEAR_FILES_PROCESSES()
    End Sub

    ''' <summary>
    ''' Resets every shared copy/move field, so the next operation starts at item 0 with zero
    ''' counters.
    ''' </summary>
    Public Sub CLEAR_FILES_PROCESSES()
        AllCopyingThings.Items.Clear()
        SuccessToCopy = False
        YesToAll = False
        ContinueProcess = False
        CopyingThing = ""
        CopyingOrignal = ""
        PasteDistination = ""
        CopyingOrMoving = ""
        CopyingThingNo = 0
        CopyiedThingNo = 0
        SkippedThingNo = 0
        OverwrittenThingNo = 0
    End Sub

    ''' <summary>
    ''' Copies the files picked in FileDia1 one at a time into a folder chosen in FolderDia1. GoTo
    ''' labels act as a state machine, with its position held in the shared fields so a name clash
    ''' can pause the run.
    ''' </summary>
    Public Sub Operation34() 'COPY FILE
        ' When ContinueProcess is set, the list and destination from the earlier call are reused
        ' and work resumes at CopyingThingNo.
        If (ContinueProcess) Then
            GoTo YES
        End If
        CLEAR_FILES_PROCESSES()
        Form1.DefInstance.FileDia1.Title = "Please, select file to copy"
        AllCopyingThings.Items.Clear()
        CopyingOrMoving = "Copy"
        If Form1.DefInstance.FileDia1.ShowDialog() = DialogResult.OK Then
            ' FileNames holds every selected file, so a multi-selection queues the whole set.
            AllCopyingThings.Items.AddRange(Form1.DefInstance.FileDia1.FileNames)
        Else
            SuccessToCopy = False
            GoTo DONE
        End If
YES:
        ' Items are stored as Object; Option Strict Off lets this convert implicitly to String.
        CopyingThing = AllCopyingThings.Items.Item(CopyingThingNo)
        Form1.DefInstance.FolderDia1.Description = "Please, select destination to paste"
        ' On resume, the folder dialog and destination step are skipped, and the existing-file
        ' check runs again for the same item.
        If ContinueProcess Then
            GoTo CONTINUEHERE
        End If
        ' Only the first item shows the folder dialog; later items reuse its SelectedPath.
        If (CopyingThingNo > 0) Then
            GoTo MNO
        End If
        If Form1.DefInstance.FolderDia1.ShowDialog() <> DialogResult.OK Then
            SuccessToCopy = False
            GoTo DONE
        End If
MNO:
        ' The trailing backslash lets FileSystemObject treat the destination as a folder and lets
        ' the name from ExtractCopyingOrignal be appended for the existence test.
        PasteDistination = Form1.DefInstance.FolderDia1.SelectedPath & "\"

CONTINUEHERE:
        ExtractCopyingOrignal()
        ' A name clash stops the run: the prompt is written and the sub exits with the index and
        ' counters left for a later resumed call. When YesToAll is set, SearchInPEF is called
        ' first.
        If Fso.FileExists(PasteDistination & CopyingOrignal) Then
            Form1.DefInstance.Text1.Text = "THE PASTE DESTINATION IS ALREADY CONTAIN THE FILE " & UCase(CopyingOrignal) & ", DO YOU WANT TO OVERWRITE IT ?" & _
                                           "  YOU CAN CHOOSE : ( YES TO ALL )  ( YES )  ( NO TO ALL )  ( NO )"
            If YesToAll Then
                SearchInPEF()
            End If
            Exit Sub
        End If
        ' The third argument True lets an existing file be overwritten.
        Fso.CopyFile(CopyingThing, PasteDistination, True)
        SuccessToCopy = True
        CopyiedThingNo = CopyiedThingNo + 1
        ' Example: with 3 files, after index 2 is copied, 2 + 1 >= 3 ends the loop; otherwise the
        ' index advances and the next item is processed.
        If CopyingThingNo + 1 >= AllCopyingThings.Items.Count Then
            GoTo DONE
        End If
        CopyingThingNo = CopyingThingNo + 1
        GoTo YES
DONE:
        ' SuccessToCopy is set only after a copy, so cancelling before the first item reports
        ' cancellation instead of totals.
        If Not SuccessToCopy Then
            Form1.DefInstance.Text1.Text = "COMMAND CANCELLED"
        Else
            CalculatingProcesses()
        End If
    End Sub

    ''' <summary>
    ''' Unlike file copy, only one folder is handled and a clash only reports; nothing is kept for
    ''' resuming and the counters are not touched.
    ''' </summary>
    Public Sub Operation35() 'Copy FOLDER
        Form1.DefInstance.FolderDia1.Description = "Please, select folder to copy"
        CopyingOrMoving = "Copy"
        If Form1.DefInstance.FolderDia1.ShowDialog = DialogResult.OK Then
            CopyingThing = Form1.DefInstance.FolderDia1.SelectedPath
            Form1.DefInstance.FolderDia1.Description = "Please, select destination to paste"
            If Form1.DefInstance.FolderDia1.ShowDialog = DialogResult.OK Then
                PasteDistination = Form1.DefInstance.FolderDia1.SelectedPath & "\"
                ExtractCopyingOrignal()
                If Fso.FolderExists(PasteDistination & CopyingOrignal) Then
                    Form1.DefInstance.Text1.Text = "THE PASTE DESTINATION IS ALREADY CONTAIN THE FOLDER, DO YOU WANT TO OVERWRITE IT ?"
                    Exit Sub
                End If
                ' True allows overwriting, and the trailing backslash places the source folder
                ' inside the destination.
                Fso.CopyFolder(CopyingThing, PasteDistination, True)
            Else
                Form1.DefInstance.Text1.Text = "COMMAND CANCELLED"
            End If
        Else
            Form1.DefInstance.Text1.Text = "COMMAND CANCELLED"
        End If
    End Sub

    ''' <summary>
    ''' Follows the same state machine as Operation34 but moves each file. Its clash prompt lists no
    ''' choices and shows the name in its original case.
    ''' </summary>
    Public Sub Operation36() 'MOVE FILE
        If (ContinueProcess) Then
            GoTo YES
        End If
        CLEAR_FILES_PROCESSES()
        CopyingOrMoving = "Move"
        Form1.DefInstance.FileDia1.Title = "Please, select file to move"
        AllCopyingThings.Items.Clear()
        If Form1.DefInstance.FileDia1.ShowDialog = DialogResult.OK Then
            AllCopyingThings.Items.AddRange(Form1.DefInstance.FileDia1.FileNames)
        Else
            SuccessToCopy = False
            GoTo DONE
        End If
YES:
        CopyingThing = AllCopyingThings.Items.Item(CopyingThingNo)
        Form1.DefInstance.FolderDia1.Description = "Please, select destination to paste"
        If ContinueProcess Then
            GoTo CONTINUEHERE
        End If
        ' The empty first branch lets later items skip the dialog and fall through to reuse
        ' SelectedPath.
        If CopyingThingNo > 0 Then
        ElseIf Form1.DefInstance.FolderDia1.ShowDialog <> DialogResult.OK Then
            SuccessToCopy = False
            GoTo DONE
        End If
        PasteDistination = Form1.DefInstance.FolderDia1.SelectedPath & "\"

CONTINUEHERE:
        ExtractCopyingOrignal()
        If Fso.FileExists(PasteDistination & CopyingOrignal) Then
            Form1.DefInstance.Text1.Text = "THE PASTE DESTINATION IS ALREADY CONTAIN THE FILE " & CopyingOrignal & ", DO YOU WANT TO OVERWRITE IT ?"
            If YesToAll Then
                SearchInPEF()
            End If
            Exit Sub
        End If
        ' MoveFile takes no overwrite flag; the FileExists check above is what handles clashes.
        Fso.MoveFile(CopyingThing, PasteDistination)
        SuccessToCopy = True
        CopyiedThingNo = CopyiedThingNo + 1
        If CopyingThingNo + 1 >= AllCopyingThings.Items.Count Then
            GoTo DONE
        End If
        CopyingThingNo = CopyingThingNo + 1
        GoTo YES
DONE:
        If Not SuccessToCopy Then
            Form1.DefInstance.Text1.Text = "COMMAND CANCELLED"
        Else
            CalculatingProcesses()
        End If
    End Sub

    Public Sub Operation37() 'Move FOLDER
        CopyingOrMoving = "Move"
        Form1.DefInstance.FolderDia1.Description = "Please, select folder to move"
        If Form1.DefInstance.FolderDia1.ShowDialog = DialogResult.OK Then
            CopyingThing = Form1.DefInstance.FolderDia1.SelectedPath
            Form1.DefInstance.FolderDia1.Description = "Please, select destination to paste"
            If Form1.DefInstance.FolderDia1.ShowDialog = DialogResult.OK Then
                PasteDistination = Form1.DefInstance.FolderDia1.SelectedPath & "\"
                ExtractCopyingOrignal()
                If Fso.FolderExists(PasteDistination & CopyingOrignal) Then
                    Form1.DefInstance.Text1.Text = "THE PASTE DESTINATION IS ALREADY CONTAIN THE FOLDER, DO YOU WANT TO OVERWRITE IT ?"
                    Exit Sub
                End If
                ' Moves the chosen folder into the destination folder.
                Fso.MoveFolder(CopyingThing, PasteDistination)
            Else
                Form1.DefInstance.Text1.Text = "COMMAND CANCELLED"
            End If
        Else
            Form1.DefInstance.Text1.Text = "COMMAND CANCELLED"
        End If
    End Sub

    Public Sub Operation38() 'Delete FILE
        Form1.DefInstance.FileDia1.Title = "Please, select file to delete"
        ' FileName gives a single selection, and the file is deleted at once with no further
        ' prompt.
        If Form1.DefInstance.FileDia1.ShowDialog = DialogResult.OK Then
            CopyingThing = Form1.DefInstance.FileDia1.FileName
            Fso.DeleteFile(CopyingThing)
        Else
            Form1.DefInstance.Text1.Text = "COMMAND CANCELLED"
        End If
    End Sub

    Public Sub Operation39() 'Delete FOLDER
        Form1.DefInstance.FolderDia1.Description = "Please, select folder to delete"
        If Form1.DefInstance.FolderDia1.ShowDialog = DialogResult.OK Then
            CopyingThing = Form1.DefInstance.FolderDia1.SelectedPath
            ' DeleteFolder removes the folder together with its contents.
            Fso.DeleteFolder(CopyingThing)
        Else
            Form1.DefInstance.Text1.Text = "COMMAND CANCELLED"
        End If
    End Sub

    ''' <summary>
    ''' Simulates pressing the left Windows key with M, the shell shortcut that minimizes all
    ''' windows. The keys are released in reverse order, so the Windows key stays down while M goes
    ''' down and up.
    ''' </summary>
    Public Sub Operation40()
        Const KEYEVENTF_KEYUP As Integer = &H2
        Const VK_LWIN As Integer = &H5B
        Const VK_M As Integer = &H4D
        keybd_event(VK_LWIN, 0, 0, 0)
        keybd_event(VK_M, 0, 0, 0)
        keybd_event(VK_M, 0, KEYEVENTF_KEYUP, 0)
        keybd_event(VK_LWIN, 0, KEYEVENTF_KEYUP, 0)
    End Sub

End Module
End Namespace
