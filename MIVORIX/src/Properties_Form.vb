''' <summary>
''' The properties of a file or folder, filled by frmExplore.ConMnuPro_Click. The attribute boxes
''' start checked; the caller clears those the item lacks.
''' </summary>
Public Class Properties_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The six value labels are placed by InitializeComponent at x 80, from y 12 down in 22-pixel
    ''' steps, beside their captions.
    ''' </summary>
    Friend WithEvents Name_Label As New Label
    Friend WithEvents Type_Label As New Label
    Friend WithEvents Location_Label As New Label
    Friend WithEvents Size_Label As New Label
    Friend WithEvents Created_Label As New Label
    Friend WithEvents Modified_Label As New Label
    ''' <summary>
    ''' The four boxes sit on the Attributes row at y 142 as Read_Only, Hidden, Archive, Sys, from x
    ''' 80 and 88 pixels apart.
    ''' </summary>
    Friend WithEvents Archive As New CheckBox
    Friend WithEvents Hidden As New CheckBox
    Friend WithEvents Read_Only As New CheckBox
    Friend WithEvents Sys As New CheckBox
    Friend WithEvents Button1 As New Button

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As Properties_Form
    ''' <summary>A closed form cannot be shown again, so a disposed one is replaced.</summary>
    Public Shared Property DefInstance() As Properties_Form
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_vb6FormDefInstance = New Properties_Form()
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As Properties_Form)
            ' Setting Nothing makes the next Get build a new form.
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Private Sub InitializeComponent()
        Dim Y As Integer = 12
        Dim Captions() As String = {"Name:", "Type:", "Location:", "Size:", "Created:", "Modified:", "Attributes:"}
        Dim Values() As Label = {Name_Label, Type_Label, Location_Label, Size_Label, Created_Label, Modified_Label}
        For i As Integer = 0 To 6
            Dim Caption As New Label
            Caption.Location = New System.Drawing.Point(8, Y)
            Caption.Size = New System.Drawing.Size(72, 16)
            Caption.Text = Captions(i)
            Me.Controls.Add(Caption)
            If i < 6 Then
                Values(i).Location = New System.Drawing.Point(80, Y)
                Values(i).Size = New System.Drawing.Size(290, 16)
                Me.Controls.Add(Values(i))
                Y = Y + 22
            End If
        Next
        Dim X As Integer = 80
        For Each Box As CheckBox In New CheckBox() {Read_Only, Hidden, Archive, Sys}
            Box.Checked = True
            Box.Location = New System.Drawing.Point(X, Y - 2)
            Box.Size = New System.Drawing.Size(88, 20)
            Me.Controls.Add(Box)
            X = X + 88
        Next
        Read_Only.Text = "Read-only"
        Hidden.Text = "Hidden"
        Archive.Text = "Archive"
        Sys.Text = "System"
        Button1.Location = New System.Drawing.Point(350, 172)
        Button1.Size = New System.Drawing.Size(80, 24)
        Button1.Text = "OK"
        Me.Controls.Add(Button1)
        Me.AcceptButton = Button1
        Me.ClientSize = New System.Drawing.Size(440, 204)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' ConMnuPro_Click disposes the form after ShowDialog, so the next DefInstance call builds
        ' a new form whose boxes start checked again.
        Me.Close()
    End Sub
End Class
