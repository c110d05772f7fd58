Namespace Main
''' <summary>
''' What the registered program adds to the demo: the features that Form1 locks while
''' OPTIONS.DmoCon is 1. Shown from the registration dialog and the tray.
''' </summary>
Friend Class Demo
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Holds the shared instance behind DefInstance. Demo2 declares its own, so the two windows are
	''' separate.
	''' </summary>
	Private Shared m_vb6FormDefInstance As Demo
	Private Shared m_InitializingDefInstance As Boolean

	''' <summary>
	''' Returns the shared window and builds a new one when none exists or the last was disposed.
	''' Closing a window opened with Show disposes it.
	''' </summary>
	Public Shared Property DefInstance() As Demo
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New Demo()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As Demo)
			m_vb6FormDefInstance = Value
		End Set
	End Property

	''' <summary>
	''' Friend, so that Demo2 can resize and reword these controls after this constructor has laid
	''' them out.
	''' </summary>
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Command1 As System.Windows.Forms.Button

	''' <summary>
	''' Builds the whole layout in code. Demo2 runs this constructor first and then changes sizes
	''' and texts, so both controls must exist by then.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Label1 = New System.Windows.Forms.Label
		Command1 = New System.Windows.Forms.Button
		Label1.ForeColor = System.Drawing.Color.White
		Label1.Location = New System.Drawing.Point(12, 12)
		Label1.Size = New System.Drawing.Size(336, 158)
		Label1.Text = "All features of the registered version:" & vbCrLf & vbCrLf & _
			"- Options: fonts, colours, typing effect, speech and history" & vbCrLf & _
			"- Media Center" & vbCrLf & _
			"- History of every conversation, operation and state" & vbCrLf & _
			"- More characters" & vbCrLf & _
			"- Programs in the launch menu" & vbCrLf & _
			"- Named explorer windows in the window list" & vbCrLf & vbCrLf & _
			"The demo version has chat, typed commands and one explorer window."
		Command1.Location = New System.Drawing.Point(260, 174)
		Command1.Size = New System.Drawing.Size(88, 24)
		Command1.Text = "Close"
		Command1.BackColor = System.Drawing.SystemColors.Control
		Me.BackColor = System.Drawing.Color.Navy
		Me.ClientSize = New System.Drawing.Size(360, 210)
		Me.Controls.Add(Label1)
		Me.Controls.Add(Command1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Features"
	End Sub

	Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
		' Closing disposes the window, so DefInstance creates a new one the next time it is read.
		Me.Close()
	End Sub
End Class
End Namespace
