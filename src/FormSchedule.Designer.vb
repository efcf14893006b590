Partial Class FormSchedule
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.fcNextMonth = New System.Windows.Forms.Button()
        Me.lblDay6 = New System.Windows.Forms.Label()
        Me.lblDay4 = New System.Windows.Forms.Label()
        Me.lblDay3 = New System.Windows.Forms.Label()
        Me.lblDay2 = New System.Windows.Forms.Label()
        Me.lblDay1 = New System.Windows.Forms.Label()
        Me.lblSun = New System.Windows.Forms.Label()
        Me.lblSat = New System.Windows.Forms.Label()
        Me.lblFri = New System.Windows.Forms.Label()
        Me.lblThu = New System.Windows.Forms.Label()
        Me.lblWed = New System.Windows.Forms.Label()
        Me.lblTue = New System.Windows.Forms.Label()
        Me.lblMon = New System.Windows.Forms.Label()
        Me.lblDay5 = New System.Windows.Forms.Label()
        Me.lblDay7 = New System.Windows.Forms.Label()
        Me.fcPreviousMonth = New System.Windows.Forms.Button()
        Me.fcDate = New System.Windows.Forms.Label()
        Me.lblList42 = New System.Windows.Forms.TextBox()
        Me.lblDay42 = New System.Windows.Forms.Label()
        Me.lblList41 = New System.Windows.Forms.TextBox()
        Me.lblDay41 = New System.Windows.Forms.Label()
        Me.lblList40 = New System.Windows.Forms.TextBox()
        Me.lblDay40 = New System.Windows.Forms.Label()
        Me.lblList39 = New System.Windows.Forms.TextBox()
        Me.lblDay39 = New System.Windows.Forms.Label()
        Me.lblList38 = New System.Windows.Forms.TextBox()
        Me.lblDay38 = New System.Windows.Forms.Label()
        Me.lblList37 = New System.Windows.Forms.TextBox()
        Me.lblDay37 = New System.Windows.Forms.Label()
        Me.lblList36 = New System.Windows.Forms.TextBox()
        Me.lblDay36 = New System.Windows.Forms.Label()
        Me.lblList35 = New System.Windows.Forms.TextBox()
        Me.lblDay35 = New System.Windows.Forms.Label()
        Me.lblList34 = New System.Windows.Forms.TextBox()
        Me.lblDay34 = New System.Windows.Forms.Label()
        Me.lblList33 = New System.Windows.Forms.TextBox()
        Me.lblDay33 = New System.Windows.Forms.Label()
        Me.lblList32 = New System.Windows.Forms.TextBox()
        Me.lblDay32 = New System.Windows.Forms.Label()
        Me.lblList31 = New System.Windows.Forms.TextBox()
        Me.lblDay31 = New System.Windows.Forms.Label()
        Me.lblList30 = New System.Windows.Forms.TextBox()
        Me.lblDay30 = New System.Windows.Forms.Label()
        Me.lblList29 = New System.Windows.Forms.TextBox()
        Me.lblDay29 = New System.Windows.Forms.Label()
        Me.lblList28 = New System.Windows.Forms.TextBox()
        Me.lblDay28 = New System.Windows.Forms.Label()
        Me.lblList27 = New System.Windows.Forms.TextBox()
        Me.lblDay27 = New System.Windows.Forms.Label()
        Me.lblList26 = New System.Windows.Forms.TextBox()
        Me.lblDay26 = New System.Windows.Forms.Label()
        Me.lblList25 = New System.Windows.Forms.TextBox()
        Me.lblDay25 = New System.Windows.Forms.Label()
        Me.lblList24 = New System.Windows.Forms.TextBox()
        Me.lblDay24 = New System.Windows.Forms.Label()
        Me.lblList23 = New System.Windows.Forms.TextBox()
        Me.lblDay23 = New System.Windows.Forms.Label()
        Me.lblList22 = New System.Windows.Forms.TextBox()
        Me.lblDay22 = New System.Windows.Forms.Label()
        Me.lblList21 = New System.Windows.Forms.TextBox()
        Me.lblDay21 = New System.Windows.Forms.Label()
        Me.lblList14 = New System.Windows.Forms.TextBox()
        Me.lblDay14 = New System.Windows.Forms.Label()
        Me.lblList7 = New System.Windows.Forms.TextBox()
        Me.lblList20 = New System.Windows.Forms.TextBox()
        Me.lblDay20 = New System.Windows.Forms.Label()
        Me.lblList13 = New System.Windows.Forms.TextBox()
        Me.lblDay13 = New System.Windows.Forms.Label()
        Me.lblList6 = New System.Windows.Forms.TextBox()
        Me.lblList19 = New System.Windows.Forms.TextBox()
        Me.lblDay19 = New System.Windows.Forms.Label()
        Me.lblList12 = New System.Windows.Forms.TextBox()
        Me.lblDay12 = New System.Windows.Forms.Label()
        Me.lblList5 = New System.Windows.Forms.TextBox()
        Me.lblList18 = New System.Windows.Forms.TextBox()
        Me.lblDay18 = New System.Windows.Forms.Label()
        Me.lblList11 = New System.Windows.Forms.TextBox()
        Me.lblDay11 = New System.Windows.Forms.Label()
        Me.lblList4 = New System.Windows.Forms.TextBox()
        Me.lblList17 = New System.Windows.Forms.TextBox()
        Me.lblDay17 = New System.Windows.Forms.Label()
        Me.lblList10 = New System.Windows.Forms.TextBox()
        Me.lblDay10 = New System.Windows.Forms.Label()
        Me.lblList3 = New System.Windows.Forms.TextBox()
        Me.lblList16 = New System.Windows.Forms.TextBox()
        Me.lblDay16 = New System.Windows.Forms.Label()
        Me.lblList9 = New System.Windows.Forms.TextBox()
        Me.lblDay9 = New System.Windows.Forms.Label()
        Me.lblList2 = New System.Windows.Forms.TextBox()
        Me.lblList15 = New System.Windows.Forms.TextBox()
        Me.lblDay15 = New System.Windows.Forms.Label()
        Me.lblList8 = New System.Windows.Forms.TextBox()
        Me.lblDay8 = New System.Windows.Forms.Label()
        Me.lblList1 = New System.Windows.Forms.TextBox()
        Me.fcClose = New System.Windows.Forms.Button()
        Me.TableLayoutPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel.ColumnCount = 7
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.5!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.5!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.5!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.5!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.5!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.5!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel.Controls.Add(Me.fcNextMonth, 6, 0)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay6, 5, 2)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay4, 3, 2)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay3, 2, 2)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay2, 1, 2)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay1, 0, 2)
        Me.TableLayoutPanel.Controls.Add(Me.lblSun, 0, 1)
        Me.TableLayoutPanel.Controls.Add(Me.lblSat, 6, 1)
        Me.TableLayoutPanel.Controls.Add(Me.lblFri, 5, 1)
        Me.TableLayoutPanel.Controls.Add(Me.lblThu, 4, 1)
        Me.TableLayoutPanel.Controls.Add(Me.lblWed, 3, 1)
        Me.TableLayoutPanel.Controls.Add(Me.lblTue, 2, 1)
        Me.TableLayoutPanel.Controls.Add(Me.lblMon, 1, 1)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay5, 4, 2)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay7, 6, 2)
        Me.TableLayoutPanel.Controls.Add(Me.fcPreviousMonth, 0, 0)
        Me.TableLayoutPanel.Controls.Add(Me.fcDate, 1, 0)
        Me.TableLayoutPanel.Controls.Add(Me.lblList42, 6, 13)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay42, 6, 12)
        Me.TableLayoutPanel.Controls.Add(Me.lblList41, 5, 13)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay41, 5, 12)
        Me.TableLayoutPanel.Controls.Add(Me.lblList40, 4, 13)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay40, 4, 12)
        Me.TableLayoutPanel.Controls.Add(Me.lblList39, 3, 13)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay39, 3, 12)
        Me.TableLayoutPanel.Controls.Add(Me.lblList38, 2, 13)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay38, 2, 12)
        Me.TableLayoutPanel.Controls.Add(Me.lblList37, 1, 13)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay37, 1, 12)
        Me.TableLayoutPanel.Controls.Add(Me.lblList36, 0, 13)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay36, 0, 12)
        Me.TableLayoutPanel.Controls.Add(Me.lblList35, 6, 11)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay35, 6, 10)
        Me.TableLayoutPanel.Controls.Add(Me.lblList34, 5, 11)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay34, 5, 10)
        Me.TableLayoutPanel.Controls.Add(Me.lblList33, 4, 11)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay33, 4, 10)
        Me.TableLayoutPanel.Controls.Add(Me.lblList32, 3, 11)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay32, 3, 10)
        Me.TableLayoutPanel.Controls.Add(Me.lblList31, 2, 11)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay31, 2, 10)
        Me.TableLayoutPanel.Controls.Add(Me.lblList30, 1, 11)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay30, 1, 10)
        Me.TableLayoutPanel.Controls.Add(Me.lblList29, 0, 11)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay29, 0, 10)
        Me.TableLayoutPanel.Controls.Add(Me.lblList28, 6, 9)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay28, 6, 8)
        Me.TableLayoutPanel.Controls.Add(Me.lblList27, 5, 9)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay27, 5, 8)
        Me.TableLayoutPanel.Controls.Add(Me.lblList26, 4, 9)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay26, 4, 8)
        Me.TableLayoutPanel.Controls.Add(Me.lblList25, 3, 9)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay25, 3, 8)
        Me.TableLayoutPanel.Controls.Add(Me.lblList24, 2, 9)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay24, 2, 8)
        Me.TableLayoutPanel.Controls.Add(Me.lblList23, 1, 9)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay23, 1, 8)
        Me.TableLayoutPanel.Controls.Add(Me.lblList22, 0, 9)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay22, 0, 8)
        Me.TableLayoutPanel.Controls.Add(Me.lblList21, 6, 7)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay21, 6, 6)
        Me.TableLayoutPanel.Controls.Add(Me.lblList14, 6, 5)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay14, 6, 4)
        Me.TableLayoutPanel.Controls.Add(Me.lblList7, 6, 3)
        Me.TableLayoutPanel.Controls.Add(Me.lblList20, 5, 7)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay20, 5, 6)
        Me.TableLayoutPanel.Controls.Add(Me.lblList13, 5, 5)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay13, 5, 4)
        Me.TableLayoutPanel.Controls.Add(Me.lblList6, 5, 3)
        Me.TableLayoutPanel.Controls.Add(Me.lblList19, 4, 7)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay19, 4, 6)
        Me.TableLayoutPanel.Controls.Add(Me.lblList12, 4, 5)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay12, 4, 4)
        Me.TableLayoutPanel.Controls.Add(Me.lblList5, 4, 3)
        Me.TableLayoutPanel.Controls.Add(Me.lblList18, 3, 7)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay18, 3, 6)
        Me.TableLayoutPanel.Controls.Add(Me.lblList11, 3, 5)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay11, 3, 4)
        Me.TableLayoutPanel.Controls.Add(Me.lblList4, 3, 3)
        Me.TableLayoutPanel.Controls.Add(Me.lblList17, 2, 7)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay17, 2, 6)
        Me.TableLayoutPanel.Controls.Add(Me.lblList10, 2, 5)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay10, 2, 4)
        Me.TableLayoutPanel.Controls.Add(Me.lblList3, 2, 3)
        Me.TableLayoutPanel.Controls.Add(Me.lblList16, 1, 7)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay16, 1, 6)
        Me.TableLayoutPanel.Controls.Add(Me.lblList9, 1, 5)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay9, 1, 4)
        Me.TableLayoutPanel.Controls.Add(Me.lblList2, 1, 3)
        Me.TableLayoutPanel.Controls.Add(Me.lblList15, 0, 7)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay15, 0, 6)
        Me.TableLayoutPanel.Controls.Add(Me.lblList8, 0, 5)
        Me.TableLayoutPanel.Controls.Add(Me.lblDay8, 0, 4)
        Me.TableLayoutPanel.Controls.Add(Me.lblList1, 0, 3)
        Me.TableLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        Me.TableLayoutPanel.RowCount = 14
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.846154!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.846154!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.846154!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.53846!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.846154!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.53846!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.846154!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.53846!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.846154!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.53846!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.846154!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.53846!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 3.846154!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.53846!))
        Me.TableLayoutPanel.Size = New System.Drawing.Size(807, 480)
        Me.TableLayoutPanel.TabIndex = 3
        '
        'fcNextMonth
        '
        Me.fcNextMonth.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcNextMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcNextMonth.Location = New System.Drawing.Point(686, 1)
        Me.fcNextMonth.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.fcNextMonth.Name = "fcNextMonth"
        Me.fcNextMonth.Size = New System.Drawing.Size(119, 17)
        Me.fcNextMonth.TabIndex = 153
        Me.fcNextMonth.Text = "翌月"
        Me.fcNextMonth.UseVisualStyleBackColor = True
        '
        'lblDay6
        '
        Me.lblDay6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay6.Location = New System.Drawing.Point(570, 38)
        Me.lblDay6.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay6.Name = "lblDay6"
        Me.lblDay6.Size = New System.Drawing.Size(113, 15)
        Me.lblDay6.TabIndex = 98
        Me.lblDay6.Tag = "6"
        Me.lblDay6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDay4
        '
        Me.lblDay4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay4.Location = New System.Drawing.Point(338, 38)
        Me.lblDay4.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay4.Name = "lblDay4"
        Me.lblDay4.Size = New System.Drawing.Size(113, 15)
        Me.lblDay4.TabIndex = 13
        Me.lblDay4.Tag = "4"
        Me.lblDay4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDay3
        '
        Me.lblDay3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay3.Location = New System.Drawing.Point(222, 38)
        Me.lblDay3.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay3.Name = "lblDay3"
        Me.lblDay3.Size = New System.Drawing.Size(113, 15)
        Me.lblDay3.TabIndex = 11
        Me.lblDay3.Tag = "3"
        Me.lblDay3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDay2
        '
        Me.lblDay2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay2.Location = New System.Drawing.Point(106, 38)
        Me.lblDay2.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay2.Name = "lblDay2"
        Me.lblDay2.Size = New System.Drawing.Size(113, 15)
        Me.lblDay2.TabIndex = 9
        Me.lblDay2.Tag = "2"
        Me.lblDay2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDay1
        '
        Me.lblDay1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay1.ForeColor = System.Drawing.Color.Red
        Me.lblDay1.Location = New System.Drawing.Point(2, 38)
        Me.lblDay1.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay1.Name = "lblDay1"
        Me.lblDay1.Size = New System.Drawing.Size(101, 15)
        Me.lblDay1.TabIndex = 7
        Me.lblDay1.Tag = "1"
        Me.lblDay1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSun
        '
        Me.lblSun.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSun.BackColor = System.Drawing.Color.MistyRose
        Me.lblSun.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSun.ForeColor = System.Drawing.Color.Red
        Me.lblSun.Location = New System.Drawing.Point(2, 19)
        Me.lblSun.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblSun.Name = "lblSun"
        Me.lblSun.Size = New System.Drawing.Size(101, 17)
        Me.lblSun.TabIndex = 0
        Me.lblSun.Text = "日"
        Me.lblSun.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSat
        '
        Me.lblSat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSat.BackColor = System.Drawing.Color.AliceBlue
        Me.lblSat.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSat.ForeColor = System.Drawing.Color.Blue
        Me.lblSat.Location = New System.Drawing.Point(686, 19)
        Me.lblSat.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblSat.Name = "lblSat"
        Me.lblSat.Size = New System.Drawing.Size(119, 17)
        Me.lblSat.TabIndex = 6
        Me.lblSat.Text = "土"
        Me.lblSat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFri
        '
        Me.lblFri.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFri.BackColor = System.Drawing.Color.White
        Me.lblFri.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFri.Location = New System.Drawing.Point(570, 19)
        Me.lblFri.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblFri.Name = "lblFri"
        Me.lblFri.Size = New System.Drawing.Size(113, 17)
        Me.lblFri.TabIndex = 5
        Me.lblFri.Text = "金"
        Me.lblFri.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblThu
        '
        Me.lblThu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblThu.BackColor = System.Drawing.Color.White
        Me.lblThu.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblThu.Location = New System.Drawing.Point(454, 19)
        Me.lblThu.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblThu.Name = "lblThu"
        Me.lblThu.Size = New System.Drawing.Size(113, 17)
        Me.lblThu.TabIndex = 4
        Me.lblThu.Text = "木"
        Me.lblThu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWed
        '
        Me.lblWed.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblWed.BackColor = System.Drawing.Color.White
        Me.lblWed.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblWed.Location = New System.Drawing.Point(338, 19)
        Me.lblWed.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblWed.Name = "lblWed"
        Me.lblWed.Size = New System.Drawing.Size(113, 17)
        Me.lblWed.TabIndex = 3
        Me.lblWed.Text = "水"
        Me.lblWed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTue
        '
        Me.lblTue.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTue.BackColor = System.Drawing.Color.White
        Me.lblTue.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTue.Location = New System.Drawing.Point(222, 19)
        Me.lblTue.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblTue.Name = "lblTue"
        Me.lblTue.Size = New System.Drawing.Size(113, 17)
        Me.lblTue.TabIndex = 2
        Me.lblTue.Text = "火"
        Me.lblTue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMon
        '
        Me.lblMon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMon.BackColor = System.Drawing.Color.White
        Me.lblMon.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMon.Location = New System.Drawing.Point(106, 19)
        Me.lblMon.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblMon.Name = "lblMon"
        Me.lblMon.Size = New System.Drawing.Size(113, 17)
        Me.lblMon.TabIndex = 1
        Me.lblMon.Text = "月"
        Me.lblMon.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDay5
        '
        Me.lblDay5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay5.Location = New System.Drawing.Point(454, 38)
        Me.lblDay5.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay5.Name = "lblDay5"
        Me.lblDay5.Size = New System.Drawing.Size(113, 15)
        Me.lblDay5.TabIndex = 94
        Me.lblDay5.Tag = "5"
        Me.lblDay5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDay7
        '
        Me.lblDay7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay7.ForeColor = System.Drawing.Color.Blue
        Me.lblDay7.Location = New System.Drawing.Point(686, 38)
        Me.lblDay7.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay7.Name = "lblDay7"
        Me.lblDay7.Size = New System.Drawing.Size(119, 15)
        Me.lblDay7.TabIndex = 99
        Me.lblDay7.Tag = "7"
        Me.lblDay7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fcPreviousMonth
        '
        Me.fcPreviousMonth.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcPreviousMonth.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcPreviousMonth.Location = New System.Drawing.Point(2, 1)
        Me.fcPreviousMonth.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.fcPreviousMonth.Name = "fcPreviousMonth"
        Me.fcPreviousMonth.Size = New System.Drawing.Size(101, 17)
        Me.fcPreviousMonth.TabIndex = 1
        Me.fcPreviousMonth.Text = "前月"
        Me.fcPreviousMonth.UseVisualStyleBackColor = True
        '
        'fcDate
        '
        Me.fcDate.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel.SetColumnSpan(Me.fcDate, 5)
        Me.fcDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcDate.Location = New System.Drawing.Point(106, 1)
        Me.fcDate.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.fcDate.Name = "fcDate"
        Me.fcDate.Size = New System.Drawing.Size(577, 17)
        Me.fcDate.TabIndex = 15
        Me.fcDate.Text = "年月"
        Me.fcDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList42
        '
        Me.lblList42.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList42.BackColor = System.Drawing.Color.Khaki
        Me.lblList42.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList42.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList42.Location = New System.Drawing.Point(686, 416)
        Me.lblList42.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList42.Multiline = True
        Me.lblList42.Name = "lblList42"
        Me.lblList42.ReadOnly = True
        Me.lblList42.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList42.Size = New System.Drawing.Size(119, 62)
        Me.lblList42.TabIndex = 152
        '
        'lblDay42
        '
        Me.lblDay42.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay42.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay42.ForeColor = System.Drawing.Color.Blue
        Me.lblDay42.Location = New System.Drawing.Point(686, 398)
        Me.lblDay42.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay42.Name = "lblDay42"
        Me.lblDay42.Size = New System.Drawing.Size(119, 15)
        Me.lblDay42.TabIndex = 151
        Me.lblDay42.Tag = "42"
        Me.lblDay42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList41
        '
        Me.lblList41.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList41.BackColor = System.Drawing.Color.Khaki
        Me.lblList41.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList41.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList41.Location = New System.Drawing.Point(570, 416)
        Me.lblList41.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList41.Multiline = True
        Me.lblList41.Name = "lblList41"
        Me.lblList41.ReadOnly = True
        Me.lblList41.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList41.Size = New System.Drawing.Size(113, 62)
        Me.lblList41.TabIndex = 150
        '
        'lblDay41
        '
        Me.lblDay41.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay41.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay41.Location = New System.Drawing.Point(570, 398)
        Me.lblDay41.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay41.Name = "lblDay41"
        Me.lblDay41.Size = New System.Drawing.Size(113, 15)
        Me.lblDay41.TabIndex = 149
        Me.lblDay41.Tag = "41"
        Me.lblDay41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList40
        '
        Me.lblList40.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList40.BackColor = System.Drawing.Color.Khaki
        Me.lblList40.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList40.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList40.Location = New System.Drawing.Point(454, 416)
        Me.lblList40.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList40.Multiline = True
        Me.lblList40.Name = "lblList40"
        Me.lblList40.ReadOnly = True
        Me.lblList40.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList40.Size = New System.Drawing.Size(113, 62)
        Me.lblList40.TabIndex = 148
        '
        'lblDay40
        '
        Me.lblDay40.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay40.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay40.Location = New System.Drawing.Point(454, 398)
        Me.lblDay40.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay40.Name = "lblDay40"
        Me.lblDay40.Size = New System.Drawing.Size(113, 15)
        Me.lblDay40.TabIndex = 147
        Me.lblDay40.Tag = "40"
        Me.lblDay40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList39
        '
        Me.lblList39.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList39.BackColor = System.Drawing.Color.Khaki
        Me.lblList39.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList39.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList39.Location = New System.Drawing.Point(338, 416)
        Me.lblList39.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList39.Multiline = True
        Me.lblList39.Name = "lblList39"
        Me.lblList39.ReadOnly = True
        Me.lblList39.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList39.Size = New System.Drawing.Size(113, 62)
        Me.lblList39.TabIndex = 146
        '
        'lblDay39
        '
        Me.lblDay39.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay39.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay39.Location = New System.Drawing.Point(338, 398)
        Me.lblDay39.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay39.Name = "lblDay39"
        Me.lblDay39.Size = New System.Drawing.Size(113, 15)
        Me.lblDay39.TabIndex = 92
        Me.lblDay39.Tag = "39"
        Me.lblDay39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList38
        '
        Me.lblList38.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList38.BackColor = System.Drawing.Color.Khaki
        Me.lblList38.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList38.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList38.Location = New System.Drawing.Point(222, 416)
        Me.lblList38.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList38.Multiline = True
        Me.lblList38.Name = "lblList38"
        Me.lblList38.ReadOnly = True
        Me.lblList38.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList38.Size = New System.Drawing.Size(113, 62)
        Me.lblList38.TabIndex = 145
        '
        'lblDay38
        '
        Me.lblDay38.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay38.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay38.Location = New System.Drawing.Point(222, 398)
        Me.lblDay38.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay38.Name = "lblDay38"
        Me.lblDay38.Size = New System.Drawing.Size(113, 15)
        Me.lblDay38.TabIndex = 90
        Me.lblDay38.Tag = "38"
        Me.lblDay38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList37
        '
        Me.lblList37.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList37.BackColor = System.Drawing.Color.Khaki
        Me.lblList37.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList37.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList37.Location = New System.Drawing.Point(106, 416)
        Me.lblList37.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList37.Multiline = True
        Me.lblList37.Name = "lblList37"
        Me.lblList37.ReadOnly = True
        Me.lblList37.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList37.Size = New System.Drawing.Size(113, 62)
        Me.lblList37.TabIndex = 144
        '
        'lblDay37
        '
        Me.lblDay37.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay37.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay37.Location = New System.Drawing.Point(106, 398)
        Me.lblDay37.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay37.Name = "lblDay37"
        Me.lblDay37.Size = New System.Drawing.Size(113, 15)
        Me.lblDay37.TabIndex = 88
        Me.lblDay37.Tag = "37"
        Me.lblDay37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList36
        '
        Me.lblList36.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList36.BackColor = System.Drawing.Color.Khaki
        Me.lblList36.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList36.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList36.Location = New System.Drawing.Point(2, 416)
        Me.lblList36.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList36.Multiline = True
        Me.lblList36.Name = "lblList36"
        Me.lblList36.ReadOnly = True
        Me.lblList36.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList36.Size = New System.Drawing.Size(101, 62)
        Me.lblList36.TabIndex = 143
        '
        'lblDay36
        '
        Me.lblDay36.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay36.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay36.ForeColor = System.Drawing.Color.Red
        Me.lblDay36.Location = New System.Drawing.Point(2, 398)
        Me.lblDay36.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay36.Name = "lblDay36"
        Me.lblDay36.Size = New System.Drawing.Size(101, 15)
        Me.lblDay36.TabIndex = 86
        Me.lblDay36.Tag = "36"
        Me.lblDay36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList35
        '
        Me.lblList35.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList35.BackColor = System.Drawing.Color.Khaki
        Me.lblList35.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList35.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList35.Location = New System.Drawing.Point(686, 344)
        Me.lblList35.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList35.Multiline = True
        Me.lblList35.Name = "lblList35"
        Me.lblList35.ReadOnly = True
        Me.lblList35.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList35.Size = New System.Drawing.Size(119, 51)
        Me.lblList35.TabIndex = 142
        '
        'lblDay35
        '
        Me.lblDay35.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay35.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay35.ForeColor = System.Drawing.Color.Blue
        Me.lblDay35.Location = New System.Drawing.Point(686, 326)
        Me.lblDay35.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay35.Name = "lblDay35"
        Me.lblDay35.Size = New System.Drawing.Size(119, 15)
        Me.lblDay35.TabIndex = 141
        Me.lblDay35.Tag = "35"
        Me.lblDay35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList34
        '
        Me.lblList34.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList34.BackColor = System.Drawing.Color.Khaki
        Me.lblList34.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList34.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList34.Location = New System.Drawing.Point(570, 344)
        Me.lblList34.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList34.Multiline = True
        Me.lblList34.Name = "lblList34"
        Me.lblList34.ReadOnly = True
        Me.lblList34.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList34.Size = New System.Drawing.Size(113, 51)
        Me.lblList34.TabIndex = 140
        '
        'lblDay34
        '
        Me.lblDay34.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay34.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay34.Location = New System.Drawing.Point(570, 326)
        Me.lblDay34.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay34.Name = "lblDay34"
        Me.lblDay34.Size = New System.Drawing.Size(113, 15)
        Me.lblDay34.TabIndex = 139
        Me.lblDay34.Tag = "34"
        Me.lblDay34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList33
        '
        Me.lblList33.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList33.BackColor = System.Drawing.Color.Khaki
        Me.lblList33.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList33.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList33.Location = New System.Drawing.Point(454, 344)
        Me.lblList33.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList33.Multiline = True
        Me.lblList33.Name = "lblList33"
        Me.lblList33.ReadOnly = True
        Me.lblList33.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList33.Size = New System.Drawing.Size(113, 51)
        Me.lblList33.TabIndex = 138
        '
        'lblDay33
        '
        Me.lblDay33.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay33.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay33.Location = New System.Drawing.Point(454, 326)
        Me.lblDay33.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay33.Name = "lblDay33"
        Me.lblDay33.Size = New System.Drawing.Size(113, 15)
        Me.lblDay33.TabIndex = 137
        Me.lblDay33.Tag = "33"
        Me.lblDay33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList32
        '
        Me.lblList32.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList32.BackColor = System.Drawing.Color.Khaki
        Me.lblList32.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList32.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList32.Location = New System.Drawing.Point(338, 344)
        Me.lblList32.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList32.Multiline = True
        Me.lblList32.Name = "lblList32"
        Me.lblList32.ReadOnly = True
        Me.lblList32.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList32.Size = New System.Drawing.Size(113, 51)
        Me.lblList32.TabIndex = 136
        '
        'lblDay32
        '
        Me.lblDay32.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay32.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay32.Location = New System.Drawing.Point(338, 326)
        Me.lblDay32.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay32.Name = "lblDay32"
        Me.lblDay32.Size = New System.Drawing.Size(113, 15)
        Me.lblDay32.TabIndex = 58
        Me.lblDay32.Tag = "32"
        Me.lblDay32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList31
        '
        Me.lblList31.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList31.BackColor = System.Drawing.Color.Khaki
        Me.lblList31.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList31.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList31.Location = New System.Drawing.Point(222, 344)
        Me.lblList31.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList31.Multiline = True
        Me.lblList31.Name = "lblList31"
        Me.lblList31.ReadOnly = True
        Me.lblList31.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList31.Size = New System.Drawing.Size(113, 51)
        Me.lblList31.TabIndex = 135
        '
        'lblDay31
        '
        Me.lblDay31.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay31.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay31.Location = New System.Drawing.Point(222, 326)
        Me.lblDay31.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay31.Name = "lblDay31"
        Me.lblDay31.Size = New System.Drawing.Size(113, 15)
        Me.lblDay31.TabIndex = 60
        Me.lblDay31.Tag = "31"
        Me.lblDay31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList30
        '
        Me.lblList30.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList30.BackColor = System.Drawing.Color.Khaki
        Me.lblList30.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList30.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList30.Location = New System.Drawing.Point(106, 344)
        Me.lblList30.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList30.Multiline = True
        Me.lblList30.Name = "lblList30"
        Me.lblList30.ReadOnly = True
        Me.lblList30.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList30.Size = New System.Drawing.Size(113, 51)
        Me.lblList30.TabIndex = 134
        '
        'lblDay30
        '
        Me.lblDay30.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay30.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay30.Location = New System.Drawing.Point(106, 326)
        Me.lblDay30.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay30.Name = "lblDay30"
        Me.lblDay30.Size = New System.Drawing.Size(113, 15)
        Me.lblDay30.TabIndex = 62
        Me.lblDay30.Tag = "30"
        Me.lblDay30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList29
        '
        Me.lblList29.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList29.BackColor = System.Drawing.Color.Khaki
        Me.lblList29.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList29.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList29.Location = New System.Drawing.Point(2, 344)
        Me.lblList29.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList29.Multiline = True
        Me.lblList29.Name = "lblList29"
        Me.lblList29.ReadOnly = True
        Me.lblList29.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList29.Size = New System.Drawing.Size(101, 51)
        Me.lblList29.TabIndex = 133
        '
        'lblDay29
        '
        Me.lblDay29.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay29.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay29.ForeColor = System.Drawing.Color.Red
        Me.lblDay29.Location = New System.Drawing.Point(2, 326)
        Me.lblDay29.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay29.Name = "lblDay29"
        Me.lblDay29.Size = New System.Drawing.Size(101, 15)
        Me.lblDay29.TabIndex = 64
        Me.lblDay29.Tag = "29"
        Me.lblDay29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList28
        '
        Me.lblList28.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList28.BackColor = System.Drawing.Color.Khaki
        Me.lblList28.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList28.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList28.Location = New System.Drawing.Point(686, 272)
        Me.lblList28.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList28.Multiline = True
        Me.lblList28.Name = "lblList28"
        Me.lblList28.ReadOnly = True
        Me.lblList28.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList28.Size = New System.Drawing.Size(119, 51)
        Me.lblList28.TabIndex = 132
        '
        'lblDay28
        '
        Me.lblDay28.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay28.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay28.ForeColor = System.Drawing.Color.Blue
        Me.lblDay28.Location = New System.Drawing.Point(686, 254)
        Me.lblDay28.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay28.Name = "lblDay28"
        Me.lblDay28.Size = New System.Drawing.Size(119, 15)
        Me.lblDay28.TabIndex = 131
        Me.lblDay28.Tag = "28"
        Me.lblDay28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList27
        '
        Me.lblList27.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList27.BackColor = System.Drawing.Color.Khaki
        Me.lblList27.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList27.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList27.Location = New System.Drawing.Point(570, 272)
        Me.lblList27.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList27.Multiline = True
        Me.lblList27.Name = "lblList27"
        Me.lblList27.ReadOnly = True
        Me.lblList27.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList27.Size = New System.Drawing.Size(113, 51)
        Me.lblList27.TabIndex = 130
        '
        'lblDay27
        '
        Me.lblDay27.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay27.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay27.Location = New System.Drawing.Point(570, 254)
        Me.lblDay27.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay27.Name = "lblDay27"
        Me.lblDay27.Size = New System.Drawing.Size(113, 15)
        Me.lblDay27.TabIndex = 129
        Me.lblDay27.Tag = "27"
        Me.lblDay27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList26
        '
        Me.lblList26.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList26.BackColor = System.Drawing.Color.Khaki
        Me.lblList26.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList26.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList26.Location = New System.Drawing.Point(454, 272)
        Me.lblList26.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList26.Multiline = True
        Me.lblList26.Name = "lblList26"
        Me.lblList26.ReadOnly = True
        Me.lblList26.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList26.Size = New System.Drawing.Size(113, 51)
        Me.lblList26.TabIndex = 128
        '
        'lblDay26
        '
        Me.lblDay26.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay26.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay26.Location = New System.Drawing.Point(454, 254)
        Me.lblDay26.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay26.Name = "lblDay26"
        Me.lblDay26.Size = New System.Drawing.Size(113, 15)
        Me.lblDay26.TabIndex = 127
        Me.lblDay26.Tag = "26"
        Me.lblDay26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList25
        '
        Me.lblList25.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList25.BackColor = System.Drawing.Color.Khaki
        Me.lblList25.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList25.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList25.Location = New System.Drawing.Point(338, 272)
        Me.lblList25.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList25.Multiline = True
        Me.lblList25.Name = "lblList25"
        Me.lblList25.ReadOnly = True
        Me.lblList25.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList25.Size = New System.Drawing.Size(113, 51)
        Me.lblList25.TabIndex = 126
        '
        'lblDay25
        '
        Me.lblDay25.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay25.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay25.Location = New System.Drawing.Point(338, 254)
        Me.lblDay25.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay25.Name = "lblDay25"
        Me.lblDay25.Size = New System.Drawing.Size(113, 15)
        Me.lblDay25.TabIndex = 51
        Me.lblDay25.Tag = "25"
        Me.lblDay25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList24
        '
        Me.lblList24.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList24.BackColor = System.Drawing.Color.Khaki
        Me.lblList24.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList24.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList24.Location = New System.Drawing.Point(222, 272)
        Me.lblList24.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList24.Multiline = True
        Me.lblList24.Name = "lblList24"
        Me.lblList24.ReadOnly = True
        Me.lblList24.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList24.Size = New System.Drawing.Size(113, 51)
        Me.lblList24.TabIndex = 125
        '
        'lblDay24
        '
        Me.lblDay24.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay24.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay24.Location = New System.Drawing.Point(222, 254)
        Me.lblDay24.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay24.Name = "lblDay24"
        Me.lblDay24.Size = New System.Drawing.Size(113, 15)
        Me.lblDay24.TabIndex = 53
        Me.lblDay24.Tag = "24"
        Me.lblDay24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList23
        '
        Me.lblList23.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList23.BackColor = System.Drawing.Color.Khaki
        Me.lblList23.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList23.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList23.Location = New System.Drawing.Point(106, 272)
        Me.lblList23.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList23.Multiline = True
        Me.lblList23.Name = "lblList23"
        Me.lblList23.ReadOnly = True
        Me.lblList23.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList23.Size = New System.Drawing.Size(113, 51)
        Me.lblList23.TabIndex = 124
        '
        'lblDay23
        '
        Me.lblDay23.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay23.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay23.Location = New System.Drawing.Point(106, 254)
        Me.lblDay23.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay23.Name = "lblDay23"
        Me.lblDay23.Size = New System.Drawing.Size(113, 15)
        Me.lblDay23.TabIndex = 55
        Me.lblDay23.Tag = "23"
        Me.lblDay23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList22
        '
        Me.lblList22.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList22.BackColor = System.Drawing.Color.Khaki
        Me.lblList22.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList22.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList22.Location = New System.Drawing.Point(2, 272)
        Me.lblList22.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList22.Multiline = True
        Me.lblList22.Name = "lblList22"
        Me.lblList22.ReadOnly = True
        Me.lblList22.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList22.Size = New System.Drawing.Size(101, 51)
        Me.lblList22.TabIndex = 123
        '
        'lblDay22
        '
        Me.lblDay22.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay22.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay22.ForeColor = System.Drawing.Color.Red
        Me.lblDay22.Location = New System.Drawing.Point(2, 254)
        Me.lblDay22.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay22.Name = "lblDay22"
        Me.lblDay22.Size = New System.Drawing.Size(101, 15)
        Me.lblDay22.TabIndex = 57
        Me.lblDay22.Tag = "22"
        Me.lblDay22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList21
        '
        Me.lblList21.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList21.BackColor = System.Drawing.Color.Khaki
        Me.lblList21.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList21.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList21.Location = New System.Drawing.Point(686, 200)
        Me.lblList21.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList21.Multiline = True
        Me.lblList21.Name = "lblList21"
        Me.lblList21.ReadOnly = True
        Me.lblList21.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList21.Size = New System.Drawing.Size(119, 51)
        Me.lblList21.TabIndex = 122
        '
        'lblDay21
        '
        Me.lblDay21.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay21.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay21.ForeColor = System.Drawing.Color.Blue
        Me.lblDay21.Location = New System.Drawing.Point(686, 182)
        Me.lblDay21.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay21.Name = "lblDay21"
        Me.lblDay21.Size = New System.Drawing.Size(119, 15)
        Me.lblDay21.TabIndex = 121
        Me.lblDay21.Tag = "21"
        Me.lblDay21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList14
        '
        Me.lblList14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList14.BackColor = System.Drawing.Color.Khaki
        Me.lblList14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList14.Location = New System.Drawing.Point(686, 128)
        Me.lblList14.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList14.Multiline = True
        Me.lblList14.Name = "lblList14"
        Me.lblList14.ReadOnly = True
        Me.lblList14.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList14.Size = New System.Drawing.Size(119, 51)
        Me.lblList14.TabIndex = 112
        '
        'lblDay14
        '
        Me.lblDay14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay14.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay14.ForeColor = System.Drawing.Color.Blue
        Me.lblDay14.Location = New System.Drawing.Point(686, 110)
        Me.lblDay14.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay14.Name = "lblDay14"
        Me.lblDay14.Size = New System.Drawing.Size(119, 15)
        Me.lblDay14.TabIndex = 111
        Me.lblDay14.Tag = "14"
        Me.lblDay14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList7
        '
        Me.lblList7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList7.BackColor = System.Drawing.Color.Khaki
        Me.lblList7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList7.Location = New System.Drawing.Point(686, 56)
        Me.lblList7.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList7.Multiline = True
        Me.lblList7.Name = "lblList7"
        Me.lblList7.ReadOnly = True
        Me.lblList7.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList7.Size = New System.Drawing.Size(119, 51)
        Me.lblList7.TabIndex = 101
        '
        'lblList20
        '
        Me.lblList20.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList20.BackColor = System.Drawing.Color.Khaki
        Me.lblList20.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList20.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList20.Location = New System.Drawing.Point(570, 200)
        Me.lblList20.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList20.Multiline = True
        Me.lblList20.Name = "lblList20"
        Me.lblList20.ReadOnly = True
        Me.lblList20.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList20.Size = New System.Drawing.Size(113, 51)
        Me.lblList20.TabIndex = 120
        '
        'lblDay20
        '
        Me.lblDay20.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay20.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay20.Location = New System.Drawing.Point(570, 182)
        Me.lblDay20.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay20.Name = "lblDay20"
        Me.lblDay20.Size = New System.Drawing.Size(113, 15)
        Me.lblDay20.TabIndex = 119
        Me.lblDay20.Tag = "20"
        Me.lblDay20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList13
        '
        Me.lblList13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList13.BackColor = System.Drawing.Color.Khaki
        Me.lblList13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList13.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList13.Location = New System.Drawing.Point(570, 128)
        Me.lblList13.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList13.Multiline = True
        Me.lblList13.Name = "lblList13"
        Me.lblList13.ReadOnly = True
        Me.lblList13.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList13.Size = New System.Drawing.Size(113, 51)
        Me.lblList13.TabIndex = 110
        '
        'lblDay13
        '
        Me.lblDay13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay13.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay13.Location = New System.Drawing.Point(570, 110)
        Me.lblDay13.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay13.Name = "lblDay13"
        Me.lblDay13.Size = New System.Drawing.Size(113, 15)
        Me.lblDay13.TabIndex = 109
        Me.lblDay13.Tag = "13"
        Me.lblDay13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList6
        '
        Me.lblList6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList6.BackColor = System.Drawing.Color.Khaki
        Me.lblList6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList6.Location = New System.Drawing.Point(570, 56)
        Me.lblList6.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList6.Multiline = True
        Me.lblList6.Name = "lblList6"
        Me.lblList6.ReadOnly = True
        Me.lblList6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList6.Size = New System.Drawing.Size(113, 51)
        Me.lblList6.TabIndex = 102
        '
        'lblList19
        '
        Me.lblList19.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList19.BackColor = System.Drawing.Color.Khaki
        Me.lblList19.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList19.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList19.Location = New System.Drawing.Point(454, 200)
        Me.lblList19.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList19.Multiline = True
        Me.lblList19.Name = "lblList19"
        Me.lblList19.ReadOnly = True
        Me.lblList19.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList19.Size = New System.Drawing.Size(113, 51)
        Me.lblList19.TabIndex = 118
        '
        'lblDay19
        '
        Me.lblDay19.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay19.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay19.Location = New System.Drawing.Point(454, 182)
        Me.lblDay19.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay19.Name = "lblDay19"
        Me.lblDay19.Size = New System.Drawing.Size(113, 15)
        Me.lblDay19.TabIndex = 117
        Me.lblDay19.Tag = "19"
        Me.lblDay19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList12
        '
        Me.lblList12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList12.BackColor = System.Drawing.Color.Khaki
        Me.lblList12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList12.Location = New System.Drawing.Point(454, 128)
        Me.lblList12.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList12.Multiline = True
        Me.lblList12.Name = "lblList12"
        Me.lblList12.ReadOnly = True
        Me.lblList12.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList12.Size = New System.Drawing.Size(113, 51)
        Me.lblList12.TabIndex = 108
        '
        'lblDay12
        '
        Me.lblDay12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay12.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay12.Location = New System.Drawing.Point(454, 110)
        Me.lblDay12.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay12.Name = "lblDay12"
        Me.lblDay12.Size = New System.Drawing.Size(113, 15)
        Me.lblDay12.TabIndex = 107
        Me.lblDay12.Tag = "12"
        Me.lblDay12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList5
        '
        Me.lblList5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList5.BackColor = System.Drawing.Color.Khaki
        Me.lblList5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList5.Location = New System.Drawing.Point(454, 56)
        Me.lblList5.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList5.Multiline = True
        Me.lblList5.Name = "lblList5"
        Me.lblList5.ReadOnly = True
        Me.lblList5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList5.Size = New System.Drawing.Size(113, 51)
        Me.lblList5.TabIndex = 154
        '
        'lblList18
        '
        Me.lblList18.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList18.BackColor = System.Drawing.Color.Khaki
        Me.lblList18.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList18.Location = New System.Drawing.Point(338, 200)
        Me.lblList18.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList18.Multiline = True
        Me.lblList18.Name = "lblList18"
        Me.lblList18.ReadOnly = True
        Me.lblList18.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList18.Size = New System.Drawing.Size(113, 51)
        Me.lblList18.TabIndex = 116
        '
        'lblDay18
        '
        Me.lblDay18.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay18.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay18.Location = New System.Drawing.Point(338, 182)
        Me.lblDay18.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay18.Name = "lblDay18"
        Me.lblDay18.Size = New System.Drawing.Size(113, 15)
        Me.lblDay18.TabIndex = 37
        Me.lblDay18.Tag = "18"
        Me.lblDay18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList11
        '
        Me.lblList11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList11.BackColor = System.Drawing.Color.Khaki
        Me.lblList11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList11.Location = New System.Drawing.Point(338, 128)
        Me.lblList11.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList11.Multiline = True
        Me.lblList11.Name = "lblList11"
        Me.lblList11.ReadOnly = True
        Me.lblList11.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList11.Size = New System.Drawing.Size(113, 51)
        Me.lblList11.TabIndex = 106
        '
        'lblDay11
        '
        Me.lblDay11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay11.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay11.Location = New System.Drawing.Point(338, 110)
        Me.lblDay11.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay11.Name = "lblDay11"
        Me.lblDay11.Size = New System.Drawing.Size(113, 15)
        Me.lblDay11.TabIndex = 23
        Me.lblDay11.Tag = "11"
        Me.lblDay11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList4
        '
        Me.lblList4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList4.BackColor = System.Drawing.Color.Khaki
        Me.lblList4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList4.Location = New System.Drawing.Point(338, 56)
        Me.lblList4.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList4.Multiline = True
        Me.lblList4.Name = "lblList4"
        Me.lblList4.ReadOnly = True
        Me.lblList4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList4.Size = New System.Drawing.Size(113, 51)
        Me.lblList4.TabIndex = 96
        '
        'lblList17
        '
        Me.lblList17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList17.BackColor = System.Drawing.Color.Khaki
        Me.lblList17.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList17.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList17.Location = New System.Drawing.Point(222, 200)
        Me.lblList17.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList17.Multiline = True
        Me.lblList17.Name = "lblList17"
        Me.lblList17.ReadOnly = True
        Me.lblList17.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList17.Size = New System.Drawing.Size(113, 51)
        Me.lblList17.TabIndex = 115
        '
        'lblDay17
        '
        Me.lblDay17.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay17.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay17.Location = New System.Drawing.Point(222, 182)
        Me.lblDay17.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay17.Name = "lblDay17"
        Me.lblDay17.Size = New System.Drawing.Size(113, 15)
        Me.lblDay17.TabIndex = 39
        Me.lblDay17.Tag = "17"
        Me.lblDay17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList10
        '
        Me.lblList10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList10.BackColor = System.Drawing.Color.Khaki
        Me.lblList10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList10.Location = New System.Drawing.Point(222, 128)
        Me.lblList10.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList10.Multiline = True
        Me.lblList10.Name = "lblList10"
        Me.lblList10.ReadOnly = True
        Me.lblList10.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList10.Size = New System.Drawing.Size(113, 51)
        Me.lblList10.TabIndex = 105
        '
        'lblDay10
        '
        Me.lblDay10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay10.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay10.Location = New System.Drawing.Point(222, 110)
        Me.lblDay10.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay10.Name = "lblDay10"
        Me.lblDay10.Size = New System.Drawing.Size(113, 15)
        Me.lblDay10.TabIndex = 25
        Me.lblDay10.Tag = "10"
        Me.lblDay10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList3
        '
        Me.lblList3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList3.BackColor = System.Drawing.Color.Khaki
        Me.lblList3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList3.Location = New System.Drawing.Point(222, 56)
        Me.lblList3.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList3.Multiline = True
        Me.lblList3.Name = "lblList3"
        Me.lblList3.ReadOnly = True
        Me.lblList3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList3.Size = New System.Drawing.Size(113, 51)
        Me.lblList3.TabIndex = 95
        '
        'lblList16
        '
        Me.lblList16.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList16.BackColor = System.Drawing.Color.Khaki
        Me.lblList16.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList16.Location = New System.Drawing.Point(106, 200)
        Me.lblList16.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList16.Multiline = True
        Me.lblList16.Name = "lblList16"
        Me.lblList16.ReadOnly = True
        Me.lblList16.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList16.Size = New System.Drawing.Size(113, 51)
        Me.lblList16.TabIndex = 114
        '
        'lblDay16
        '
        Me.lblDay16.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay16.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay16.Location = New System.Drawing.Point(106, 182)
        Me.lblDay16.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay16.Name = "lblDay16"
        Me.lblDay16.Size = New System.Drawing.Size(113, 15)
        Me.lblDay16.TabIndex = 41
        Me.lblDay16.Tag = "16"
        Me.lblDay16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList9
        '
        Me.lblList9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList9.BackColor = System.Drawing.Color.Khaki
        Me.lblList9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList9.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList9.Location = New System.Drawing.Point(106, 128)
        Me.lblList9.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList9.Multiline = True
        Me.lblList9.Name = "lblList9"
        Me.lblList9.ReadOnly = True
        Me.lblList9.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList9.Size = New System.Drawing.Size(113, 51)
        Me.lblList9.TabIndex = 104
        '
        'lblDay9
        '
        Me.lblDay9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay9.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay9.Location = New System.Drawing.Point(106, 110)
        Me.lblDay9.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay9.Name = "lblDay9"
        Me.lblDay9.Size = New System.Drawing.Size(113, 15)
        Me.lblDay9.TabIndex = 27
        Me.lblDay9.Tag = "9"
        Me.lblDay9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList2
        '
        Me.lblList2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList2.BackColor = System.Drawing.Color.Khaki
        Me.lblList2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList2.Location = New System.Drawing.Point(106, 56)
        Me.lblList2.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList2.Multiline = True
        Me.lblList2.Name = "lblList2"
        Me.lblList2.ReadOnly = True
        Me.lblList2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList2.Size = New System.Drawing.Size(113, 51)
        Me.lblList2.TabIndex = 93
        '
        'lblList15
        '
        Me.lblList15.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList15.BackColor = System.Drawing.Color.Khaki
        Me.lblList15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList15.Location = New System.Drawing.Point(2, 200)
        Me.lblList15.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList15.Multiline = True
        Me.lblList15.Name = "lblList15"
        Me.lblList15.ReadOnly = True
        Me.lblList15.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList15.Size = New System.Drawing.Size(101, 51)
        Me.lblList15.TabIndex = 113
        '
        'lblDay15
        '
        Me.lblDay15.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay15.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay15.ForeColor = System.Drawing.Color.Red
        Me.lblDay15.Location = New System.Drawing.Point(2, 182)
        Me.lblDay15.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay15.Name = "lblDay15"
        Me.lblDay15.Size = New System.Drawing.Size(101, 15)
        Me.lblDay15.TabIndex = 43
        Me.lblDay15.Tag = "15"
        Me.lblDay15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList8
        '
        Me.lblList8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList8.BackColor = System.Drawing.Color.Khaki
        Me.lblList8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList8.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList8.Location = New System.Drawing.Point(2, 128)
        Me.lblList8.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList8.Multiline = True
        Me.lblList8.Name = "lblList8"
        Me.lblList8.ReadOnly = True
        Me.lblList8.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList8.Size = New System.Drawing.Size(101, 51)
        Me.lblList8.TabIndex = 103
        '
        'lblDay8
        '
        Me.lblDay8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDay8.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay8.ForeColor = System.Drawing.Color.Red
        Me.lblDay8.Location = New System.Drawing.Point(2, 110)
        Me.lblDay8.Margin = New System.Windows.Forms.Padding(1)
        Me.lblDay8.Name = "lblDay8"
        Me.lblDay8.Size = New System.Drawing.Size(101, 15)
        Me.lblDay8.TabIndex = 100
        Me.lblDay8.Tag = "8"
        Me.lblDay8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblList1
        '
        Me.lblList1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblList1.BackColor = System.Drawing.Color.Khaki
        Me.lblList1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblList1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblList1.Location = New System.Drawing.Point(2, 56)
        Me.lblList1.Margin = New System.Windows.Forms.Padding(1)
        Me.lblList1.Multiline = True
        Me.lblList1.Name = "lblList1"
        Me.lblList1.ReadOnly = True
        Me.lblList1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblList1.Size = New System.Drawing.Size(101, 51)
        Me.lblList1.TabIndex = 1
        '
        'fcClose
        '
        Me.fcClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fcClose.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcClose.Location = New System.Drawing.Point(656, 486)
        Me.fcClose.Name = "fcClose"
        Me.fcClose.Size = New System.Drawing.Size(139, 23)
        Me.fcClose.TabIndex = 4
        Me.fcClose.Text = "終了"
        Me.fcClose.UseVisualStyleBackColor = True
        '
        'FormSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(807, 521)
        Me.Controls.Add(Me.fcClose)
        Me.Controls.Add(Me.TableLayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSchedule"
        Me.Text = "スケジュールメンテナンス画面"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.TableLayoutPanel.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
