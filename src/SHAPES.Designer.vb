Partial Class SHAPES
    Inherits System.Windows.Forms.Control

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Name = "SHAPES"

    End Sub

End Class
