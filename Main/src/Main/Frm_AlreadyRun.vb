' Slides a small form holding an image sideways on a timer, then ends the whole program with End.
' Load sets the start position, and Timer1 moves the form left and then back to the right.
Namespace Main
Public Class Frm_AlreadyRun
	Private Shared m_vb6FormDefInstance As Frm_AlreadyRun
	Private Shared m_InitializingDefInstance As Boolean
	Dim A As Integer
    Dim SaveA As Integer
	Dim B As Integer
	
	Public Shared Property DefInstance() As Frm_AlreadyRun
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New Frm_AlreadyRun()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As Frm_AlreadyRun)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	
    ''' <summary>
    ''' B counts ticks. For 200 ticks the form moves left 2 px per tick, then it jumps to SaveA -
    ''' 202. It then moves right 2 px per tick until Left passes SaveA.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		If Me.Left > SaveA Then
			End
		ElseIf Me.Left = SaveA - 202 Then
			
		ElseIf B > SaveA - 202 Then
			
		Else
			Me.Left = A
			A = A - 2
			Me.Location = New System.Drawing.Point(A, Me.Top)
		End If
		If B > SaveA - 202 Then
			
		Else
			B = B + 1
			If B <> 200 Then
				Exit Sub
			End If
			B = SaveA - 204
		End If
		B = B + 2
		Me.Location = New System.Drawing.Point(B, Me.Top)
	End Sub
	
    Private Sub Frm_AlreadyRun_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        PictureBox1.Image = Image.FromFile(DPath & "\Data\PICS\Already Run.X1")
        ' For example, a starting Left of 100 gives A = SaveA = 404.
        A = Me.Left + Me.Left + 204
        SaveA = A
        Me.Top = Me.Top + (Me.Top + 2)
        Me.Left = A
    End Sub
End Class
End Namespace
