' Gives the main form its skins, hover feedback and the click actions of its menu labels.
' PrepareButtons and PreparePanels must run before any hover or mouse-move handler, because those
' handlers only move already-loaded bitmaps between controls. Each hover handler puts a short
' description in Label5, plays a clip through the shared WavFile field and PlaySound1, and often
' swaps the hovered label to its hovered bitmap. Form1_MouseMove undoes all of this, and the
' panels and TextBox1 forward their mouse moves to it. The click handlers switch which panels are
' visible, start the program's subsystems once, restart the form or open the credits.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports SHDocVw
Imports MSHTML
Imports WMPLib
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Drawing.Printing.PrinterSettings
Imports System.Media
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Namespace RendaNex
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared access point for one Form1 that is created on demand. Code elsewhere reaches the form
    ''' through it, including the restart handler in this file.
    ''' </summary>
    Public Shared Property DefInstance() As Form1
        Get
            ' A disposed form cannot be shown again, so a closed instance is treated like a
            ' missing one and a new Form1 is built in its place.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag is True only while the constructor runs, so code that reads it can tell
                ' a construction started here from any other.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New Form1()
                m_InitializingDefInstance = False
            End If
            ' Returns the cached instance, so repeated reads give the same object until it is
            ' replaced or disposed.
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As Form1)
            ' Replaces the cached instance directly. Setting Nothing makes the next read build a
            ' new form.
            m_vb6FormDefInstance = Value
        End Set
    End Property
	''' <summary>
	''' Loads every button bitmap into the IMChange fields and gives each control its starting
	''' image. The hover handlers assume these fields are already filled. Image.FromFile throws if a
	''' file is missing or is not a readable image, so one bad file stops the whole method at that
	''' line.
	''' </summary>
	Public Sub PrepareButtons()
        ' IMChange1 and IMChange2 are the resting and hovered images shared by the main menu
        ' labels (Label3, 12, 13, 14, 15, 18 and 19). Only one of these labels shows IMChange2 at
        ' a time.
        IMChange1 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_2_1.X1")
        IMChange2 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_2_2.X1")

        ' IMChange3 to IMChange12 go to the side controls. Of these, PrepareButtons only assigns
        ' IMChange3, 5, 7, 9 and 11, and no handler here changes those images later.
        IMChange3 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_3_1.X1")
        IMChange4 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_3_2.X1")
        IMChange5 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_3_3.X1")
        IMChange6 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_3_4.X1")
        IMChange7 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_3_5.X1")
        IMChange8 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_3_6.X1")
        IMChange9 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_3_7.X1")
        IMChange10 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_3_8.X1")
        IMChange11 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_3_9.X1")
        IMChange12 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_3_10.X1")

        ' Two resting/hovered pairs: 13/14 for Label20 (exit) and 15/16 for Label24 (minimize).
        IMChange13 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_4_1.X1")
        IMChange14 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_4_2.X1")

        IMChange15 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_4_3.X1")
        IMChange16 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_4_4.X1")

        ' Pairs 17/18 for Label25, 20/21 for Label16 and 22/23 for Label27. IMChange19 is only
        ' ever assigned to Label26.
        IMChange17 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_5_1.X1")
        IMChange18 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_5_2.X1")
        IMChange19 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_6_1.X1")
        IMChange20 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_7_1.X1")
        IMChange21 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_7_2.X1")

        IMChange22 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_7_3.X1")
        IMChange23 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_7_4.X1")

        ' Pairs for the page buttons: 24/25 Label30, 26/27 Label29, 28/29 Label31, 30/31 Label32
        ' and 32/33 Label33.
        IMChange24 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_8_1.X1")
        IMChange25 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_8_2.X1")

        IMChange26 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_8_3.X1")
        IMChange27 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_8_4.X1")

        IMChange28 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_8_5.X1")
        IMChange29 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_8_6.X1")
        IMChange30 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_8_7.X1")

        IMChange31 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_8_8.X1")
        IMChange32 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_8_9.X1")
        IMChange33 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_8_10.X1")

        IMChange34 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_9_1.X1")
        IMChange35 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_9_2.X1")

        ' IMChange36 is shared by all seven info labels, Label41 to Label47. Their hover handlers
        ' never swap it, so they have one image only.
        IMChange36 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\Buttons\Butt_10_1.X1")


        ' Starting state: every swappable control gets the resting image of its pair, which
        ' matches the state Form1_MouseMove later restores.
        Label3.Image = IMChange1
        Label12.Image = IMChange1
        Label13.Image = IMChange1
        Label14.Image = IMChange1
        Label15.Image = IMChange1
        ' Label16 uses its own pair (20/21) rather than the shared menu images.
        Label16.Image = IMChange20
        Label18.Image = IMChange1
        Label19.Image = IMChange1
        Label20.Image = IMChange13
        Label24.Image = IMChange15
        Label25.Image = IMChange17
        Label26.Image = IMChange19
        Label27.Image = IMChange22
        Label31.Image = IMChange28
        Label29.Image = IMChange26
        Label30.Image = IMChange24
        Label32.Image = IMChange30
        Label33.Image = IMChange32
        ' One bitmap object is assigned to seven labels. Disposing it through any one of them
        ' would break all seven.
        Label41.Image = IMChange36
        Label42.Image = IMChange36
        Label43.Image = IMChange36
        Label44.Image = IMChange36
        Label45.Image = IMChange36
        Label46.Image = IMChange36
        Label47.Image = IMChange36
        ' The back and forward controls get fixed images (34 and 35) that no hover handler
        ' changes.
        RBback.Image = IMChange34
        RBforward.Image = IMChange35
        ' The side controls keep these images permanently. Their hover handlers only set text and
        ' sound.
        Tip.Image = IMChange3
        State.Image = IMChange11
        AIEvent.Image = IMChange7
        DatTim.Image = IMChange5
        SeeMe.Image = IMChange9
    End Sub
    ''' <summary>
    ''' The hover handlers for the info labels only write a description into Label5 and play a
    ''' sound. Form1_MouseMove clears the text again.
    ''' </summary>
    Private Sub Label47_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label47.MouseEnter
        Label5.Text = "About RoboMatic X1 personality"
        WavFile = "M_Move"
        ' PlaySound1 takes no argument, so the clip name travels through the WavFile field. It
        ' must be assigned before each call, or the previous clip plays.
        PlaySound1()
    End Sub

    Private Sub Label44_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label44.MouseEnter
        Label5.Text = "How the engine works ?"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    Private Sub Label45_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label45.MouseEnter
        Label5.Text = "What is the logic of RoboMatic X1 chating ?"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    Private Sub Label42_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label42.MouseEnter
        Label5.Text = "RendaNex Base Control of RoboMatic X1 and how it works ?"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    Private Sub Label43_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label43.MouseEnter
        Label5.Text = "Our purpose in this AI project"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    Private Sub Label41_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label41.MouseEnter
        Label5.Text = "The history of RoboMatic X1"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    Private Sub Label46_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label46.MouseEnter
        Label5.Text = "RoboMatic X1 in the future"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' Like the info labels, the forward and back controls keep their image on hover.
    ''' </summary>
    Private Sub RBforward_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RBforward.MouseEnter
        Label5.Text = "Forward"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    Private Sub RBback_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RBback.MouseEnter
        Label5.Text = "Back"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' The five page buttons form a group. Entering any one of them resets the other four to
    ''' resting and sets only itself to hovered, so moving straight from one button to another never
    ''' leaves two highlighted.
    ''' </summary>
    Private Sub Label30_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label30.MouseEnter
        Label31.Image = IMChange28
        Label32.Image = IMChange30
        Label33.Image = IMChange32
        Label29.Image = IMChange26
        ' Label30 is the hovered member here: 25 is the hovered partner of its resting image 24.
        Label30.Image = IMChange25
        Label5.Text = "Make new page"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' Label29 takes hovered image 27, and the other four page buttons take their resting images.
    ''' </summary>
    Private Sub Label29_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label29.MouseEnter
        Label31.Image = IMChange28
        Label32.Image = IMChange30
        Label33.Image = IMChange32
        Label29.Image = IMChange27
        Label30.Image = IMChange24
        Label5.Text = "Modify current page"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' Label31 takes hovered image 29, and the rest of the group takes its resting images.
    ''' </summary>
    Private Sub Label31_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label31.MouseEnter
        Label31.Image = IMChange29
        Label32.Image = IMChange30
        Label33.Image = IMChange32
        Label29.Image = IMChange26
        Label30.Image = IMChange24
        Label5.Text = "Delete all/current page"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' Label33 takes hovered image 33, and the rest of the group takes its resting images.
    ''' </summary>
    Private Sub Label33_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label33.MouseEnter
        Label31.Image = IMChange28
        Label32.Image = IMChange30
        Label33.Image = IMChange33
        Label29.Image = IMChange26
        Label30.Image = IMChange24
        Label5.Text = "Previous page"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' Label32 takes hovered image 31, and the rest of the group takes its resting images.
    ''' </summary>
    Private Sub Label32_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label32.MouseEnter
        Label31.Image = IMChange28
        Label32.Image = IMChange31
        Label33.Image = IMChange32
        Label29.Image = IMChange26
        Label30.Image = IMChange24
        Label5.Text = "Next page"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' This handler changes only Label16's own image. Its resting image 20 comes back only through
    ''' Form1_MouseMove.
    ''' </summary>
    Private Sub Label16_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label16.MouseEnter
        Label16.Image = IMChange21
        Label5.Text = "Send message to your AI character"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' The link label swaps to hovered image 18. Form1_MouseMove later restores 17.
    ''' </summary>
    Private Sub Label25_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label25.MouseEnter
        Label5.Text = "Visit Northwind Labs website"
        Label25.Image = IMChange18
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' Label27 swaps to hovered image 23. The resting image 22 is restored on the next form-level
    ''' mouse move.
    ''' </summary>
    Private Sub Label27_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label27.MouseEnter
        Label5.Text = "Open the advanced events and history of conversation"
        Label27.Image = IMChange23
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' The exit label goes hovered (14). Both the menu group handlers and Form1_MouseMove put it
    ''' back to 13.
    ''' </summary>
    Private Sub Label20_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label20.MouseEnter
        WavFile = "M_Move"
        PlaySound1()
        Label5.Text = "EXIT"
        Label20.Image = IMChange14
    End Sub

    ''' <summary>
    ''' The minimize label goes hovered (16). It returns to 15 on a menu hover or a form mouse move.
    ''' </summary>
    Private Sub Label24_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label24.MouseEnter
        Label5.Text = "MINIMIZE"
        WavFile = "M_Move"
        PlaySound1()
        Label24.Image = IMChange16
    End Sub

    ''' <summary>
    ''' The status, face, event, date and tips controls have no hovered image. Their handlers only
    ''' describe the action and play the sound.
    ''' </summary>
    Private Sub State_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles State.MouseEnter
        Label5.Text = "Inform you what is the state of rendaNex Character now"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    Private Sub SeeMe_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SeeMe.MouseEnter
        Label5.Text = "See the face of rendaNex Character"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    Private Sub AIEvent_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AIEvent.MouseEnter
        Label5.Text = "Analysing the dialogue and monitoring the important events which happend"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    Private Sub DatTim_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DatTim.MouseEnter
        Label5.Text = "What is the date and the time ?"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    Private Sub Tip_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tip.MouseEnter
        Label5.Text = "Open Tips Window if you want to get dynamic help from RoboMatic X1"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' The main menu group: Label3 goes hovered (IMChange2) and its six siblings go resting
    ''' (IMChange1). The exit and minimize labels are reset too, because the pointer can move from
    ''' them straight onto the menu.
    ''' </summary>
    Private Sub Label3_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label3.MouseEnter
        Label3.Image = IMChange2
        Label12.Image = IMChange1
        Label13.Image = IMChange1
        Label14.Image = IMChange1
        Label15.Image = IMChange1
        Label18.Image = IMChange1
        Label19.Image = IMChange1
        Label20.Image = IMChange13
        Label24.Image = IMChange15
        Label5.Text = "Start/Switch to the chat window"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' Same pattern with Label12 as the hovered member.
    ''' </summary>
    Private Sub Label12_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label12.MouseEnter
        Label12.Image = IMChange2
        Label3.Image = IMChange1
        Label13.Image = IMChange1
        Label14.Image = IMChange1
        Label15.Image = IMChange1
        Label18.Image = IMChange1
        Label19.Image = IMChange1
        Label20.Image = IMChange13
        Label24.Image = IMChange15
        Label5.Text = "Reboot the program"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' Same pattern with Label13 as the hovered member.
    ''' </summary>
    Private Sub Label13_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label13.MouseEnter
        Label13.Image = IMChange2
        Label3.Image = IMChange1
        Label12.Image = IMChange1
        Label14.Image = IMChange1
        Label15.Image = IMChange1
        Label18.Image = IMChange1
        Label19.Image = IMChange1
        Label20.Image = IMChange13
        Label24.Image = IMChange15
        Label5.Text = "Start RoboMatic Media Center"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' Same pattern with Label14 as the hovered member.
    ''' </summary>
    Private Sub Label14_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label14.MouseEnter
        Label14.Image = IMChange2
        Label3.Image = IMChange1
        Label12.Image = IMChange1
        Label13.Image = IMChange1
        Label15.Image = IMChange1
        Label18.Image = IMChange1
        Label19.Image = IMChange1
        Label20.Image = IMChange13
        Label24.Image = IMChange15
        Label5.Text = "Know all features/operations/engines of RoboMatic X1"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' Same pattern with Label15 as the hovered member.
    ''' </summary>
    Private Sub Label15_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label15.MouseEnter
        Label15.Image = IMChange2
        Label3.Image = IMChange1
        Label12.Image = IMChange1
        Label13.Image = IMChange1
        Label14.Image = IMChange1
        Label18.Image = IMChange1
        Label19.Image = IMChange1
        Label20.Image = IMChange13
        Label24.Image = IMChange15
        Label5.Text = "Control actions of rendaNex Character"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' Same pattern with Label18 as the hovered member.
    ''' </summary>
    Private Sub Label18_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label18.MouseEnter
        Label18.Image = IMChange2
        Label3.Image = IMChange1
        Label12.Image = IMChange1
        Label13.Image = IMChange1
        Label14.Image = IMChange1
        Label15.Image = IMChange1
        Label19.Image = IMChange1
        Label20.Image = IMChange13
        Label24.Image = IMChange15
        Label5.Text = "What is the meaning of AI and How The logic ( RendaNex Base Control ) works ?"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' Same pattern with Label19 as the hovered member.
    ''' </summary>
    Private Sub Label19_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label19.MouseEnter
        Label19.Image = IMChange2
        Label3.Image = IMChange1
        Label12.Image = IMChange1
        Label13.Image = IMChange1
        Label14.Image = IMChange1
        Label15.Image = IMChange1
        Label18.Image = IMChange1
        Label20.Image = IMChange13
        Label24.Image = IMChange15
        Label5.Text = "Credits and history of RoboMatic X1"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    ''' <summary>
    ''' Moving over the text box or any panel counts as leaving a button. Each of these forwards its
    ''' event to Form1_MouseMove so the hover state is cleared everywhere. A control that does not
    ''' forward its mouse moves keeps stale highlights while the pointer is over it.
    ''' </summary>
    Private Sub TextBox1_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub

    Private Sub Panel3_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Panel3.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub

    Private Sub Panel2_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub

    Private Sub Panel1_1_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Panel1_1.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub

    Private Sub Panel1_2_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Panel1_2.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub

    Private Sub Panel1_3_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Panel1_3.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub

    Private Sub Panel1_4_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Panel1_4.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub

    Private Sub Panel1_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub

    Private Sub Panel6_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Panel6.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' Common reset for all hover states. It restores the resting image of every swappable control
    ''' and empties Label5. It runs on every mouse move, so these assignments repeat many times per
    ''' second while the pointer moves.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        Label3.Image = IMChange1
        Label12.Image = IMChange1
        Label13.Image = IMChange1
        Label14.Image = IMChange1
        Label15.Image = IMChange1
        ' Controls with fixed images (the info labels, back/forward and the side controls) are not
        ' touched, because hovering never changes them.
        Label16.Image = IMChange20
        Label18.Image = IMChange1
        Label19.Image = IMChange1
        Label20.Image = IMChange13
        Label24.Image = IMChange15
        Label25.Image = IMChange17
        Label27.Image = IMChange22
        Label31.Image = IMChange28
        Label32.Image = IMChange30
        Label33.Image = IMChange32
        Label29.Image = IMChange26
        Label30.Image = IMChange24
        ' An empty Label5 means nothing is hovered. Every hover handler fills it again on entry.
        Label5.Text = ""
    End Sub
    ''' <summary>
    ''' The list and encyclopedia buttons give only text and sound. Their image is not managed here.
    ''' </summary>
    Private Sub Button9_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button9.MouseEnter
        Label5.Text = "Next item in the list"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    Private Sub Button10_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button10.MouseEnter
        Label5.Text = "Previous item in the list"
        WavFile = "M_Move"
        PlaySound1()
    End Sub

    Private Sub Button8_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button8.MouseEnter
        Label5.Text = "Close RoboMatic Encyclopedia"
        WavFile = "M_Move"
        PlaySound1()
    End Sub
    ''' <summary>
    ''' Opens the chat view. The first click also starts the subsystems, and WakeUp records that
    ''' this has happened.
    ''' </summary>
    Sub Label3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label3.Click
        ' WakeUp = 1 means start-up already ran. Any other value, including the initial one, runs
        ' the full start-up below.
        If WakeUp = 1 Then
            Text1.Text = "YOU ARE ALREADY STARTED !!!"
            TextBox1.Text = "YOU ARE ALREADY STARTED !!!"
        Else
            WavFile = "Click"
            PlaySound1()

            ' The loaders run in this fixed order before any option-dependent feature is started.
            PagesBrowserLoad()
            ATFLoad()
            PEFLoad()
            OFLoad()
            OSHFLoad()
            TellBefLoad()
            RNFLoad()
            ' The option values are compared as text against 0 under Option Strict Off, so a value
            ' that reads as 0 turns the feature on. Text that is not numeric would make the
            ' conversion throw.
            If Trim(OPTIONS.SpeechRecog) = 0 Then
                SpeechRECPrepare()
                ControlRecognition()
            End If
            If Trim(OPTIONS.TTS) = 0 Then
                ' The character animation path is built from the folder returned by GetPath plus
                ' the trimmed Character2 option. loadRobo reads it through RoboName, so the field
                ' must be set first.
                RoboName = GetPath & "\Data\Anim\" + Trim(OPTIONS.Character2)
                loadRobo()
            End If
            ' ATFTimer is set to fire every 60000 ms, which is once a minute.
            ATFTimer.Enabled = True
            ATFTimer.Interval = 60000
            Panel1_1.Visible = True
            Text1.Text = "WELCOME"
            ' The Writing option picks the visible output box: 0 shows TextBox1, anything else
            ' shows Text1.
            If Trim(OPTIONS.Writing) = 0 Then
                TextBox1.Visible = True
                TextBox1.Text = "WELCOME"
            Else
                Text1.Visible = True
                Text1.Text = "WELCOME"
            End If
            ' WakeUp is set only after the start-up has finished, so the next click takes the
            ' already-started branch.
            WakeUp = 1
        End If

        ' These panel and focus steps run on both branches, so clicking again always brings the
        ' chat panel to the front without reloading anything.
        PrepareFontOptions()
        Panel1.Visible = True
        Panel1.BringToFront()
        Panel2.Visible = False
        Panel3.Visible = False
        DaTi.BringToFront()
        Text2.Focus()
    End Sub
    ''' <summary>
    ''' Restarts after the user confirms. A YesNo box returns only Yes or No, and No leaves early,
    ''' so the display-mode call at the end is reached only after a restart.
    ''' </summary>
    Sub Label12_click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label12.Click
        WavFile = "Click"
        PlaySound1()
        Dim ITEm As MsgBoxResult
        ITEm = MsgBox("Are you sure you want to restart ?", MsgBoxStyle.YesNo, "Reload RoboMatic X1")
        If ITEm = MsgBoxResult.Yes Then
            ' Restart preparation runs before the form is closed, while its state still exists.
            PrepareRestart()
            ' ExitConfirm is cleared before Close, so closing code that reads it sees False during
            ' this programmatic close.
            ExitConfirm = False
            ' A closed modeless form is disposed, so the next DefInstance read builds a fresh
            ' Form1, and that new instance is the one shown and whose ReservedTimer starts.
            DefInstance.Close()
            DefInstance.Show()
            DefInstance.ReservedTimer.Start()
            RESTART()
        End If
        If ITEm = MsgBoxResult.No Then
            Exit Sub
        End If
        ' After the restart, Form5's ScreenProp is asked for an 800 by 600 display at 32 bits per
        ' pixel.
        Form5.DefInstance.ScreenProp.SetDisplayMode(800, 600, 32, 0, 0)
    End Sub
    ''' <summary>
    ''' Toggles between the book panel (Panel6) and the main panel (Panel1). The other panels are
    ''' hidden on both branches.
    ''' </summary>
    Sub Label18_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label18.Click
        WavFile = "Click"
        PlaySound1()
        If Panel6.Visible = True Then
            Panel2.Visible = False
            Panel3.Visible = False
            Panel4.Visible = False
            Panel6.Visible = False
            Panel1.Visible = True
        Else
            ' The book browser goes back to Begin.htm on every opening, so it always starts at the
            ' first page.
            RoboBook.Navigate(GetPath & "\Data\RB\Begin.htm")
            Panel2.Visible = False
            Panel4.Visible = False
            Panel6.Visible = True
            Panel3.Visible = False
            Panel1.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Shows the credits: Form7 is configured for the credits clip and started, then TransCredits
    ''' is shown alongside it.
    ''' </summary>
    Sub Label19_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label19.Click

        WavFile = "Click"
        PlaySound1()


        Form7.DefInstance.Show()
        ' Form7 is shown before it is configured, so the movie, type and number are set on the
        ' already-visible instance that DefInstance returns.
        Form7.DefInstance.Flash.Movie = GetPath & "\Data\PICS\C_1.TIC"
        Form7.DefInstance.FlashType = "Credits"
        Form7.DefInstance.FlashNO = 2
        ' flashBrowser is started only after Movie, FlashType and FlashNO are set, so whatever it
        ' runs reads the credits settings.
        Form7.DefInstance.flashBrowser.Start()
        TransCredits.DefInstance.Show()

        Exit Sub
    End Sub

    ''' <summary>
    ''' Loads the form background and the panel background bitmaps and assigns them. It follows the
    ''' same rule as PrepareButtons: a missing or unreadable file throws and leaves later panels
    ''' without a background.
    ''' </summary>
    Public Sub PreparePanels()

        ' Image.FromFile keeps the source file open while the image exists, so these files cannot
        ' be replaced while the form is running.
        BackGround1 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\PICS\BG_1.X1")

        PANChange1 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\PICS\Panel_1.X1")
        PANChange1_1 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\PICS\Panel_1_1.X1")
        PANChange1_2 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\PICS\Panel_1_2.X1")
        PANChange1_3 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\PICS\Panel_1_3.X1")
        PANChange1_4 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\PICS\Panel_1_4.X1")
        PANChange2 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\PICS\Panel_2.X1")
        PANChange3 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\PICS\Panel_3.X1")
        PANChange4 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\PICS\Panel_4.X1")

        PANChange6 = System.Drawing.Bitmap.FromFile(Microsoft.VisualBasic.Compatibility.VB6.GetPath & "\Data\PICS\Panel_6.X1")

        ' The form background is set before the panels' backgrounds, which are drawn over it.
        Me.BackgroundImage = BackGround1

        Panel1.BackgroundImage = PANChange1
        Panel1_1.BackgroundImage = PANChange1_1
        Panel1_2.BackgroundImage = PANChange1_2
        Panel1_3.BackgroundImage = PANChange1_3
        Panel1_4.BackgroundImage = PANChange1_4
        Panel2.BackgroundImage = PANChange2
        Panel3.BackgroundImage = PANChange3
        Panel4.BackgroundImage = PANChange4

        ' Panel6 is the book panel that Label18_Click shows and hides.
        Panel6.BackgroundImage = PANChange6
    End Sub
End Class
End Namespace
