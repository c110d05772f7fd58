' Wires up the form's image buttons: loading their pictures, showing hover hints and running their
' click actions. PrepareButtons and PreparePanels load image files under DPath into shared fields,
' and the MouseEnter handlers later swap those fields onto controls. Each MouseEnter handler
' writes a hint into Label5 and plays "M_Move" through the shared SoundMain. Form1_MouseMove,
' reached directly and from the MouseMove handlers of the panels and TextBox1, puts the normal
' images back and clears Label5. B2_13_Click runs the startup sequence once, guarded by WakeUp,
' and the page-browser routines share the PBrowseRec recordset and the PBCurrRec page counter.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Namespace Main
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lazily builds the shared form instance, and builds a new one whenever the stored instance is
    ''' missing or has been disposed.
    ''' </summary>
    Public Shared Property DefInstance() As Form1
        Get
            ' The IsDisposed test lets B2_11_click call Close (which disposes a shown modeless
            ' form) and then reach a fresh form through this property a few lines later.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' m_InitializingDefInstance is True only while the constructor runs, and it is
                ' reset as soon as the constructor returns.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New Form1()
                m_InitializingDefInstance = False
            End If
            ' Assigning to the property name sets the Get's return value.
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As Form1)
            ' The setter only replaces the reference; it neither disposes nor checks the previous
            ' instance.
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' Each SetButt call passes the normal image path, then the hover image path, then "0" (or a
    ''' third image path for the B13 group), then a caption. Image.FromFile has no handler here, so
    ''' a missing file throws to the caller and skips every later assignment.
    ''' </summary>
    Sub PrepareButtons()
        Dim ButtonsPath As String

        ' DPath is expected without a trailing backslash, e.g. "C:\App" gives
        ' "C:\App\Data\Buttons\", and file names are appended directly.
        ButtonsPath = DPath & "\Data\Buttons\"
        ' The seven R_Butt buttons share one image pair and differ only in caption.
        Call R_Butt1.SetButt(ButtonsPath & "Butt_10_1.X1", ButtonsPath & "Butt_10_2.X1", "0", "Personality")
        Call R_Butt2.SetButt(ButtonsPath & "Butt_10_1.X1", ButtonsPath & "Butt_10_2.X1", "0", "Engine")
        Call R_Butt3.SetButt(ButtonsPath & "Butt_10_1.X1", ButtonsPath & "Butt_10_2.X1", "0", "Logic")
        Call R_Butt4.SetButt(ButtonsPath & "Butt_10_1.X1", ButtonsPath & "Butt_10_2.X1", "0", "AI Base")
        Call R_Butt5.SetButt(ButtonsPath & "Butt_10_1.X1", ButtonsPath & "Butt_10_2.X1", "0", "Purpose")
        Call R_Butt6.SetButt(ButtonsPath & "Butt_10_1.X1", ButtonsPath & "Butt_10_2.X1", "0", "Future")
        Call R_Butt7.SetButt(ButtonsPath & "Butt_10_1.X1", ButtonsPath & "Butt_10_2.X1", "0", "History")
        ' Back and forward use two different Butt_9 pairs and no caption.
        Call RBback.SetButt(ButtonsPath & "Butt_9_1.X1", ButtonsPath & "Butt_9_2.X1", "0", "")
        Call RBforward.SetButt(ButtonsPath & "Butt_9_3.X1", ButtonsPath & "Butt_9_4.X1", "0", "")
        Call B2_1.SetButt(ButtonsPath & "Butt_2_1.X1", ButtonsPath & "Butt_2_2.X1", "0", "")
        Call B2_3.SetButt(ButtonsPath & "Butt_2_3.X1", ButtonsPath & "Butt_2_4.X1", "0", "")
        Call B2_5.SetButt(ButtonsPath & "Butt_2_5.X1", ButtonsPath & "Butt_2_6.X1", "0", "")
        Call B2_7.SetButt(ButtonsPath & "Butt_2_7.X1", ButtonsPath & "Butt_2_8.X1", "0", "")
        Call B2_9.SetButt(ButtonsPath & "Butt_2_9.X1", ButtonsPath & "Butt_2_10.X1", "0", "")
        Call B2_11.SetButt(ButtonsPath & "Butt_2_11.X1", ButtonsPath & "Butt_2_12.X1", "0", "")
        Call B2_13.SetButt(ButtonsPath & "Butt_2_13.X1", ButtonsPath & "Butt_2_14.X1", "0", "")
        Call B8_1.SetButt(ButtonsPath & "Butt_8_1.X1", ButtonsPath & "Butt_8_2.X1", "0", "")
        Call B8_3.SetButt(ButtonsPath & "Butt_8_3.X1", ButtonsPath & "Butt_8_4.X1", "0", "")
        Call B8_5.SetButt(ButtonsPath & "Butt_8_5.X1", ButtonsPath & "Butt_8_6.X1", "0", "")
        Call B8_7.SetButt(ButtonsPath & "Butt_8_7.X1", ButtonsPath & "Butt_8_8.X1", "0", "")
        Call B8_9.SetButt(ButtonsPath & "Butt_8_9.X1", ButtonsPath & "Butt_8_10.X1", "0", "")
        ' The B13 files follow the pattern odd N, N+1, then N+1 with a "_1" suffix, e.g. 13_1,
        ' 13_2, 13_2_1.
        Call B13_1.SetButt(ButtonsPath & "Butt_13_1.X1", ButtonsPath & "Butt_13_2.X1", ButtonsPath & "Butt_13_2_1.X1", "")
        Call B13_3.SetButt(ButtonsPath & "Butt_13_3.X1", ButtonsPath & "Butt_13_4.X1", ButtonsPath & "Butt_13_4_1.X1", "")
        Call B13_5.SetButt(ButtonsPath & "Butt_13_5.X1", ButtonsPath & "Butt_13_6.X1", ButtonsPath & "Butt_13_6_1.X1", "")
        Call B13_7.SetButt(ButtonsPath & "Butt_13_7.X1", ButtonsPath & "Butt_13_8.X1", ButtonsPath & "Butt_13_8_1.X1", "")
        Call B13_9.SetButt(ButtonsPath & "Butt_13_9.X1", ButtonsPath & "Butt_13_10.X1", ButtonsPath & "Butt_13_10_1.X1", "")
        Call B13_11.SetButt(ButtonsPath & "Butt_13_11.X1", ButtonsPath & "Butt_13_12.X1", ButtonsPath & "Butt_13_12_1.X1", "")
        Call B13_13.SetButt(ButtonsPath & "Butt_13_13.X1", ButtonsPath & "Butt_13_14.X1", ButtonsPath & "Butt_13_14_1.X1", "")
        Call B13_15.SetButt(ButtonsPath & "Butt_13_15.X1", ButtonsPath & "Butt_13_16.X1", ButtonsPath & "Butt_13_16_1.X1", "")
        Call B13_17.SetButt(ButtonsPath & "Butt_13_17.X1", ButtonsPath & "Butt_13_18.X1", ButtonsPath & "Butt_13_18_1.X1", "")
        Call NewExp.SetButt(ButtonsPath & "Butt_3_5.X1", ButtonsPath & "Butt_3_6.X1", "0", "")

        'Loading buttons images [from 3 to 12]
        Butt_3_1 = Image.FromFile(ButtonsPath & "Butt_3_1.X1")
        ' In the Butt_3, Butt_11 and Butt_12 groups each odd-numbered image is a control's normal
        ' look and the next even one its active or hover look.
        Butt_3_2 = Image.FromFile(ButtonsPath & "Butt_3_2.X1")
        Butt_3_3 = Image.FromFile(ButtonsPath & "Butt_3_3.X1")
        Butt_3_4 = Image.FromFile(ButtonsPath & "Butt_3_4.X1")

        Butt_11_1 = Image.FromFile(ButtonsPath & "Butt_11_1.X1")
        Butt_11_2 = Image.FromFile(ButtonsPath & "Butt_11_2.X1")
        Butt_11_3 = Image.FromFile(ButtonsPath & "Butt_11_3.X1")
        Butt_11_4 = Image.FromFile(ButtonsPath & "Butt_11_4.X1")

        Butt_12_1 = Image.FromFile(ButtonsPath & "Butt_12_1.X1")
        Butt_12_2 = Image.FromFile(ButtonsPath & "Butt_12_2.X1")
        Butt_12_3 = Image.FromFile(ButtonsPath & "Butt_12_3.X1")
        Butt_12_4 = Image.FromFile(ButtonsPath & "Butt_12_4.X1")


        ' These pairs feed the label buttons: Label20 uses 13 and 14, Label24 uses 15 and 16,
        ' Label25 uses 17 and 18, and Label16 uses 20 and 21.
        IMChange13 = Image.FromFile(ButtonsPath & "Butt_4_1.X1")
        IMChange14 = Image.FromFile(ButtonsPath & "Butt_4_2.X1")
        IMChange15 = Image.FromFile(ButtonsPath & "Butt_4_3.X1")
        IMChange16 = Image.FromFile(ButtonsPath & "Butt_4_4.X1")
        IMChange17 = Image.FromFile(ButtonsPath & "Butt_5_1.X1")
        IMChange18 = Image.FromFile(ButtonsPath & "Butt_5_2.X1")
        IMChange19 = Image.FromFile(ButtonsPath & "Butt_6_1.X1")
        IMChange20 = Image.FromFile(ButtonsPath & "Butt_7_1.X1")
        IMChange21 = Image.FromFile(ButtonsPath & "Butt_7_2.X1")

        ' New images
        Label16.Image = IMChange20
        ' These starting images are the same ones Form1_MouseMove restores, so before any hover
        ' and after it the labels look identical.
        Label20.Image = IMChange13
        Label24.Image = IMChange15
        Label25.Image = IMChange17


        ' Tip and State start in their "off" images, matching TIPS and AIState being toggled from
        ' 0 in their click handlers.
        Tip.Image = Butt_3_1
        State.Image = Butt_3_3

        ' CrctrN, CrctrP, LaunchButt and Mnge_Exp get their normal images here. The MouseEnter
        ' handlers then switch them to the even-numbered hover images.
        CrctrN.Image = Butt_12_1
        CrctrP.Image = Butt_12_3
        LaunchButt.Image = Butt_11_1
        Mnge_Exp.Image = Butt_11_3


    End Sub
    ''' <summary>
    ''' Resets CrctrN as well, so only one of the two character buttons is highlighted even when the
    ''' pointer crosses straight from one to the other.
    ''' </summary>
    Private Sub CrctrP_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CrctrP.MouseEnter



        CrctrN.Image = Butt_12_1
        CrctrP.Image = Butt_12_4
        Label5.Text = "Select the previous AI Character."


        ' WavFile is set before every PlaySound1 because the same SoundMain object also plays
        ' "Click" from the click handlers.
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()

    End Sub
    ''' <summary>
    ''' Only swaps the image and plays the sound; Label5 keeps whatever text it already had.
    ''' </summary>
    Private Sub Mnge_Exp_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mnge_Exp.MouseEnter


        Mnge_Exp.Image = Butt_11_4

        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()


    End Sub
    ''' <summary>
    ''' The mirror of CrctrP_MouseEnter: it highlights CrctrN and forces CrctrP back to normal.
    ''' </summary>
    Private Sub CrctrN_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CrctrN.MouseEnter

        CrctrN.Image = Butt_12_2
        CrctrP.Image = Butt_12_3

        Label5.Text = "Select the next AI Character."

        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()


    End Sub
    ''' <summary>
    ''' Like Mnge_Exp, this handler leaves Label5 unchanged.
    ''' </summary>
    Private Sub LaunchButt_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LaunchButt.MouseEnter


        LaunchButt.Image = Butt_11_2

        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub

    ''' <summary>
    ''' The R_Butt handlers change no image here; they only set the hint and play the hover sound.
    ''' </summary>
    Private Sub R_Butt1_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_Butt1.MouseEnter

        Label5.Text = "About RoboMatic X1 personality"

        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()


    End Sub
    ''' <summary>
    ''' The hint for NewExp, which B2_13_Click enables during startup.
    ''' </summary>
    Private Sub NewExp_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles NewExp.MouseEnter

        Label5.Text = "Open new explorer window"

        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()


    End Sub
    Private Sub R_Butt2_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_Butt2.MouseEnter

        Label5.Text = "How the engine works ?"

        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()


    End Sub
    Private Sub R_Butt3_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_Butt3.MouseEnter

        Label5.Text = "What is the logic of RoboMatic X1 chating ?"

        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()


    End Sub
    Private Sub R_Butt4_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_Butt4.MouseEnter

        Label5.Text = "RendaNex Base Control of RoboMatic X1 and how it works ?"

        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()


    End Sub
    Private Sub R_Butt5_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_Butt5.MouseEnter

        Label5.Text = "Our purpose in this AI project"

        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()


    End Sub
    Private Sub R_Butt6_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_Butt6.MouseEnter

        Label5.Text = "RoboMatic X1 in the future"

        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()


    End Sub
    Private Sub R_Butt7_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles R_Butt7.MouseEnter

        Label5.Text = "The history of RoboMatic X1"

        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()


    End Sub
    ''' <summary>
    ''' The forward and back buttons show only a one-word hint.
    ''' </summary>
    Private Sub RBforward_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RBforward.MouseEnter

        Label5.Text = "Forward"

        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub
    Private Sub RBback_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RBback.MouseEnter

        Label5.Text = "Back"

        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub

    ''' <summary>
    ''' The B8 handlers give hints for page-browser buttons. B8_9 is the previous-page button and
    ''' B8_7 the next-page button, matching how PageNumber_Click calls their click handlers.
    ''' </summary>
    Private Sub B8_1_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B8_1.MouseEnter

        Label5.Text = "Make new page"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()

    End Sub
    Private Sub B8_3_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B8_3.MouseEnter

        Label5.Text = "Modify current page"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()

    End Sub
    Private Sub B8_5_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B8_5.MouseEnter

        Label5.Text = "Delete all/current page"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()


    End Sub
    Private Sub B8_9_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B8_9.MouseEnter

        Label5.Text = "Previous page"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()


    End Sub
    Private Sub B8_7_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B8_7.MouseEnter

        Label5.Text = "Next page"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()

    End Sub

    ''' <summary>
    ''' Label16 switches to its hover image here and stays that way until Form1_MouseMove puts
    ''' IMChange20 back.
    ''' </summary>
    Private Sub Label16_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label16.MouseEnter

        Label16.Image = IMChange21
        Label5.Text = "Send message to your AI character"


        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub
    ''' <summary>
    ''' Label25 changes to IMChange18 on hover; Form1_MouseMove restores IMChange17.
    ''' </summary>
    Private Sub Label25_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label25.MouseEnter

        Label5.Text = "Visit Zenvale Labs website"
        Label25.Image = IMChange18


        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()

    End Sub
    ''' <summary>
    ''' Sound is played before the text and image change here; the order makes no difference because
    ''' nothing reads them in between.
    ''' </summary>
    Private Sub Label20_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label20.MouseEnter

        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
        Label5.Text = "EXIT"
        Label20.Image = IMChange14
    End Sub
    ''' <summary>
    ''' Label24 changes to IMChange16 on hover; Form1_MouseMove restores IMChange15.
    ''' </summary>
    Private Sub Label24_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label24.MouseEnter


        Label5.Text = "MINIMIZE"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
        Label24.Image = IMChange16

    End Sub


    ''' <summary>
    ''' State and Tip change only Label5 on hover; their images show on/off state and are set only
    ''' by their click handlers.
    ''' </summary>
    Private Sub State_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles State.MouseEnter
        Label5.Text = "Inform you what is the state of rendaNex Character now"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub

    Private Sub AIEvent_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AIEvent.MouseEnter
        Label5.Text = "Analysing the dialogue and monitoring the important events which happend"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub

    Private Sub DatTim_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DatTim.MouseEnter
        Label5.Text = "What is the date and the time ?"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub

    Private Sub Tip_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tip.MouseEnter
        Label5.Text = "Open Tips Window if you want to get dynamic help from RoboMatic X1"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub

    ''' <summary>
    ''' B2_13 is the button whose click handler below runs the one-time startup.
    ''' </summary>
    Private Sub B2_13_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B2_13.MouseEnter
        Label5.Text = "Start/Switch to the chat window"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub

    Private Sub B2_11_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B2_11.MouseEnter
        Label5.Text = "Reboot the program"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub

    Private Sub B2_3_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B2_3.MouseEnter
        Label5.Text = "Know all features/operations/engines of RoboMatic X1"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub

    Private Sub B2_5_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B2_5.MouseEnter
        Label5.Text = "Control actions of rendaNex Character"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub

    Private Sub B2_9_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B2_9.MouseEnter
        Label5.Text = "What is the meaning of AI and How The logic ( RendaNex Base Control ) works ?"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub

    Private Sub B2_1_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B2_1.MouseEnter
        Label5.Text = "Credits and history of RoboMatic X1"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub

    Private Sub B2_7_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B2_7.MouseEnter
        Label5.Text = "Start RoboMatic Media Center"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub

    ''' <summary>
    ''' Child controls raise their own MouseMove instead of the form's. Forwarding it here clears
    ''' the hover state when the pointer moves onto TextBox1 or one of these panels.
    ''' </summary>
    Private Sub TextBox1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseMove

        Form1_MouseMove(eventSender, eventArgs)
    End Sub
    Private Sub Panel3_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Panel3.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub
    Private Sub Panel2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Panel2.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub
    Private Sub Panel1_1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Panel1_1.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub
    Private Sub Panel1_2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Panel1_2.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub
    Private Sub Panel1_3_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Panel1_3.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub
    Private Sub Panel1_4_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Panel1_4.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub
    Private Sub Panel1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub
    Private Sub Panel6_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Panel6.MouseMove
        Form1_MouseMove(eventSender, eventArgs)
    End Sub
    ''' <summary>
    ''' Runs on every mouse move over the form or the forwarding controls, so it reassigns the same
    ''' images many times a second. It leaves Tip and State alone so their toggle images survive.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        LaunchButt.Image = Butt_11_1
        Mnge_Exp.Image = Butt_11_3
        CrctrN.Image = Butt_12_1
        CrctrP.Image = Butt_12_3

        'New images
        Label16.Image = IMChange20
        Label20.Image = IMChange13
        Label24.Image = IMChange15
        Label25.Image = IMChange17
        ' Clearing Label5 ends the hint shown by whichever MouseEnter handler ran last.
        Label5.Text = ""
    End Sub

    ''' <summary>
    ''' The same hint-and-sound pattern, applied to the list navigation buttons.
    ''' </summary>
    Private Sub Button9_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button9.MouseEnter
        Label5.Text = "Next item in the list"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub

    Private Sub Button10_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button10.MouseEnter

        Label5.Text = "Previous item in the list"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()
    End Sub

    ''' <summary>
    ''' The hint for Button8 names the window it closes.
    ''' </summary>
    Private Sub Button8_MouseEnter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button8.MouseEnter
        Label5.Text = "Close RoboMatic Encyclopedia"
        SoundMain.WavFile = "M_Move"
        SoundMain.PlaySound1()


    End Sub

    ''' <summary>
    ''' WakeUp guards the startup: the first click runs the full sequence and sets WakeUp to 1 only
    ''' at the end. An exception partway through therefore leaves WakeUp at 0, and the next click
    ''' retries.
    ''' </summary>
    Sub B2_13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles B2_13.Click

        If WakeUp = 1 Then
            ' A single-line If with ":" puts both assignments under Then, so a repeat click writes
            ' the message into both text boxes.
            Text1.Text = "YOU ARE ALREADY STARTED !!!" : TextBox1.Text = "YOU ARE ALREADY STARTED !!!"
        Else

            SoundMain.WavFile = "Click"
            SoundMain.PlaySound1()

            ' Tip and State become clickable only once startup has begun.
            Tip.Enabled = True
            State.Enabled = True

            ' The page browser is opened first, so its recordset is ready before the AI files and
            ' the new explorer window are set up.
            PagesBrowserLoad()

            '''''''''''''Loading AI files

            Form1.DefInstance.AIBC.ATFLoad()
            ' A SelectedIndex of -1 leaves the freshly loaded list with no selected entry.
            Form1.DefInstance.AIBC.ATFRecNo.SelectedIndex = -1

            PEFLoad()
            OSHFLoad()
            AIBC.TellBefLoad()
            RNFLoad()

            ' NewExp is enabled before its click handler is called directly with this click's
            ' arguments.
            NewExp.Enabled = True
            NewExp_Click(eventSender, eventArgs)

            ' With Option Strict Off the trimmed option string is converted to a number for this
            ' test. A value of 0 runs the speech setup and then ControlRecognition, in that order.
            If VB.Trim(OPTIONS.SpeechRecog) = 0 Then Call SpeechRECPrepare() : Call ControlRecognition()


            ' The interval is 40000 ms, so ATFTimer first fires 40 seconds after startup.
            ATFTimer.Interval = 40000
            ATFTimer.Enabled = True

            Panel1_1.Visible = True
            AIBC.IntroEngine()

            SearchInRNFdate()

            ' The intro is IntroTXT followed by RNFEvent, converted to upper case.
            Text1.Text = UCase(AIBC.IntroTXT & RNFEvent)
            ' Both statements after Then belong to the Then branch, and Else covers only
            ' Text1.Visible. So a Writing value of 0 shows TextBox1 with the intro, and any other
            ' value shows Text1 instead.
            If VB.Trim(OPTIONS.Writing) = 0 Then TextBox1.Visible = True : TextBox1.Text = UCase(AIBC.IntroTXT & RNFEvent) Else Text1.Visible = True
            TTSOperation()

            ' Setting WakeUp last means every startup step above must finish before repeat clicks
            ' are refused.
            WakeUp = 1
        End If
        ' These steps run on every click, first or repeated, and bring Panel1 back to the front
        ' with the input focused.
        PrepareFontOptions()
        Panel1.Show()
        Panel1.BringToFront()

        Panel2.Hide()
        Panel3.Hide()

        Text2.Focus()

    End Sub
    ''' <summary>
    ''' Restarts the form in place, but only after the user confirms with Yes.
    ''' </summary>
    Public Sub B2_11_click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles B2_11.Click
        Dim A As MsgBoxResult

        SoundMain.WavFile = "Click"
        SoundMain.PlaySound1()



        A = MsgBox("Are you sure you want to restart ?", MsgBoxStyle.YesNo, "Reload RoboMatic X1")

        If A = MsgBoxResult.Yes Then
            Call PrepareRestart()
            ' ExitConfirm is cleared before Close, so code that runs while the form closes sees
            ' False.
            ExitConfirm = False
            ' A restart from the tray takes the old window's tray icon with it (Mono keeps it after
            ' the window is disposed, and its Restore would then show a disposed window).
            SystemTray.Visible = False

            ' Close disposes the current form, so the next Form1.DefInstance access below
            ' constructs a new one.
            Form1.DefInstance.Close()

            ' The loading movie is set up on Form7 and started at frame 555 before Form7 is shown.
            Form7.DefInstance.FlashType = "Loading"
            Form7.DefInstance.Flash.Movie = DPath & "\Data\PICS\I_1.5.TIC"
            Form7.DefInstance.Flash.GotoFrame(555)
            Form7.DefInstance.Flash.Play()
            Form7.DefInstance.Show()

            ' The cursor is hidden while the loading animation plays.
            Cursor.Hide()
            Form7.DefInstance.flashBrowser.Start()

            ' Both forms are made topmost, and Form7 is brought to the front so it covers the new
            ' Form1 as that form shows.
            Form1.DefInstance.TopMost = True
            Form7.DefInstance.TopMost = True

            Form7.DefInstance.BringToFront()
            Form1.DefInstance.Show()
            ' ReservedTimer is started on the new instance, after it has been shown.
            Form1.DefInstance.ReservedTimer.Start()

            ' RESTART runs after the new form is visible.
            RESTART()


            ' ShowDialog owned by Form7 blocks here until TransCredits closes, and the dialog is
            ' disposed as soon as it returns.
            TransCredits.DefInstance.ShowDialog(Form7.DefInstance)
            TransCredits.DefInstance.Dispose()

        End If

        ' A YesNo box returns only Yes or No, so the empty branch means the display-mode reset
        ' runs only after a confirmed restart, once the credits dialog has closed.
        If A = MsgBoxResult.No Then

        Else
            'Reset the display mode to 800x600
            Form5.DefInstance.ScreenProp.SetDisplayMode(800, 600, 32, 0, 0)

        End If
    End Sub
    ''' <summary>
    ''' Toggles between the Panel6 view and the Panel1 view. The page in RoboBook is loaded again
    ''' each time Panel6 is opened.
    ''' </summary>
    Public Sub B2_9_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles B2_9.Click
        SoundMain.WavFile = "Click"
        SoundMain.PlaySound1()

        ' If Panel6 is showing, every other panel is hidden and Panel1 comes back; otherwise
        ' Panel6 becomes the only visible panel among these.
        If Panel6.Visible = True Then

            Panel2.Visible = False
            Panel3.Visible = False
            Panel4.Visible = False
            Panel6.Visible = False
            Panel1.Visible = True

        Else
            RoboBook.Navigate(DPath & "\Data\RB\Begin.htm")

            Panel2.Visible = False
            Panel4.Visible = False
            Panel6.Visible = True
            Panel3.Visible = False
            Panel1.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Plays the credits movie on Form7. FlashNO is set to 2 before flashBrowser starts, and the
    ''' modal TransCredits dialog then blocks until it is closed.
    ''' </summary>
    Public Sub B2_1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles B2_1.Click
        SoundMain.WavFile = "Click"
        SoundMain.PlaySound1()

        Form1.DefInstance.TopMost = True
        Form7.DefInstance.TopMost = True
        Form7.DefInstance.Show()
        Cursor.Hide()

        Form7.DefInstance.Flash.Movie = DPath & "\Data\PICS\C_1.TIC"
        Form7.DefInstance.FlashType = "Credits"
        Form7.DefInstance.FlashNO = 2
        Form7.DefInstance.flashBrowser.Start()

        TransCredits.DefInstance.ShowDialog(Form7.DefInstance)
        TransCredits.DefInstance.Dispose()
    End Sub

    ''' <summary>
    ''' Loads the background and panel bitmaps from DPath\Data\PICS and assigns them. Any missing
    ''' file throws, which leaves the later panels without their backgrounds.
    ''' </summary>
    Sub PreparePanels()

        BackGround1 = Bitmap.FromFile(DPath & "\Data\PICS\BG_1.X1")
        PANChange1_1 = Bitmap.FromFile(DPath & "\Data\PICS\Panel_1_1.X1")
        PANChange1_3 = Bitmap.FromFile(DPath & "\Data\PICS\Panel_1_3.X1")
        PANChange2 = Bitmap.FromFile(DPath & "\Data\PICS\Panel_2.X1")
        PANChange3 = Bitmap.FromFile(DPath & "\Data\PICS\Panel_3.X1")
        PANChange4 = Bitmap.FromFile(DPath & "\Data\PICS\Panel_4.X1")

        PANChange6 = Bitmap.FromFile(DPath & "\Data\PICS\Panel_6.X1")
        VduScrn1 = Bitmap.FromFile(DPath & "\Data\PICS\VduScrn.X1")
        Me.BackgroundImage = BackGround1
        Panel1_1.BackgroundImage = PANChange1_1
        Panel1_3.BackgroundImage = PANChange1_3
        Panel2.BackgroundImage = PANChange2
        Panel3.BackgroundImage = PANChange3
        Panel4.BackgroundImage = PANChange4

        Panel6.BackgroundImage = PANChange6
        VduScrn.BackgroundImage = VduScrn1

    End Sub

    ''' <summary>
    ''' TIPS toggles between 0 and 1. Opening reloads the tip data each time and clears its
    ''' selection, while closing only hides Text3.
    ''' </summary>
    Private Sub Tip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tip.Click
        If TIPS = 1 Then
            Text3.Visible = False
            Tip.Image = Butt_3_1
            TIPS = 0

        Else
            TIPS = 0
            Form1.DefInstance.AIBC.TFLoad()
            Form1.DefInstance.AIBC.TFRecNo.SelectedIndex = -1
            Text3.Visible = True
            Tip.Image = Butt_3_2
            TIPS = 1
        End If
    End Sub

    ''' <summary>
    ''' AIState toggles between 0 and 1. Opening shows Panel1_3 and calls RS_Load before State is
    ''' applied, while closing only hides the panel.
    ''' </summary>
    Private Sub State_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles State.Click
        If AIState = 1 Then
            Panel1_3.Visible = False
            State.Image = Butt_3_3
            AIState = 0
        Else
            AIState = 0

            Panel1_3.Visible = True

            Call Robo_State1.RS_Load()

            Call Robo_State1.State(1, 15, "NORMAL", True)
            State.Image = Butt_3_4
            AIState = 1
        End If
    End Sub
    ''' <summary>
    ''' A typing effect: each call copies Text1's RTF into TextBox1 and cuts it one character longer
    ''' than the call before. WTimer is restarted at 25 ms until the two RTF strings match.
    ''' </summary>
    Sub Writing()

        ' The WRT > 0 test forces at least one truncation step on the first call, when WRT is 0.
        ' On a match the timer stops and WRT is reset for the next run.
        If TextBox1.Rtf = Text1.Rtf And WRT > 0 Then

            WTimer.Stop()
            WRT = 0
        Else
            TextBox1.Rtf = Text1.Rtf
            ' This keeps Length − 30 − Wln + WRT characters: with an RTF of 200 characters and Wln
            ' 50, the first call keeps 120 and the next 121. VB.Left throws on a negative length,
            ' so Wln plus 30 must not exceed the RTF length at the start.
            TextBox1.Rtf = VB.Left(TextBox1.Rtf, TextBox1.Rtf.Length - 30 - Wln + WRT)
            WRT = WRT + 1
            WTimer.Interval = 25
            WTimer.Start()

        End If

    End Sub

    ''' <summary>
    ''' Opens the page store and shows its last page, adding a blank page first if the table is
    ''' empty.
    ''' </summary>
    Sub PagesBrowserLoad()

        ' With Resume Next, any failure below is skipped and the rest still runs. That includes a
        ' missing file, a bad connection or a missing table, and the page buttons still get
        ' disabled; the last failure is shown at the end.
        On Error Resume Next

        ' A separate OleDb command is used only to count the rows in browse. The ADODB connection
        ' below holds the recordset used for browsing and editing.
        Dim com As New System.Data.OleDb.OleDbCommand("Select Count(*) From browse", New System.Data.OleDb.OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0;data source=" & DPath & "\Data\Dialogue\PBrowser.Dat" & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"))

        PBrowseCon.ConnectionString = "provider=Microsoft.Jet.OLEDB.4.0;data source=" & DPath & "\Data\Dialogue\PBrowser.Dat" & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"

        PBrowseCon.Open(, , , -1)


        ' The dynamic cursor with optimistic locking lets AddNew, Update and SavePageBrowser write
        ' back through this recordset.
        PBrowseRec.Open("Select * from Browse", PBrowseCon, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic, -1)


        com.Connection.Open()

        ' ExecuteScalar returns an Object, which Option Strict Off compares with 0 directly.
        If com.ExecuteScalar = 0 Then
            Text1.Text = ""
            Text6.Text = ""
            Me.TextBox1.Text = ""
            ' An empty table gets one blank record, so ShowPageBrowser always has a current row
            ' whose first field it can read.
            PBrowseRec.AddNew()
            PBrowseRec.Update()
            PBrowseRec.MoveFirst()
        Else


            ' With existing pages, the recordset is positioned on the last one.
            PBrowseRec.MoveLast()


        End If
        ' Only the counting connection is closed; PBrowseCon stays open for later page moves and
        ' saves.
        com.Connection.Close()
        GetAllRecBro()
        ' PBCurrRec is read from PageNumber.Maximum after GetAllRecBro runs, so the counter is
        ' meant to point at the last page, the one MoveLast selected.
        PBCurrRec = PageNumber.Maximum
        ShowPageBrowser()
        ' Modify and next start disabled after every load, and previous when there is one page.
        B8_3.Enabled = False
        B8_7.Enabled = False
        ' With one page, PBCurrRec is 1 and Previous is disabled; with 3 pages it is enabled.
        B8_9.Enabled = PBCurrRec > 1
        ' Err holds only the most recent failure, so earlier ones skipped by Resume Next are not
        ' reported.
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
    End Sub

    ''' <summary>
    ''' Copies the first field of the current record, followed by a space, into Text1, and shows the
    ''' page number on B2_134.
    ''' </summary>
    Sub ShowPageBrowser()
        Form1.DefInstance.Text1.Text = PBrowseRec.Fields.Item(0).Value + " "

        B2_134.Text = PBCurrRec

    End Sub

    Sub SavePageBrowser()
        ' Any error ends the sub and is shown to the user.
        On Error GoTo ErrorH

        ' The whole of Text1 replaces the first field of whichever record PBrowseRec is on.
        PBrowseRec.Fields.Item(0).Value = Me.Text1.Text

        PBrowseRec.Update()

        Exit Sub
ErrorH:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
    End Sub

    ''' <summary>
    ''' Moves one page toward PageNumber.Value by reusing the previous or next page button handler.
    ''' When the value already equals PBCurrRec, nothing happens.
    ''' </summary>
    Private Sub PageNumber_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PageNumber.Click

        If PageNumber.Value < PBCurrRec Then

            B8_9_Click(eventSender, eventArgs)
        ElseIf PageNumber.Value > PBCurrRec Then

            B8_7_Click(eventSender, eventArgs)
        End If
    End Sub
End Class
End Namespace
