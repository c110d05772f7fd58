Partial Class Partitions_Properties
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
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
    Friend WithEvents Letter As System.Windows.Forms.Label
    Friend WithEvents Label As System.Windows.Forms.Label
    Friend WithEvents FileSystem As System.Windows.Forms.Label
    Friend WithEvents SerialNumber As System.Windows.Forms.Label
    Friend WithEvents FreeSpace As System.Windows.Forms.Label
    Friend WithEvents TotalSpace As System.Windows.Forms.Label
    Friend WithEvents Type As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Partitions_Properties))
        Me.Letter = New System.Windows.Forms.Label
        Me.Label = New System.Windows.Forms.Label
        Me.FileSystem = New System.Windows.Forms.Label
        Me.SerialNumber = New System.Windows.Forms.Label
        Me.FreeSpace = New System.Windows.Forms.Label
        Me.TotalSpace = New System.Windows.Forms.Label
        Me.Type = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Letter
        '
        Me.Letter.BackColor = System.Drawing.Color.Transparent
        Me.Letter.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Letter.ForeColor = System.Drawing.Color.Yellow
        Me.Letter.Location = New System.Drawing.Point(72, 43)
        Me.Letter.Name = "Letter"
        Me.Letter.Size = New System.Drawing.Size(200, 24)
        Me.Letter.TabIndex = 0
        Me.Letter.Text = "Letter"
        '
        'Label
        '
        Me.Label.BackColor = System.Drawing.Color.Transparent
        Me.Label.ForeColor = System.Drawing.Color.White
        Me.Label.Location = New System.Drawing.Point(56, 93)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(232, 16)
        Me.Label.TabIndex = 1
        Me.Label.Text = "Label"
        '
        'FileSystem
        '
        Me.FileSystem.BackColor = System.Drawing.Color.Transparent
        Me.FileSystem.ForeColor = System.Drawing.Color.White
        Me.FileSystem.Location = New System.Drawing.Point(98, 114)
        Me.FileSystem.Name = "FileSystem"
        Me.FileSystem.Size = New System.Drawing.Size(190, 14)
        Me.FileSystem.TabIndex = 2
        Me.FileSystem.Text = "File System"
        '
        'SerialNumber
        '
        Me.SerialNumber.BackColor = System.Drawing.Color.Transparent
        Me.SerialNumber.ForeColor = System.Drawing.Color.White
        Me.SerialNumber.Location = New System.Drawing.Point(118, 136)
        Me.SerialNumber.Name = "SerialNumber"
        Me.SerialNumber.Size = New System.Drawing.Size(162, 16)
        Me.SerialNumber.TabIndex = 3
        Me.SerialNumber.Text = "Serial Number"
        '
        'FreeSpace
        '
        Me.FreeSpace.BackColor = System.Drawing.Color.Transparent
        Me.FreeSpace.ForeColor = System.Drawing.Color.White
        Me.FreeSpace.Location = New System.Drawing.Point(91, 158)
        Me.FreeSpace.Name = "FreeSpace"
        Me.FreeSpace.Size = New System.Drawing.Size(189, 18)
        Me.FreeSpace.TabIndex = 4
        Me.FreeSpace.Text = "Free Space"
        '
        'TotalSpace
        '
        Me.TotalSpace.BackColor = System.Drawing.Color.Transparent
        Me.TotalSpace.ForeColor = System.Drawing.Color.White
        Me.TotalSpace.Location = New System.Drawing.Point(95, 180)
        Me.TotalSpace.Name = "TotalSpace"
        Me.TotalSpace.Size = New System.Drawing.Size(185, 20)
        Me.TotalSpace.TabIndex = 5
        Me.TotalSpace.Text = "Total Space"
        '
        'Type
        '
        Me.Type.BackColor = System.Drawing.Color.Transparent
        Me.Type.ForeColor = System.Drawing.Color.White
        Me.Type.Location = New System.Drawing.Point(51, 72)
        Me.Type.Name = "Type"
        Me.Type.Size = New System.Drawing.Size(229, 16)
        Me.Type.TabIndex = 6
        Me.Type.Text = "Type"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.RoyalBlue
        Me.Button1.CausesValidation = False
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.ForeColor = System.Drawing.Color.Yellow
        Me.Button1.Location = New System.Drawing.Point(209, 197)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 24)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "OK"
        '
        'Partitions_Properties
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(292, 224)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Type)
        Me.Controls.Add(Me.TotalSpace)
        Me.Controls.Add(Me.FreeSpace)
        Me.Controls.Add(Me.SerialNumber)
        Me.Controls.Add(Me.FileSystem)
        Me.Controls.Add(Me.Label)
        Me.Controls.Add(Me.Letter)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Partitions_Properties"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Partitions_Properties"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
