Partial Class Editing_Form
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
	
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents Button4 As System.Windows.Forms.Button
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
	Friend WithEvents Button3 As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Editing_Form))
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.Button2 = New System.Windows.Forms.Button
		Me.Button1 = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.Panel2 = New System.Windows.Forms.Panel
		Me.Button3 = New System.Windows.Forms.Button
		Me.TextBox1 = New System.Windows.Forms.TextBox
		Me.Button4 = New System.Windows.Forms.Button
		Me.Label2 = New System.Windows.Forms.Label
		Me.Panel1.SuspendLayout()
		Me.Panel2.SuspendLayout()
		Me.SuspendLayout()
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.Transparent
		Me.Panel1.Controls.Add(Me.Button2)
		Me.Panel1.Controls.Add(Me.Button1)
		Me.Panel1.Controls.Add(Me.Label1)
		Me.Panel1.Location = New System.Drawing.Point(0, 0)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(416, 144)
		Me.Panel1.TabIndex = 5
		'
		'Button2
		'
		Me.Button2.BackColor = System.Drawing.Color.RoyalBlue
		Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Button2.ForeColor = System.Drawing.Color.Yellow
		Me.Button2.Location = New System.Drawing.Point(293, 89)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(80, 24)
		Me.Button2.TabIndex = 8
		Me.Button2.Text = "Cancel"
		'
		'Button1
		'
		Me.Button1.BackColor = System.Drawing.Color.RoyalBlue
		Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Button1.ForeColor = System.Drawing.Color.Yellow
		Me.Button1.Location = New System.Drawing.Point(207, 89)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(80, 24)
		Me.Button1.TabIndex = 7
		Me.Button1.Text = "Delete"
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.White
		Me.Label1.Location = New System.Drawing.Point(4, 38)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(364, 42)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "Test"
		'
		'Panel2
		'
		Me.Panel2.BackColor = System.Drawing.Color.Transparent
		Me.Panel2.Controls.Add(Me.Button3)
		Me.Panel2.Controls.Add(Me.TextBox1)
		Me.Panel2.Controls.Add(Me.Button4)
		Me.Panel2.Controls.Add(Me.Label2)
		Me.Panel2.Location = New System.Drawing.Point(0, 0)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(416, 144)
		Me.Panel2.TabIndex = 5
		'
		'Button3
		'
		Me.Button3.BackColor = System.Drawing.Color.RoyalBlue
		Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Button3.ForeColor = System.Drawing.Color.Yellow
		Me.Button3.Location = New System.Drawing.Point(291, 89)
		Me.Button3.Name = "Button3"
		Me.Button3.Size = New System.Drawing.Size(80, 24)
		Me.Button3.TabIndex = 4
		Me.Button3.Text = "Cancel"
		'
		'TextBox1
		'
		Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.TextBox1.Location = New System.Drawing.Point(8, 64)
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New System.Drawing.Size(363, 21)
		Me.TextBox1.TabIndex = 3
		Me.TextBox1.Text = ""
		'
		'Button4
		'
		Me.Button4.BackColor = System.Drawing.Color.RoyalBlue
		Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.Button4.ForeColor = System.Drawing.Color.Yellow
		Me.Button4.Location = New System.Drawing.Point(206, 89)
		Me.Button4.Name = "Button4"
		Me.Button4.Size = New System.Drawing.Size(80, 24)
		Me.Button4.TabIndex = 2
		Me.Button4.Text = "Rename"
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.White
		Me.Label2.Location = New System.Drawing.Point(7, 36)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(361, 24)
		Me.Label2.TabIndex = 0
		Me.Label2.Text = "Enter new name you want here . . ."
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Editing_Form
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.ClientSize = New System.Drawing.Size(378, 118)
		Me.Controls.Add(Me.Panel2)
		Me.Controls.Add(Me.Panel1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Name = "Editing_Form"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Editing_Form"
		Me.TopMost = True
		Me.Panel1.ResumeLayout(False)
		Me.Panel2.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
End Class
