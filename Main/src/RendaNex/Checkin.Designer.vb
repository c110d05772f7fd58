Namespace RendaNex
Partial Class CheckIn
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents Text2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CMD1 As System.Windows.Forms.Button
    Friend WithEvents CMD2 As System.Windows.Forms.Button
    Friend WithEvents Text3 As System.Windows.Forms.RichTextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ProcessList As System.Windows.Forms.ListView
    Friend WithEvents WindowsTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents ClassName As System.Windows.Forms.ColumnHeader
    Friend WithEvents WindowsHandle As System.Windows.Forms.ColumnHeader
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(CheckIn))
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.CMD1 = New System.Windows.Forms.Button
        Me.CMD2 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Text3 = New System.Windows.Forms.RichTextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ProcessList = New System.Windows.Forms.ListView
        Me.WindowsTitle = New System.Windows.Forms.ColumnHeader
        Me.ClassName = New System.Windows.Forms.ColumnHeader
        Me.WindowsHandle = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'Text1
        '
        Me.Text1.BackColor = System.Drawing.Color.Khaki
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text1.Location = New System.Drawing.Point(128, 180)
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.Size = New System.Drawing.Size(240, 20)
        Me.Text1.TabIndex = 0
        Me.Text1.Text = ""
        '
        'Text2
        '
        Me.Text2.BackColor = System.Drawing.Color.Khaki
        Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text2.Location = New System.Drawing.Point(128, 204)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(240, 20)
        Me.Text2.TabIndex = 1
        Me.Text2.Text = ""
        '
        'CMD1
        '
        Me.CMD1.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.CMD1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CMD1.Location = New System.Drawing.Point(376, 168)
        Me.CMD1.Name = "CMD1"
        Me.CMD1.Size = New System.Drawing.Size(112, 24)
        Me.CMD1.TabIndex = 2
        Me.CMD1.Text = "OK"
        '
        'CMD2
        '
        Me.CMD2.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.CMD2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CMD2.Location = New System.Drawing.Point(376, 200)
        Me.CMD2.Name = "CMD2"
        Me.CMD2.Size = New System.Drawing.Size(112, 24)
        Me.CMD2.TabIndex = 3
        Me.CMD2.Text = "Cancel"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 184)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Request Code :"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(8, 208)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Authorization Code :"
        '
        'Text3
        '
        Me.Text3.BackColor = System.Drawing.Color.LemonChiffon
        Me.Text3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text3.Location = New System.Drawing.Point(8, 64)
        Me.Text3.Name = "Text3"
        Me.Text3.ReadOnly = True
        Me.Text3.Size = New System.Drawing.Size(480, 96)
        Me.Text3.TabIndex = 6
        Me.Text3.Text = "Register RoboMatic X1 :" & Global.Microsoft.VisualBasic.ChrW(10) & "-----------------------" & Global.Microsoft.VisualBasic.ChrW(10) & "This copy of RoboMatic X1 is not" & _
            " registered, you can use this copy as a demo version without registration." & Global.Microsoft.VisualBasic.ChrW(10) & "Demo Version has limited features. If you want to regi" & _
            "ster this product :" & Global.Microsoft.VisualBasic.ChrW(10) & "- goto : ( www.DorviZo.example ) " & Global.Microsoft.VisualBasic.ChrW(10) & "- See the payment meth" & _
            "ods page of RoboMatic X1 then Copy and Paste the Request Code and e-mail it at : S" & _
            "upport@DorviZo.example" & Global.Microsoft.VisualBasic.ChrW(10) & "- You will recieve the Authorization Code in your e-mail" & Global.Microsoft.VisualBasic.ChrW(10) & "- Now, you a" & _
            "re a registered user and have a full version copy" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "License :" & Global.Microsoft.VisualBasic.ChrW(10) & "---------" & Global.Microsoft.VisualBasic.ChrW(10) & "- This Limited Use So" & _
            "ftware License Agreement (the Agreement) is a legal agreement between you (License" & _
            "), the end-user and DorviZo and by using this software or storing this program" & _
            " on a computer hard drive (or other media), you are agreeing to be bound by the t" & _
            "erms of this Agreement." & Global.Microsoft.VisualBasic.ChrW(10) & "- You may not alter this software in any way, including changing or removing any me" & _
            "ssages or windows." & Global.Microsoft.VisualBasic.ChrW(10) & "- You may not decompile, reverse engineer, disassemble or otherwise reduce this software" & _
            " to a human perceivable form.  You may not modify, rent or resell for profit this " & _
            "software, or create derivative works based upon this software." & Global.Microsoft.VisualBasic.ChrW(10) & "- You may not publicize or distribute any registration code algorithms, inf" & _
            "ormation, or registration codes used by this software without permission of InfraD" & _
            "rive" & Global.Microsoft.VisualBasic.ChrW(10) & "- This license for one user so you can't copy this program for other users." & Global.Microsoft.VisualBasic.ChrW(10) & "- You must treat the Software like any other copyrighted material." & Global.Microsoft.VisualBasic.ChrW(10) & "- THE SOFTWARE I" & _
            "S PROVIDED TO LICENSEE 'AS IS'.  ALL EXPRESS OR IMPLIED CONDITIONS, REPRESENTATIO" & _
            "NS, AND WARRANTIES, INCLUDING ANY IMPLIED WARRANTY OF MERCHANTABILITY, SATISFACTO" & _
            "RY QUALITY, FITNESS FOR A PARTICULAR PURPOSE, OR NON-INFRINGEMENT, ARE DISCLAIMED" & _
            ", EXCEPT TO THE EXTENT THAT SUCH DISCLAIMERS ARE HELD TO BE LEGALLY INVALID." & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(493, 56)
        Me.PictureBox1.TabIndex = 7
        Me.PictureBox1.TabStop = False
        '
        'ProcessList
        '
        Me.ProcessList.AccessibleDescription = "Process list view"
        Me.ProcessList.AccessibleName = "Process list view"
        Me.ProcessList.AllowColumnReorder = True
        Me.ProcessList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.WindowsTitle, Me.ClassName, Me.WindowsHandle})
        Me.ProcessList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ProcessList.FullRowSelect = True
        Me.ProcessList.Location = New System.Drawing.Point(182, 8)
        Me.ProcessList.Name = "ProcessList"
        Me.ProcessList.Size = New System.Drawing.Size(131, 40)
        Me.ProcessList.TabIndex = 17
        Me.ProcessList.View = System.Windows.Forms.View.Details
        Me.ProcessList.Visible = False
        '
        'WindowsTitle
        '
        Me.WindowsTitle.Text = ""
        Me.WindowsTitle.Width = 127
        '
        'ClassName
        '
        Me.ClassName.Text = ""
        Me.ClassName.Width = 139
        '
        'WindowsHandle
        '
        Me.WindowsHandle.Text = ""
        Me.WindowsHandle.Width = 121
        '
        'CheckIn
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.RoyalBlue
        Me.ClientSize = New System.Drawing.Size(494, 232)
        Me.Controls.Add(Me.ProcessList)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Text3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CMD2)
        Me.Controls.Add(Me.CMD1)
        Me.Controls.Add(Me.Text2)
        Me.Controls.Add(Me.Text1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CheckIn"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Register RoboMatic X1"
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
