Namespace Main
''' <summary>
''' A see-through window held modal over Form7 while a movie plays (intro, credits, loading), so
''' nothing else takes the keyboard. Its keys go on to Form7, where Esc and Enter are handled.
''' Form7 closes it when the movie reaches its end.
''' </summary>
Friend Class TransCredits
	Inherits System.Windows.Forms.Form

	Private Shared m_vb6FormDefInstance As TransCredits
	Private Shared m_InitializingDefInstance As Boolean

	Public Shared Property DefInstance() As TransCredits
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New TransCredits()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As TransCredits)
			m_vb6FormDefInstance = Value
		End Set
	End Property

	Public Sub New()
		MyBase.New()
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		Me.ShowInTaskbar = False
		Me.Opacity = 0.01
		Me.KeyPreview = True
		Me.Text = "TransCredits"
	End Sub

	Private Sub TransCredits_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
		Form7.DefInstance.ESC_KeyPress(Form7.DefInstance.ESC, e)
	End Sub
End Class
End Namespace
