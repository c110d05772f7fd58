Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Text
Imports System.IO

Namespace DriveInfo
''' <summary>
''' Builds the list of every logical drive once, in the constructor. The list is not refreshed
''' afterwards.
''' </summary>
Public Class CDriveInfo

#Region " Retrieving Drive Information - API Calls "
    ' *** GetDriveType

    '   *** PARAMETERS ***
    ' (In) RootPathName - Path of root directory
    ' Return Values     - Type of drive

    <DllImport("kernel32", EntryPoint:="GetDriveType")> _
    Private Shared Function GetDriveType(ByVal Path As String) As Integer
    End Function

    ' *** GetVolumeInformation

    '    *** PARAMETERS ***
    '    ' (In)  lpRootPathName          - Root path name
    '    ' (Out) lpVolumeNameBuffer      - Volume label
    '    ' (In)  nVolumeNameSize         - Length of lpVolumeNameBuffer
    '    ' (Out) lpVolumeSerialNumber    - Volume Serial number
    '    ' (Out) lpMaximumComponentLength- File Name limitations
    '    ' (Out) lpFileSystemFlags       - System Flags
    '    ' (Out) lpFileSystemNameBuffer  - Name of the file system: FAT,NTFS etc
    '    ' (In)  nFileSystemNameSize     - Length of lpFileSystemNameBuffer
    '    ' Return Values                  - True/False

    <DllImport("kernel32.dll", EntryPoint:="GetVolumeInformation")> _
    Private Shared Function GetVolumeInformation(ByVal RootPathName As String, _
          ByVal VolNameBuffer As StringBuilder, _
          ByVal VolumeSize As Integer, _
          ByRef VolumeSerialNumber As Integer, _
          ByRef maxComponentLength As Integer, _
          ByRef FileSysFlags As Integer, _
          ByVal FileSystemName As StringBuilder, _
          ByVal FileSystemNameSize As Integer _
         ) As Boolean
    End Function

    ' *** GetDiskFreeSpaceEx
    '  Used for drives greater than 2 gigs
    '   *** PARAMETERS ***
    ' (In)  lpDirectoryName - Path of directory
    ' (Out) lpFreeBytesAvailableToCaller - Available bytes
    ' (Out) lpTotalNumberOfBytes         - Capacity
    ' (Out) lpTotalNumberOfFreeBytes     - Bytes Free
    ' Return Values                      - True/False

    <DllImport("kernel32", EntryPoint:="GetDiskFreeSpaceEx")> _
    Private Shared Function GetDiskFreeSpaceEx(ByVal Path As String, _
         ByRef Available As Long, _
         ByRef Capacity As Long, _
         ByRef Free As Long _
         ) As Boolean
    End Function

#End Region

#Region " Private Variables "
    ''' <summary>
    ''' Holds one CDrive per logical drive, in the order EnumDrives returned them.
    ''' </summary>
    Private m_colDrives As New ArrayList
#End Region

#Region " Constructor - Retrieve Drive Information "
    Public Sub New()
        Dim iCounter As Integer
        Dim strDrives() As String = EnumDrives()
        Dim oDriveInfo As CDrive

        For iCounter = 0 To strDrives.GetUpperBound(0)
            oDriveInfo = GetDriveInfo(strDrives(iCounter))
            m_colDrives.Add(oDriveInfo)
        Next

    End Sub
#End Region

#Region " Enumerate Drives "

    Public Shared Function EnumDrives() As String()
        Return System.IO.Directory.GetLogicalDrives
    End Function

#End Region

#Region " Retrieve Drive Information "
    Public Shared Function GetDriveInfo(ByVal DriveLetter As String) As CDrive
        Dim iType As Integer
        Dim bRetval As Boolean
        Dim lastError As Integer
        Dim diCurrentDir As New DirectoryInfo(DriveLetter)
        Dim iSystemFlags, iSerialNumber, iReserved As Integer
        Dim lCapacity, lFree, lAvailable As Long
        Dim sLabelBuffer, sFileSystemBuffer As StringBuilder
        Dim oDriveInfo As CDrive

        ' Each buffer is passed with its own Capacity as the size: MAX_PATH + 1, the most the API
        ' writes (a name that does not fit fails the whole call).
        sLabelBuffer = New StringBuilder(261)
        sFileSystemBuffer = New StringBuilder(261)

        ' The raw type code is cast to CDrive.eDriveTypes below. Its members use the same numbers
        ' as the API's codes.
        iType = GetDriveType(DriveLetter)

        ' When the root directory cannot be reached, the volume APIs are not called and a
        ' placeholder CDrive with zero sizes is listed instead.
        If diCurrentDir.Exists Then
            bRetval = GetVolumeInformation(DriveLetter, sLabelBuffer, _
                                           sLabelBuffer.Capacity, _
                                           iSerialNumber, iReserved, _
                                           iSystemFlags, sFileSystemBuffer, _
                                           sFileSystemBuffer.Capacity)
            ' A failed call leaves its out values at zero or empty. The drive is still listed with
            ' those values.
            If (bRetval = False) Then
                lastError = Marshal.GetLastWin32Error
            End If

            ' Capacity and Free are passed to the CDrive. Available, the space left to the calling
            ' user, is not passed on.
            bRetval = GetDiskFreeSpaceEx(DriveLetter, lAvailable, _
                                          lCapacity, lFree)
            If (bRetval = False) Then
                lastError = Marshal.GetLastWin32Error
            End If

            oDriveInfo = New CDrive(DriveLetter, sLabelBuffer.ToString(), _
                                                 iSerialNumber.ToString("X8").Insert(4, "-"), _
                                                 sFileSystemBuffer.ToString(), _
                                                 CType(iType, CDrive.eDriveTypes), _
                                                 lCapacity, lFree)
        Else
            oDriveInfo = New CDrive(DriveLetter)
        End If

        Return oDriveInfo
    End Function

#End Region

#Region " Properties "
    ''' <summary>
    ''' The same list instance is returned on every call, so a caller that changes it changes this
    ''' object's list.
    ''' </summary>
    Public ReadOnly Property Drives() As ArrayList
        Get
            Return m_colDrives
        End Get
    End Property
#End Region

End Class

End Namespace
