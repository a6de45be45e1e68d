Option Strict Off
Option Explicit On
''' <summary>
''' The help window: says what each of the main window's buttons does.
''' </summary>
Friend Class frmAlert
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A form built while DefInstance is making one becomes the shared default before
    ''' InitializeComponent runs. A form made with New at any other time is never recorded.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            End If
        End If
        InitializeComponent()
    End Sub

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmAlert
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' DefInstance makes a new form when none exists or the last one was disposed, so callers get
    ''' an instance they can show. The flag limits recording to this path.
    ''' </summary>
    Public Shared Property DefInstance() As frmAlert
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmAlert()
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
