' Provides a message form that can be reached through a shared default instance and that closes
' itself when its command button is clicked.
Option Strict Off
Option Explicit On
Friend Class frmMensaje
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        ' Stores this object as the default instance only when none exists and either DefInstance
        ' is constructing it or this form is the application's start-up form. The Try swallows
        ' failures such as a missing entry point.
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
    Private Shared m_vb6FormDefInstance As frmMensaje
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmMensaje
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag tells the constructor to store itself in the field. A disposed default
                ' is replaced with a new form.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmMensaje()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Private Sub cmdCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCommand.Click
        Me.Close()
    End Sub
End Class
