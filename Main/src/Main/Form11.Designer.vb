Namespace Main
Partial Class Form11
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form11))
        Me.Conv = New System.Windows.Forms.RichTextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.HISPAGE = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.HISButton8 = New System.Windows.Forms.Button
        Me.HISButton7 = New System.Windows.Forms.Button
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.HISBUTTON6 = New System.Windows.Forms.Button
        Me.HISBUTTON5 = New System.Windows.Forms.Button
        Me.HISBUTTON2 = New System.Windows.Forms.Button
        Me.Label70 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.User = New System.Windows.Forms.ComboBox
        Me.Pass = New System.Windows.Forms.TextBox
        Me.Warn = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Err = New System.Windows.Forms.Label
        Me.Rep = New System.Windows.Forms.Label
        Me.Oper = New System.Windows.Forms.Label
        Me.AEHLastState = New System.Windows.Forms.Label
        Me.UserName = New System.Windows.Forms.Label
        Me.RoboName = New System.Windows.Forms.Label
        Me.AEHTime = New System.Windows.Forms.Label
        Me.AEHDate = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Scroll2 = New System.Windows.Forms.VScrollBar
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Scroll1 = New System.Windows.Forms.VScrollBar
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Conv
        '
        Me.Conv.BackColor = System.Drawing.Color.White
        Me.Conv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Conv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Conv.Location = New System.Drawing.Point(424, 86)
        Me.Conv.Name = "Conv"
        Me.Conv.ReadOnly = True
        Me.Conv.Size = New System.Drawing.Size(312, 288)
        Me.Conv.TabIndex = 189
        Me.Conv.Text = "RichTextBox1"
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label49.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(216, 280)
        Me.Label49.Name = "Label49"
        Me.Label49.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label49.Size = New System.Drawing.Size(88, 16)
        Me.Label49.TabIndex = 181
        Me.Label49.Text = "All Operations"
        '
        'HISPAGE
        '
        Me.HISPAGE.BackColor = System.Drawing.Color.DimGray
        Me.HISPAGE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HISPAGE.Cursor = System.Windows.Forms.Cursors.Default
        Me.HISPAGE.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HISPAGE.ForeColor = System.Drawing.Color.White
        Me.HISPAGE.Location = New System.Drawing.Point(200, 336)
        Me.HISPAGE.Name = "HISPAGE"
        Me.HISPAGE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HISPAGE.Size = New System.Drawing.Size(56, 24)
        Me.HISPAGE.TabIndex = 172
        Me.HISPAGE.Text = "000 / 000"
        Me.HISPAGE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Black
        Me.Label54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label54.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label54.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.White
        Me.Label54.Location = New System.Drawing.Point(160, 336)
        Me.Label54.Name = "Label54"
        Me.Label54.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label54.Size = New System.Drawing.Size(40, 24)
        Me.Label54.TabIndex = 171
        Me.Label54.Text = "Page"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HISButton8
        '
        Me.HISButton8.BackColor = System.Drawing.Color.Silver
        Me.HISButton8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HISButton8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HISButton8.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HISButton8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HISButton8.Location = New System.Drawing.Point(696, 1)
        Me.HISButton8.Name = "HISButton8"
        Me.HISButton8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HISButton8.Size = New System.Drawing.Size(24, 23)
        Me.HISButton8.TabIndex = 170
        Me.HISButton8.Text = ">"
        '
        'HISButton7
        '
        Me.HISButton7.BackColor = System.Drawing.Color.Silver
        Me.HISButton7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HISButton7.Enabled = False
        Me.HISButton7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HISButton7.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HISButton7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HISButton7.Location = New System.Drawing.Point(576, 1)
        Me.HISButton7.Name = "HISButton7"
        Me.HISButton7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HISButton7.Size = New System.Drawing.Size(24, 23)
        Me.HISButton7.TabIndex = 169
        Me.HISButton7.Text = "<"
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.DimGray
        Me.Label55.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label55.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label55.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.Location = New System.Drawing.Point(600, 1)
        Me.Label55.Name = "Label55"
        Me.Label55.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label55.Size = New System.Drawing.Size(96, 23)
        Me.Label55.TabIndex = 168
        Me.Label55.Text = "Guest events"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label56.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Location = New System.Drawing.Point(16, 232)
        Me.Label56.Name = "Label56"
        Me.Label56.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label56.Size = New System.Drawing.Size(136, 16)
        Me.Label56.TabIndex = 164
        Me.Label56.Text = "Time of conversation"
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label59.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label59.Location = New System.Drawing.Point(16, 256)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label59.Size = New System.Drawing.Size(200, 16)
        Me.Label59.TabIndex = 156
        Me.Label59.Text = "Last Robo state in this page"
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(16, 184)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(192, 16)
        Me.Label60.TabIndex = 153
        Me.Label60.Text = "Robo name"
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label62.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label62.Location = New System.Drawing.Point(16, 208)
        Me.Label62.Name = "Label62"
        Me.Label62.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label62.Size = New System.Drawing.Size(120, 16)
        Me.Label62.TabIndex = 144
        Me.Label62.Text = "Date of conversation"
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label63.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label63.Location = New System.Drawing.Point(16, 160)
        Me.Label63.Name = "Label63"
        Me.Label63.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label63.Size = New System.Drawing.Size(184, 16)
        Me.Label63.TabIndex = 147
        Me.Label63.Text = "User name"
        '
        'HISBUTTON6
        '
        Me.HISBUTTON6.BackColor = System.Drawing.Color.Maroon
        Me.HISBUTTON6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HISBUTTON6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HISBUTTON6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HISBUTTON6.ForeColor = System.Drawing.Color.White
        Me.HISBUTTON6.Location = New System.Drawing.Point(640, 48)
        Me.HISBUTTON6.Name = "HISBUTTON6"
        Me.HISBUTTON6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HISBUTTON6.Size = New System.Drawing.Size(96, 24)
        Me.HISBUTTON6.TabIndex = 142
        Me.HISBUTTON6.Text = "Clear History"
        '
        'HISBUTTON5
        '
        Me.HISBUTTON5.BackColor = System.Drawing.Color.Silver
        Me.HISBUTTON5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HISBUTTON5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HISBUTTON5.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HISBUTTON5.ForeColor = System.Drawing.Color.Black
        Me.HISBUTTON5.Location = New System.Drawing.Point(104, 336)
        Me.HISBUTTON5.Name = "HISBUTTON5"
        Me.HISBUTTON5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HISBUTTON5.Size = New System.Drawing.Size(56, 24)
        Me.HISBUTTON5.TabIndex = 141
        Me.HISBUTTON5.Text = "<<"
        '
        'HISBUTTON2
        '
        Me.HISBUTTON2.BackColor = System.Drawing.Color.Silver
        Me.HISBUTTON2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HISBUTTON2.Enabled = False
        Me.HISBUTTON2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.HISBUTTON2.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HISBUTTON2.ForeColor = System.Drawing.Color.Black
        Me.HISBUTTON2.Location = New System.Drawing.Point(256, 336)
        Me.HISBUTTON2.Name = "HISBUTTON2"
        Me.HISBUTTON2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HISBUTTON2.Size = New System.Drawing.Size(56, 24)
        Me.HISBUTTON2.TabIndex = 139
        Me.HISBUTTON2.Text = ">>"
        '
        'Label70
        '
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label70.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Location = New System.Drawing.Point(16, 304)
        Me.Label70.Name = "Label70"
        Me.Label70.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label70.Size = New System.Drawing.Size(64, 16)
        Me.Label70.TabIndex = 176
        Me.Label70.Text = "All Replies"
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label72.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label72.Location = New System.Drawing.Point(16, 280)
        Me.Label72.Name = "Label72"
        Me.Label72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label72.Size = New System.Drawing.Size(56, 16)
        Me.Label72.TabIndex = 179
        Me.Label72.Text = "All Errors"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.User)
        Me.Panel1.Controls.Add(Me.Pass)
        Me.Panel1.Controls.Add(Me.Warn)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Err)
        Me.Panel1.Controls.Add(Me.Rep)
        Me.Panel1.Controls.Add(Me.Oper)
        Me.Panel1.Controls.Add(Me.AEHLastState)
        Me.Panel1.Controls.Add(Me.UserName)
        Me.Panel1.Controls.Add(Me.RoboName)
        Me.Panel1.Controls.Add(Me.AEHTime)
        Me.Panel1.Controls.Add(Me.AEHDate)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label56)
        Me.Panel1.Controls.Add(Me.Label59)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.Label62)
        Me.Panel1.Controls.Add(Me.Label63)
        Me.Panel1.Controls.Add(Me.Label70)
        Me.Panel1.Controls.Add(Me.HISBUTTON5)
        Me.Panel1.Controls.Add(Me.HISBUTTON2)
        Me.Panel1.Controls.Add(Me.Conv)
        Me.Panel1.Controls.Add(Me.Label72)
        Me.Panel1.Controls.Add(Me.Label49)
        Me.Panel1.Controls.Add(Me.HISPAGE)
        Me.Panel1.Controls.Add(Me.Label54)
        Me.Panel1.Controls.Add(Me.HISButton8)
        Me.Panel1.Controls.Add(Me.HISButton7)
        Me.Panel1.Controls.Add(Me.Label55)
        Me.Panel1.Controls.Add(Me.HISBUTTON6)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(752, 384)
        Me.Panel1.TabIndex = 190
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(712, 16)
        Me.Label14.TabIndex = 220
        Me.Label14.Text = "AEH Engine - Version 1"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Maroon
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(448, 49)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(160, 21)
        Me.Label13.TabIndex = 219
        Me.Label13.Text = "States in details"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Red
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(608, 48)
        Me.Button4.Name = "Button4"
        Me.Button4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button4.Size = New System.Drawing.Size(24, 23)
        Me.Button4.TabIndex = 218
        Me.Button4.Text = ">"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Red
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(424, 48)
        Me.Button3.Name = "Button3"
        Me.Button3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button3.Size = New System.Drawing.Size(24, 23)
        Me.Button3.TabIndex = 217
        Me.Button3.Text = "<"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Silver
        Me.Button2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button2.Enabled = False
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button2.Location = New System.Drawing.Point(538, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button2.Size = New System.Drawing.Size(32, 20)
        Me.Button2.TabIndex = 211
        Me.Button2.Text = "OK"
        '
        'User
        '
        Me.User.Enabled = False
        Me.User.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.User.Location = New System.Drawing.Point(306, 2)
        Me.User.Name = "User"
        Me.User.Size = New System.Drawing.Size(128, 22)
        Me.User.TabIndex = 210
        Me.User.Text = "Select user name"
        '
        'Pass
        '
        Me.Pass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pass.Enabled = False
        Me.Pass.Location = New System.Drawing.Point(440, 3)
        Me.Pass.Name = "Pass"
        Me.Pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Pass.Size = New System.Drawing.Size(96, 20)
        Me.Pass.TabIndex = 209
        Me.Pass.Text = ""
        Me.Pass.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Warn
        '
        Me.Warn.BackColor = System.Drawing.Color.Transparent
        Me.Warn.Cursor = System.Windows.Forms.Cursors.Default
        Me.Warn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Warn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Warn.Location = New System.Drawing.Point(320, 304)
        Me.Warn.Name = "Warn"
        Me.Warn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Warn.Size = New System.Drawing.Size(80, 16)
        Me.Warn.TabIndex = 206
        Me.Warn.Text = "Current User Name"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(216, 304)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 204
        Me.Label2.Text = "No. Of Warnings"
        '
        'Err
        '
        Me.Err.BackColor = System.Drawing.Color.Transparent
        Me.Err.Cursor = System.Windows.Forms.Cursors.Default
        Me.Err.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Err.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Err.Location = New System.Drawing.Point(112, 280)
        Me.Err.Name = "Err"
        Me.Err.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Err.Size = New System.Drawing.Size(80, 16)
        Me.Err.TabIndex = 202
        Me.Err.Text = "Current User Name"
        '
        'Rep
        '
        Me.Rep.BackColor = System.Drawing.Color.Transparent
        Me.Rep.Cursor = System.Windows.Forms.Cursors.Default
        Me.Rep.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Rep.Location = New System.Drawing.Point(112, 304)
        Me.Rep.Name = "Rep"
        Me.Rep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Rep.Size = New System.Drawing.Size(80, 16)
        Me.Rep.TabIndex = 201
        Me.Rep.Text = "Current User Name"
        '
        'Oper
        '
        Me.Oper.BackColor = System.Drawing.Color.Transparent
        Me.Oper.Cursor = System.Windows.Forms.Cursors.Default
        Me.Oper.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Oper.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Oper.Location = New System.Drawing.Point(320, 280)
        Me.Oper.Name = "Oper"
        Me.Oper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Oper.Size = New System.Drawing.Size(80, 16)
        Me.Oper.TabIndex = 200
        Me.Oper.Text = "Current User Name"
        '
        'AEHLastState
        '
        Me.AEHLastState.BackColor = System.Drawing.Color.Transparent
        Me.AEHLastState.Cursor = System.Windows.Forms.Cursors.Default
        Me.AEHLastState.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AEHLastState.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AEHLastState.Location = New System.Drawing.Point(216, 256)
        Me.AEHLastState.Name = "AEHLastState"
        Me.AEHLastState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AEHLastState.Size = New System.Drawing.Size(192, 16)
        Me.AEHLastState.TabIndex = 198
        Me.AEHLastState.Text = "Current User Name"
        '
        'UserName
        '
        Me.UserName.BackColor = System.Drawing.Color.Transparent
        Me.UserName.Cursor = System.Windows.Forms.Cursors.Default
        Me.UserName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.UserName.Location = New System.Drawing.Point(216, 160)
        Me.UserName.Name = "UserName"
        Me.UserName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UserName.Size = New System.Drawing.Size(192, 16)
        Me.UserName.TabIndex = 197
        Me.UserName.Text = "Current User Name"
        '
        'RoboName
        '
        Me.RoboName.BackColor = System.Drawing.Color.Transparent
        Me.RoboName.Cursor = System.Windows.Forms.Cursors.Default
        Me.RoboName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RoboName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.RoboName.Location = New System.Drawing.Point(216, 184)
        Me.RoboName.Name = "RoboName"
        Me.RoboName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RoboName.Size = New System.Drawing.Size(192, 16)
        Me.RoboName.TabIndex = 196
        Me.RoboName.Text = "Current User Name"
        '
        'AEHTime
        '
        Me.AEHTime.BackColor = System.Drawing.Color.Transparent
        Me.AEHTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.AEHTime.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AEHTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AEHTime.Location = New System.Drawing.Point(216, 232)
        Me.AEHTime.Name = "AEHTime"
        Me.AEHTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AEHTime.Size = New System.Drawing.Size(192, 16)
        Me.AEHTime.TabIndex = 195
        Me.AEHTime.Text = "Current User Name"
        '
        'AEHDate
        '
        Me.AEHDate.BackColor = System.Drawing.Color.Transparent
        Me.AEHDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.AEHDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AEHDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AEHDate.Location = New System.Drawing.Point(216, 208)
        Me.AEHDate.Name = "AEHDate"
        Me.AEHDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AEHDate.Size = New System.Drawing.Size(192, 16)
        Me.AEHDate.TabIndex = 194
        Me.AEHDate.Text = "Current User Name"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Silver
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(722, 1)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(23, 23)
        Me.Button1.TabIndex = 190
        Me.Button1.Text = "X"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Scroll2)
        Me.Panel3.Location = New System.Drawing.Point(16, 56)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(376, 88)
        Me.Panel3.TabIndex = 216
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(184, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 215
        Me.Label8.Text = "000"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(248, 66)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 16)
        Me.Label9.TabIndex = 214
        Me.Label9.Text = "System Failure"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(248, 34)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 16)
        Me.Label10.TabIndex = 213
        Me.Label10.Text = "Warning"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Yellow
        Me.Label11.Location = New System.Drawing.Point(6, 66)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(226, 16)
        Me.Label11.TabIndex = 212
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Yellow
        Me.Label12.Location = New System.Drawing.Point(6, 34)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(226, 16)
        Me.Label12.TabIndex = 211
        '
        'Scroll2
        '
        Me.Scroll2.LargeChange = 1
        Me.Scroll2.Location = New System.Drawing.Point(352, 25)
        Me.Scroll2.Maximum = 1
        Me.Scroll2.Minimum = 1
        Me.Scroll2.Name = "Scroll2"
        Me.Scroll2.Size = New System.Drawing.Size(22, 61)
        Me.Scroll2.TabIndex = 208
        Me.Scroll2.Value = 1
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Scroll1)
        Me.Panel2.Location = New System.Drawing.Point(16, 56)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(376, 88)
        Me.Panel2.TabIndex = 207
        Me.Panel2.Visible = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(272, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 215
        Me.Label7.Text = "000"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(40, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(304, 16)
        Me.Label6.TabIndex = 214
        Me.Label6.Text = "Label6"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(40, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(304, 16)
        Me.Label5.TabIndex = 213
        Me.Label5.Text = "Label5"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Yellow
        Me.Label3.Location = New System.Drawing.Point(6, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 16)
        Me.Label3.TabIndex = 212
        Me.Label3.Text = "000"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Yellow
        Me.Label1.Location = New System.Drawing.Point(6, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 16)
        Me.Label1.TabIndex = 211
        Me.Label1.Text = "000"
        '
        'Scroll1
        '
        Me.Scroll1.LargeChange = 1
        Me.Scroll1.Location = New System.Drawing.Point(352, 25)
        Me.Scroll1.Maximum = 1
        Me.Scroll1.Minimum = 1
        Me.Scroll1.Name = "Scroll1"
        Me.Scroll1.Size = New System.Drawing.Size(22, 61)
        Me.Scroll1.TabIndex = 208
        Me.Scroll1.Value = 1
        '
        'Form11
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.LimeGreen
        Me.ClientSize = New System.Drawing.Size(746, 384)
        Me.Controls.Add(Me.Panel1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 21)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form11"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "History options"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.LimeGreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents Label49 As System.Windows.Forms.Label
    Public WithEvents HISPAGE As System.Windows.Forms.Label
    Public WithEvents Label54 As System.Windows.Forms.Label
    Public WithEvents HISButton8 As System.Windows.Forms.Button
    Public WithEvents HISButton7 As System.Windows.Forms.Button
    Public WithEvents Label55 As System.Windows.Forms.Label
    Public WithEvents Label56 As System.Windows.Forms.Label
    Public WithEvents Label59 As System.Windows.Forms.Label
    Public WithEvents Label60 As System.Windows.Forms.Label
    Public WithEvents Label62 As System.Windows.Forms.Label
    Public WithEvents Label63 As System.Windows.Forms.Label
    Public WithEvents HISBUTTON6 As System.Windows.Forms.Button
    Public WithEvents HISBUTTON5 As System.Windows.Forms.Button
    Public WithEvents HISBUTTON2 As System.Windows.Forms.Button
    Public WithEvents Label70 As System.Windows.Forms.Label
    Public WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents UserName As System.Windows.Forms.Label
    Public WithEvents RoboName As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents Button4 As System.Windows.Forms.Button
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents User As System.Windows.Forms.ComboBox
    Friend WithEvents Pass As System.Windows.Forms.TextBox
    Public WithEvents AEHTime As System.Windows.Forms.Label
    Public WithEvents AEHDate As System.Windows.Forms.Label
    Public WithEvents Warn As System.Windows.Forms.Label
    Public WithEvents Err As System.Windows.Forms.Label
    Public WithEvents Rep As System.Windows.Forms.Label
    Public WithEvents Oper As System.Windows.Forms.Label
    Public WithEvents AEHLastState As System.Windows.Forms.Label
    Friend WithEvents Conv As System.Windows.Forms.RichTextBox
    Friend WithEvents Scroll2 As System.Windows.Forms.VScrollBar
    Friend WithEvents Scroll1 As System.Windows.Forms.VScrollBar
End Class
End Namespace
