' Draws a scrolling zigzag trace on Label1. Each Think tick extends a segment rightward,
' alternating above and below y=30 by a random offset from Nerve1 up to Nerve2. State sets those
' bounds and the label text, and starts or stops the timer.
Imports System.ComponentModel
Partial Public Class Robo_State
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Dim RND As New Random
    Public pen As New Pen(Color.LawnGreen, 1)
    Dim x1, y1, x2, y2 As Integer
    Dim SwingUp As Boolean = True
    Public Nerve1, Nerve2 As Integer
    Private Sub Think_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Think.Elapsed

        x2 += RND.Next(2, 4)
        If SwingUp Then
            ' The upper bound of Next is exclusive, so Nerve1=5 and Nerve2=10 gives y2 from 21 to
            ' 25; Next throws if Nerve1 exceeds Nerve2.
            y2 = 30 - RND.Next(Nerve1, Nerve2)
            SwingUp = False
        Else
            y2 = 30 + RND.Next(Nerve1, Nerve2)
            SwingUp = True
        End If
        Using G As Graphics = Label1.CreateGraphics
            G.DrawLine(pen, x1, y1, x2, y2)
        End Using
        x1 = x2
        y1 = y2
        ' Refresh erases the lines drawn on the label, and the trace restarts at x=0 from the last
        ' y.
        If x1 > Label1.Width Then
            Label1.Refresh()
            x1 = 0 : x2 = 0
        End If

    End Sub
    Sub RS_Load()
        x1 = 0 : y1 = 30 : x2 = 0 : y2 = 30
    End Sub
    Function State(ByVal Ner1 As Integer, ByVal Ner2 As Integer, ByVal CurState As String, ByVal Time As Boolean) As Object
        Nerve1 = Ner1 : Nerve2 = Ner2
        Label1.Text = CurState
        If Time Then
            Think.Start()
        Else
            Think.Stop()
        End If
    End Function

End Class
