' Plays a chain of timed movie clips in a form. Its timer polls the current frame and acts when a
' set frame is reached. FlashType picks the mode ("Credits", "Loading" or "Intro"), and FlashNO
' counts through the credits clips. The key handler can end the credits early, or make the intro
' jump ahead to the same point the timer watches for.
Namespace Main
Friend Class Form7
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Shared default instance, which DefInstance creates on first use and again after the form is
	''' disposed.
	''' </summary>
	Private Shared m_vb6FormDefInstance As Form7
	Private Shared m_InitializingDefInstance As Boolean
	
	''' <summary>
	''' Credits clip counter. Both credits teardowns reset it to 2, the value the first credits step
	''' waits for.
	''' </summary>
	Public FlashNO As Integer
	
	Public FlashType As Object
	
	Public Shared Property DefInstance() As Form7
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New Form7()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As Form7)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	
	''' <summary>
	''' Each step fires only when the frame equals its listed value on a tick. For example, with
	''' FlashNO 2 at frame 520, C_2 and the background sound load and FlashNO becomes 3, so the next
	''' step waits for frame 995.
	''' </summary>
	Private Sub Flash_Browser_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles flashBrowser.Tick
		If FlashType = "Credits" Then
			If FlashNO = 2 And Flash.FrameNum = 520 Then
				SoundPlayer4.Movie = DPath & "\Data\Sounds\Credits_BG.rm3"
				
				
				Flash.Movie = DPath & "\Data\PICS\C_2.TIC"
				Flash.Play()
				FlashNO = FlashNO + 1
			End If
			If FlashNO = 3 And Flash.FrameNum = 995 Then
				Flash.Movie = DPath & "\Data\PICS\C_3.TIC"
				Flash.Play()
				FlashNO = FlashNO + 1
			End If
			If FlashNO = 4 And Flash.FrameNum = 255 Then
				Flash.Movie = DPath & "\Data\PICS\C_5.TIC"
				Flash.Play()
				FlashNO = FlashNO + 1
			End If
			If FlashNO = 5 And Flash.FrameNum = 2400 Then
				Flash.Movie = DPath & "\Data\PICS\C_4.TIC"
				Flash.Play()
				FlashNO = FlashNO + 1
			End If
			If FlashNO = 6 And Flash.FrameNum = 2400 Then
				Flash.Movie = DPath & "\Data\PICS\C_6.TIC"
				Flash.Play()
				FlashNO = FlashNO + 1
			End If
			If FlashNO = 7 And Flash.FrameNum = 3225 Then
				Flash.Movie = DPath & "\Data\PICS\C_End.TIC"
				Flash.Play()
				FlashNO = FlashNO + 1
			End If
			' Final credits frame. Clearing FlashType stops this branch, and FlashNO returns to 2
			' so the credits can start again from the first clip.
			If FlashNO = 8 And Flash.FrameNum = 1545 Then
				FlashType = ""
				FlashNO = 2
				Form7.DefInstance.flashBrowser.Stop()
				' When Form5 is showing, the intro movie is parked at its frame 535 and Form5 is
				' put on top. Otherwise this form closes.
				If Form5.DefInstance.Visible = True Then
					SoundPlayer4.GotoFrame(1)
					SoundPlayer4.Stop()
					Flash.Movie = DPath & "\Data\PICS\I_1.5.TIC"
					Flash.GotoFrame(535)
					Flash.Stop()
					
					TransCredits.DefInstance.Close()
					Cursor.Show()
					Form7.DefInstance.TopMost = False
					Form5.DefInstance.TopMost = True
					
				Else
					TransCredits.DefInstance.Close()
					Form7.DefInstance.Close()
					Cursor.Show()
					Form1.DefInstance.TopMost = False
				End If
				If Form1.DefInstance.SystemTray.Visible = True Then
					Form5.DefInstance.ScreenProp.RestoreDisplayMode
				End If
			End If
			' Focus returns to ESC on every tick so that key presses reach ESC_KeyPress.
			ESC.Focus()
		End If
		
		If FlashType = "Loading" Then
			If Flash.FrameNum = 645 Then
				If Form1.DefInstance.Visible = True Then
					Form1.DefInstance.WindowState = System.Windows.Forms.FormWindowState.Maximized
					Form1.DefInstance.Focus()
				End If
				
				Form7.DefInstance.flashBrowser.Stop()
				TransCredits.DefInstance.Close()
				Form7.DefInstance.Close()
				
				Cursor.Show()
				Form1.DefInstance.TopMost = False
			End If
		End If
		
		' Frame 490 shows Form5 and lets playback go on. Frame 535 stops the timer and sends this
		' form behind.
		If FlashType = "Intro" Then
			If Flash.FrameNum = 490 Then
				Form5.DefInstance.Show()
				Flash.play()
			End If
			If Flash.FrameNum = 535 Then
				Form7.DefInstance.flashBrowser.Stop()
				TransCredits.DefInstance.Close()
				Cursor.Show()
				Form7.DefInstance.TopMost = False
				Form7.DefInstance.SendToBack()
				
			End If
			ESC.Focus()
		End If
	End Sub
	Sub  ESC_KeyPress (sender As Object, EventArgs As System.Windows.Forms.KeyPressEventArgs) Handles ESC.KeyPress
		Try
			' Keys.Escape (27) and Keys.Return (13) match these ASCII codes, so they can be
			' compared directly.
			Dim KeyAscii As Short = Asc(EventArgs.KeyChar)
			If FlashType = "Credits" Then
				If KeyAscii = Keys.Escape Then
					FlashType = ""
					FlashNO = 2
					Form7.DefInstance.flashBrowser.Stop()
					If Form5.DefInstance.Visible = True Then
						SoundPlayer4.GotoFrame(1)
						SoundPlayer4.Stop()
						Flash.Movie = DPath & "\Data\PICS\I_1.5.TIC"
						Flash.GotoFrame(535)
						Flash.Stop()
						TransCredits.DefInstance.Close()
						Cursor.Show()
						Form7.DefInstance.TopMost = False
						Form5.DefInstance.TopMost = True
					Else
						TransCredits.DefInstance.Close()
						Form7.DefInstance.close
						Cursor.Show()
						Form1.DefInstance.TopMost = False
					End If
					If Form1.DefInstance.SystemTray.Visible = True Then
						Form5.DefInstance.ScreenProp.RestoreDisplayMode
					End If
				End If
			End If
			If FlashType = "Intro" Then
				' The empty branches let only Return or Escape past frame 3 through, and any other
				' key exits. Jumping to frame 490 lets the next tick show Form5.
				If KeyAscii = Keys.Return And Flash.FrameNum > 3 Then
				ElseIf KeyAscii = Keys.Escape And Flash.FrameNum > 3 Then
				Else
					Exit Sub
				End If
				Flash.FrameNum = 490
			End If
		Catch
		End Try
	End Sub
	
	
	
End Class
End Namespace
