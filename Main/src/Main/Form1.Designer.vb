Namespace Main
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A form built by the DefInstance getter registers itself through m_InitializingDefInstance.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'For the start-up form, the first instance created is the default instance.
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
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    ' The tab-row labels and the two info panels whose handlers are in Form1.Buttons.vb.
    Friend WithEvents AIEvent As System.Windows.Forms.Label
    Friend WithEvents DatTim As System.Windows.Forms.Label
    Friend WithEvents Panel1_2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1_4 As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Check4 = New System.Windows.Forms.CheckBox()
        Me.Check3 = New System.Windows.Forms.CheckBox()
        Me.Check2 = New System.Windows.Forms.CheckBox()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Check5 = New System.Windows.Forms.CheckBox()
        Me.Check6 = New System.Windows.Forms.CheckBox()
        Me.ATFTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Text3 = New System.Windows.Forms.RichTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.WTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.B2_13 = New R_Butt.R_Butt()
        Me.B2_11 = New R_Butt.R_Butt()
        Me.B2_7 = New R_Butt.R_Butt()
        Me.B2_3 = New R_Butt.R_Butt()
        Me.B2_5 = New R_Butt.R_Butt()
        Me.B2_9 = New R_Butt.R_Butt()
        Me.B2_1 = New R_Butt.R_Butt()
        Me.Tip = New System.Windows.Forms.Label()
        Me.State = New System.Windows.Forms.Label()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.AIEvent = New System.Windows.Forms.Label()
        Me.DatTim = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.NewExp = New R_Butt.R_Butt()
        Me.LaunchButt = New System.Windows.Forms.Label()
        Me.Mnge_Exp = New System.Windows.Forms.Label()
        Me.B2_135 = New System.Windows.Forms.Label()
        Me.B2_136 = New System.Windows.Forms.Label()
        Me.B2_137 = New System.Windows.Forms.Label()
        Me.B2_138 = New System.Windows.Forms.Label()
        Me.B2_139 = New System.Windows.Forms.Label()
        Me.AIBC = New AIBC.AIBC()
        Me.MainPanel1 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1_1 = New System.Windows.Forms.Panel()
        Me.Send_Store = New System.Windows.Forms.ComboBox()
        Me.Text5 = New System.Windows.Forms.RichTextBox()
        Me.Text2 = New System.Windows.Forms.RichTextBox()
        Me.Openlist = New HyperCoder.Win.FileSystemControls.FileList()
        Me.FileListColumnHeader1 = New HyperCoder.Win.FileSystemControls.FileListColumnHeader()
        Me.FileListColumnHeader2 = New HyperCoder.Win.FileSystemControls.FileListColumnHeader()
        Me.FileListColumnHeader3 = New HyperCoder.Win.FileSystemControls.FileListColumnHeader()
        Me.FileListColumnHeader4 = New HyperCoder.Win.FileSystemControls.FileListColumnHeader()
        Me.B2_134 = New System.Windows.Forms.Label()
        Me.B8_7 = New R_Butt.R_Butt()
        Me.B8_9 = New R_Butt.R_Butt()
        Me.B8_5 = New R_Butt.R_Butt()
        Me.B8_1 = New R_Butt.R_Butt()
        Me.B8_3 = New R_Butt.R_Butt()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Text6 = New System.Windows.Forms.RichTextBox()
        Me.Text1 = New System.Windows.Forms.RichTextBox()
        Me.TextBox1 = New System.Windows.Forms.RichTextBox()
        Me.DeletingPagesBrowser = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PageNumber = New System.Windows.Forms.NumericUpDown()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Radio2 = New System.Windows.Forms.RadioButton()
        Me.Radio3 = New System.Windows.Forms.RadioButton()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Panel1_3 = New System.Windows.Forms.Panel()
        Me.Robo_State1 = New Robo_State.Robo_State()
        Me.Panel1_4 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.VisualInfo = New System.Windows.Forms.Panel()
        Me.VisualTitle = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.RoboMatic = New AxSeeMe.AxRoboMatic()
        Me.AIname = New System.Windows.Forms.Label()
        Me.CrctrP = New System.Windows.Forms.Label()
        Me.CrctrN = New System.Windows.Forms.Label()
        Me.Panel1_2 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Check10 = New System.Windows.Forms.CheckBox()
        Me.Check8 = New System.Windows.Forms.CheckBox()
        Me.Check9 = New System.Windows.Forms.CheckBox()
        Me.Check7 = New System.Windows.Forms.CheckBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.RoboFo = New System.Windows.Forms.ComboBox()
        Me.YourFo = New System.Windows.Forms.ComboBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me.Command2 = New System.Windows.Forms.Button()
        Me.File1 = New Microsoft.VisualBasic.Compatibility.VB6.FileListBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.EncycCombo = New System.Windows.Forms.ComboBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.EncycList = New System.Windows.Forms.ListBox()
        Me.Encyc1 = New System.Windows.Forms.RichTextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.MediaList = New System.Windows.Forms.ListBox()
        Me.VduScrn = New System.Windows.Forms.Panel()
        Me.hsPosition = New System.Windows.Forms.HScrollBar()
        Me.hsRate = New System.Windows.Forms.HScrollBar()
        Me.hsVol = New System.Windows.Forms.HScrollBar()
        Me.lblFilename = New System.Windows.Forms.Label()
        Me.lblBPP = New System.Windows.Forms.Label()
        Me.lblFPos = New System.Windows.Forms.Label()
        Me.lblDF = New System.Windows.Forms.Label()
        Me.lblfps = New System.Windows.Forms.Label()
        Me.lblnfr = New System.Windows.Forms.Label()
        Me.lblPRate = New System.Windows.Forms.Label()
        Me.lblPStat = New System.Windows.Forms.Label()
        Me.B13_1 = New R_Butt.R_Butt()
        Me.B13_13 = New R_Butt.R_Butt()
        Me.B13_17 = New R_Butt.R_Butt()
        Me.B13_9 = New R_Butt.R_Butt()
        Me.B13_5 = New R_Butt.R_Butt()
        Me.B13_11 = New R_Butt.R_Butt()
        Me.B13_3 = New R_Butt.R_Butt()
        Me.B13_7 = New R_Butt.R_Butt()
        Me.B13_15 = New R_Butt.R_Butt()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Color1 = New System.Windows.Forms.ColorDialog()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.R_Butt1 = New R_Butt.R_Butt()
        Me.R_Butt6 = New R_Butt.R_Butt()
        Me.R_Butt3 = New R_Butt.R_Butt()
        Me.R_Butt2 = New R_Butt.R_Butt()
        Me.R_Butt5 = New R_Butt.R_Butt()
        Me.R_Butt4 = New R_Butt.R_Butt()
        Me.R_Butt7 = New R_Butt.R_Butt()
        Me.RBforward = New R_Butt.R_Butt()
        Me.RBback = New R_Butt.R_Butt()
        Me.RoboBook = New AxSHDocVw.AxWebBrowser()
        Me.ReservedTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.FolderDia1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Tray_Menu = New System.Windows.Forms.ContextMenu()
        Me.Tray_Restore = New System.Windows.Forms.MenuItem()
        Me.Tray_Register = New System.Windows.Forms.MenuItem()
        Me.Tray_Features = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.Tray_Options = New System.Windows.Forms.MenuItem()
        Me.Tray_Dis_His = New System.Windows.Forms.MenuItem()
        Me.Tray_Dis_TTS = New System.Windows.Forms.MenuItem()
        Me.Tray_Character = New System.Windows.Forms.MenuItem()
        Me.Tray_Media = New System.Windows.Forms.MenuItem()
        Me.Tray_Open_Music = New System.Windows.Forms.MenuItem()
        Me.Tray_Add_Music = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.Tray_Play_Music = New System.Windows.Forms.MenuItem()
        Me.Tray_Pause_Music = New System.Windows.Forms.MenuItem()
        Me.Tray_Stop_Music = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.Tray_Next_Music = New System.Windows.Forms.MenuItem()
        Me.Tray_Pre_Music = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.Tray_Chat = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.Tray_History = New System.Windows.Forms.MenuItem()
        Me.Tray_Encyclopedia = New System.Windows.Forms.MenuItem()
        Me.Tray_RM_Book = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.Tray_Credits = New System.Windows.Forms.MenuItem()
        Me.Tray_Restart = New System.Windows.Forms.MenuItem()
        Me.Tray_Exit = New System.Windows.Forms.MenuItem()
        Me.SystemTray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Launch_Mnu = New System.Windows.Forms.ContextMenu()
        Me.Lnch_SideBar = New System.Windows.Forms.MenuItem()
        Me.Lnch_WU = New ODMenuItem()
        Me.Lnch_ie = New ODMenuItem()
        Me.Lnch_Sep1 = New ODMenuItem()
        Me.Lnch_RM = New ODMenuItem()
        Me.Lnch_Strt = New ODMenuItem()
        Me.Lnch_Res = New ODMenuItem()
        Me.Lnch_MC = New ODMenuItem()
        Me.Lnch_Ency = New ODMenuItem()
        Me.Lnch_Op = New ODMenuItem()
        Me.Lnch_RMB = New ODMenuItem()
        Me.Lnch_Cre = New ODMenuItem()
        Me.Lnch_Operations = New ODMenuItem()
        Me.Lnch_Sep2 = New ODMenuItem()
        Me.Lnch_Prog = New ODMenuItem()
        Me.Lnch_Doc = New ODMenuItem()
        Me.Lnch_Settings = New ODMenuItem()
        Me.Lnch_Search = New ODMenuItem()
        Me.Lnch_Help = New ODMenuItem()
        Me.Lnch_Run = New ODMenuItem()
        Me.Lnch_Sep3 = New ODMenuItem()
        Me.Lnch_Ex_RM = New ODMenuItem()
        Me.Lnch_Sep4 = New ODMenuItem()
        Me.Lnch_ShutDown = New ODMenuItem()
        Me.ExpMnu = New System.Windows.Forms.ContextMenu()
        Me.ShellImages = New System.Windows.Forms.ImageList(Me.components)
        Me.RoboMedia = New System.Timers.Timer()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel1_1.SuspendLayout()
        Me.DeletingPagesBrowser.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PageNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1_3.SuspendLayout()
        Me.Panel1_4.SuspendLayout()
        Me.VisualInfo.SuspendLayout()
        CType(Me.RoboMatic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1_2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.RoboBook, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RoboMedia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Check4
        '
        Me.Check4.BackColor = System.Drawing.Color.Transparent
        Me.Check4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check4.ForeColor = System.Drawing.Color.Yellow
        Me.Check4.Location = New System.Drawing.Point(8, 144)
        Me.Check4.Name = "Check4"
        Me.Check4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check4.Size = New System.Drawing.Size(161, 25)
        Me.Check4.TabIndex = 14
        Me.Check4.Text = "Use another AI character"
        Me.ToolTip1.SetToolTip(Me.Check4, "RendaNex character file is saved in  ""(APPLICATION PATH ) \Data\Anim"". if you don't select this option  the default character will be RoboMatic X1")
        '
        'Check3
        '
        Me.Check3.BackColor = System.Drawing.Color.Transparent
        Me.Check3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check3.ForeColor = System.Drawing.Color.Yellow
        Me.Check3.Location = New System.Drawing.Point(8, 120)
        Me.Check3.Name = "Check3"
        Me.Check3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check3.Size = New System.Drawing.Size(161, 25)
        Me.Check3.TabIndex = 13
        Me.Check3.Text = "Disable writing effect"
        Me.ToolTip1.SetToolTip(Me.Check3, "This option stops the writing effect while chating.  This option not recommended " & _
        "for slow computers")
        '
        'Check2
        '
        Me.Check2.BackColor = System.Drawing.Color.Transparent
        Me.Check2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check2.ForeColor = System.Drawing.Color.Yellow
        Me.Check2.Location = New System.Drawing.Point(8, 96)
        Me.Check2.Name = "Check2"
        Me.Check2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check2.Size = New System.Drawing.Size(192, 25)
        Me.Check2.TabIndex = 12
        Me.Check2.Text = "Don't open welcome screen"
        Me.ToolTip1.SetToolTip(Me.Check2, "Select this option if you want the program  starts directly from the main window" & _
        ".")
        '
        'Check1
        '
        Me.Check1.BackColor = System.Drawing.Color.Transparent
        Me.Check1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check1.ForeColor = System.Drawing.Color.Yellow
        Me.Check1.Location = New System.Drawing.Point(8, 72)
        Me.Check1.Name = "Check1"
        Me.Check1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check1.Size = New System.Drawing.Size(152, 25)
        Me.Check1.TabIndex = 11
        Me.Check1.Text = "Disable history"
        Me.ToolTip1.SetToolTip(Me.Check1, "Select this option if you don't want the computer to record your dialogue.")
        '
        'Check5
        '
        Me.Check5.BackColor = System.Drawing.Color.Transparent
        Me.Check5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check5.ForeColor = System.Drawing.Color.Yellow
        Me.Check5.Location = New System.Drawing.Point(8, 224)
        Me.Check5.Name = "Check5"
        Me.Check5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check5.Size = New System.Drawing.Size(168, 25)
        Me.Check5.TabIndex = 19
        Me.Check5.Text = "Disable TTS Engine"
        Me.ToolTip1.SetToolTip(Me.Check5, "Select this option if you don't want to hear the voice of rendaNex Character")
        '
        'Check6
        '
        Me.Check6.BackColor = System.Drawing.Color.Transparent
        Me.Check6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check6.ForeColor = System.Drawing.Color.Yellow
        Me.Check6.Location = New System.Drawing.Point(8, 248)
        Me.Check6.Name = "Check6"
        Me.Check6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Check6.Size = New System.Drawing.Size(184, 25)
        Me.Check6.TabIndex = 20
        Me.Check6.Text = "Disable Speech Recognition"
        Me.ToolTip1.SetToolTip(Me.Check6, "Select this option if you don't want to speak")
        '
        'ATFTimer
        '
        Me.ATFTimer.Interval = 1
        '
        'Text3
        '
        Me.Text3.AutoSize = False
        Me.Text3.BackColor = System.Drawing.Color.Maroon
        Me.Text3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text3.ForeColor = System.Drawing.Color.White
        Me.Text3.Location = New System.Drawing.Point(392, 8)
        Me.Text3.MaxLength = 0
        Me.Text3.Multiline = True
        Me.Text3.Name = "Text3"
        Me.Text3.ReadOnly = True
        Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text3.Size = New System.Drawing.Size(400, 56)
        Me.Text3.TabIndex = 5
        Me.Text3.Text = "AI Tips window is showed.  if you want to hide it, just click on ""AI Tips"" again."
        Me.Text3.Visible = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Maroon
        Me.Label11.Location = New System.Drawing.Point(80, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(105, 17)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = " 0"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Maroon
        Me.Label4.Location = New System.Drawing.Point(8, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(72, 17)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "ERROR NO."
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Maroon
        Me.Label10.Location = New System.Drawing.Point(80, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(129, 17)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "???"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Maroon
        Me.Label9.Location = New System.Drawing.Point(8, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(80, 17)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "USER NAME :"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Maroon
        Me.Label8.Location = New System.Drawing.Point(80, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(105, 17)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = " 0"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Maroon
        Me.Label7.Location = New System.Drawing.Point(8, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(72, 17)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "REPLY NO. "
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(153, 17)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Events"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(168, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(624, 17)
        Me.Label5.TabIndex = 12
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(208, 560)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(184, 17)
        Me.Label21.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(301, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "RoboMatic X1"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(226, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(96, 48)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "RendaNex in normal state"
        '
        'WTimer
        '
        Me.WTimer.Interval = 1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 180)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(137, 33)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Start"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 221)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(137, 33)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Restart"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B2_13
        '
        Me.B2_13.BackColor = System.Drawing.Color.Transparent
        Me.B2_13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B2_13.Location = New System.Drawing.Point(6, 180)
        Me.B2_13.Name = "B2_13"
        Me.B2_13.Size = New System.Drawing.Size(137, 33)
        Me.B2_13.TabIndex = 1
        '
        'B2_11
        '
        Me.B2_11.BackColor = System.Drawing.Color.Transparent
        Me.B2_11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B2_11.Location = New System.Drawing.Point(6, 221)
        Me.B2_11.Name = "B2_11"
        Me.B2_11.Size = New System.Drawing.Size(137, 33)
        Me.B2_11.TabIndex = 2
        '
        'B2_7
        '
        Me.B2_7.BackColor = System.Drawing.Color.Transparent
        Me.B2_7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B2_7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B2_7.Location = New System.Drawing.Point(6, 262)
        Me.B2_7.Name = "B2_7"
        Me.B2_7.Size = New System.Drawing.Size(137, 33)
        Me.B2_7.TabIndex = 3
        Me.B2_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B2_3
        '
        Me.B2_3.BackColor = System.Drawing.Color.Transparent
        Me.B2_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B2_3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B2_3.Location = New System.Drawing.Point(6, 303)
        Me.B2_3.Name = "B2_3"
        Me.B2_3.Size = New System.Drawing.Size(137, 33)
        Me.B2_3.TabIndex = 4
        Me.B2_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B2_5
        '
        Me.B2_5.BackColor = System.Drawing.Color.Transparent
        Me.B2_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B2_5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B2_5.Location = New System.Drawing.Point(6, 344)
        Me.B2_5.Name = "B2_5"
        Me.B2_5.Size = New System.Drawing.Size(137, 33)
        Me.B2_5.TabIndex = 5
        Me.B2_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B2_9
        '
        Me.B2_9.BackColor = System.Drawing.Color.Transparent
        Me.B2_9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B2_9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B2_9.Location = New System.Drawing.Point(6, 385)
        Me.B2_9.Name = "B2_9"
        Me.B2_9.Size = New System.Drawing.Size(137, 33)
        Me.B2_9.TabIndex = 6
        Me.B2_9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B2_1
        '
        Me.B2_1.BackColor = System.Drawing.Color.Transparent
        Me.B2_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B2_1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B2_1.Location = New System.Drawing.Point(6, 425)
        Me.B2_1.Name = "B2_1"
        Me.B2_1.Size = New System.Drawing.Size(137, 33)
        Me.B2_1.TabIndex = 7
        Me.B2_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tip
        '
        Me.Tip.BackColor = System.Drawing.Color.Transparent
        Me.Tip.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tip.Enabled = False
        Me.Tip.Location = New System.Drawing.Point(750, 72)
        Me.Tip.Name = "Tip"
        Me.Tip.Size = New System.Drawing.Size(51, 18)
        Me.Tip.TabIndex = 70
        '
        'State
        '
        Me.State.BackColor = System.Drawing.Color.Transparent
        Me.State.Cursor = System.Windows.Forms.Cursors.Hand
        Me.State.Enabled = False
        Me.State.Location = New System.Drawing.Point(426, 72)
        Me.State.Name = "State"
        Me.State.Size = New System.Drawing.Size(90, 18)
        Me.State.TabIndex = 73
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.Transparent
        Me.Button19.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button19.Location = New System.Drawing.Point(516, 72)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(74, 18)
        Me.Button19.TabIndex = 74
        Me.Button19.Text = "History"
        '
        'AIEvent
        '
        Me.AIEvent.BackColor = System.Drawing.Color.Transparent
        Me.AIEvent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AIEvent.Location = New System.Drawing.Point(590, 72)
        Me.AIEvent.Name = "AIEvent"
        Me.AIEvent.Size = New System.Drawing.Size(74, 18)
        Me.AIEvent.TabIndex = 75
        '
        'DatTim
        '
        Me.DatTim.BackColor = System.Drawing.Color.Transparent
        Me.DatTim.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DatTim.Location = New System.Drawing.Point(664, 72)
        Me.DatTim.Name = "DatTim"
        Me.DatTim.Size = New System.Drawing.Size(86, 18)
        Me.DatTim.TabIndex = 76
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label20.Location = New System.Drawing.Point(111, 96)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(22, 19)
        Me.Label20.TabIndex = 77
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(107, 128)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 24)
        Me.Label24.TabIndex = 78
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label25.Location = New System.Drawing.Point(669, 544)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(124, 50)
        Me.Label25.TabIndex = 79
        '
        'NewExp
        '
        Me.NewExp.BackColor = System.Drawing.Color.Transparent
        Me.NewExp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.NewExp.Enabled = False
        Me.NewExp.Location = New System.Drawing.Point(352, 72)
        Me.NewExp.Name = "NewExp"
        Me.NewExp.Size = New System.Drawing.Size(74, 18)
        Me.NewExp.TabIndex = 72
        '
        'LaunchButt
        '
        Me.LaunchButt.BackColor = System.Drawing.Color.Transparent
        Me.LaunchButt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LaunchButt.Location = New System.Drawing.Point(6, 462)
        Me.LaunchButt.Name = "LaunchButt"
        Me.LaunchButt.Size = New System.Drawing.Size(137, 19)
        Me.LaunchButt.TabIndex = 80
        '
        'Mnge_Exp
        '
        Me.Mnge_Exp.BackColor = System.Drawing.Color.Transparent
        Me.Mnge_Exp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Mnge_Exp.Location = New System.Drawing.Point(6, 482)
        Me.Mnge_Exp.Name = "Mnge_Exp"
        Me.Mnge_Exp.Size = New System.Drawing.Size(137, 19)
        Me.Mnge_Exp.TabIndex = 81
        Me.Mnge_Exp.Visible = False
        '
        'B2_135
        '
        Me.B2_135.Name = "B2_135"
        Me.B2_135.Visible = False
        '
        'B2_136
        '
        Me.B2_136.Name = "B2_136"
        Me.B2_136.Visible = False
        '
        'B2_137
        '
        Me.B2_137.Name = "B2_137"
        Me.B2_137.Visible = False
        '
        'B2_138
        '
        Me.B2_138.Name = "B2_138"
        Me.B2_138.Visible = False
        '
        'B2_139
        '
        Me.B2_139.Name = "B2_139"
        Me.B2_139.Visible = False
        '
        'AIBC
        '
        Me.AIBC.Location = New System.Drawing.Point(0, 0)
        Me.AIBC.Name = "AIBC"
        Me.AIBC.Size = New System.Drawing.Size(32, 32)
        Me.AIBC.Visible = False
        '
        'MainPanel1
        '
        Me.MainPanel1.Location = New System.Drawing.Point(360, 24)
        Me.MainPanel1.Name = "MainPanel1"
        Me.MainPanel1.TabIndex = 82
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Panel1_1)
        Me.Panel1.Controls.Add(Me.Panel1_3)
        Me.Panel1.Controls.Add(Me.Panel1_4)
        Me.Panel1.Controls.Add(Me.Panel1_2)
        Me.Panel1.Location = New System.Drawing.Point(159, 108)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(641, 440)
        Me.Panel1.TabIndex = 82
        '
        'Panel1_1
        '
        Me.Panel1_1.Controls.Add(Me.Openlist)
        Me.Panel1_1.Controls.Add(Me.Send_Store)
        Me.Panel1_1.Controls.Add(Me.Text5)
        Me.Panel1_1.Controls.Add(Me.Text2)
        Me.Panel1_1.Controls.Add(Me.B2_134)
        Me.Panel1_1.Controls.Add(Me.B8_7)
        Me.Panel1_1.Controls.Add(Me.B8_9)
        Me.Panel1_1.Controls.Add(Me.B8_5)
        Me.Panel1_1.Controls.Add(Me.B8_1)
        Me.Panel1_1.Controls.Add(Me.B8_3)
        Me.Panel1_1.Controls.Add(Me.Label16)
        Me.Panel1_1.Controls.Add(Me.Label1)
        Me.Panel1_1.Controls.Add(Me.Text6)
        Me.Panel1_1.Controls.Add(Me.Text1)
        Me.Panel1_1.Controls.Add(Me.TextBox1)
        Me.Panel1_1.Controls.Add(Me.DeletingPagesBrowser)
        Me.Panel1_1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1_1.Name = "Panel1_1"
        Me.Panel1_1.Size = New System.Drawing.Size(312, 433)
        Me.Panel1_1.TabIndex = 62
        Me.Panel1_1.Visible = False
        '
        'Send_Store
        '
        Me.Send_Store.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Send_Store.Location = New System.Drawing.Point(32, 120)
        Me.Send_Store.Name = "Send_Store"
        Me.Send_Store.Size = New System.Drawing.Size(252, 22)
        Me.Send_Store.TabIndex = 102
        Me.Send_Store.Text = "Send Store"
        Me.Send_Store.Visible = False
        '
        'Text5
        '
        Me.Text5.Location = New System.Drawing.Point(136, 400)
        Me.Text5.Name = "Text5"
        Me.Text5.Size = New System.Drawing.Size(32, 24)
        Me.Text5.TabIndex = 95
        Me.Text5.Text = Global.Microsoft.VisualBasic.ChrW(10)
        Me.Text5.Visible = False
        '
        'Text2
        '
        Me.Text2.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text2.Location = New System.Drawing.Point(8, 344)
        Me.Text2.Name = "Text2"
        Me.Text2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.Text2.Size = New System.Drawing.Size(224, 48)
        Me.Text2.TabIndex = 94
        Me.Text2.Text = ""
        '
        'Openlist
        '
        Me.Openlist.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FileListColumnHeader1, Me.FileListColumnHeader2, Me.FileListColumnHeader3, Me.FileListColumnHeader4})
        Me.Openlist.Location = New System.Drawing.Point(8, 240)
        Me.Openlist.Name = "Openlist"
        Me.Openlist.Size = New System.Drawing.Size(224, 68)
        Me.Openlist.TabIndex = 97
        Me.Openlist.Visible = False
        '
        'B2_134
        '
        Me.B2_134.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B2_134.Location = New System.Drawing.Point(256, 314)
        Me.B2_134.Name = "B2_134"
        Me.B2_134.Size = New System.Drawing.Size(26, 21)
        Me.B2_134.TabIndex = 92
        Me.B2_134.Text = "000"
        Me.B2_134.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'B8_7
        '
        Me.B8_7.BackColor = System.Drawing.Color.Transparent
        Me.B8_7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B8_7.Location = New System.Drawing.Point(288, 314)
        Me.B8_7.Name = "B8_7"
        Me.B8_7.Size = New System.Drawing.Size(24, 21)
        Me.B8_7.TabIndex = 91
        '
        'B8_9
        '
        Me.B8_9.BackColor = System.Drawing.Color.Transparent
        Me.B8_9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B8_9.Location = New System.Drawing.Point(176, 314)
        Me.B8_9.Name = "B8_9"
        Me.B8_9.Size = New System.Drawing.Size(24, 21)
        Me.B8_9.TabIndex = 90
        '
        'B8_5
        '
        Me.B8_5.BackColor = System.Drawing.Color.Transparent
        Me.B8_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B8_5.Location = New System.Drawing.Point(288, 1)
        Me.B8_5.Name = "B8_5"
        Me.B8_5.Size = New System.Drawing.Size(24, 21)
        Me.B8_5.TabIndex = 89
        '
        'B8_1
        '
        Me.B8_1.BackColor = System.Drawing.Color.Transparent
        Me.B8_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B8_1.Location = New System.Drawing.Point(240, 1)
        Me.B8_1.Name = "B8_1"
        Me.B8_1.Size = New System.Drawing.Size(24, 21)
        Me.B8_1.TabIndex = 88
        '
        'B8_3
        '
        Me.B8_3.BackColor = System.Drawing.Color.Transparent
        Me.B8_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B8_3.Location = New System.Drawing.Point(264, 1)
        Me.B8_3.Name = "B8_3"
        Me.B8_3.Size = New System.Drawing.Size(24, 21)
        Me.B8_3.TabIndex = 87
        '
        'Label16
        '
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label16.Location = New System.Drawing.Point(242, 334)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 99)
        Me.Label16.TabIndex = 83
        '
        'Text6
        '
        Me.Text6.Location = New System.Drawing.Point(2, 400)
        Me.Text6.Name = "Text6"
        Me.Text6.Size = New System.Drawing.Size(296, 24)
        Me.Text6.TabIndex = 93
        Me.Text6.Text = ""
        Me.Text6.Visible = False
        '
        'Text1
        '
        Me.Text1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text1.Location = New System.Drawing.Point(8, 32)
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.Size = New System.Drawing.Size(296, 272)
        Me.Text1.TabIndex = 64
        Me.Text1.Text = "RichTextBox2"
        Me.Text1.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(8, 32)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(296, 272)
        Me.TextBox1.TabIndex = 63
        Me.TextBox1.Text = "RichTextBox1"
        Me.TextBox1.Visible = False
        '
        'DeletingPagesBrowser
        '
        Me.DeletingPagesBrowser.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DeletingPagesBrowser.Controls.Add(Me.GroupBox1)
        Me.DeletingPagesBrowser.Controls.Add(Me.Button6)
        Me.DeletingPagesBrowser.Controls.Add(Me.Button7)
        Me.DeletingPagesBrowser.Controls.Add(Me.Radio2)
        Me.DeletingPagesBrowser.Controls.Add(Me.Radio3)
        Me.DeletingPagesBrowser.Controls.Add(Me.Label40)
        Me.DeletingPagesBrowser.Location = New System.Drawing.Point(8, 32)
        Me.DeletingPagesBrowser.Name = "DeletingPagesBrowser"
        Me.DeletingPagesBrowser.Size = New System.Drawing.Size(296, 272)
        Me.DeletingPagesBrowser.TabIndex = 96
        Me.DeletingPagesBrowser.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PageNumber)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(32, 108)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(232, 72)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Single Page"
        '
        'PageNumber
        '
        Me.PageNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PageNumber.Location = New System.Drawing.Point(144, 32)
        Me.PageNumber.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PageNumber.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PageNumber.Name = "PageNumber"
        Me.PageNumber.Size = New System.Drawing.Size(72, 26)
        Me.PageNumber.TabIndex = 7
        Me.PageNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Location = New System.Drawing.Point(88, 224)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(120, 24)
        Me.Button6.TabIndex = 18
        Me.Button6.Text = "Cancel"
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Location = New System.Drawing.Point(88, 192)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(120, 24)
        Me.Button7.TabIndex = 17
        Me.Button7.Text = "Delete"
        '
        'Radio2
        '
        Me.Radio2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Radio2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio2.Location = New System.Drawing.Point(64, 44)
        Me.Radio2.Name = "Radio2"
        Me.Radio2.Size = New System.Drawing.Size(144, 24)
        Me.Radio2.TabIndex = 15
        Me.Radio2.Text = "Delete all pages"
        '
        'Radio3
        '
        Me.Radio3.Checked = True
        Me.Radio3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Radio3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio3.Location = New System.Drawing.Point(64, 76)
        Me.Radio3.Name = "Radio3"
        Me.Radio3.Size = New System.Drawing.Size(168, 24)
        Me.Radio3.TabIndex = 16
        Me.Radio3.TabStop = True
        Me.Radio3.Text = "Delete Single pages"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Red
        Me.Label40.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.White
        Me.Label40.Location = New System.Drawing.Point(0, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(296, 24)
        Me.Label40.TabIndex = 8
        Me.Label40.Text = "Deleting Pages"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Panel1_3
        '
        Me.Panel1_3.Controls.Add(Me.Label23)
        Me.Panel1_3.Controls.Add(Me.Robo_State1)
        Me.Panel1_3.Location = New System.Drawing.Point(313, 266)
        Me.Panel1_3.Name = "Panel1_3"
        Me.Panel1_3.Size = New System.Drawing.Size(327, 62)
        Me.Panel1_3.TabIndex = 64
        Me.Panel1_3.Visible = False
        '
        'Robo_State1
        '
        Me.Robo_State1.Location = New System.Drawing.Point(17, 0)
        Me.Robo_State1.Name = "Robo_State1"
        Me.Robo_State1.Size = New System.Drawing.Size(185, 62)
        Me.Robo_State1.TabIndex = 59
        '
        'Panel1_4
        '
        Me.Panel1_4.Controls.Add(Me.Label2)
        Me.Panel1_4.Controls.Add(Me.Label28)
        Me.Panel1_4.Controls.Add(Me.VisualInfo)
        Me.Panel1_4.Controls.Add(Me.Label52)
        Me.Panel1_4.Controls.Add(Me.RoboMatic)
        Me.Panel1_4.Controls.Add(Me.AIname)
        Me.Panel1_4.Controls.Add(Me.CrctrP)
        Me.Panel1_4.Controls.Add(Me.CrctrN)
        Me.Panel1_4.Location = New System.Drawing.Point(313, 0)
        Me.Panel1_4.Name = "Panel1_4"
        Me.Panel1_4.Size = New System.Drawing.Size(327, 263)
        Me.Panel1_4.TabIndex = 65
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(224, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(96, 80)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "TTS Enine Disabled"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(224, 144)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(96, 80)
        Me.Label28.TabIndex = 33
        Me.Label28.Text = "Speech Recognition Disabled"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VisualInfo
        '
        Me.VisualInfo.BackColor = System.Drawing.Color.Black
        Me.VisualInfo.Controls.Add(Me.VisualTitle)
        Me.VisualInfo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.VisualInfo.Location = New System.Drawing.Point(5, 10)
        Me.VisualInfo.Name = "VisualInfo"
        Me.VisualInfo.Size = New System.Drawing.Size(210, 240)
        Me.VisualInfo.TabIndex = 63
        Me.VisualInfo.Visible = False
        '
        'VisualTitle
        '
        Me.VisualTitle.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VisualTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.VisualTitle.Location = New System.Drawing.Point(16, 80)
        Me.VisualTitle.Name = "VisualTitle"
        Me.VisualTitle.Size = New System.Drawing.Size(192, 56)
        Me.VisualTitle.TabIndex = 1
        Me.VisualTitle.Text = "000"
        Me.VisualTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.VisualTitle.Visible = False
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(21, 92)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(192, 56)
        Me.Label52.TabIndex = 1
        Me.Label52.Text = "000"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label52.Visible = False
        '
        'RoboMatic
        '
        Me.RoboMatic.ContainingControl = Me
        Me.RoboMatic.Enabled = True
        Me.RoboMatic.Location = New System.Drawing.Point(4, 11)
        Me.RoboMatic.Name = "RoboMatic"
        Me.RoboMatic.OcxState = CType(resources.GetObject("RoboMatic.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RoboMatic.Size = New System.Drawing.Size(212, 240)
        Me.RoboMatic.TabIndex = 3
        '
        'AIname
        '
        Me.AIname.BackColor = System.Drawing.Color.Transparent
        Me.AIname.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AIname.ForeColor = System.Drawing.Color.White
        Me.AIname.Location = New System.Drawing.Point(224, 100)
        Me.AIname.Name = "AIname"
        Me.AIname.Size = New System.Drawing.Size(96, 20)
        Me.AIname.TabIndex = 4
        Me.AIname.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CrctrP
        '
        Me.CrctrP.BackColor = System.Drawing.Color.Transparent
        Me.CrctrP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CrctrP.Location = New System.Drawing.Point(224, 120)
        Me.CrctrP.Name = "CrctrP"
        Me.CrctrP.Size = New System.Drawing.Size(24, 20)
        Me.CrctrP.TabIndex = 5
        '
        'CrctrN
        '
        Me.CrctrN.BackColor = System.Drawing.Color.Transparent
        Me.CrctrN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CrctrN.Location = New System.Drawing.Point(296, 120)
        Me.CrctrN.Name = "CrctrN"
        Me.CrctrN.Size = New System.Drawing.Size(24, 20)
        Me.CrctrN.TabIndex = 6
        '
        'Panel1_2
        '
        Me.Panel1_2.Controls.Add(Me.Label6)
        Me.Panel1_2.Controls.Add(Me.Label10)
        Me.Panel1_2.Controls.Add(Me.Label11)
        Me.Panel1_2.Controls.Add(Me.Label9)
        Me.Panel1_2.Controls.Add(Me.Label8)
        Me.Panel1_2.Controls.Add(Me.Label7)
        Me.Panel1_2.Controls.Add(Me.Label4)
        Me.Panel1_2.Location = New System.Drawing.Point(313, 331)
        Me.Panel1_2.Name = "Panel1_2"
        Me.Panel1_2.Size = New System.Drawing.Size(328, 109)
        Me.Panel1_2.TabIndex = 63
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Check10)
        Me.Panel2.Controls.Add(Me.Check8)
        Me.Panel2.Controls.Add(Me.Check9)
        Me.Panel2.Controls.Add(Me.Check7)
        Me.Panel2.Controls.Add(Me.Label51)
        Me.Panel2.Controls.Add(Me.Label50)
        Me.Panel2.Controls.Add(Me.Label49)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Controls.Add(Me.RoboFo)
        Me.Panel2.Controls.Add(Me.YourFo)
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Controls.Add(Me.Check6)
        Me.Panel2.Controls.Add(Me.Command3)
        Me.Panel2.Controls.Add(Me.Command2)
        Me.Panel2.Controls.Add(Me.File1)
        Me.Panel2.Controls.Add(Me.Check4)
        Me.Panel2.Controls.Add(Me.Check3)
        Me.Panel2.Controls.Add(Me.Check2)
        Me.Panel2.Controls.Add(Me.Check1)
        Me.Panel2.Controls.Add(Me.Check5)
        Me.Panel2.Location = New System.Drawing.Point(159, 108)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(641, 440)
        Me.Panel2.TabIndex = 84
        Me.Panel2.Visible = False
        '
        'Check10
        '
        Me.Check10.ForeColor = System.Drawing.Color.Lime
        Me.Check10.Location = New System.Drawing.Point(448, 156)
        Me.Check10.Name = "Check10"
        Me.Check10.Size = New System.Drawing.Size(56, 16)
        Me.Check10.TabIndex = 38
        Me.Check10.Text = "Italic"
        '
        'Check8
        '
        Me.Check8.ForeColor = System.Drawing.Color.Lime
        Me.Check8.Location = New System.Drawing.Point(448, 132)
        Me.Check8.Name = "Check8"
        Me.Check8.Size = New System.Drawing.Size(56, 16)
        Me.Check8.TabIndex = 37
        Me.Check8.Text = "Italic"
        '
        'Check9
        '
        Me.Check9.ForeColor = System.Drawing.Color.Lime
        Me.Check9.Location = New System.Drawing.Point(400, 156)
        Me.Check9.Name = "Check9"
        Me.Check9.Size = New System.Drawing.Size(48, 16)
        Me.Check9.TabIndex = 36
        Me.Check9.Text = "Bold"
        '
        'Check7
        '
        Me.Check7.ForeColor = System.Drawing.Color.Lime
        Me.Check7.Location = New System.Drawing.Point(400, 132)
        Me.Check7.Name = "Check7"
        Me.Check7.Size = New System.Drawing.Size(48, 16)
        Me.Check7.TabIndex = 35
        Me.Check7.Text = "Bold"
        '
        'Label51
        '
        Me.Label51.ForeColor = System.Drawing.Color.Yellow
        Me.Label51.Location = New System.Drawing.Point(232, 128)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(160, 24)
        Me.Label51.TabIndex = 34
        Me.Label51.Text = "Your font properties"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label50
        '
        Me.Label50.ForeColor = System.Drawing.Color.Yellow
        Me.Label50.Location = New System.Drawing.Point(232, 152)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(160, 24)
        Me.Label50.TabIndex = 33
        Me.Label50.Text = "AI Character font properties"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.ForeColor = System.Drawing.Color.Yellow
        Me.Label49.Location = New System.Drawing.Point(232, 96)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(104, 32)
        Me.Label49.TabIndex = 32
        Me.Label49.Text = "AI Character font"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.ForeColor = System.Drawing.Color.Yellow
        Me.Label48.Location = New System.Drawing.Point(232, 72)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(104, 24)
        Me.Label48.TabIndex = 31
        Me.Label48.Text = "Your font"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RoboFo
        '
        Me.RoboFo.Location = New System.Drawing.Point(344, 101)
        Me.RoboFo.Name = "RoboFo"
        Me.RoboFo.Size = New System.Drawing.Size(144, 22)
        Me.RoboFo.TabIndex = 30
        '
        'YourFo
        '
        Me.YourFo.Location = New System.Drawing.Point(344, 72)
        Me.YourFo.Name = "YourFo"
        Me.YourFo.Size = New System.Drawing.Size(144, 22)
        Me.YourFo.TabIndex = 29
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(368, 252)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(120, 16)
        Me.Button5.TabIndex = 27
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(368, 228)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(120, 16)
        Me.Button4.TabIndex = 26
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(368, 204)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 16)
        Me.Button3.TabIndex = 25
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(368, 180)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 16)
        Me.Button2.TabIndex = 24
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.Color.Transparent
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Command3.ForeColor = System.Drawing.Color.White
        Me.Command3.Location = New System.Drawing.Point(560, 352)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(72, 29)
        Me.Command3.TabIndex = 17
        Me.Command3.Text = "Cancel"
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.Color.Transparent
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Command2.ForeColor = System.Drawing.Color.White
        Me.Command2.Location = New System.Drawing.Point(560, 320)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(72, 29)
        Me.Command2.TabIndex = 16
        Me.Command2.Text = "OK"
        '
        'File1
        '
        Me.File1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.File1.Enabled = False
        Me.File1.Location = New System.Drawing.Point(8, 168)
        Me.File1.Name = "File1"
        Me.File1.Pattern = "*.TJM"
        Me.File1.Size = New System.Drawing.Size(160, 58)
        Me.File1.TabIndex = 15
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.EncycCombo)
        Me.Panel3.Controls.Add(Me.Button10)
        Me.Panel3.Controls.Add(Me.Button9)
        Me.Panel3.Controls.Add(Me.Button8)
        Me.Panel3.Controls.Add(Me.EncycList)
        Me.Panel3.Controls.Add(Me.Encyc1)
        Me.Panel3.ForeColor = System.Drawing.Color.Yellow
        Me.Panel3.Location = New System.Drawing.Point(159, 108)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(641, 440)
        Me.Panel3.TabIndex = 85
        Me.Panel3.Visible = False
        '
        'EncycCombo
        '
        Me.EncycCombo.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.EncycCombo.Items.AddRange(New Object() {"Feature", "Option", "System Operations", "All"})
        Me.EncycCombo.Location = New System.Drawing.Point(120, 80)
        Me.EncycCombo.Name = "EncycCombo"
        Me.EncycCombo.Size = New System.Drawing.Size(216, 22)
        Me.EncycCombo.TabIndex = 5
        Me.EncycCombo.Text = "Select type"
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.LimeGreen
        Me.Button10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.Blue
        Me.Button10.Location = New System.Drawing.Point(16, 136)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(88, 32)
        Me.Button10.TabIndex = 4
        Me.Button10.Text = "Previous"
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.LimeGreen
        Me.Button9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.Blue
        Me.Button9.Location = New System.Drawing.Point(16, 96)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(88, 32)
        Me.Button9.TabIndex = 3
        Me.Button9.Text = "Next"
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.LimeGreen
        Me.Button8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Blue
        Me.Button8.Location = New System.Drawing.Point(16, 176)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(88, 32)
        Me.Button8.TabIndex = 2
        Me.Button8.Text = "Close"
        '
        'EncycList
        '
        Me.EncycList.BackColor = System.Drawing.Color.Black
        Me.EncycList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EncycList.ForeColor = System.Drawing.Color.Lime
        Me.EncycList.ItemHeight = 14
        Me.EncycList.Location = New System.Drawing.Point(120, 131)
        Me.EncycList.Name = "EncycList"
        Me.EncycList.Size = New System.Drawing.Size(218, 238)
        Me.EncycList.TabIndex = 1
        '
        'Encyc1
        '
        Me.Encyc1.BackColor = System.Drawing.Color.Black
        Me.Encyc1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Encyc1.ForeColor = System.Drawing.Color.Yellow
        Me.Encyc1.Location = New System.Drawing.Point(368, 80)
        Me.Encyc1.Name = "Encyc1"
        Me.Encyc1.ReadOnly = True
        Me.Encyc1.Size = New System.Drawing.Size(252, 288)
        Me.Encyc1.TabIndex = 0
        Me.Encyc1.Text = ""
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.MediaList)
        Me.Panel4.Controls.Add(Me.VduScrn)
        Me.Panel4.Controls.Add(Me.hsPosition)
        Me.Panel4.Controls.Add(Me.hsRate)
        Me.Panel4.Controls.Add(Me.hsVol)
        Me.Panel4.Controls.Add(Me.lblFilename)
        Me.Panel4.Controls.Add(Me.lblBPP)
        Me.Panel4.Controls.Add(Me.lblFPos)
        Me.Panel4.Controls.Add(Me.lblDF)
        Me.Panel4.Controls.Add(Me.lblfps)
        Me.Panel4.Controls.Add(Me.lblnfr)
        Me.Panel4.Controls.Add(Me.lblPRate)
        Me.Panel4.Controls.Add(Me.lblPStat)
        Me.Panel4.Controls.Add(Me.B13_1)
        Me.Panel4.Controls.Add(Me.B13_13)
        Me.Panel4.Controls.Add(Me.B13_17)
        Me.Panel4.Controls.Add(Me.B13_9)
        Me.Panel4.Controls.Add(Me.B13_5)
        Me.Panel4.Controls.Add(Me.B13_11)
        Me.Panel4.Controls.Add(Me.B13_3)
        Me.Panel4.Controls.Add(Me.B13_7)
        Me.Panel4.Controls.Add(Me.B13_15)
        Me.Panel4.Controls.Add(Me.Button12)
        Me.Panel4.Controls.Add(Me.Button11)
        Me.Panel4.Controls.Add(Me.Button1)
        Me.Panel4.ForeColor = System.Drawing.Color.White
        Me.Panel4.Location = New System.Drawing.Point(159, 108)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(641, 440)
        Me.Panel4.TabIndex = 86
        Me.Panel4.Visible = False
        '
        'MediaList
        '
        Me.MediaList.BackColor = System.Drawing.Color.Navy
        Me.MediaList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MediaList.ForeColor = System.Drawing.Color.White
        Me.MediaList.ItemHeight = 14
        Me.MediaList.Location = New System.Drawing.Point(24, 168)
        Me.MediaList.Name = "MediaList"
        Me.MediaList.Size = New System.Drawing.Size(248, 156)
        Me.MediaList.TabIndex = 17
        '
        'VduScrn
        '
        Me.VduScrn.BackColor = System.Drawing.Color.Black
        Me.VduScrn.Location = New System.Drawing.Point(296, 72)
        Me.VduScrn.Name = "VduScrn"
        Me.VduScrn.Size = New System.Drawing.Size(320, 240)
        Me.VduScrn.TabIndex = 18
        '
        'hsPosition
        '
        Me.hsPosition.Location = New System.Drawing.Point(296, 320)
        Me.hsPosition.Name = "hsPosition"
        Me.hsPosition.Size = New System.Drawing.Size(320, 17)
        Me.hsPosition.TabIndex = 19
        '
        'hsRate
        '
        Me.hsRate.Location = New System.Drawing.Point(24, 368)
        Me.hsRate.Name = "hsRate"
        Me.hsRate.Size = New System.Drawing.Size(120, 17)
        Me.hsRate.TabIndex = 20
        '
        'hsVol
        '
        Me.hsVol.Location = New System.Drawing.Point(152, 368)
        Me.hsVol.Name = "hsVol"
        Me.hsVol.Size = New System.Drawing.Size(120, 17)
        Me.hsVol.TabIndex = 21
        '
        'lblFilename
        '
        Me.lblFilename.Location = New System.Drawing.Point(296, 344)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(160, 20)
        Me.lblFilename.TabIndex = 22
        '
        'lblBPP
        '
        Me.lblBPP.Location = New System.Drawing.Point(296, 364)
        Me.lblBPP.Name = "lblBPP"
        Me.lblBPP.Size = New System.Drawing.Size(160, 20)
        Me.lblBPP.TabIndex = 23
        '
        'lblFPos
        '
        Me.lblFPos.Location = New System.Drawing.Point(296, 384)
        Me.lblFPos.Name = "lblFPos"
        Me.lblFPos.Size = New System.Drawing.Size(160, 20)
        Me.lblFPos.TabIndex = 24
        '
        'lblDF
        '
        Me.lblDF.Location = New System.Drawing.Point(296, 404)
        Me.lblDF.Name = "lblDF"
        Me.lblDF.Size = New System.Drawing.Size(160, 20)
        Me.lblDF.TabIndex = 25
        '
        'lblfps
        '
        Me.lblfps.Location = New System.Drawing.Point(456, 344)
        Me.lblfps.Name = "lblfps"
        Me.lblfps.Size = New System.Drawing.Size(160, 20)
        Me.lblfps.TabIndex = 26
        '
        'lblnfr
        '
        Me.lblnfr.Location = New System.Drawing.Point(456, 364)
        Me.lblnfr.Name = "lblnfr"
        Me.lblnfr.Size = New System.Drawing.Size(160, 20)
        Me.lblnfr.TabIndex = 27
        '
        'lblPRate
        '
        Me.lblPRate.Location = New System.Drawing.Point(456, 384)
        Me.lblPRate.Name = "lblPRate"
        Me.lblPRate.Size = New System.Drawing.Size(160, 20)
        Me.lblPRate.TabIndex = 28
        '
        'lblPStat
        '
        Me.lblPStat.Location = New System.Drawing.Point(456, 404)
        Me.lblPStat.Name = "lblPStat"
        Me.lblPStat.Size = New System.Drawing.Size(160, 20)
        Me.lblPStat.TabIndex = 29
        '
        'B13_1
        '
        Me.B13_1.BackColor = System.Drawing.Color.Transparent
        Me.B13_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B13_1.Location = New System.Drawing.Point(24, 336)
        Me.B13_1.Name = "B13_1"
        Me.B13_1.Size = New System.Drawing.Size(24, 24)
        Me.B13_1.TabIndex = 30
        '
        'B13_13
        '
        Me.B13_13.BackColor = System.Drawing.Color.Transparent
        Me.B13_13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B13_13.Location = New System.Drawing.Point(52, 336)
        Me.B13_13.Name = "B13_13"
        Me.B13_13.Size = New System.Drawing.Size(24, 24)
        Me.B13_13.TabIndex = 31
        '
        'B13_17
        '
        Me.B13_17.BackColor = System.Drawing.Color.Transparent
        Me.B13_17.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B13_17.Location = New System.Drawing.Point(80, 336)
        Me.B13_17.Name = "B13_17"
        Me.B13_17.Size = New System.Drawing.Size(24, 24)
        Me.B13_17.TabIndex = 32
        '
        'B13_9
        '
        Me.B13_9.BackColor = System.Drawing.Color.Transparent
        Me.B13_9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B13_9.Location = New System.Drawing.Point(108, 336)
        Me.B13_9.Name = "B13_9"
        Me.B13_9.Size = New System.Drawing.Size(24, 24)
        Me.B13_9.TabIndex = 33
        '
        'B13_5
        '
        Me.B13_5.BackColor = System.Drawing.Color.Transparent
        Me.B13_5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B13_5.Location = New System.Drawing.Point(136, 336)
        Me.B13_5.Name = "B13_5"
        Me.B13_5.Size = New System.Drawing.Size(24, 24)
        Me.B13_5.TabIndex = 34
        '
        'B13_11
        '
        Me.B13_11.BackColor = System.Drawing.Color.Transparent
        Me.B13_11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B13_11.Location = New System.Drawing.Point(164, 336)
        Me.B13_11.Name = "B13_11"
        Me.B13_11.Size = New System.Drawing.Size(24, 24)
        Me.B13_11.TabIndex = 35
        '
        'B13_3
        '
        Me.B13_3.BackColor = System.Drawing.Color.Transparent
        Me.B13_3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B13_3.Location = New System.Drawing.Point(192, 336)
        Me.B13_3.Name = "B13_3"
        Me.B13_3.Size = New System.Drawing.Size(24, 24)
        Me.B13_3.TabIndex = 36
        '
        'B13_7
        '
        Me.B13_7.BackColor = System.Drawing.Color.Transparent
        Me.B13_7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B13_7.Location = New System.Drawing.Point(220, 336)
        Me.B13_7.Name = "B13_7"
        Me.B13_7.Size = New System.Drawing.Size(24, 24)
        Me.B13_7.TabIndex = 37
        '
        'B13_15
        '
        Me.B13_15.BackColor = System.Drawing.Color.Transparent
        Me.B13_15.Cursor = System.Windows.Forms.Cursors.Hand
        Me.B13_15.Location = New System.Drawing.Point(248, 336)
        Me.B13_15.Name = "B13_15"
        Me.B13_15.Size = New System.Drawing.Size(24, 24)
        Me.B13_15.TabIndex = 38
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(24, 72)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(120, 23)
        Me.Button12.TabIndex = 10
        Me.Button12.Text = "Import Learning File"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(152, 72)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(120, 23)
        Me.Button11.TabIndex = 9
        Me.Button11.Text = "Backup Learning File"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(24, 104)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(248, 23)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "Clear RoboMatic Mind"
        '
        'Color1
        '
        Me.Color1.AnyColor = True
        Me.Color1.FullOpen = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.R_Butt1)
        Me.Panel6.Controls.Add(Me.R_Butt6)
        Me.Panel6.Controls.Add(Me.R_Butt3)
        Me.Panel6.Controls.Add(Me.R_Butt2)
        Me.Panel6.Controls.Add(Me.R_Butt5)
        Me.Panel6.Controls.Add(Me.R_Butt4)
        Me.Panel6.Controls.Add(Me.R_Butt7)
        Me.Panel6.Controls.Add(Me.RBforward)
        Me.Panel6.Controls.Add(Me.RBback)
        Me.Panel6.Controls.Add(Me.RoboBook)
        Me.Panel6.Location = New System.Drawing.Point(159, 108)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(641, 440)
        Me.Panel6.TabIndex = 88
        Me.Panel6.Visible = False
        '
        'R_Butt1
        '
        Me.R_Butt1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.R_Butt1.Location = New System.Drawing.Point(8, 88)
        Me.R_Butt1.Name = "R_Butt1"
        Me.R_Butt1.Size = New System.Drawing.Size(87, 32)
        Me.R_Butt1.TabIndex = 98
        Me.R_Butt1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'R_Butt6
        '
        Me.R_Butt6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.R_Butt6.Location = New System.Drawing.Point(8, 288)
        Me.R_Butt6.Name = "R_Butt6"
        Me.R_Butt6.Size = New System.Drawing.Size(87, 32)
        Me.R_Butt6.TabIndex = 97
        Me.R_Butt6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'R_Butt3
        '
        Me.R_Butt3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.R_Butt3.Location = New System.Drawing.Point(8, 168)
        Me.R_Butt3.Name = "R_Butt3"
        Me.R_Butt3.Size = New System.Drawing.Size(87, 32)
        Me.R_Butt3.TabIndex = 96
        Me.R_Butt3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'R_Butt2
        '
        Me.R_Butt2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.R_Butt2.Location = New System.Drawing.Point(8, 128)
        Me.R_Butt2.Name = "R_Butt2"
        Me.R_Butt2.Size = New System.Drawing.Size(87, 32)
        Me.R_Butt2.TabIndex = 95
        Me.R_Butt2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'R_Butt5
        '
        Me.R_Butt5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.R_Butt5.Location = New System.Drawing.Point(8, 248)
        Me.R_Butt5.Name = "R_Butt5"
        Me.R_Butt5.Size = New System.Drawing.Size(87, 32)
        Me.R_Butt5.TabIndex = 94
        Me.R_Butt5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'R_Butt4
        '
        Me.R_Butt4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.R_Butt4.Location = New System.Drawing.Point(8, 208)
        Me.R_Butt4.Name = "R_Butt4"
        Me.R_Butt4.Size = New System.Drawing.Size(87, 32)
        Me.R_Butt4.TabIndex = 93
        Me.R_Butt4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'R_Butt7
        '
        Me.R_Butt7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.R_Butt7.Location = New System.Drawing.Point(8, 328)
        Me.R_Butt7.Name = "R_Butt7"
        Me.R_Butt7.Size = New System.Drawing.Size(87, 32)
        Me.R_Butt7.TabIndex = 92
        Me.R_Butt7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RBforward
        '
        Me.RBforward.BackColor = System.Drawing.Color.Transparent
        Me.RBforward.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBforward.Enabled = False
        Me.RBforward.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBforward.Location = New System.Drawing.Point(392, 400)
        Me.RBforward.Name = "RBforward"
        Me.RBforward.Size = New System.Drawing.Size(32, 33)
        Me.RBforward.TabIndex = 90
        Me.RBforward.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RBback
        '
        Me.RBback.BackColor = System.Drawing.Color.Transparent
        Me.RBback.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RBback.Enabled = False
        Me.RBback.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBback.Location = New System.Drawing.Point(344, 400)
        Me.RBback.Name = "RBback"
        Me.RBback.Size = New System.Drawing.Size(32, 33)
        Me.RBback.TabIndex = 89
        Me.RBback.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RoboBook
        '
        Me.RoboBook.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RoboBook.ContainingControl = Me
        Me.RoboBook.Enabled = True
        Me.RoboBook.ImeMode = System.Windows.Forms.ImeMode.On
        Me.RoboBook.Location = New System.Drawing.Point(100, 62)
        Me.RoboBook.OcxState = CType(resources.GetObject("RoboBook.OcxState"), System.Windows.Forms.AxHost.State)
        Me.RoboBook.RightToLeft = False
        Me.RoboBook.Size = New System.Drawing.Size(532, 320)
        Me.RoboBook.TabIndex = 91
        '
        'ReservedTimer
        '
        Me.ReservedTimer.Interval = 1000
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(248, 536)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(128, 17)
        Me.Label17.TabIndex = 92
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(8, 504)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(136, 64)
        Me.Label22.TabIndex = 94
        Me.Label22.Text = "System is working from 0000 minutes"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tray_Menu
        '
        Me.Tray_Menu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Tray_Restore, Me.Tray_Register, Me.Tray_Features, Me.MenuItem3, Me.Tray_Options, Me.Tray_Media, Me.MenuItem4, Me.Tray_Chat, Me.MenuItem1, Me.Tray_History, Me.Tray_Encyclopedia, Me.Tray_RM_Book, Me.MenuItem2, Me.Tray_Credits, Me.Tray_Restart, Me.Tray_Exit})
        Me.Tray_Menu.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'Tray_Restore
        '
        Me.Tray_Restore.DefaultItem = True
        Me.Tray_Restore.Index = 0
        Me.Tray_Restore.Text = "&Restore ..."
        '
        'Tray_Register
        '
        Me.Tray_Register.Index = 1
        Me.Tray_Register.Text = "Reg&ister now"
        Me.Tray_Register.Visible = False
        '
        'Tray_Features
        '
        Me.Tray_Features.Index = 2
        Me.Tray_Features.Text = "&Full features"
        Me.Tray_Features.Visible = False
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 3
        Me.MenuItem3.Text = "-"
        '
        'Tray_Options
        '
        Me.Tray_Options.Index = 4
        Me.Tray_Options.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Tray_Dis_His, Me.Tray_Dis_TTS, Me.Tray_Character})
        Me.Tray_Options.Text = "&Options"
        '
        'Tray_Dis_His
        '
        Me.Tray_Dis_His.Index = 0
        Me.Tray_Dis_His.Text = "Disable &History"
        '
        'Tray_Dis_TTS
        '
        Me.Tray_Dis_TTS.Index = 1
        Me.Tray_Dis_TTS.Text = "Disable &TTS"
        '
        'Tray_Character
        '
        Me.Tray_Character.Index = 2
        Me.Tray_Character.Text = "&Character"
        '
        'Tray_Media
        '
        Me.Tray_Media.Index = 5
        Me.Tray_Media.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Tray_Open_Music, Me.Tray_Add_Music, Me.MenuItem6, Me.Tray_Play_Music, Me.Tray_Pause_Music, Me.Tray_Stop_Music, Me.MenuItem5, Me.Tray_Next_Music, Me.Tray_Pre_Music})
        Me.Tray_Media.Text = "Me&dia Center"
        '
        'Tray_Open_Music
        '
        Me.Tray_Open_Music.Index = 0
        Me.Tray_Open_Music.Text = "&Open Music"
        '
        'Tray_Add_Music
        '
        Me.Tray_Add_Music.Index = 1
        Me.Tray_Add_Music.Text = "&Add Music"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 2
        Me.MenuItem6.Text = "-"
        '
        'Tray_Play_Music
        '
        Me.Tray_Play_Music.Index = 3
        Me.Tray_Play_Music.RadioCheck = True
        Me.Tray_Play_Music.Text = "P&lay Music"
        '
        'Tray_Pause_Music
        '
        Me.Tray_Pause_Music.Index = 4
        Me.Tray_Pause_Music.RadioCheck = True
        Me.Tray_Pause_Music.Text = "&Pause Music"
        '
        'Tray_Stop_Music
        '
        Me.Tray_Stop_Music.Index = 5
        Me.Tray_Stop_Music.RadioCheck = True
        Me.Tray_Stop_Music.Text = "&Stop Music"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 6
        Me.MenuItem5.Text = "-"
        '
        'Tray_Next_Music
        '
        Me.Tray_Next_Music.Index = 7
        Me.Tray_Next_Music.Text = "&Next Music"
        '
        'Tray_Pre_Music
        '
        Me.Tray_Pre_Music.Index = 8
        Me.Tray_Pre_Music.Text = "P&re Music"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 6
        Me.MenuItem4.Text = "-"
        '
        'Tray_Chat
        '
        Me.Tray_Chat.Checked = True
        Me.Tray_Chat.Index = 7
        Me.Tray_Chat.Text = "&Voice Chat ..."
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 8
        Me.MenuItem1.Text = "-"
        '
        'Tray_History
        '
        Me.Tray_History.Index = 9
        Me.Tray_History.Text = "My &History ..."
        '
        'Tray_Encyclopedia
        '
        Me.Tray_Encyclopedia.Index = 10
        Me.Tray_Encyclopedia.Text = "&Encyclopedia"
        '
        'Tray_RM_Book
        '
        Me.Tray_RM_Book.Index = 11
        Me.Tray_RM_Book.Text = "RoboMatic &Book"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 12
        Me.MenuItem2.Text = "-"
        '
        'Tray_Credits
        '
        Me.Tray_Credits.Index = 13
        Me.Tray_Credits.Text = "&Credits ..."
        '
        'Tray_Restart
        '
        Me.Tray_Restart.Index = 14
        Me.Tray_Restart.Text = "Re&start program"
        '
        'Tray_Exit
        '
        Me.Tray_Exit.Index = 15
        Me.Tray_Exit.Text = "E&xit RoboMatic X1"
        '
        'Launch_Mnu
        '
        Me.Launch_Mnu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Lnch_SideBar, Me.Lnch_WU, Me.Lnch_ie, Me.Lnch_Sep1, Me.Lnch_RM, Me.Lnch_Operations, Me.Lnch_Sep2, Me.Lnch_Prog, Me.Lnch_Doc, Me.Lnch_Settings, Me.Lnch_Search, Me.Lnch_Help, Me.Lnch_Run, Me.Lnch_Sep3, Me.Lnch_Ex_RM, Me.Lnch_Sep4, Me.Lnch_ShutDown})
        '
        'Lnch_SideBar
        '
        Me.Lnch_SideBar.Index = 0
        Me.Lnch_SideBar.OwnerDraw = True
        Me.Lnch_SideBar.Text = "RoboMatic X1"
        '
        'Lnch_WU
        '
        Me.Lnch_WU.Index = 1
        Me.Lnch_WU.BarBreak = True
        Me.Lnch_WU.Text = "Windows Update"
        '
        'Lnch_ie
        '
        Me.Lnch_ie.Index = 2
        Me.Lnch_ie.Text = "Internet Explorer"
        '
        'Lnch_Sep1
        '
        Me.Lnch_Sep1.Index = 3
        Me.Lnch_Sep1.Text = "-"
        '
        'Lnch_RM
        '
        Me.Lnch_RM.Index = 4
        Me.Lnch_RM.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Lnch_Strt, Me.Lnch_Res, Me.Lnch_MC, Me.Lnch_Ency, Me.Lnch_Op, Me.Lnch_RMB, Me.Lnch_Cre})
        Me.Lnch_RM.Text = "RoboMatic X1"
        '
        'Lnch_Strt
        '
        Me.Lnch_Strt.Index = 0
        Me.Lnch_Strt.Text = "Start"
        '
        'Lnch_Res
        '
        Me.Lnch_Res.Index = 1
        Me.Lnch_Res.Text = "Restart"
        '
        'Lnch_MC
        '
        Me.Lnch_MC.Index = 2
        Me.Lnch_MC.Text = "Media Center"
        '
        'Lnch_Ency
        '
        Me.Lnch_Ency.Index = 3
        Me.Lnch_Ency.Text = "Encyclopedia"
        '
        'Lnch_Op
        '
        Me.Lnch_Op.Index = 4
        Me.Lnch_Op.Text = "Options"
        '
        'Lnch_RMB
        '
        Me.Lnch_RMB.Index = 5
        Me.Lnch_RMB.Text = "RoboMatic Book"
        '
        'Lnch_Cre
        '
        Me.Lnch_Cre.Index = 6
        Me.Lnch_Cre.Text = "Credits"
        '
        'Lnch_Operations
        '
        Me.Lnch_Operations.Index = 5
        Me.Lnch_Operations.Text = "Operations"
        '
        'Lnch_Sep2
        '
        Me.Lnch_Sep2.Index = 6
        Me.Lnch_Sep2.Text = "-"
        '
        'Lnch_Prog
        '
        Me.Lnch_Prog.Index = 7
        Me.Lnch_Prog.Text = "Programs"
        '
        'Lnch_Doc
        '
        Me.Lnch_Doc.Index = 8
        Me.Lnch_Doc.Text = "Documents"
        '
        'Lnch_Settings
        '
        Me.Lnch_Settings.Index = 9
        Me.Lnch_Settings.Text = "Settings"
        '
        'Lnch_Search
        '
        Me.Lnch_Search.Index = 10
        Me.Lnch_Search.Text = "Search"
        '
        'Lnch_Help
        '
        Me.Lnch_Help.Index = 11
        Me.Lnch_Help.Text = "Help"
        '
        'Lnch_Run
        '
        Me.Lnch_Run.Index = 12
        Me.Lnch_Run.Text = "Run..."
        '
        'Lnch_Sep3
        '
        Me.Lnch_Sep3.Index = 13
        Me.Lnch_Sep3.Text = "-"
        '
        'Lnch_Ex_RM
        '
        Me.Lnch_Ex_RM.Index = 14
        Me.Lnch_Ex_RM.Text = "Exit RoboMatic X1"
        '
        'Lnch_Sep4
        '
        Me.Lnch_Sep4.Index = 15
        Me.Lnch_Sep4.Text = "-"
        '
        'Lnch_ShutDown
        '
        Me.Lnch_ShutDown.Index = 16
        Me.Lnch_ShutDown.Text = "Shut Down..."
        '
        'RoboMedia
        '
        Me.RoboMedia.SynchronizingObject = Me
        '
        'SystemTray
        '
        Me.SystemTray.ContextMenu = Me.Tray_Menu
        Me.SystemTray.Icon = CType(resources.GetObject("SystemTray.Icon"), System.Drawing.Icon)
        Me.SystemTray.Text = "RoboMatic X1 ( Operating System Assistant )"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.LaunchButt)
        Me.Controls.Add(Me.Mnge_Exp)
        Me.Controls.Add(Me.NewExp)
        Me.Controls.Add(Me.AIBC)
        Me.Controls.Add(Me.B2_135)
        Me.Controls.Add(Me.B2_136)
        Me.Controls.Add(Me.B2_137)
        Me.Controls.Add(Me.B2_138)
        Me.Controls.Add(Me.B2_139)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.DatTim)
        Me.Controls.Add(Me.AIEvent)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.State)
        Me.Controls.Add(Me.Tip)
        Me.Controls.Add(Me.B2_9)
        Me.Controls.Add(Me.B2_5)
        Me.Controls.Add(Me.B2_3)
        Me.Controls.Add(Me.B2_7)
        Me.Controls.Add(Me.B2_13)
        Me.Controls.Add(Me.B2_11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.B2_1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel6)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 80)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1_1.ResumeLayout(False)
        Me.DeletingPagesBrowser.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PageNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1_3.ResumeLayout(False)
        Me.Panel1_4.ResumeLayout(False)
        Me.VisualInfo.ResumeLayout(False)
        CType(Me.RoboMatic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1_2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.RoboBook, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RoboMedia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
