' Stand-in for the media player device object the program holds as RMC (namespace RMC). No media
' is decoded or drawn here: the player keeps the file, the playing status ("playing", "paused",
' "stopped"), the rate and volume it is given, and a position that runs with the clock while
' playing, at the rate, up to the file's length, where it stops. The length is read from a WAV
' file's header; of other files, and the frame rates and colour depth, it knows nothing, so they
' are 0. Only the members the program calls.
Namespace RMC

    Public Class MediaPlayer
        Public MediaFile As String
        Public volumeLevel As Integer
        Private Status As String = "stopped"
        Private Rate As Integer = 1000              ' in thousandths: 1000 is normal speed
        Private Position As Double                  ' in seconds, as of Mark
        Private Mark As Date
        Private Length As Integer                   ' in seconds, read when the file is opened

        ' Moves the position on by the time played since the last look; of a file of unknown length
        ' it stays at 0.
        Private Sub Advance()
            If Status = "playing" And Length > 0 Then
                Position = Math.Min(Position + (Now - Mark).TotalSeconds * Rate / 1000, Length)
                If Position >= Length Then Status = "stopped"
            End If
            Mark = Now
        End Sub

        Public Property positionInSec() As Integer
            Get
                Advance()
                Return Int(Position)
            End Get
            Set(ByVal Value As Integer)
                Advance()
                Position = Value
            End Set
        End Property

        Public Property moviePlayRate() As Integer
            Get
                Return Rate
            End Get
            Set(ByVal Value As Integer)
                Advance()
                Rate = Value
            End Set
        End Property

        Public ReadOnly Property BitsPerPixel() As Integer
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property durationInSec() As Integer
            Get
                Return Length
            End Get
        End Property

        ' A WAV file's length: the size of its "data" chunk over the bytes a second of its "fmt " chunk.
        Private Function WavLength() As Integer
            Dim ByteRate As Integer
            Try
                Using Reader As New BinaryReader(File.OpenRead(MediaFile))
                    If Text.Encoding.ASCII.GetString(Reader.ReadBytes(4)) <> "RIFF" Then Return 0
                    Reader.ReadBytes(8)
                    Do
                        Dim Chunk As String = Text.Encoding.ASCII.GetString(Reader.ReadBytes(4)), Size As Integer = Reader.ReadInt32()
                        If Chunk = "data" Then Return If(ByteRate = 0, 0, Size \ ByteRate)
                        Dim Body() As Byte = Reader.ReadBytes(Size + Size Mod 2)
                        If Chunk = "fmt " Then ByteRate = BitConverter.ToInt32(Body, 8)
                    Loop
                End Using
            Catch ex As Exception When TypeOf ex Is IOException Or TypeOf ex Is ArgumentException
                Return 0
            End Try
        End Function

        Public ReadOnly Property framePerSecondRate() As Integer
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property nominalFrameRate() As Integer
            Get
                Return 0
            End Get
        End Property

        Public Sub OpenMediaWin(ByVal hwnd As Integer)
            Status = "stopped"
            Position = 0
            Length = WavLength()
        End Sub

        Public Sub sizeLocateMovie(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer)
        End Sub

        ' Played from where it is; from the start again once at the end.
        Public Sub PlayMedia()
            Advance()
            If Position >= Length Then Position = 0
            Status = "playing"
        End Sub

        Public Sub playFullScreen()
            PlayMedia()
        End Sub

        Public Sub pauseMovie()
            Advance()
            If Status = "playing" Then Status = "paused"
        End Sub

        Public Sub resumeMovie()
            Advance()
            If Status = "paused" Then Status = "playing"
        End Sub

        Public Sub StopMedia()
            Status = "stopped"
            Position = 0
        End Sub

        Public Function getPlayingStatus() As String
            Advance()
            Return Status
        End Function

        Public Function isMoviePlaying() As Boolean
            Return getPlayingStatus() = "playing"
        End Function

        Public Function formatDuration() As String
            Return FormatSeconds(durationInSec)
        End Function

        Public Function formatPosition() As String
            Return FormatSeconds(positionInSec)
        End Function

        Private Function FormatSeconds(ByVal Seconds As Integer) As String
            Return Format(Seconds \ 60, "00") & ":" & Format(Seconds Mod 60, "00")
        End Function
    End Class

End Namespace
