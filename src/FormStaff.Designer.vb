<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormStaff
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.fcStaffGrid = New System.Windows.Forms.DataGridView()
        Me.fldName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldMailAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldConfirmed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fcSendMail = New System.Windows.Forms.Button()
        Me.fcClose = New System.Windows.Forms.Button()
        CType(Me.fcStaffGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fcStaffGrid
        '
        Me.fcStaffGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcStaffGrid.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.fcStaffGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.fcStaffGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.fcStaffGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fldName, Me.fldMailAddress, Me.fldConfirmed})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.fcStaffGrid.DefaultCellStyle = DataGridViewCellStyle12
        Me.fcStaffGrid.GridColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.fcStaffGrid.Location = New System.Drawing.Point(33, 33)
        Me.fcStaffGrid.Margin = New System.Windows.Forms.Padding(24)
        Me.fcStaffGrid.MultiSelect = False
        Me.fcStaffGrid.Name = "fcStaffGrid"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.fcStaffGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.fcStaffGrid.RowTemplate.Height = 21
        Me.fcStaffGrid.Size = New System.Drawing.Size(641, 303)
        Me.fcStaffGrid.TabIndex = 3
        '
        'fldName
        '
        Me.fldName.HeaderText = "名前"
        Me.fldName.MaxInputLength = 20
        Me.fldName.Name = "fldName"
        Me.fldName.Width = 150
        '
        'fldMailAddress
        '
        Me.fldMailAddress.HeaderText = "メールアドレス"
        Me.fldMailAddress.MaxInputLength = 128
        Me.fldMailAddress.Name = "fldMailAddress"
        Me.fldMailAddress.Width = 300
        '
        'fldConfirmed
        '
        Me.fldConfirmed.HeaderText = "確認"
        Me.fldConfirmed.Name = "fldConfirmed"
        Me.fldConfirmed.ReadOnly = True
        Me.fldConfirmed.Width = 80
        '
        'fcSendMail
        '
        Me.fcSendMail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcSendMail.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcSendMail.Location = New System.Drawing.Point(259, 363)
        Me.fcSendMail.Name = "fcSendMail"
        Me.fcSendMail.Size = New System.Drawing.Size(205, 33)
        Me.fcSendMail.TabIndex = 4
        Me.fcSendMail.Text = "テストメール送信"
        Me.fcSendMail.UseVisualStyleBackColor = True
        '
        'fcClose
        '
        Me.fcClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcClose.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcClose.Location = New System.Drawing.Point(533, 363)
        Me.fcClose.Name = "fcClose"
        Me.fcClose.Size = New System.Drawing.Size(140, 33)
        Me.fcClose.TabIndex = 5
        Me.fcClose.Text = "終　了"
        Me.fcClose.UseVisualStyleBackColor = True
        '
        'FormStaff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(707, 428)
        Me.Controls.Add(Me.fcClose)
        Me.Controls.Add(Me.fcStaffGrid)
        Me.Controls.Add(Me.fcSendMail)
        Me.Name = "FormStaff"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "スタッフメンテナンス画面"
        CType(Me.fcStaffGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fcStaffGrid As System.Windows.Forms.DataGridView
    Friend WithEvents fcSendMail As System.Windows.Forms.Button
    Friend WithEvents fldName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldMailAddress As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldConfirmed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fcClose As System.Windows.Forms.Button
End Class
