Partial Class R_Butt
    Inherits System.Windows.Forms.Label

    'The control overrides dispose to clean up the component list.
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

    Friend WithEvents Butt As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.Butt = New System.Windows.Forms.Label
        '
        'Butt
        '
        Me.Butt.BackColor = System.Drawing.Color.Transparent
        Me.Butt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Butt.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Butt.Location = New System.Drawing.Point(0, 0)
        Me.Butt.Name = "Butt"
        Me.Butt.TabIndex = 0
        Me.Butt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'R_Butt
        '
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Butt)
    End Sub

End Class
