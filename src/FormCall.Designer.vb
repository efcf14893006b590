<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCall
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.fcMessageGrid = New System.Windows.Forms.DataGridView()
        Me.TimerMessage = New System.Windows.Forms.Timer(Me.components)
        Me.fldSNSID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldRoomNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldSpace1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldConfirm = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.fldSpace2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.fcMessageGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.fcMessageGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fldSNSID, Me.fldName, Me.fldRoomNo, Me.fldSpace1, Me.fldConfirm, Me.fldSpace2})
        Me.fcMessageGrid.Location = New System.Drawing.Point(33, 33)
        Me.fcMessageGrid.Margin = New System.Windows.Forms.Padding(24)
        Me.fcMessageGrid.Name = "fcMessageGrid"
        Me.fcMessageGrid.ReadOnly = True
        Me.fcMessageGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 22.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcMessageGrid.RowTemplate.Height = 40
        Me.fcMessageGrid.Size = New System.Drawing.Size(770, 407)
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
        Me.fldSNSID.Visible = False
        Me.fldSNSID.Width = 2
        '
        'fldName
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.fldName.DefaultCellStyle = DataGridViewCellStyle1
        Me.fldName.Frozen = True
        Me.fldName.HeaderText = "名前"
        Me.fldName.Name = "fldName"
        Me.fldName.ReadOnly = True
        Me.fldName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.fldName.Width = 300
        '
        'fldRoomNo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.fldRoomNo.DefaultCellStyle = DataGridViewCellStyle2
        Me.fldRoomNo.HeaderText = "部屋番号"
        Me.fldRoomNo.Name = "fldRoomNo"
        Me.fldRoomNo.ReadOnly = True
        Me.fldRoomNo.Width = 200
        '
        'fldSpace1
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Red
        Me.fldSpace1.DefaultCellStyle = DataGridViewCellStyle3
        Me.fldSpace1.HeaderText = ""
        Me.fldSpace1.Name = "fldSpace1"
        Me.fldSpace1.ReadOnly = True
        Me.fldSpace1.Width = 20
        '
        'fldConfirm
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Red
        Me.fldConfirm.DefaultCellStyle = DataGridViewCellStyle4
        Me.fldConfirm.HeaderText = "確認"
        Me.fldConfirm.Name = "fldConfirm"
        Me.fldConfirm.ReadOnly = True
        Me.fldConfirm.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.fldConfirm.Text = "確認"
        Me.fldConfirm.UseColumnTextForButtonValue = True
        Me.fldConfirm.Width = 250
        '
        'fldSpace2
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Red
        Me.fldSpace2.DefaultCellStyle = DataGridViewCellStyle5
        Me.fldSpace2.HeaderText = ""
        Me.fldSpace2.Name = "fldSpace2"
        Me.fldSpace2.ReadOnly = True
        Me.fldSpace2.Width = 20
        '
        'FormCall
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Cyan
        Me.ClientSize = New System.Drawing.Size(836, 473)
        Me.ControlBox = False
        Me.Controls.Add(Me.fcMessageGrid)
        Me.Name = "FormCall"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "連絡"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.fcMessageGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fcMessageGrid As System.Windows.Forms.DataGridView
    Friend WithEvents TimerMessage As System.Windows.Forms.Timer
    Friend WithEvents fldSNSID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldRoomNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldSpace1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldConfirm As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents fldSpace2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
