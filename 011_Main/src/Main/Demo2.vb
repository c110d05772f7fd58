Namespace Main
''' <summary>
''' Shown in place of a feature that the demo version locks (OPTIONS.DmoCon is 1).
''' </summary>
Friend Class Demo2
	Inherits System.Windows.Forms.Form

	Private Shared m_vb6FormDefInstance As Demo2
	Private Shared m_InitializingDefInstance As Boolean

	Public Shared Property DefInstance() As Demo2
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New Demo2()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As Demo2)
			m_vb6FormDefInstance = Value
		End Set
	End Property

	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Command1 As System.Windows.Forms.Button

	Public Sub New()
		MyBase.New()
		Label1 = New System.Windows.Forms.Label
		Command1 = New System.Windows.Forms.Button
		Label1.ForeColor = System.Drawing.Color.White
		Label1.Location = New System.Drawing.Point(12, 12)
		Label1.Size = New System.Drawing.Size(296, 48)
		Label1.Text = "This feature is not available in the demo version. Register the program to use it."
		Command1.Location = New System.Drawing.Point(220, 68)
		Command1.Size = New System.Drawing.Size(88, 24)
		Command1.Text = "OK"
		Command1.BackColor = System.Drawing.SystemColors.Control
		Me.BackColor = System.Drawing.Color.Navy
		Me.ClientSize = New System.Drawing.Size(320, 104)
		Me.Controls.Add(Label1)
		Me.Controls.Add(Command1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Demo version"
	End Sub

	Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
		Me.Close()
	End Sub
End Class
End Namespace
