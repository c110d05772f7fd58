' Shows a form whose only action is closing itself, and keeps one shared default instance of it.
' The DefInstance getter builds that instance on demand and raises a flag so the constructor
' registers the new form as the default. A directly constructed form becomes the default only when
' its type declares the program's entry point. A form that has been disposed is replaced on the
' next read.
Partial Public Class Partitions_Properties
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        ' Only the first instance fills the empty slot; later instances leave the stored default
        ' alone.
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

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As Partitions_Properties
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As Partitions_Properties
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag makes the constructor store itself at once, before InitializeComponent
                ' runs.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New Partitions_Properties()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As Partitions_Properties)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' If closing disposes the form, the next DefInstance read creates a fresh one.
        Me.Close()
    End Sub

End Class
