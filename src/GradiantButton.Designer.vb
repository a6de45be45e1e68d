Partial Class GradiantButton
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'GradiantButton
        '
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Name = "GradiantButton"
        Me.Size = New System.Drawing.Size(62, 62)

    End Sub

End Class
