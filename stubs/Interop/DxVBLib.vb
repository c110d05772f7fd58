' Stand-in for DirectX 7 for Visual Basic (DxVBLib), the DirectDraw display-mode calls. The screen
' belongs to the host (here the X server), so no mode is changed: DirectDraw keeps the mode it was
' given until it is restored. Only the members the program calls.
Namespace DxVBLib

    Public Enum CONST_DDSDMFLAGS
        DDSDM_DEFAULT = 0
    End Enum

    Public Class DirectX7
        Public Function DirectDrawCreate(ByVal guid As String) As DirectDraw7
            Return New DirectDraw7
        End Function
    End Class

    Public Class DirectDraw7
        Private Mode() As Integer

        Public Sub SetDisplayMode(ByVal w As Integer, ByVal h As Integer, ByVal bpp As Integer, ByVal refreshRate As Integer, ByVal flags As CONST_DDSDMFLAGS)
            Mode = New Integer() {w, h, bpp, refreshRate}
        End Sub

        Public Sub RestoreDisplayMode()
            Mode = Nothing
        End Sub
    End Class

End Namespace
