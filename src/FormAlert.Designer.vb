<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAlert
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.fcMessageGrid = New System.Windows.Forms.DataGridView()
        Me.TimerMessage = New System.Windows.Forms.Timer(Me.components)
        Me.fldSNSID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldMessage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldRoomNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldConfirm = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.fcMessageGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fcMessageGrid
        '
        Me.fcMessageGrid.AllowUserToAddRows = False
        Me.fcMessageGrid.AllowUserToDeleteRows = False
        Me.fcMessageGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcMessageGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.fcMessageGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.fcMessageGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fldSNSID, Me.fldName, Me.fldMessage, Me.fldRoomNo, Me.fldConfirm})
        Me.fcMessageGrid.Location = New System.Drawing.Point(33, 33)
        Me.fcMessageGrid.Margin = New System.Windows.Forms.Padding(24)
        Me.fcMessageGrid.Name = "fcMessageGrid"
        Me.fcMessageGrid.ReadOnly = True
        Me.fcMessageGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 22.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcMessageGrid.RowTemplate.Height = 40
        Me.fcMessageGrid.Size = New System.Drawing.Size(740, 365)
        Me.fcMessageGrid.TabIndex = 1
        '
        'TimerMessage
        '
        '
        'fldSNSID
        '
        Me.fldSNSID.Frozen = True
        Me.fldSNSID.HeaderText = "SNSID"
        Me.fldSNSID.MinimumWidth = 2
        Me.fldSNSID.Name = "fldSNSID"
        Me.fldSNSID.ReadOnly = True
        Me.fldSNSID.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.fldSNSID.Visible = False
        '
        'fldName
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.fldName.DefaultCellStyle = DataGridViewCellStyle1
        Me.fldName.HeaderText = "名前"
        Me.fldName.Name = "fldName"
        Me.fldName.ReadOnly = True
        Me.fldName.Width = 200
        '
        'fldMessage
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.fldMessage.DefaultCellStyle = DataGridViewCellStyle2
        Me.fldMessage.HeaderText = "通報内容"
        Me.fldMessage.Name = "fldMessage"
        Me.fldMessage.ReadOnly = True
        Me.fldMessage.Width = 200
        '
        'fldRoomNo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.fldRoomNo.DefaultCellStyle = DataGridViewCellStyle3
        Me.fldRoomNo.HeaderText = "部屋番号"
        Me.fldRoomNo.Name = "fldRoomNo"
        Me.fldRoomNo.ReadOnly = True
        Me.fldRoomNo.Width = 200
        '
        'fldConfirm
        '
        Me.fldConfirm.HeaderText = "確認"
        Me.fldConfirm.Name = "fldConfirm"
        Me.fldConfirm.ReadOnly = True
        Me.fldConfirm.Text = "確認"
        Me.fldConfirm.UseColumnTextForButtonValue = True
        '
        'FormAlert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Red
        Me.ClientSize = New System.Drawing.Size(806, 431)
        Me.ControlBox = False
        Me.Controls.Add(Me.fcMessageGrid)
        Me.Name = "FormAlert"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "確認画面"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.fcMessageGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fcMessageGrid As System.Windows.Forms.DataGridView
    Friend WithEvents TimerMessage As System.Windows.Forms.Timer
    Friend WithEvents fldSNSID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldMessage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldRoomNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldConfirm As System.Windows.Forms.DataGridViewButtonColumn
End Class
