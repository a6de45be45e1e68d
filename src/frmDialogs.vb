''' <summary>
''' A startup dialog form that checks a typed key against a fixed string. On a match it stores the
''' key in INI_write's field and in SPVB7.ini under Passwd/Prompt, then sets Run_SW to 0. On either
''' outcome it hides itself and opens the main form modally. A shared default instance gives callers
''' a single reusable form.
''' </summary>
Friend Class frmDialogs
	Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        ' Only the first instance can become the default, either when built by DefInstance or when
        ' this type declares the assembly's entry point.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'スタートアップ フォームの場合、最初に作成されたインスタンスが既定のインスタンスになります。
                    If System.Reflection.Assembly.GetExecutingAssembly().EntryPoint.DeclaringType Is Me.GetType() Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub
 
#Region "Forms Definitions - Default Instance"
    Private Shared m_vb6FormDefInstance As frmDialogs
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmDialogs
        Get
            ' A disposed default is replaced, so a closed dialog can be shown again.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                ' The flag tells the constructor to adopt this new instance as the default.
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmDialogs()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmDialogs)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Private Sub OK_cmd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK_cmd.Click
        ' Any other text skips every write below but still continues to the main form.
        If PwdKey.Text = "m4OkP6yWgF7pv0dw" Then
            INI_write.INpwdkey = "m4OkP6yWgF7pv0dw"
            ' The INI path is the folder returned by GetPath with the file name appended.
            INI_write.WriteIni("Passwd", "Prompt", "m4OkP6yWgF7pv0dw", Microsoft.VisualBasic.Compatibility.VB6.Support.GetPath() & "\SPVB7.ini")
            INI_write.Run_SW = 0
        End If
        ' The form hides before the modal call, so it stays out of sight while the main form runs.
        Visible = False
        frmMain.DefInstance.ShowDialog()
    End Sub
End Class
