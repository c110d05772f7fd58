' Stand-in for the Shockwave Flash control (AxShockwaveFlashObjects.AxShockwaveFlash): a player
' that draws nothing but runs a movie's timeline. Setting Movie reads the SWF file (FWS, or CWS
' compressed): its frame rate, frame count, and the frames whose actions stop the movie. The movie
' then plays: FrameNum (0 is the first frame) advances by the frames that fall due at the movie's
' frame rate, one at a time, and holds on a frame that stops it, and on the last frame, since it
' does not loop. Going to a frame runs its stop too. A movie that cannot be read has no frames.
' Only the members the program calls.
Namespace AxShockwaveFlashObjects

    Public Class AxShockwaveFlash
        Inherits Control
        Implements ComponentModel.ISupportInitialize

        Public OcxState As AxHost.State
        Private MovieFile As String
        Private Frame As Integer
        Private FrameCount As Integer
        Private ReadOnly Stops As New Collections.Generic.HashSet(Of Integer)
        Private WithEvents Clock As New Timer
        Private ReadOnly Watch As New Diagnostics.Stopwatch
        Private FrameMs As Double
        Private Played As Long

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Property Movie() As String
            Get
                Return MovieFile
            End Get
            Set(ByVal Value As String)
                MovieFile = Value
                Clock.Stop()
                FrameCount = 0
                Stops.Clear()
                Try
                    Load(File.ReadAllBytes(Value))
                Catch ex As Exception
                    ' Reading stops where the movie cannot be read.
                End Try
                Start()
                GotoFrame(0)
            End Set
        End Property

        ' Header: signature, version, length, the stage rectangle (a 5-bit field size, then four
        ' fields), frame rate (8.8 fixed point), frame count. Then tags: 1 shows a frame, 12 holds
        ' actions (7 is Stop; codes from 80h carry a length), 0 ends.
        Private Sub Load(ByVal Data() As Byte)
            Dim Body As Stream = New MemoryStream(Data, 8, Data.Length - 8)
            Dim Signature As String = System.Text.Encoding.ASCII.GetString(Data, 0, 3)
            If Signature = "CWS" Then
                Body.Position = 2
                Body = New Compression.DeflateStream(Body, Compression.CompressionMode.Decompress)
            ElseIf Signature <> "FWS" Then
                Exit Sub
            End If
            Dim R As New BinaryReader(Body)
            Dim Bits As Integer = R.ReadByte() >> 3
            R.ReadBytes((5 + 4 * Bits + 7) \ 8 - 1)
            FrameMs = 256000 / Math.Max(1, CInt(R.ReadUInt16()))
            Clock.Interval = Math.Max(1, CInt(FrameMs))
            FrameCount = R.ReadUInt16()
            Dim Shown As Integer = 0
            Do
                Dim Head As Integer = R.ReadUInt16()
                Dim Length As Integer = Head And &H3F
                If Length = &H3F Then Length = R.ReadInt32()
                Dim Tag() As Byte = R.ReadBytes(Length)
                Select Case Head >> 6
                    Case 0
                        Exit Do
                    Case 1
                        Shown += 1
                    Case 12
                        Dim i As Integer = 0
                        While i < Tag.Length AndAlso Tag(i) <> 0
                            If Tag(i) = 7 Then Stops.Add(Shown)
                            If Tag(i) < &H80 Then i += 1 Else i += 3 + Tag(i + 1) + 256 * Tag(i + 2)
                        End While
                End Select
            Loop
        End Sub

        Public Property FrameNum() As Integer
            Get
                Return Frame
            End Get
            Set(ByVal Value As Integer)
                GotoFrame(Value)
            End Set
        End Property

        Public Sub GotoFrame(ByVal FrameNum As Integer)
            Frame = Math.Max(0, Math.Min(FrameNum, FrameCount - 1))
            If Stops.Contains(Frame) OrElse Frame >= FrameCount - 1 Then Clock.Stop()
        End Sub

        Public Sub Play()
            If Frame < FrameCount - 1 Then Start()
        End Sub

        Private Sub Start()
            Played = 0
            Watch.Restart()
            Clock.Start()
        End Sub

        Public Sub [Stop]()
            Clock.Stop()
        End Sub

        Private Sub Clock_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clock.Tick
            While Clock.Enabled AndAlso Played < Watch.ElapsedMilliseconds / FrameMs
                Played += 1
                GotoFrame(Frame + 1)
            End While
        End Sub
    End Class

End Namespace
