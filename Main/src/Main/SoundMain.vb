Namespace Main
''' <summary>
''' The program's sounds and its media player. PlaySound1 plays the sound named by WavFile
''' ("M_Move", "Click", "Alarm") from Data\Sounds; RMC is the player of the Media Center.
''' </summary>
Module SoundMain
    Public WavFile As String
    Public RMC As New Global.RMC.MediaPlayer

    ' 1 plays in the background, 2 plays nothing when the file is missing.
    Private Const SND_ASYNC As Integer = 1
    Private Const SND_NODEFAULT As Integer = 2

    Sub PlaySound1()
        sndPlaySound(DPath & "\Data\Sounds\" & WavFile & ".wav", SND_ASYNC Or SND_NODEFAULT)
    End Sub
End Module
End Namespace
