' Makes Butt behave as a picture button with a caption. SetButt loads bitmaps from file paths. The
' Butt mouse handlers then swap Butt.Image between those bitmaps. Each handler re-raises its event
' through the shadowed events, so hosts subscribe to this class. A state with no loaded bitmap
' leaves the current image unchanged.
Option Explicit On 

Public Class R_Butt

    ''' <summary>
    ''' These events hide the base events of the same names; the sender passed on is Butt, not this
    ''' control.
    ''' </summary>
    Public Shadows Event MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Shadows Event MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Shadows Event MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    Public Shadows Event Click(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Shadows Event MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Mouse On Out Image Swap"
    ''' <summary>
    ''' These stay Nothing until SetButt loads them, and the handlers skip the swap while they are
    ''' Nothing.
    ''' </summary>
    Private m_NormPicture As System.Drawing.Bitmap
    Private m_OverPicture As System.Drawing.Bitmap
    Private m_DownPicture As System.Drawing.Bitmap
#End Region

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(pe)
    End Sub

    Private Sub Butt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Butt.MouseEnter
        If Not (m_OverPicture Is Nothing) Then
            Me.Butt.Image = m_OverPicture
        End If
        RaiseEvent MouseEnter(sender, e)
    End Sub

    Private Sub Butt_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Butt.MouseLeave
        If Not (m_NormPicture Is Nothing) Then
            Me.Butt.Image = m_NormPicture
        End If
        RaiseEvent MouseLeave(sender, e)
    End Sub

    Private Sub Butt_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Butt.MouseDown
        If Not (m_DownPicture Is Nothing) Then
            Me.Butt.Image = m_DownPicture
        End If
        RaiseEvent MouseDown(sender, e)
    End Sub

    ''' <summary>
    ''' Releasing the button shows the over image; the normal image returns only on MouseLeave.
    ''' </summary>
    Private Sub Butt_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Butt.MouseUp
        If Not (m_OverPicture Is Nothing) Then
            Me.Butt.Image = m_OverPicture
        End If
        RaiseEvent MouseUp(sender, e)
    End Sub

    ''' <summary>
    ''' Pass "0" to skip a state. For example, SetButt("n.bmp", "0", "0", "Go") sets only the normal
    ''' image and the text. Any failure raises error 404, keeps bitmaps loaded before it and leaves
    ''' Text unchanged.
    ''' </summary>
    Public Function SetButt(ByVal Norm As String, ByVal Over As String, ByVal Down As String, ByVal Text As String)
        Try
            If Norm <> "0" Then
                m_NormPicture = New System.Drawing.Bitmap(Norm)
                Me.Butt.Image = m_NormPicture
            End If
            If Over <> "0" Then
                m_OverPicture = New System.Drawing.Bitmap(Over)
            End If
            If Down <> "0" Then
                m_DownPicture = New System.Drawing.Bitmap(Down)
            End If

            Me.Butt.Text = Text
        Catch
            Err.Raise(404)
        End Try
    End Function
    ''' <summary>
    ''' Changes only the caption and leaves all loaded images as they are.
    ''' </summary>
    Public Function SetButt(ByVal Text As String)
        Me.Butt.Text = Text
    End Function
    Private Sub Butt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Butt.Click
        RaiseEvent Click(sender, e)
    End Sub
End Class
