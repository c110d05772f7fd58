Namespace Main
''' <summary>
''' Module-level fields here are shared state. The visibility flags are read and flipped by the
''' show/hide subs, and the copy/move fields carry one file run across several calls until
''' CLEAR_FILES_PROCESSES resets them.
''' </summary>
Module Operations_Part2
    ''' <summary>
    ''' Starts True on the assumption that the taskbar is visible. Only Operation21 and Operation22
    ''' change it, and neither reads the window's real state, so it holds only what this module last
    ''' did.
    ''' </summary>
    Private CheckTaskVis As Boolean = True
    ''' <summary>
    ''' Same pattern as CheckTaskVis, for the desktop icons. It is changed only by Operation23 and
    ''' Operation24.
    ''' </summary>
    Private CheckIconsVis As Boolean = True
    ''***********************************
    Private Const GWL_EXSTYLE As Integer = -20
    ''' <summary>
    ''' Passed to GetWindow in ProcessIsActiveWindow; a nonzero result there means the window has an
    ''' owner.
    ''' </summary>
    Private Const GW_OWNER As Integer = 4
    ''' <summary>
    ''' Extended-style bit &amp;H80 (WS_EX_TOOLWINDOW), tested against the GetWindowLong result.
    ''' </summary>
    Private Const WS_EX_TOOLWINDOW As Integer = 128
    ''' <summary>
    ''' Extended-style bit &amp;H40000 (WS_EX_APPWINDOW); an owned window passes the filter only
    ''' when this bit is set.
    ''' </summary>
    Private Const WS_EX_APPWINDOW As Integer = 262144
    ''' <summary>
    ''' Capacity of the caption buffers handed to GetWindowText; longer captions are cut to fit.
    ''' </summary>
    Private Const STRING_BUFFER_LENGTH As Integer = 255
    ''***********************************
    Private Declare Function SetWindowPos Lib "user32" (ByVal hWnd As Integer, _
    ByVal hWndInsertAfter As Integer, ByVal x As Integer, _
    ByVal Y As Integer, ByVal cX As Integer, ByVal cY As Integer, _
    ByVal wFlags As Integer) As Integer
    ''***********************************
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" _
    (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    ''***********************************
    ' The window name goes as a plain string: under Mono, vbNullString (no name) cannot be passed
    ' by reference.
    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" _
    (ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, _
    ByVal lpsz1 As String, <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpsz2 As String) As Integer
    ''***********************************
    Private Declare Function ShowWindow Lib "user32" _
    (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer
    ''***********************************
    Public DriveLetter As Integer = 65
    ''***********************************
    Private Declare Function SHEmptyRecycleBin Lib "shell32.dll" _
    Alias "SHEmptyRecycleBinA" (ByVal hWnd As Integer, _
    ByVal pszRootPath As String, ByVal dwFlags As Integer) As Integer
    ''***********************************
    Private Declare Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As Integer, ByVal fuWinIni As Integer) As Integer
    ''***********************************
    Public Declare Function SwapMouseButton Lib "user32.dll" (ByVal bSwap As Integer) As Integer
    ''***********************************
    Public Declare Function EnumWindowsDllImport Lib "user32.dll" _
        Alias "EnumWindows" (ByVal callback As EnumWindowsCallback, _
        ByVal lParam As Integer) As Integer
    ''' <summary>
    ''' A second binding of the same API without an alias; Operation30 calls the aliased
    ''' EnumWindowsDllImport.
    ''' </summary>
    Public Declare Function EnumWindows Lib "user32.dll" _
        (ByVal callback As EnumWindowsCallback, _
        ByVal lParam As Integer) As Integer
    ''' <summary>
    ''' The callback's return value drives the enumeration: True asks for the next window and False
    ''' stops it.
    ''' </summary>
    Public Delegate Function EnumWindowsCallback(ByVal hWnd As Integer, ByVal lParam As Integer) As Boolean
    ''***********************************
    Private Declare Function GetWindowText Lib "user32" _
    Alias "GetWindowTextA" (ByVal hWnd As Integer, _
    ByVal lpString As String, ByVal cch As Integer) As Integer
    ''***********************************
    Public Declare Function GetWindow Lib "user32.dll" (ByVal hwnd As Integer, ByVal wCmd As Integer) As Integer
    ''***********************************
    Public Declare Function GetWindowLong Lib "user32.dll" Alias "GetWindowLongA" (ByVal hwnd As Integer, _
        ByVal nIndex As Integer) As Integer
    ''***********************************
    Private Declare Sub GetWindowText Lib "user32.dll" Alias "GetWindowTextA" (ByVal hWnd As Integer, _
        ByVal lpString As System.Text.StringBuilder, ByVal nMaxCount As Integer)
    ''***********************************
    Public Declare Function IsWindowVisible Lib "user32.dll" (ByVal hwnd As Integer) As Boolean
    ''***********************************
    Public Declare Function GetParent Lib "user32.dll" (ByVal hwnd As Integer) As Integer
    '*******************************************************************
    'The VERSION COMMAND ( WinVer )
    Public Structure OSVersionInfo
        ''' <summary>
        ''' Must hold the structure's marshalled size before GetVersionEx is called, as Operation31
        ''' does.
        ''' </summary>
        Dim OSVersionInfoSize As Integer
        Dim majorVersion As Integer
        Dim minorVersion As Integer
        Dim buildNumber As Integer
        Dim platformId As Integer
        ''' <summary>
        ''' Fixed 128-character inline buffer, so the marshalled layout has the fixed size the API
        ''' expects.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=128)> Public versionString As String
    End Structure

    ''' <summary>
    ''' ByRef lets the API fill the caller's structure in place.
    ''' </summary>
    Public Declare Function GetVersionEx Lib "kernel32.dll" _
    Alias "GetVersionExA" (ByRef osvi As OSVersionInfo) As Boolean
    '*******************************************************************
    'a-FLOPPY and CDROM and DRIVE IS NOT READY, B-PARTITIONS TYPE, C-FREE SPACE
    'e-NUMBER OF CLUSTRES, f-AVAILABLE SPACE, G-BYTES PER SECTOR, H-SECTORS PER CLSTR
    Public Declare Function GetDiskFreeSpace Lib "kernel32" Alias "GetDiskFreeSpaceA" (ByVal lpRootPathName As String, _
        ByRef lpSectorsPerCluster As Integer, ByRef lpBytesPerSector As Integer, _
        ByRef lpNumberOfFreeClusters As Integer, ByRef lpTotalNumberOfClusters As Integer) As Integer
    '*******************************************************************
    Public Declare Function GetDiskFreeSpaceEx Lib "kernel32" Alias _
    "GetDiskFreeSpaceExA" (ByVal lpRootPathName As String, ByRef _
    lpFreeBytesAvailableToCaller As Long, ByRef _
    lpTotalNumberOfBytes As Long, ByRef _
    lpTotalNumberOfFreeBytes As Long) As Integer
    '*******************************************************************
    Public Declare Function GetDriveType Lib "kernel32" Alias "GetDriveTypeA" (ByVal nDrive As String) As Integer
    '*******************************************************************
    Public SuccessToCopy As Boolean 'This variables for achieving the process when the paste is completed ssuccessfuly
    ''' <summary>
    ''' ContinueProcess True makes Operation34 and Operation36 skip the file picker and carry on
    ''' from CopyingThingNo. With YesToAll True, a name clash calls SearchInPEF.
    ''' </summary>
    Public YesToAll, ContinueProcess As Boolean
    Public CopyingThing As String  '*****************'This variable referes to the copying file\folder or moving file\folder
    Public CopyingOrignal As String '**************'To keep a copy in case of the file already exist in the destnation
    Public PasteDestination As String '**************'The paste directory, it's the destination too
    Public CopyingOrMoving As String 'This one refere to if we have some problems to know if we what are cooping or moving
    Public CopyingThingNo As Integer 'Keep reference to the number of the file we are copying
    ''' <summary>
    ''' Counters read by CalculatingProcesses for its summary; only CopyiedThingNo is increased in
    ''' this module.
    ''' </summary>
    Public CopyiedThingNo, SkippedThingNo, OverwrittenThingNo As Integer
    ''' <summary>
    ''' Counts recognized drives inside Operation32. Each time it reaches 2 it drops back to 1 and
    ''' the next-page button is clicked.
    ''' </summary>
    Public PARTITIONNO As Integer
    ''' <summary>
    ''' Also acts as a marker in Operation32: a blank line goes before a drive's block only when the
    ''' previous letter was a recognized drive.
    ''' </summary>
    Public PARTITIONTYPE As String = "Unrecognized"
    Public PARTITIONLabel As String = "Unrecognized"
    ''' <summary>
    ''' Every existence check, copy, move and delete in this module goes through this
    ''' FileSystemObject.
    ''' </summary>
    Public Fso As New Scripting.FileSystemObject
    ''' <summary>
    ''' Used only as a list: it holds the selected file paths, indexed by CopyingThingNo.
    ''' </summary>
    Public AllCopyingThings As New ComboBox
    '**************************************************
    '**************************************************
    Public Sub Operation21()
        ' The taskbar window is looked up by its class name "Shell_traywnd". The flag changes
        ' after the call whether or not the window was found.
        If CheckTaskVis = True Then
            ' Position and size are all zero. Only the flags value differs from Operation22 (&H80
            ' here, &H40 there).
            SetWindowPos(FindWindow("Shell_traywnd", ""), 0, 0, 0, 0, 0, &H80)
            CheckTaskVis = False
        Else
            ' Reached when the flag says the taskbar is already hidden; nothing is sent to the
            ' window.
            Form1.DefInstance.Text1.Text = "THE TASK BAR IS ALREADY HIDDEN"
        End If
    End Sub
    '**************************************************
    '**************************************************
    Public Sub Operation22()
        ' &H40 is the show-window flag, the counterpart of Operation21's hide flag.
        If CheckTaskVis = False Then
            SetWindowPos(FindWindow("Shell_traywnd", ""), 0, 0, 0, 0, 0, &H40)
            CheckTaskVis = True
        Else
            Form1.DefInstance.Text1.Text = "THE TASK BAR IS ALREADY SHOWN"
        End If
    End Sub
    '**************************************************
    '**************************************************
    Public Sub Operation24()
        ' ShowWindow command 5 shows the "Progman" window, and with it the desktop icons;
        ' Operation23 sends 0 to hide it.
        If CheckIconsVis = False Then 'GET THE DESKTOP ICON HANDLE AND SHOW IT
            ShowWindow(FindWindowEx(0, 0, "Progman", vbNullString), 5)
            CheckIconsVis = True
        Else
            Form1.DefInstance.Text1.Text = "DESKTOP ICONS IS ALREADY SHOWN"
        End If
    End Sub
    '**************************************************
    '**************************************************
    Public Sub Operation23()
        ' Command 0 hides the "Progman" window. The flag is then set False so Operation24 will
        ' accept the reverse request.
        If CheckIconsVis = True Then 'GET THE DESKTOP ICON HANDLE AND HIDE IT
            ShowWindow(FindWindowEx(0, 0, "Progman", vbNullString), 0)
            CheckIconsVis = False
        Else
            Form1.DefInstance.Text1.Text = "DESKTOP ICONS IS ALREADY HIDDEN"
        End If
    End Sub
    '**************************************************
    '**************************************************
    Public Sub Operation25()
        ' Flag value 2 suppresses the progress display. The handle of Form1 is passed as owner for
        ' any dialog the shell shows.
        SHEmptyRecycleBin(Form1.DefInstance.Handle.ToInt32, "", 2)
    End Sub
    '**************************************************
    '**************************************************
    Public Function ToggleScreenSaverActive(ByRef Active As Boolean) As Boolean
        ' Returns True when the API reports success. Active is taken ByRef but never changed.
        Dim PutIn As Integer
        PutIn = IIf(Active = True, 1, 0)
        Dim Result As Integer
        ' Action 17 sets whether the screen saver is active; uParam 1 turns it on and 0 turns it
        ' off. A nonzero result means success, hence the > 0 test.
        Result = SystemParametersInfo(17, PutIn, 0, 0)
        ToggleScreenSaverActive = (Result > 0)
    End Function
    ''' <summary>
    ''' Operation26 turns the screen saver on and Operation27 turns it off; the success result is
    ''' dropped in both.
    ''' </summary>
    Public Sub Operation26()
        ToggleScreenSaverActive(True)
    End Sub
    Public Sub Operation27()
        ToggleScreenSaverActive(False)
    End Sub
    '**************************************************
    '**************************************************
    Public Sub Operation28()
        ' A nonzero argument swaps the primary and secondary buttons; Operation29 passes 0 to
        ' restore the normal layout.
        SwapMouseButton(1)
    End Sub
    '**************************************************
    '**************************************************
    Public Sub Operation29()
        SwapMouseButton(0)
    End Sub
    ''' <summary>
    ''' Called once per top-level window during EnumWindowsDllImport in Operation30. It appends each
    ''' caption that passes ProcessIsActiveWindow to Text1 on its own line, and always returns True
    ''' so every window is visited.
    ''' </summary>
    Public Function FillActiveWindowsList(ByVal hWnd As Integer, _
    ByVal lParam As Integer) As Boolean
        Dim sWindowCaption As New System.Text.StringBuilder(STRING_BUFFER_LENGTH)
        GetWindowText(hWnd, sWindowCaption, STRING_BUFFER_LENGTH)
        If ProcessIsActiveWindow(hWnd) Then
            Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbLf & sWindowCaption.ToString
        End If
        Return True
    End Function
    ''' <summary>
    ''' Keeps windows the way a task list would. The window must be visible, have a nonempty caption
    ''' and no parent; an unowned tool window is dropped, and an owned window stays only with
    ''' WS_EX_APPWINDOW. Example: an owned window with style &amp;H40000 passes, while an unowned
    ''' one with &amp;H80 is rejected.
    ''' </summary>
    Public Function ProcessIsActiveWindow(ByVal hWnd As Integer) As Boolean
        Dim sWindowCaption As New System.Text.StringBuilder(STRING_BUFFER_LENGTH)
        GetWindowText(hWnd, sWindowCaption, STRING_BUFFER_LENGTH)
        ' Owner state and extended style are read before any test, because the last two tests need
        ' both.
        Dim hwndOwn As Boolean = (GetWindow(hWnd, GW_OWNER) <> 0)
        Dim lExStyle As Integer = GetWindowLong(hWnd, GWL_EXSTYLE)
        If (Not IsWindowVisible(hWnd)) Then _
            Return False
        If (sWindowCaption.ToString.Equals("")) Then _
            Return False
        If (GetParent(hWnd) <> 0) Then _
            Return False
        ' The VB And here evaluates both sides; the result is the same as a short-circuit test
        ' because both operands are plain values.
        If (((lExStyle And _
            WS_EX_TOOLWINDOW) <> 0) And Not hwndOwn) Then _
            Return False
        If (((lExStyle And _
            WS_EX_APPWINDOW) = 0) And hwndOwn) Then _
            Return False
        Return True
    End Function
    ''' <summary>
    ''' If TextBox1 holds text, that text is moved to Text1 and the page is saved, then B8_1 is
    ''' clicked before listing. Window captions are then appended to Text1 in either case.
    ''' </summary>
    Public Sub Operation30()
        If Trim(Form1.DefInstance.TextBox1.Text) <> "" Then
            Form1.DefInstance.Text1.Text = Form1.DefInstance.TextBox1.Text
            'If the Page is occupied
            Form1.DefInstance.Text6.Text = Form1.DefInstance.Text6.Text & _
                "THE PAGE IS OCCUPIED SO ACTIVE WINDOWS BE SHOWN IN THE NEXT PAGE"
            Form1.DefInstance.SavePageBrowser()
            ' GetLineFromCharIndex(800) is used as a measure of how full Text6 is; below 19 the
            ' notice also goes into Text1 and the page is saved once more.
            Dim Counter As Integer = Form1.DefInstance.Text6.GetLineFromCharIndex(800)
            If Counter < 19 Then
                Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & _
                "THE PAGE IS OCCUPIED SO ACTIVE WINDOWS BE SHOWN IN THE NEXT PAGE"
                Form1.DefInstance.SavePageBrowser()
            End If
            Form1.DefInstance.SavePageBrowser()
            Form1.DefInstance.B8_1_Click(Form1.DefInstance.B8_1, New System.EventArgs())
        End If

        ' The enumeration runs synchronously: FillActiveWindowsList is called for each top-level
        ' window before this line returns. lParam 0 is not used by the callback.
        EnumWindowsDllImport(AddressOf FillActiveWindowsList, 0)
    End Sub

    Public Sub Operation31()
        Dim osvi As New OSVersionInfo
        ' For the ANSI declaration the size is five 4-byte integers plus the 128-byte string, 148
        ' bytes. Without it the call does not fill the structure.
        osvi.OSVersionInfoSize = Runtime.InteropServices.Marshal.SizeOf(osvi)
        ' The Boolean result is ignored, so on failure the fields below print as 0.
        GetVersionEx(osvi)
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & _
        "Build Number is: " & osvi.buildNumber.ToString & vbCrLf
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & _
        "Major Version Number is: " & osvi.majorVersion.ToString
    End Sub
    ''' <summary>
    ''' In one call it walks drive letters from DriveLetter up to Z through the GoTo labels,
    ''' appending a block to Text1 for each recognized drive. At the end it resets to A, so the next
    ''' call starts again from A.
    ''' </summary>
    Public Sub Operation32()
        If Trim(Form1.DefInstance.TextBox1.Text) <> "" Then
            Form1.DefInstance.Text1.Text = Form1.DefInstance.TextBox1.Text
            'If the Page is occupied
            Form1.DefInstance.Text6.Text = Form1.DefInstance.Text6.Text & _
            "THE PAGE IS OCCUPIED SO ACTIVE WINDOWS BE SHOWN IN THE NEXT PAGE"
            Form1.DefInstance.SavePageBrowser()
            Dim Counter As Integer = Form1.DefInstance.Text6.GetLineFromCharIndex(800)
            If Counter < 19 Then
                Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & _
                "THE PAGE IS OCCUPIED SO PARTITIONS DETAILS BE SHOWN IN " & _
                "THE NEXT PAGE. MAY BE IT TAKE MORE THAN ONE PAGE IT'S DEPENDS ON NUMBER OF PARTITIONS"
                Form1.DefInstance.SavePageBrowser()
            End If
            Form1.DefInstance.SavePageBrowser()
            Form1.DefInstance.B8_1_Click(Form1.DefInstance.B8_1, New System.EventArgs())
        End If
        ' Replaces whatever the page-full branch left in Text1 with the heading.
        Form1.DefInstance.Text1.Text = "GET PARTITIONS DETAILS" & vbLf
Start_to_Look:
        ' Padding with spaces lets InStr find the word as a token. With the initial "Unrecognized"
        ' no blank line comes before the first drive.
        If InStr(" " & PARTITIONTYPE & " ", " Unrecognized") = 0 Then
            Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbLf
        End If
        Dim parti As MIVORIX.DriveInfo.CDrive
        ' This call happens for every letter before the type test, including letters with no drive
        ' behind them. Example: DriveLetter 67 gives Chr(67) & ":\" = "C:\".
        parti = MIVORIX.DriveInfo.CDriveInfo.GetDriveInfo(Chr(DriveLetter) & ":\")
        ' GetDriveType codes 2 to 6 are the known types. 0 (unknown) and 1 (no root directory)
        ' fall to Case Else and skip printing.
        Select Case GetDriveType(Chr(DriveLetter) & ":\")
            Case 2
                PARTITIONTYPE = "Removable"
            Case 3
                PARTITIONTYPE = "Fixed"
            Case 4
                PARTITIONTYPE = "Remote"
            Case 5
                PARTITIONTYPE = "Cd-Rom"
            Case 6
                PARTITIONTYPE = "Ram disk"
            Case Else
                PARTITIONTYPE = "Unrecognized"
                GoTo Next_Drive
        End Select
        ' Trace: the first recognized drive raises the count to 1 with no click. The second raises
        ' it to 2, so it resets to 1 and clicks B8_1 before printing, as does each later drive.
        PARTITIONNO = PARTITIONNO + 1
        If PARTITIONNO = 2 Then
            PARTITIONNO = 1
            Form1.DefInstance.B8_1_Click(Form1.DefInstance.B8_1, New System.EventArgs())
        End If
        Dim BytesPerSector As Integer, SectorsPerCluster As Integer, FreeClusters As Integer, TotalClusters As Integer
        ' Fills the four cluster values in API order; only FreeClusters is printed, and on failure
        ' it stays 0.
        GetDiskFreeSpace(Chr(DriveLetter) & ":\", SectorsPerCluster, BytesPerSector, FreeClusters, TotalClusters)

        Dim FreeBytesToCaller As Long, TotalBytes As Long
        Dim TotalFreeBytes As Long
        ' The Ex call returns 64-bit byte counts, held in Long; TotalFreeBytes is printed.
        GetDiskFreeSpaceEx(Chr(DriveLetter) & ":\", FreeBytesToCaller, TotalBytes, TotalFreeBytes)

        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbLf & "Drive Letter : " & Chr(DriveLetter) & ":\"
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbLf & "Drive Label : " & parti.Label.ToString
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbLf & "Drive Type : " & PARTITIONTYPE
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbLf & "File System: " & parti.FileSystem.ToString
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbLf & "Free Space: " & parti.FreeSpace.Text.ToString
        ' The free bytes of the drive, from GetDiskFreeSpaceEx.
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbLf & "Number Of Bytes  :  " & TotalFreeBytes.ToString
        ' This figure is the free cluster count from GetDiskFreeSpace, not the total.
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbLf & "Number Of Clusters  :  " & FreeClusters.ToString
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbLf & "Serial Number: " & parti.SerialNumber.ToString
Next_Drive:
        ' Asc("Z") is 90. After Z the letter wraps to 65 and the type and count are cleared, so
        ' the next call begins as fresh as the first one.
        DriveLetter = DriveLetter + 1
        If DriveLetter > Asc("Z") Then
            DriveLetter = Asc("A")
            PARTITIONTYPE = "Unrecognized"
            PARTITIONNO = 0
            Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & vbLf & "                                     Press Previous Page Button"
        Else
            GoTo Start_to_Look
        End If
    End Sub
    '**************************************************
    '**************************************************
    Public Sub Operation33() 'SHELL
        ' Starts a command prompt with a focused normal window and returns at once; the process id
        ' that Shell returns is dropped.
        Shell("cmd", AppWinStyle.NormalFocus)
    End Sub
    '**************************************************
    '**************************************************
    Public Sub ExtractCopyingOrignal()
        ' Starting at 1 makes the first search begin at position 2, so a separator in position 1
        ' is never taken as the last one.
        Dim SlashPosition As Integer = 1
        Dim LastSlash As Integer
        ' Trace for "C:\a\b.txt": separators are found at 3 and 5, so LastSlash is 5 and Right
        ' keeps 10 - 5 = 5 characters, "b.txt". Replace acts on the searched copy only;
        ' CopyingThing keeps its own separators.
        Do
            ' Dialogs under Mono give "/" where Windows gives "\".
            SlashPosition = InStr(SlashPosition + 1, Replace(CopyingThing, "/", "\"), "\")
            If SlashPosition = 0 Then Exit Do
            LastSlash = SlashPosition
        Loop
        ' With no separator LastSlash stays 0 and the whole path is kept. A path ending in a
        ' separator gives an empty name.
        CopyingOrignal = Right(CopyingThing, Len(CopyingThing) - LastSlash)
    End Sub
    '**************************************************
    '**************************************************
    Public Sub CalculatingProcesses()
        If CopyingOrMoving = "Copy" Then
            Form1.DefInstance.Text1.Text = CopyiedThingNo & " File Copied"
        Else
            Form1.DefInstance.Text1.Text = CopyiedThingNo & " File Moved"
        End If
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & "    " & SkippedThingNo.ToString & " File Skipped"
        Form1.DefInstance.Text1.Text = Form1.DefInstance.Text1.Text & "    " & OverwrittenThingNo.ToString & " File Overwritten"
        Call CLEAR_FILES_PROCESSES()
    End Sub
    '**************************************************
    '**************************************************
    Public Sub CLEAR_FILES_PROCESSES()
        AllCopyingThings.Items.Clear()
        SuccessToCopy = False
        YesToAll = False
        ContinueProcess = False
        CopyingThing = ""
        CopyingOrignal = ""
        PasteDestination = ""
        CopyingOrMoving = ""
        CopyingThingNo = 0
        CopyiedThingNo = 0
        SkippedThingNo = 0
        OverwrittenThingNo = 0
    End Sub
    '**************************************************
    '**************************************************
    Public Sub Operation34()  'Copy File
        ' A fresh run clears state and lets the user pick several files. Cancel jumps to
        ' Show_Result, where SuccessToCopy False prints "COMMAND CANCELLED".
        If ContinueProcess = False Then
            Call CLEAR_FILES_PROCESSES()
            MainFDLG.Title = "Please, select file to copy"
            MainFDLG.Multiselect = True
            AllCopyingThings.Items.Clear()
            CopyingOrMoving = "Copy"
            If MainFDLG.ShowDialog() = DialogResult.OK Then
                AllCopyingThings.Items.AddRange(MainFDLG.FileNames)
            Else
                SuccessToCopy = False
                GoTo Show_Result
            End If
        End If
Start_NextOne:
        ' Items returns Object; the implicit conversion to String depends on the project's loose
        ' typing.
        CopyingThing = AllCopyingThings.Items(CopyingThingNo)
        Form1.DefInstance.FolderDia1.Description = "Please, select destination to paste"
        ' The empty branches mean the destination dialog is shown only for item 0 of a fresh run.
        ' Resumed runs and later items fall through to reuse the path already chosen.
        If ContinueProcess = True Then
        ElseIf CopyingThingNo > 0 Then
        ElseIf Form1.DefInstance.FolderDia1.ShowDialog() = DialogResult.OK Then
        Else
            SuccessToCopy = False
            GoTo Show_Result
        End If
        'In case the way is already taken, you have to specify
        PasteDestination = Form1.DefInstance.FolderDia1.SelectedPath & "\"
        Call ExtractCopyingOrignal()
        ' On a name clash the run stops with the prompt in Text1. List, index and counters stay
        ' set, so a later call with ContinueProcess True resumes at the same file.
        If Fso.FileExists(PasteDestination & CopyingOrignal) = True Then
            Form1.DefInstance.Text1.Text = "THE PASTE DESTINATION IS ALREADY CONTAIN THE FILE " & UCase(CopyingOrignal) & _
            ", DO YOU WANT TO OVERWRITE IT ?" & _
            "  YOU CAN CHOOSE : ( YES TO ALL )  ( YES )  ( NO TO ALL )  ( NO )"
            If YesToAll = True Then Call SearchInPEF()
            Exit Sub
        Else
            ' A destination ending in "\" makes FileSystemObject copy into that folder under the
            ' file's own name; True allows overwriting.
            Fso.CopyFile(CopyingThing, PasteDestination, True)
            SuccessToCopy = True
            CopyiedThingNo = CopyiedThingNo + 1
            ' Example with three files: indices 0, 1 and 2 are copied. After index 2 the test is 3
            ' < 3, which fails, so control reaches Show_Result and the summary.
            If (CopyingThingNo + 1) < AllCopyingThings.Items.Count Then
                CopyingThingNo = CopyingThingNo + 1
                GoTo Start_NextOne
            End If
        End If
Show_Result:
        ' True once any file in the run was copied, so the summary is shown instead of the cancel
        ' message.
        If SuccessToCopy = False Then
            Form1.DefInstance.Text1.Text = "COMMAND CANCELLED"
        Else
            Call CalculatingProcesses()
        End If
    End Sub
    '**************************************************
    '**************************************************
    Public Sub Operation35() 'Copy Folder
        ' One folder dialog serves twice: the first answer becomes the source and the second the
        ' destination. Cancelling either prints "COMMAND CANCELLED".
        Form1.DefInstance.FolderDia1.Description = "Please, select folder to copy"
        CopyingOrMoving = "Copy"
        If Form1.DefInstance.FolderDia1.ShowDialog() = DialogResult.OK Then 'We are many possibilities, you ask about the copy thing here
            CopyingThing = Form1.DefInstance.FolderDia1.SelectedPath
            Form1.DefInstance.FolderDia1.Description = "Please, select destination to paste"
            If Form1.DefInstance.FolderDia1.ShowDialog() = DialogResult.OK Then 'We are bunch of possibilities, you ask about paste destination here
                'In case the way is already taken, you have to specify
                PasteDestination = Form1.DefInstance.FolderDia1.SelectedPath & "\"
                Call ExtractCopyingOrignal()
                ' Example: source "D:\Photos" and destination "E:\Backup\" are checked as
                ' "E:\Backup\Photos". If that exists, only the message is shown and nothing is
                ' copied.
                If Fso.FolderExists(PasteDestination & CopyingOrignal) = True Then
                    Form1.DefInstance.Text1.Text = "THE PASTE DESTINATION IS ALREADY CONTAIN THE FOLDER, DO YOU WANT TO OVERWRITE IT ?"
                    Exit Sub
                Else
                    ' Folder copies are handed to FrmExplore1 and are not counted. Copying is True
                    ' here and False in Operation37. A sender other than the Paste item makes the
                    ' paste go to Paste_Destination, not to the item selected in the explorer.
                    Form1.DefInstance.FrmExplore1.Copied_Thing = CopyingThing
                    Form1.DefInstance.FrmExplore1.Copying = True
                    Form1.DefInstance.FrmExplore1.Paste_Destination = PasteDestination
                    Form1.DefInstance.FrmExplore1.ConMnuPaste_Click(Form1.DefInstance.FrmExplore1, New System.EventArgs())
                End If
            Else
                Form1.DefInstance.Text1.Text = "COMMAND CANCELLED"
            End If
        Else
            Form1.DefInstance.Text1.Text = "COMMAND CANCELLED"
        End If
    End Sub
    '**************************************************
    '**************************************************
    Public Sub Operation36() 'Move File
        ' Same flow as Operation34, but files are moved. The run is marked "Move" so the summary
        ' says "Moved".
        If ContinueProcess = False Then
            Call CLEAR_FILES_PROCESSES()
            CopyingOrMoving = "Move"
            MainFDLG.Title = "Please, select file to move"
            MainFDLG.Multiselect = True
            AllCopyingThings.Items.Clear()
            If MainFDLG.ShowDialog() = DialogResult.OK Then
                AllCopyingThings.Items.AddRange(MainFDLG.FileNames)
            Else
                SuccessToCopy = False
                GoTo Show_Result
            End If
        End If
Start_NextOne:
        CopyingThing = AllCopyingThings.Items(CopyingThingNo)
        Form1.DefInstance.FolderDia1.Description = "Please, select destination to paste"
        ' Unlike Operation34 there is no ContinueProcess test here, so a resumed run at index 0
        ' shows the destination dialog again.
        If CopyingThingNo > 0 Then
        ElseIf Form1.DefInstance.FolderDia1.ShowDialog() = DialogResult.OK Then
        Else
            SuccessToCopy = False
            GoTo Show_Result
        End If
        'In case the way is already taken, you have to specify
        PasteDestination = Form1.DefInstance.FolderDia1.SelectedPath & "\"
        Call ExtractCopyingOrignal()
        If Fso.FileExists(PasteDestination & CopyingOrignal) = True Then
            Form1.DefInstance.Text1.Text = "THE PASTE DESTINATION IS ALREADY CONTAIN THE FILE " & CopyingOrignal & ", DO YOU WANT TO OVERWRITE IT ?" & _
            "  YOU CAN CHOOSE : ( YES TO ALL )  ( YES )  ( NO TO ALL )  ( NO )"
            If YesToAll = True Then Call SearchInPEF()
            Exit Sub
        Else
            ' FileSystemObject's MoveFile raises an error when the target file exists, which the
            ' FileExists test above guards against.
            Fso.MoveFile(CopyingThing, PasteDestination)
            SuccessToCopy = True
            CopyiedThingNo = CopyiedThingNo + 1
            If (CopyingThingNo + 1) < AllCopyingThings.Items.Count Then
                CopyingThingNo = CopyingThingNo + 1
                GoTo Start_NextOne
            End If
        End If
Show_Result:
        If SuccessToCopy = False Then
            Form1.DefInstance.Text1.Text = "COMMAND CANCELLED"
        Else
            Call CalculatingProcesses()
        End If
    End Sub
    '**************************************************
    '**************************************************
    Public Sub Operation37() 'Move Folder
        ' Mirrors Operation35 with the same two dialogs and existence test, but hands FrmExplore1
        ' a move.
        CopyingOrMoving = "Move"
        Form1.DefInstance.FolderDia1.Description = "Please, select folder to move"
        If Form1.DefInstance.FolderDia1.ShowDialog() = DialogResult.OK Then 'We are many possibilities, you ask about the copy thing here
            CopyingThing = Form1.DefInstance.FolderDia1.SelectedPath
            Form1.DefInstance.FolderDia1.Description = "Please, select destination to paste"
            If Form1.DefInstance.FolderDia1.ShowDialog() = DialogResult.OK Then 'We are bunch of possibilities, you ask about paste destination here
                'In case the way is already taken, you have to specify
                PasteDestination = Form1.DefInstance.FolderDia1.SelectedPath & "\"
                Call ExtractCopyingOrignal()
                If Fso.FolderExists(PasteDestination & CopyingOrignal) = True Then
                    Form1.DefInstance.Text1.Text = "THE PASTE DESTINATION IS ALREADY CONTAIN THE FOLDER, DO YOU WANT TO OVERWRITE IT ?"
                    Exit Sub
                Else
                    Form1.DefInstance.FrmExplore1.Copied_Thing = CopyingThing
                    Form1.DefInstance.FrmExplore1.Copying = False
                    Form1.DefInstance.FrmExplore1.Paste_Destination = PasteDestination
                    Form1.DefInstance.FrmExplore1.ConMnuPaste_Click(Form1.DefInstance.FrmExplore1, New System.EventArgs())
                End If
            Else
                Form1.DefInstance.Text1.Text = "COMMAND CANCELLED"
            End If
        Else
            Form1.DefInstance.Text1.Text = "COMMAND CANCELLED"
        End If
    End Sub
    '**************************************************
    '**************************************************
    Public Sub Operation38() 'Delete File
        ' The file dialog is shared with the copy and move subs, and its Multiselect setting is
        ' not changed here. Only FileName, the first selection, is deleted.
        MainFDLG.Title = "Please, select file to delete"
        If MainFDLG.ShowDialog() = DialogResult.OK Then
            CopyingThing = MainFDLG.FileName
            ' Force is False, so a read-only file is not removed and FileSystemObject raises an
            ' error.
            Fso.DeleteFile(CopyingThing, False)
        Else
            Form1.DefInstance.Text1.Text = "COMMAND CANCELLED"
        End If
    End Sub
    '**************************************************
    '**************************************************
    Public Sub Operation39()
        Form1.DefInstance.FolderDia1.Description = "Please, select folder to delete"
        If Form1.DefInstance.FolderDia1.ShowDialog() = DialogResult.OK Then
            CopyingThing = Form1.DefInstance.FolderDia1.SelectedPath
            ' DeleteFolder removes the folder with its contents; with force False, read-only items
            ' are not removed.
            Fso.DeleteFolder(CopyingThing, False)
        Else
            Form1.DefInstance.Text1.Text = "COMMAND CANCELLED"
        End If
    End Sub
    '**************************************************
    '**************************************************
    Public Sub Operation40()
        ' Sends Win+M as four key events: Win down, M down, M up (flag &H2 means key up), then Win
        ' up. The order keeps Win held while M is pressed.
        keybd_event(Keys.LWin, 0, 0, 0)
        keybd_event(Keys.M, 0, 0, 0)
        keybd_event(Keys.M, 0, &H2, 0)
        keybd_event(Keys.LWin, 0, &H2, 0)
    End Sub
    ''' <summary>
    ''' Keys values are narrowed to Byte when passed; both keys used above fit in a byte.
    ''' </summary>
    Private Declare Sub keybd_event Lib "user32" ( _
    ByVal bVk As Byte, _
    ByVal bScan As Byte, _
    ByVal dwFlags As Integer, _
    ByVal dwExtraInfo As Integer _
    )
End Module
End Namespace
