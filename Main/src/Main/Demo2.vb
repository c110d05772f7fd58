Namespace Main
''' <summary>
''' Shown in place of a feature that the demo version locks (OPTIONS.DmoCon is 1).
''' </summary>
Friend Class Demo2
	Inherits Demo

	Private Shared m_vb6FormDefInstance As Demo2
	Private Shared m_InitializingDefInstance As Boolean

	Public Shared Shadows Property DefInstance() As Demo2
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

	' The features window's layout, with the notice in place of the list.
	Public Sub New()
		MyBase.New()
		Label1.Size = New System.Drawing.Size(296, 48)
		Label1.Text = "This feature is not available in the demo version. Register the program to use it."
		Command1.Location = New System.Drawing.Point(220, 68)
		Command1.Text = "OK"
		Me.ClientSize = New System.Drawing.Size(320, 104)
		Me.Text = "Demo version"
	End Sub
End Class
End Namespace
