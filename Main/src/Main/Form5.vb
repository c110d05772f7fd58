Namespace Main
''' <summary>
''' Who is talking: the guest (Check2) or a user (Check1) picked in UserCombo with a password. Each
''' keeps its own history files (Form11.GuestOrUser). Text2 holds the character's name, which the
''' main window shows. The form also owns the display mode (ScreenProp).
''' </summary>
Friend Class Form5
	Inherits System.Windows.Forms.Form

	Private Shared m_vb6FormDefInstance As Form5
	Private Shared m_InitializingDefInstance As Boolean

	Public Shared Property DefInstance() As Form5
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New Form5()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As Form5)
			m_vb6FormDefInstance = Value
		End Set
	End Property

	Public ScreenProp As DxVBLib.DirectDraw7
	Public ScreenProp2 As New DxVBLib.DirectX7

	' Data\Users\Users.dat: one record a user, the name and its password, space-padded.
	Public Structure USERINFO
		<VBFixedString(20), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=20)> Public UserName As String
		<VBFixedString(20), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=20)> Public Password As String
	End Structure
	Dim USERS As USERINFO

	Public Sub New()
		MyBase.New()
		InitializeComponent()
		ScreenProp = ScreenProp2.DirectDrawCreate("")
		ADDINGUSERS()
	End Sub

	''' <summary>
	''' Fills UserCombo and the history viewer's user list with the users of Users.dat, keeping the
	''' current selection.
	''' </summary>
	Sub ADDINGUSERS()
		Dim USERSNUM As Integer
		Dim UserNo As Integer
		Dim Selected As Object = UserCombo.SelectedItem
		UserCombo.Items.Clear()
		Form11.DefInstance.User.Items.Clear()
		USERSNUM = FreeFile()
		FileOpen(USERSNUM, DPath & "\Data\Users\Users.dat", OpenMode.Random, , , Len(USERS))
		For UserNo = 1 To FileLen(DPath & "\Data\Users\Users.dat") / Len(USERS)
			FileGet(USERSNUM, USERS, UserNo)
			UserCombo.Items.Add(Trim(USERS.UserName))
			Form11.DefInstance.User.Items.Add(Trim(USERS.UserName))
		Next
		FileClose(USERSNUM)
		UserCombo.SelectedItem = Selected
	End Sub

	''' <summary>
	''' Checks the password of the user named in UserCombo (Text1), or, from the history viewer, of
	''' the user picked there (Pass). A user is then the one talking, with its own history files.
	''' </summary>
	Sub UserAccess()
		Dim USERSNUM As Integer
		Dim UserNo As Integer
		Dim Name As String = Trim(UserCombo.Text)
		Dim Password As String = Text1.Text
		If Form11.DefInstance.Visible = True Then
			Name = Trim(Form11.DefInstance.User.Text)
			Password = Form11.DefInstance.Pass.Text
		End If
		USERSNUM = FreeFile()
		FileOpen(USERSNUM, DPath & "\Data\Users\Users.dat", OpenMode.Random, , , Len(USERS))
		For UserNo = 1 To FileLen(DPath & "\Data\Users\Users.dat") / Len(USERS)
			FileGet(USERSNUM, USERS, UserNo)
			If UCase(Trim(USERS.UserName)) = UCase(Name) And Trim(USERS.Password) = Password Then Exit For
		Next
		FileClose(USERSNUM)
		If UserNo > FileLen(DPath & "\Data\Users\Users.dat") / Len(USERS) Then
			MsgBox("Wrong user name or password.", MsgBoxStyle.Exclamation, "Access denied")
			Exit Sub
		End If
		Check1.Checked = True
		UserCombo.SelectedItem = Trim(USERS.UserName)
		If Form11.DefInstance.Visible = True Then
			' The history viewer now shows this user's files.
			FileClose(Form11.DefInstance.AEHFileNum)
			FileClose(Form11.DefInstance.AEHOpFileNum)
			FileClose(Form11.DefInstance.AEHStFileNum)
			Form11.DefInstance.GuestOrUser()
			Form11.DefInstance.PrepareUser()
			Form11.DefInstance.ShowAEHCurrentRecord()
			Form11.DefInstance.ScrollRecogOP()
			Form11.DefInstance.ShowAEHOpCurrentRecord()
			Form11.DefInstance.ScrollRecogST()
			Form11.DefInstance.ShowAEHStCurrentRecord()
			Exit Sub
		End If
		' The main window shows who is talking; its first name answers "what is my name" and <N>.
		Form1.DefInstance.Label10.Text = Trim(USERS.UserName)
		SrchFirstName()
		StartChat()
	End Sub

	' The main window opens behind the intro's last frames, as on a restart.
	Private Sub StartChat()
		Me.Hide()
		Form7.DefInstance.FlashType = "Loading"
		Form7.DefInstance.Flash.Movie = DPath & "\Data\PICS\I_1.5.TIC"
		Form7.DefInstance.Flash.GotoFrame(555)
		Form7.DefInstance.Flash.Play()
		Form7.DefInstance.Show()
		Form7.DefInstance.flashBrowser.Start()
		Form1.DefInstance.Show()
		Form1.DefInstance.ReservedTimer.Start()
		Form7.DefInstance.BringToFront()
	End Sub

	Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged
		Check2.Checked = Not Check1.Checked
		UserCombo.Enabled = Check1.Checked
		Text1.Enabled = Check1.Checked
		Command2.Enabled = Check1.Checked
	End Sub

	Private Sub Check2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check2.CheckedChanged
		Check1.Checked = Not Check2.Checked
	End Sub

	Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
		If Trim(Text2.Text) = "" Then Text2.Text = "ROBO"
		If Check1.Checked = True Then
			UserAccess()
		Else
			StartChat()
		End If
	End Sub

	' Adds the user typed in UserCombo, with the password in Text1, to Users.dat.
	Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
		Dim USERSNUM As Integer
		If Trim(UserCombo.Text) = "" Or UserCombo.Items.Contains(Trim(UserCombo.Text)) Then
			MsgBox("Type a new user name.", MsgBoxStyle.Exclamation, "Add user")
			Exit Sub
		End If
		USERS.UserName = Trim(UserCombo.Text)
		USERS.Password = Text1.Text
		USERSNUM = FreeFile()
		FileOpen(USERSNUM, DPath & "\Data\Users\Users.dat", OpenMode.Random, , , Len(USERS))
		FilePut(USERSNUM, USERS, FileLen(DPath & "\Data\Users\Users.dat") \ Len(USERS) + 1)
		FileClose(USERSNUM)
		ADDINGUSERS()
		UserCombo.SelectedItem = Trim(USERS.UserName)
	End Sub
End Class
End Namespace
