<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPassword
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents fcPassword As System.Windows.Forms.TextBox
    Friend WithEvents fcOK As System.Windows.Forms.Button
    Friend WithEvents fcCancel As System.Windows.Forms.Button

    'メモ: 次のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.fcPassword = New System.Windows.Forms.TextBox()
        Me.fcOK = New System.Windows.Forms.Button()
        Me.fcCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PasswordLabel.Location = New System.Drawing.Point(29, 29)
        Me.PasswordLabel.Margin = New System.Windows.Forms.Padding(20, 20, 20, 0)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(415, 46)
        Me.PasswordLabel.TabIndex = 1
        Me.PasswordLabel.Text = "パスワードを入力して下さい。"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fcPassword
        '
        Me.fcPassword.Location = New System.Drawing.Point(33, 81)
        Me.fcPassword.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.fcPassword.MaxLength = 32
        Me.fcPassword.Name = "fcPassword"
        Me.fcPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.fcPassword.Size = New System.Drawing.Size(411, 31)
        Me.fcPassword.TabIndex = 2
        '
        'fcOK
        '
        Me.fcOK.Location = New System.Drawing.Point(166, 133)
        Me.fcOK.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.fcOK.Name = "fcOK"
        Me.fcOK.Size = New System.Drawing.Size(132, 37)
        Me.fcOK.TabIndex = 3
        Me.fcOK.Text = "OK"
        '
        'fcCancel
        '
        Me.fcCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.fcCancel.Location = New System.Drawing.Point(312, 133)
        Me.fcCancel.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.fcCancel.Name = "fcCancel"
        Me.fcCancel.Size = New System.Drawing.Size(132, 37)
        Me.fcCancel.TabIndex = 4
        Me.fcCancel.Text = "キャンセル"
        '
        'FormPassword
        '
        Me.AcceptButton = Me.fcOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(13.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.fcCancel
        Me.ClientSize = New System.Drawing.Size(473, 193)
        Me.Controls.Add(Me.fcCancel)
        Me.Controls.Add(Me.fcOK)
        Me.Controls.Add(Me.fcPassword)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormPassword"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "パスワード認証画面"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
