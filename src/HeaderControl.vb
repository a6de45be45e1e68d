Public Class HeaderControl
    Inherits System.Windows.Forms.UserControl

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Each paint copies the hidden BackImage picture into BackgroundImage.
    ''' </summary>
    Private Sub HeaderControl_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Me.BackgroundImage = BackImage.Image
    End Sub

End Class
