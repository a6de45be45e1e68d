' Shows Picture1 in a form sized to fit it and centered on screen, using the same shared
' default-instance pattern as the message form. After closing, it disposes both this form and the
' form held in the default-instance field.
Option Strict Off
Option Explicit On
Friend Class frmPreview
    Inherits System.Windows.Forms.Form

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

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmPreview
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmPreview
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmPreview()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Private Sub frmPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Picture1.Left = 0
        Picture1.Top = 0
        ' The form is sized from Picture1 plus a fixed margin; a 400 by 300 picture gives a 406 by
        ' 324 form.
        Me.Width = Picture1.Width + 6
        Me.Height = Picture1.Height + 24
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub

    Private Sub frmPreview_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Repeats the Load sizing on every paint, so the form follows Picture1 if the picture's
        ' size changes after loading.
        Picture1.Left = 0
        Picture1.Top = 0
        Me.Width = Picture1.Width + 6
        Me.Height = Picture1.Height + 24
        Me.StartPosition = FormStartPosition.CenterScreen
    End Sub
    ''' <summary>
    ''' Runs once the form has closed. It disposes this form, then closes and disposes whatever form
    ''' the default-instance field holds, which is this same object when it was created through
    ''' DefInstance and the field has not been reassigned.
    ''' </summary>
    Private Sub frmPreview_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Me.Close()
        Me.Dispose()
        ' The field, not DefInstance, which would make a new form only to close it.
        m_vb6FormDefInstance.Close()
        m_vb6FormDefInstance.Dispose()
    End Sub
End Class
