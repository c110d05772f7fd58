''' <summary>
''' SHFileOperation binds SHFileOperationA, the ANSI entry, so path strings are marshalled as ANSI.
''' </summary>
Module modCopy
'Constants required for the File Operation API
Public Const FO_MOVE = 1
''' <summary>
''' These are the wFunc codes for SHFILEOPSTRUCT.
''' </summary>
Public Const FO_COPY = 2
Public Const FO_DELETE = 3
Public Const FO_RENAME = 4

''' <summary>
''' These are bit flags for fFlags, combined with Or. FOF_CREATEPROGRESSDLG is zero, so adding it
''' changes nothing.
''' </summary>
Public Const FOF_MULTIDESTFILES = &H1
Public Const FOF_CONFIRMMOUSE = &H2
Public Const FOF_SILENT = &H4
Public Const FOF_RENAMEONCOLLISION = &H8
Public Const FOF_NOCONFIRMATION = &H10
Public Const FOF_WANTMAPPINGHANDLE = &H20
Public Const FOF_CREATEPROGRESSDLG = &H0
Public Const FOF_ALLOWUNDO = &H40
Public Const FOF_FILESONLY = &H80
Public Const FOF_SIMPLEPROGRESS = &H100
Public Const FOF_NOCONFIRMMKDIR = &H200

'Structure that is used by the File Operation API, as shellapi.h lays it out for a 64-bit process
'(this AnyCPU build runs as one on 64-bit Windows; 32-bit Windows packs it to 1 byte)
Public Structure SHFILEOPSTRUCT
Public hwnd As IntPtr 'Needed to display dialogue boxes
Public wFunc As Integer 'File function code
''' <summary>
''' The list must end with two null characters, even for a single path.
''' </summary>
Public pFrom As String 'String containing the source file/directory
'(can be delimited for multiple files by NULL and ended by 2 NULLs)
Public pTo As String 'String containing the destination file/directory
Public fFlags As Short 'Flags that determine the file operations
Public fAnyOperationsAborted As Integer 'Used to check if the operation failed
Public hNameMappings As IntPtr 'Used for renaming files (Destination names)
Public lpszProgressTitle As String 'Progress bar title
End Structure

'This function actually does the File Operation passing the SHFILEOPSTRUCT structure
Public Declare Function SHFileOperation Lib "Shell32.dll" Alias "SHFileOperationA" (ByRef lpFileOp As SHFILEOPSTRUCT) As Integer
End Module
