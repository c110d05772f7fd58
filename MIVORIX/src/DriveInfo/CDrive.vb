' Describes one drive as a read-only snapshot: the letter, label, serial number, file system,
' drive type and two sizes are set when an instance is built and are only exposed through
' properties afterwards. Each size is kept as an enSpace pair, the raw byte count and a readable
' string, both computed once in the constructor by ConvertFreeBytes so callers never reformat. The
' full constructor takes values already queried from the system, and the letter-only one stands in
' for a drive whose root cannot be read.
Namespace DriveInfo
Public Class CDrive
    ''' <summary>
    ''' Number and Text always describe the same byte count. Because this is a structure it is
    ''' returned by value, so changing a copy from TotalSpace or FreeSpace leaves the drive
    ''' unchanged.
    ''' </summary>
    Structure enSpace
        Dim Number As Double
        Dim Text As String
    End Structure

    ''' <summary>
    ''' The values mirror the Win32 GetDriveType codes, so an Integer result can be cast straight
    ''' in. 0 (unknown) and 6 (RAM disk) have no named member but still survive the cast as raw
    ''' values.
    ''' </summary>
    Public Enum eDriveTypes
        No_Root = 1
        Removable = 2
        Fixed = 3
        Remote = 4
        CDRom = 5
    End Enum
#Region " Private Variables "
    Private m_sDriveType As eDriveTypes
    Private m_sLabel As String = ""
    Private m_sSerialNumber As String = ""
    Private m_sFileSystem As String = ""
    Private m_sDriveLetter As String = ""
    ''' <summary>
    ''' Nothing gives the structure its default, Number 0 and Text Nothing; every constructor
    ''' overwrites both fields.
    ''' </summary>
    Private m_dCapacity As enSpace = Nothing
    Private m_dFreeSpace As enSpace = Nothing
#End Region

#Region " Constructor - Passing a Drive Letter "
    Public Sub New(ByVal Letter As String, _
                   ByVal sLabel As String, _
                   ByVal sSerialNumber As String, _
                   ByVal sFileSystem As String, _
                   ByVal sDriveType As eDriveTypes, _
                   ByVal dCapacity As Double, _
                   ByVal dFreeSpace As Double)

        m_sDriveLetter = Letter
        m_sLabel = sLabel
        m_sSerialNumber = sSerialNumber
        m_sFileSystem = sFileSystem

        m_dCapacity.Number = dCapacity
        m_dCapacity.Text = ConvertFreeBytes(dCapacity)

        m_dFreeSpace.Number = dFreeSpace
        m_dFreeSpace.Text = ConvertFreeBytes(dFreeSpace)

        m_sDriveType = sDriveType

    End Sub
#End Region

    ''' <summary>
    ''' Only the letter is known here: Label becomes "Unknown", both sizes read "0 bytes",
    ''' SerialNumber and FileSystem stay empty, and DriveType is left at 0, which matches no enum
    ''' member.
    ''' </summary>
    Public Sub New(ByVal Letter As String)
        m_sDriveLetter = Letter
        m_sLabel = "Unknown"
        m_dCapacity.Number = 0
        m_dCapacity.Text = ConvertFreeBytes(0)

        m_dFreeSpace.Number = 0
        m_dFreeSpace.Text = ConvertFreeBytes(0)

    End Sub
#Region " Properties "
    Public ReadOnly Property DriveLetter() As String
        Get
            Return m_sDriveLetter
        End Get
    End Property

    Public ReadOnly Property DriveType() As eDriveTypes
        Get
            Return m_sDriveType
        End Get
    End Property

    Public ReadOnly Property Label() As String
        Get
            Return m_sLabel
        End Get
    End Property

    Public ReadOnly Property SerialNumber() As String
        Get
            Return m_sSerialNumber
        End Get
    End Property

    Public ReadOnly Property FileSystem() As String
        Get
            Return m_sFileSystem
        End Get
    End Property

    Public ReadOnly Property TotalSpace() As enSpace
        Get
            Return m_dCapacity
        End Get
    End Property

    Public ReadOnly Property FreeSpace() As enSpace
        Get
            Return m_dFreeSpace
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Scales bytes to the largest binary unit the value reaches and rounds to two decimals, using
    ''' the current culture's decimal separator. For example, 1610612736 gives "1.5 GB" and 512
    ''' gives "512 bytes".
    ''' </summary>
    Private Function ConvertFreeBytes(ByVal Value As Double) As String
        Dim Result As String
        Dim Extention As String = ""
        Dim InTeraBytes As Double = 1099511627776
        Dim InGigaBytes As Double = 1073741824
        Dim InMegaBytes As Double = 1048576
        Dim InKiloBytes As Double = 1024

        If Value >= InTeraBytes Then
            Value = Value / InTeraBytes
            Value = System.Math.Round(Value, 2)
            Result = Value.ToString & " TB"
        ElseIf Value >= InGigaBytes And Value < InTeraBytes Then
            Value = Value / InGigaBytes
            Value = System.Math.Round(Value, 2)
            Result = Value.ToString & " GB"
        ElseIf Value >= InMegaBytes And Value < InGigaBytes Then
            Value = Value / InMegaBytes
            Value = System.Math.Round(Value, 2)
            Result = Value.ToString & " MB"
        ElseIf Value >= InKiloBytes And Value < InMegaBytes Then
            Value = Value / InKiloBytes
            Value = System.Math.Round(Value, 2)
            Result = Value.ToString & " KB"
        ElseIf Value < InKiloBytes Then
            Value = System.Math.Round(Value, 2)
            Result = Value.ToString & " bytes"
        End If
        Return Result
    End Function

End Class
End Namespace
