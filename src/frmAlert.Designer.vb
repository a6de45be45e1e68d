Partial Class frmAlert
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents lblText As System.Windows.Forms.Label
    Friend WithEvents cmdCommand As GradiantButton
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblText = New System.Windows.Forms.Label
        Me.cmdCommand = New GradiantButton
        Me.SuspendLayout()
        '
        'lblText
        '
        Me.lblText.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblText.Location = New System.Drawing.Point(16, 16)
        Me.lblText.Name = "lblText"
        Me.lblText.Size = New System.Drawing.Size(448, 200)
        Me.lblText.Text = "左の一覧から部品の種類を選ぶと、そのサンプル画面が一覧に並びます。" & vbCrLf & _
            "画像をクリックすると、実際の画面イメージを表示します。" & vbCrLf & vbCrLf & _
            "初期値化　：　サンプルのソースを作成するフォルダを指定します。" & vbCrLf & _
            "ＶＢへの取込　：　表示したサンプルのソースをフォルダへ取り込みます。" & vbCrLf & _
            "ＶＢの実行　：　取り込んだサンプルのプロジェクトを開きます。" & vbCrLf & _
            "ヘルプ　：　この画面を表示します。" & vbCrLf & _
            "終了　：　一時フォルダを削除して、プログラムを終了します。"
        '
        'cmdCommand
        '
        Me.cmdCommand.ButtonFont = New System.Drawing.Font("MS UI Gothic", 10.0!)
        Me.cmdCommand.ButtonText = "了解"
        Me.cmdCommand.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCommand.FillColor = System.Drawing.Color.DarkGray
        Me.cmdCommand.FillColor_Gradiant = System.Drawing.Color.DarkGray
        Me.cmdCommand.FillColorHover = System.Drawing.Color.Beige
        Me.cmdCommand.FillColorHover_Gradiant = System.Drawing.Color.Beige
        Me.cmdCommand.Location = New System.Drawing.Point(202, 224)
        Me.cmdCommand.Name = "cmdCommand"
        Me.cmdCommand.Size = New System.Drawing.Size(76, 36)
        Me.cmdCommand.TextColor = System.Drawing.Color.Black
        Me.cmdCommand.TextColor_Gradiant = System.Drawing.Color.Black
        '
        'frmAlert
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(480, 272)
        Me.Controls.Add(Me.lblText)
        Me.Controls.Add(Me.cmdCommand)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmAlert"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ヘルプ"
        Me.ResumeLayout(False)

    End Sub
End Class
