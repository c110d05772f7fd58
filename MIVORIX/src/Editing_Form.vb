Partial Public Class Editing_Form
	Inherits System.Windows.Forms.Form
	
	Public Editing_Type As Integer
	Public Editing_Full_Name As String
	Public Editing_Parent As String

	''' <summary>
	''' The first instance built either by DefInstance or as the application's startup form
	''' becomes the shared default instance.
	''' </summary>
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As Editing_Form
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Creates a new form when none exists or the last one was disposed. The flag tells the
	''' constructor to register the new form as the default.
	''' </summary>
	Public Shared Property DefInstance() As Editing_Form
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New Editing_Form()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region
	''' <summary>
	''' Editing_Type 0 deletes a file; any other value deletes a folder and everything in it.
	''' An error is shown, and the explorer refresh and close run either way.
	''' </summary>
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		Try
			If Me.Editing_Type = FileListItem.ItemTypes.File Then
				Dim fileItem As System.IO.FileInfo = New System.IO.FileInfo(Me.Editing_Full_Name)
				fileItem.Delete()
			Else
				Dim dirItem As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(Me.Editing_Full_Name)
				dirItem.Delete(True)
			End If
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Exclamation)
		End Try
		frmExplore.DefInstance.ConMnuRefresh_Click(sender, e)
		Call Me.Button2_Click(sender, e)
	End Sub
	
	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		' The modal dialog closes on its result; Close would raise Closing again from Editing_Form_Closing.
		Editing_Form.DefInstance.DialogResult = System.Windows.Forms.DialogResult.Cancel
	End Sub
	
	''' <summary>
	''' The new name is joined to Editing_Parent with a backslash. A folder target also gets a
	''' trailing backslash. An error is shown, and the refresh and close still run.
	''' </summary>
	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
		Try
			If Me.Editing_Type = FileListItem.ItemTypes.File Then
				Rename(Me.Editing_Full_Name, Me.Editing_Parent & "\" & Me.TextBox1.Text)
			Else
				Rename(Me.Editing_Full_Name, Me.Editing_Parent & "\" & Me.TextBox1.Text & "\")
			End If
		Catch ex As Exception
			MsgBox(ex.Message, MsgBoxStyle.Exclamation)
		End Try
		frmExplore.DefInstance.ConMnuRefresh_Click(sender, e)
		Call Me.Button2_Click(sender, e)
	End Sub
	
	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
		Call Me.Button2_Click(sender, e)
	End Sub
	
	Private Sub Editing_Form_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		Call Me.Button2_Click(sender, e)
	End Sub
End Class
