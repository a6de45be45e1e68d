<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogs
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)

            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If

            MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public WithEvents PwdKey As System.Windows.Forms.TextBox
    Public WithEvents OK_cmd As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDialogs))
        Me.PwdKey = New System.Windows.Forms.TextBox
        Me.OK_cmd = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'PwdKey
        '
        Me.PwdKey.AcceptsReturn = True
        Me.PwdKey.BackColor = System.Drawing.SystemColors.Window
        Me.PwdKey.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.PwdKey.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PwdKey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PwdKey.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.PwdKey.Location = New System.Drawing.Point(176, 100)
        Me.PwdKey.MaxLength = 0
        Me.PwdKey.Name = "PwdKey"
        Me.PwdKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PwdKey.Size = New System.Drawing.Size(177, 23)
        Me.PwdKey.TabIndex = 0
        '
        'OK_cmd
        '
        Me.OK_cmd.BackColor = System.Drawing.SystemColors.Control
        Me.OK_cmd.Cursor = System.Windows.Forms.Cursors.Default
        Me.OK_cmd.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.OK_cmd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OK_cmd.Image = CType(resources.GetObject("OK_cmd.Image"), System.Drawing.Image)
        Me.OK_cmd.Location = New System.Drawing.Point(168, 144)
        Me.OK_cmd.Name = "OK_cmd"
        Me.OK_cmd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OK_cmd.Size = New System.Drawing.Size(78, 53)
        Me.OK_cmd.TabIndex = 1
        Me.OK_cmd.Text = "Ok"
        Me.OK_cmd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.OK_cmd.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(68, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(256, 34)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "超デラックス版 (かっこえーＶＢ.ＮＥＴ)  　　　      　　　  ＶＢ．ＮＥＴ版プログラム作成ツール  "
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(52, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(129, 23)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ライセンスキー　："
        '
        'frmDialogs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(411, 209)
        Me.ControlBox = False
        Me.Controls.Add(Me.PwdKey)
        Me.Controls.Add(Me.OK_cmd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.Blue
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogs"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
End Class
