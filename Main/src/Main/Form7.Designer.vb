Namespace Main
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form7
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form7))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ESC = New System.Windows.Forms.TextBox
        Me.flashBrowser = New System.Windows.Forms.Timer(Me.components)
        Me.Flash = New AxShockwaveFlashObjects.AxShockwaveFlash
        Me.SoundPlayer4 = New AxShockwaveFlashObjects.AxShockwaveFlash
        CType(Me.Flash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SoundPlayer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ESC
        '
        Me.ESC.Location = New System.Drawing.Point(-16, -16)
        Me.ESC.Name = "ESC"
        Me.ESC.Size = New System.Drawing.Size(16, 20)
        Me.ESC.TabIndex = 92
        Me.ESC.Text = ""
        '
        'Flash
        '
        Me.Flash.BackColor = System.Drawing.Color.FromArgb(CType(128, Byte), CType(128, Byte), CType(128, Byte))
        Me.Flash.Enabled = True
        Me.Flash.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Flash.Location = New System.Drawing.Point(0, 0)
        Me.Flash.Name = "Flash"
        Me.Flash.OcxState = CType(resources.GetObject("Flash.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Flash.Size = New System.Drawing.Size(800, 600)
        Me.Flash.TabIndex = 93
        '
        'SoundPlayer4
        '
        Me.SoundPlayer4.Enabled = True
        Me.SoundPlayer4.Location = New System.Drawing.Point(304, -232)
        Me.SoundPlayer4.Name = "SoundPlayer4"
        Me.SoundPlayer4.OcxState = CType(resources.GetObject("SoundPlayer4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SoundPlayer4.Size = New System.Drawing.Size(192, 202)
        Me.SoundPlayer4.TabIndex = 94
        '
        'Form7
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.Flash)
        Me.Controls.Add(Me.ESC)
        Me.Controls.Add(Me.SoundPlayer4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 21)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form7"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RoboMatic X1"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Sienna
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.Flash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SoundPlayer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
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
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents ESC As System.Windows.Forms.TextBox
	Friend WithEvents flashBrowser As System.Windows.Forms.Timer
	Friend WithEvents Flash As AxShockwaveFlashObjects.AxShockwaveFlash
	Friend WithEvents SoundPlayer4 As AxShockwaveFlashObjects.AxShockwaveFlash
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	
#End Region 
	
End Class
End Namespace
