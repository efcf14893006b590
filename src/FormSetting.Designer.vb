<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSetting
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fcClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fcPassword = New System.Windows.Forms.TextBox()
        Me.fcView = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'fcClose
        '
        Me.fcClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcClose.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcClose.Location = New System.Drawing.Point(368, 92)
        Me.fcClose.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.fcClose.Name = "fcClose"
        Me.fcClose.Size = New System.Drawing.Size(155, 46)
        Me.fcClose.TabIndex = 5
        Me.fcClose.Text = "終　了"
        Me.fcClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(53, 30)
        Me.Label1.Margin = New System.Windows.Forms.Padding(7, 0, 7, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 24)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "パスワード"
        '
        'fcPassword
        '
        Me.fcPassword.Location = New System.Drawing.Point(166, 27)
        Me.fcPassword.MaxLength = 32
        Me.fcPassword.Name = "fcPassword"
        Me.fcPassword.Size = New System.Drawing.Size(227, 31)
        Me.fcPassword.TabIndex = 7
        '
        'fcView
        '
        Me.fcView.AutoSize = True
        Me.fcView.Location = New System.Drawing.Point(417, 29)
        Me.fcView.Name = "fcView"
        Me.fcView.Size = New System.Drawing.Size(77, 28)
        Me.fcView.TabIndex = 8
        Me.fcView.Text = "表示"
        Me.fcView.UseVisualStyleBackColor = True
        '
        'FormSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(13.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 153)
        Me.Controls.Add(Me.fcView)
        Me.Controls.Add(Me.fcPassword)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.fcClose)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(7, 6, 7, 6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "各種設定画面"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fcClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fcPassword As System.Windows.Forms.TextBox
    Friend WithEvents fcView As System.Windows.Forms.CheckBox
End Class
