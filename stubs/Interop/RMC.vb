' Stand-in for the media player device object the program holds as RMC (namespace RMC). No media
' is decoded or drawn here: the player keeps the file, the playing status ("playing", "paused",
' "stopped"), the position, rate and volume it is given; the file's length, frame rates and colour
' depth are unknown, so they are 0. Only the members the program calls.
Namespace RMC

    Public Class MediaPlayer
        Public MediaFile As String
        Public positionInSec As Integer
        Public moviePlayRate As Integer = 1000      ' in thousandths: 1000 is normal speed
        Public volumeLevel As Integer
        Private Status As String = "stopped"

        Public ReadOnly Property BitsPerPixel() As Integer
            Get
                Return 0
            End Get
        End Property

        Public ReadOnly Property durationInSec() As Integer
            Get
                Return 0
            End Get
        End Property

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
            positionInSec = 0
        End Sub

        Public Sub sizeLocateMovie(ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer)
        End Sub

        Public Sub PlayMedia()
            Status = "playing"
        End Sub

        Public Sub playFullScreen()
            Status = "playing"
        End Sub

        Public Sub pauseMovie()
            If Status = "playing" Then Status = "paused"
        End Sub

        Public Sub resumeMovie()
            If Status = "paused" Then Status = "playing"
        End Sub

        Public Sub StopMedia()
            Status = "stopped"
            positionInSec = 0
        End Sub

        Public Function getPlayingStatus() As String
            Return Status
        End Function

        Public Function isMoviePlaying() As Boolean
            Return Status = "playing"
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
