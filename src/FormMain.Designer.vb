<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.fcSchedule = New System.Windows.Forms.Button()
        Me.fcStaff = New System.Windows.Forms.Button()
        Me.fcSensor = New System.Windows.Forms.Button()
        Me.fcMainGrid = New System.Windows.Forms.DataGridView()
        Me.fldSensorNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldRoomNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldClientName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldClientSex = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.fldClientAge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldSpace = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldBreath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldHeart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fldOperation = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.fcSetting = New System.Windows.Forms.Button()
        CType(Me.fcMainGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fcSchedule
        '
        Me.fcSchedule.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcSchedule.Font = New System.Drawing.Font("MS UI Gothic", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcSchedule.Location = New System.Drawing.Point(786, 135)
        Me.fcSchedule.Name = "fcSchedule"
        Me.fcSchedule.Size = New System.Drawing.Size(210, 69)
        Me.fcSchedule.TabIndex = 3
        Me.fcSchedule.Text = "スケジュール" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "メンテナンス"
        Me.fcSchedule.UseVisualStyleBackColor = True
        '
        'fcStaff
        '
        Me.fcStaff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcStaff.Font = New System.Drawing.Font("MS UI Gothic", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcStaff.Location = New System.Drawing.Point(786, 32)
        Me.fcStaff.Name = "fcStaff"
        Me.fcStaff.Size = New System.Drawing.Size(210, 69)
        Me.fcStaff.TabIndex = 2
        Me.fcStaff.Text = "スタッフ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "メンテナンス"
        Me.fcStaff.UseVisualStyleBackColor = True
        '
        'fcSensor
        '
        Me.fcSensor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcSensor.Font = New System.Drawing.Font("MS UI Gothic", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcSensor.Location = New System.Drawing.Point(786, 243)
        Me.fcSensor.Name = "fcSensor"
        Me.fcSensor.Size = New System.Drawing.Size(210, 68)
        Me.fcSensor.TabIndex = 4
        Me.fcSensor.Text = "センサー " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "メンテナンス"
        Me.fcSensor.UseVisualStyleBackColor = True
        '
        'fcMainGrid
        '
        Me.fcMainGrid.AllowUserToAddRows = False
        Me.fcMainGrid.AllowUserToDeleteRows = False
        Me.fcMainGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fcMainGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.fcMainGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.fldSensorNo, Me.fldRoomNo, Me.fldClientName, Me.fldClientSex, Me.fldClientAge, Me.fldSpace, Me.fldBreath, Me.fldHeart, Me.fldStatus, Me.fldOperation})
        Me.fcMainGrid.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcMainGrid.Location = New System.Drawing.Point(32, 32)
        Me.fcMainGrid.MultiSelect = False
        Me.fcMainGrid.Name = "fcMainGrid"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.fcMainGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.fcMainGrid.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("MS UI Gothic", 22.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcMainGrid.RowTemplate.Height = 40
        Me.fcMainGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.fcMainGrid.Size = New System.Drawing.Size(736, 668)
        Me.fcMainGrid.TabIndex = 1
        '
        'fldSensorNo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.fldSensorNo.DefaultCellStyle = DataGridViewCellStyle2
        Me.fldSensorNo.HeaderText = "離床センサー番号"
        Me.fldSensorNo.Name = "fldSensorNo"
        Me.fldSensorNo.ReadOnly = True
        '
        'fldRoomNo
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.fldRoomNo.DefaultCellStyle = DataGridViewCellStyle3
        Me.fldRoomNo.HeaderText = "部屋番号"
        Me.fldRoomNo.MaxInputLength = 5
        Me.fldRoomNo.Name = "fldRoomNo"
        '
        'fldClientName
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        Me.fldClientName.DefaultCellStyle = DataGridViewCellStyle4
        Me.fldClientName.HeaderText = "名前"
        Me.fldClientName.MaxInputLength = 20
        Me.fldClientName.MinimumWidth = 20
        Me.fldClientName.Name = "fldClientName"
        '
        'fldClientSex
        '
        Me.fldClientSex.HeaderText = "性別"
        Me.fldClientSex.Items.AddRange(New Object() {"", "男性", "女性"})
        Me.fldClientSex.MinimumWidth = 20
        Me.fldClientSex.Name = "fldClientSex"
        Me.fldClientSex.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.fldClientSex.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'fldClientAge
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.fldClientAge.DefaultCellStyle = DataGridViewCellStyle5
        Me.fldClientAge.HeaderText = "年齢"
        Me.fldClientAge.MaxInputLength = 3
        Me.fldClientAge.MinimumWidth = 20
        Me.fldClientAge.Name = "fldClientAge"
        '
        'fldSpace
        '
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Silver
        Me.fldSpace.DefaultCellStyle = DataGridViewCellStyle6
        Me.fldSpace.HeaderText = ""
        Me.fldSpace.MinimumWidth = 10
        Me.fldSpace.Name = "fldSpace"
        Me.fldSpace.ReadOnly = True
        Me.fldSpace.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.fldSpace.Width = 10
        '
        'fldBreath
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.fldBreath.DefaultCellStyle = DataGridViewCellStyle7
        Me.fldBreath.HeaderText = "呼吸参考値"
        Me.fldBreath.MinimumWidth = 20
        Me.fldBreath.Name = "fldBreath"
        Me.fldBreath.ReadOnly = True
        '
        'fldHeart
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.fldHeart.DefaultCellStyle = DataGridViewCellStyle8
        Me.fldHeart.HeaderText = "脈拍参考値"
        Me.fldHeart.MinimumWidth = 20
        Me.fldHeart.Name = "fldHeart"
        Me.fldHeart.ReadOnly = True
        '
        'fldStatus
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.fldStatus.DefaultCellStyle = DataGridViewCellStyle9
        Me.fldStatus.HeaderText = "離着床"
        Me.fldStatus.MinimumWidth = 20
        Me.fldStatus.Name = "fldStatus"
        Me.fldStatus.ReadOnly = True
        '
        'fldOperation
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        Me.fldOperation.DefaultCellStyle = DataGridViewCellStyle10
        Me.fldOperation.HeaderText = "見守り対象"
        Me.fldOperation.MinimumWidth = 20
        Me.fldOperation.Name = "fldOperation"
        Me.fldOperation.ReadOnly = True
        Me.fldOperation.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.fldOperation.Width = 300
        '
        'fcSetting
        '
        Me.fcSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcSetting.Font = New System.Drawing.Font("MS UI Gothic", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcSetting.Location = New System.Drawing.Point(786, 351)
        Me.fcSetting.Name = "fcSetting"
        Me.fcSetting.Size = New System.Drawing.Size(210, 68)
        Me.fcSetting.TabIndex = 5
        Me.fcSetting.Text = "各種設定"
        Me.fcSetting.UseVisualStyleBackColor = True
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Thistle
        Me.ClientSize = New System.Drawing.Size(1008, 727)
        Me.Controls.Add(Me.fcSetting)
        Me.Controls.Add(Me.fcMainGrid)
        Me.Controls.Add(Me.fcSchedule)
        Me.Controls.Add(Me.fcStaff)
        Me.Controls.Add(Me.fcSensor)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1024, 726)
        Me.Name = "FormMain"
        Me.Text = "見守り画面"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.fcMainGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents fcSchedule As System.Windows.Forms.Button
    Friend WithEvents fcStaff As System.Windows.Forms.Button
    Friend WithEvents fcSensor As System.Windows.Forms.Button
    Friend WithEvents fcMainGrid As System.Windows.Forms.DataGridView
    Friend WithEvents fcSetting As System.Windows.Forms.Button
    Friend WithEvents fldSensorNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldRoomNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldClientName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldClientSex As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents fldClientAge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldSpace As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldBreath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldHeart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fldOperation As System.Windows.Forms.DataGridViewButtonColumn
End Class
