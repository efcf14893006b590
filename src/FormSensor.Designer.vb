<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSensor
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
        Me.fcHeartOverSecond = New System.Windows.Forms.DomainUpDown()
        Me.fcHeartUnderSecond = New System.Windows.Forms.DomainUpDown()
        Me.lblCallIPA3 = New System.Windows.Forms.Label()
        Me.fcDelete = New System.Windows.Forms.Button()
        Me.fcAdd = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.fcPortNo = New System.Windows.Forms.TextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.fcSocketIPA4 = New System.Windows.Forms.TextBox()
        Me.fcSocketIPA3 = New System.Windows.Forms.TextBox()
        Me.fcSocketIPA2 = New System.Windows.Forms.TextBox()
        Me.fcSocketIPA1 = New System.Windows.Forms.TextBox()
        Me.fcModePort = New System.Windows.Forms.RadioButton()
        Me.fcModeSocket = New System.Windows.Forms.RadioButton()
        Me.lblSocketIPA1 = New System.Windows.Forms.Label()
        Me.lblSocketIPA2 = New System.Windows.Forms.Label()
        Me.lblSocketIPA3 = New System.Windows.Forms.Label()
        Me.fcLearnig = New System.Windows.Forms.Button()
        Me.fcHeartOverMinute = New System.Windows.Forms.DomainUpDown()
        Me.fcCallFunc = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.fcSensorNo = New System.Windows.Forms.TextBox()
        Me.fcCallIPA4 = New System.Windows.Forms.TextBox()
        Me.fcCallIPA3 = New System.Windows.Forms.TextBox()
        Me.fcCallIPA2 = New System.Windows.Forms.TextBox()
        Me.fcCallIPA1 = New System.Windows.Forms.TextBox()
        Me.lblCallIPA1 = New System.Windows.Forms.Label()
        Me.lblCallIPA2 = New System.Windows.Forms.Label()
        Me.fcUpdate = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.fcBreathUnderSecond = New System.Windows.Forms.DomainUpDown()
        Me.fcBreathOverSecond = New System.Windows.Forms.DomainUpDown()
        Me.fcBreathOverValue = New System.Windows.Forms.TextBox()
        Me.fcBreathUnderMinute = New System.Windows.Forms.DomainUpDown()
        Me.fcBreathOverMinute = New System.Windows.Forms.DomainUpDown()
        Me.fcBreathUnderValue = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.fcLeaveSecond = New System.Windows.Forms.DomainUpDown()
        Me.fcLeaveMinute = New System.Windows.Forms.DomainUpDown()
        Me.fcStaySecond = New System.Windows.Forms.DomainUpDown()
        Me.fcStayMinute = New System.Windows.Forms.DomainUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.fcHeartUnderMinute = New System.Windows.Forms.DomainUpDown()
        Me.fcHeartUnderValue = New System.Windows.Forms.TextBox()
        Me.fcHeartOverValue = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.fcClose = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'fcHeartOverSecond
        '
        Me.fcHeartOverSecond.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcHeartOverSecond.Location = New System.Drawing.Point(269, 19)
        Me.fcHeartOverSecond.Name = "fcHeartOverSecond"
        Me.fcHeartOverSecond.Size = New System.Drawing.Size(54, 31)
        Me.fcHeartOverSecond.TabIndex = 5
        Me.fcHeartOverSecond.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fcHeartUnderSecond
        '
        Me.fcHeartUnderSecond.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcHeartUnderSecond.Location = New System.Drawing.Point(269, 55)
        Me.fcHeartUnderSecond.Name = "fcHeartUnderSecond"
        Me.fcHeartUnderSecond.Size = New System.Drawing.Size(54, 31)
        Me.fcHeartUnderSecond.TabIndex = 5
        Me.fcHeartUnderSecond.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCallIPA3
        '
        Me.lblCallIPA3.AutoSize = True
        Me.lblCallIPA3.Location = New System.Drawing.Point(740, 91)
        Me.lblCallIPA3.Name = "lblCallIPA3"
        Me.lblCallIPA3.Size = New System.Drawing.Size(15, 24)
        Me.lblCallIPA3.TabIndex = 6
        Me.lblCallIPA3.Text = "."
        Me.lblCallIPA3.Visible = False
        '
        'fcDelete
        '
        Me.fcDelete.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcDelete.Location = New System.Drawing.Point(980, 151)
        Me.fcDelete.Name = "fcDelete"
        Me.fcDelete.Size = New System.Drawing.Size(126, 44)
        Me.fcDelete.TabIndex = 11
        Me.fcDelete.Text = "削除"
        Me.fcDelete.UseVisualStyleBackColor = True
        '
        'fcAdd
        '
        Me.fcAdd.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcAdd.Location = New System.Drawing.Point(980, 25)
        Me.fcAdd.Name = "fcAdd"
        Me.fcAdd.Size = New System.Drawing.Size(126, 40)
        Me.fcAdd.TabIndex = 12
        Me.fcAdd.Text = "追加"
        Me.fcAdd.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.fcPortNo)
        Me.GroupBox1.Controls.Add(Me.lblPort)
        Me.GroupBox1.Controls.Add(Me.fcSocketIPA4)
        Me.GroupBox1.Controls.Add(Me.fcSocketIPA3)
        Me.GroupBox1.Controls.Add(Me.fcSocketIPA2)
        Me.GroupBox1.Controls.Add(Me.fcSocketIPA1)
        Me.GroupBox1.Controls.Add(Me.fcModePort)
        Me.GroupBox1.Controls.Add(Me.fcModeSocket)
        Me.GroupBox1.Controls.Add(Me.lblSocketIPA1)
        Me.GroupBox1.Controls.Add(Me.lblSocketIPA2)
        Me.GroupBox1.Controls.Add(Me.lblSocketIPA3)
        Me.GroupBox1.Location = New System.Drawing.Point(154, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(423, 116)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "通信方式"
        '
        'fcPortNo
        '
        Me.fcPortNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcPortNo.Location = New System.Drawing.Point(359, 64)
        Me.fcPortNo.MaxLength = 2
        Me.fcPortNo.Name = "fcPortNo"
        Me.fcPortNo.Size = New System.Drawing.Size(35, 31)
        Me.fcPortNo.TabIndex = 8
        Me.fcPortNo.Text = "99"
        Me.fcPortNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.fcPortNo.Visible = False
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(240, 67)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(118, 24)
        Me.lblPort.TabIndex = 7
        Me.lblPort.Text = "COMポート"
        Me.lblPort.Visible = False
        '
        'fcSocketIPA4
        '
        Me.fcSocketIPA4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcSocketIPA4.Location = New System.Drawing.Point(173, 64)
        Me.fcSocketIPA4.MaxLength = 3
        Me.fcSocketIPA4.Name = "fcSocketIPA4"
        Me.fcSocketIPA4.Size = New System.Drawing.Size(47, 31)
        Me.fcSocketIPA4.TabIndex = 5
        Me.fcSocketIPA4.Text = "999"
        Me.fcSocketIPA4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.fcSocketIPA4.Visible = False
        '
        'fcSocketIPA3
        '
        Me.fcSocketIPA3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcSocketIPA3.Location = New System.Drawing.Point(120, 64)
        Me.fcSocketIPA3.MaxLength = 3
        Me.fcSocketIPA3.Name = "fcSocketIPA3"
        Me.fcSocketIPA3.Size = New System.Drawing.Size(47, 31)
        Me.fcSocketIPA3.TabIndex = 5
        Me.fcSocketIPA3.Text = "999"
        Me.fcSocketIPA3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.fcSocketIPA3.Visible = False
        '
        'fcSocketIPA2
        '
        Me.fcSocketIPA2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcSocketIPA2.Location = New System.Drawing.Point(67, 64)
        Me.fcSocketIPA2.MaxLength = 3
        Me.fcSocketIPA2.Name = "fcSocketIPA2"
        Me.fcSocketIPA2.Size = New System.Drawing.Size(47, 31)
        Me.fcSocketIPA2.TabIndex = 5
        Me.fcSocketIPA2.Text = "999"
        Me.fcSocketIPA2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.fcSocketIPA2.Visible = False
        '
        'fcSocketIPA1
        '
        Me.fcSocketIPA1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcSocketIPA1.Location = New System.Drawing.Point(14, 64)
        Me.fcSocketIPA1.MaxLength = 3
        Me.fcSocketIPA1.Name = "fcSocketIPA1"
        Me.fcSocketIPA1.Size = New System.Drawing.Size(47, 31)
        Me.fcSocketIPA1.TabIndex = 5
        Me.fcSocketIPA1.Text = "999"
        Me.fcSocketIPA1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.fcSocketIPA1.Visible = False
        '
        'fcModePort
        '
        Me.fcModePort.AutoSize = True
        Me.fcModePort.Location = New System.Drawing.Point(244, 25)
        Me.fcModePort.Name = "fcModePort"
        Me.fcModePort.Size = New System.Drawing.Size(173, 28)
        Me.fcModePort.TabIndex = 4
        Me.fcModePort.TabStop = True
        Me.fcModePort.Text = "B/T・USB通信"
        Me.fcModePort.UseVisualStyleBackColor = True
        '
        'fcModeSocket
        '
        Me.fcModeSocket.AutoSize = True
        Me.fcModeSocket.Location = New System.Drawing.Point(14, 25)
        Me.fcModeSocket.Name = "fcModeSocket"
        Me.fcModeSocket.Size = New System.Drawing.Size(144, 28)
        Me.fcModeSocket.TabIndex = 3
        Me.fcModeSocket.TabStop = True
        Me.fcModeSocket.Text = "Wifi・IP通信"
        Me.fcModeSocket.UseVisualStyleBackColor = True
        '
        'lblSocketIPA1
        '
        Me.lblSocketIPA1.AutoSize = True
        Me.lblSocketIPA1.Location = New System.Drawing.Point(57, 76)
        Me.lblSocketIPA1.Name = "lblSocketIPA1"
        Me.lblSocketIPA1.Size = New System.Drawing.Size(15, 24)
        Me.lblSocketIPA1.TabIndex = 6
        Me.lblSocketIPA1.Text = "."
        Me.lblSocketIPA1.Visible = False
        '
        'lblSocketIPA2
        '
        Me.lblSocketIPA2.AutoSize = True
        Me.lblSocketIPA2.Location = New System.Drawing.Point(109, 76)
        Me.lblSocketIPA2.Name = "lblSocketIPA2"
        Me.lblSocketIPA2.Size = New System.Drawing.Size(15, 24)
        Me.lblSocketIPA2.TabIndex = 6
        Me.lblSocketIPA2.Text = "."
        Me.lblSocketIPA2.Visible = False
        '
        'lblSocketIPA3
        '
        Me.lblSocketIPA3.AutoSize = True
        Me.lblSocketIPA3.Location = New System.Drawing.Point(164, 76)
        Me.lblSocketIPA3.Name = "lblSocketIPA3"
        Me.lblSocketIPA3.Size = New System.Drawing.Size(15, 24)
        Me.lblSocketIPA3.TabIndex = 6
        Me.lblSocketIPA3.Text = "."
        Me.lblSocketIPA3.Visible = False
        '
        'fcLearnig
        '
        Me.fcLearnig.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcLearnig.Location = New System.Drawing.Point(761, 25)
        Me.fcLearnig.Name = "fcLearnig"
        Me.fcLearnig.Size = New System.Drawing.Size(162, 34)
        Me.fcLearnig.TabIndex = 2
        Me.fcLearnig.Text = "無人学習"
        Me.fcLearnig.UseVisualStyleBackColor = True
        '
        'fcHeartOverMinute
        '
        Me.fcHeartOverMinute.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcHeartOverMinute.Location = New System.Drawing.Point(194, 19)
        Me.fcHeartOverMinute.Name = "fcHeartOverMinute"
        Me.fcHeartOverMinute.Size = New System.Drawing.Size(54, 31)
        Me.fcHeartOverMinute.TabIndex = 5
        Me.fcHeartOverMinute.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fcCallFunc
        '
        Me.fcCallFunc.AutoSize = True
        Me.fcCallFunc.Location = New System.Drawing.Point(590, 38)
        Me.fcCallFunc.Name = "fcCallFunc"
        Me.fcCallFunc.Size = New System.Drawing.Size(115, 28)
        Me.fcCallFunc.TabIndex = 9
        Me.fcCallFunc.Text = "オプション"
        Me.fcCallFunc.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(5, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(136, 24)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "センサー番号"
        '
        'fcSensorNo
        '
        Me.fcSensorNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcSensorNo.Location = New System.Drawing.Point(51, 77)
        Me.fcSensorNo.MaxLength = 3
        Me.fcSensorNo.Name = "fcSensorNo"
        Me.fcSensorNo.Size = New System.Drawing.Size(46, 31)
        Me.fcSensorNo.TabIndex = 7
        Me.fcSensorNo.Text = "999"
        Me.fcSensorNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fcCallIPA4
        '
        Me.fcCallIPA4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcCallIPA4.Location = New System.Drawing.Point(749, 79)
        Me.fcCallIPA4.MaxLength = 3
        Me.fcCallIPA4.Name = "fcCallIPA4"
        Me.fcCallIPA4.Size = New System.Drawing.Size(47, 31)
        Me.fcCallIPA4.TabIndex = 5
        Me.fcCallIPA4.Text = "999"
        Me.fcCallIPA4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.fcCallIPA4.Visible = False
        '
        'fcCallIPA3
        '
        Me.fcCallIPA3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcCallIPA3.Location = New System.Drawing.Point(696, 79)
        Me.fcCallIPA3.MaxLength = 3
        Me.fcCallIPA3.Name = "fcCallIPA3"
        Me.fcCallIPA3.Size = New System.Drawing.Size(47, 31)
        Me.fcCallIPA3.TabIndex = 5
        Me.fcCallIPA3.Text = "999"
        Me.fcCallIPA3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.fcCallIPA3.Visible = False
        '
        'fcCallIPA2
        '
        Me.fcCallIPA2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcCallIPA2.Location = New System.Drawing.Point(643, 79)
        Me.fcCallIPA2.MaxLength = 3
        Me.fcCallIPA2.Name = "fcCallIPA2"
        Me.fcCallIPA2.Size = New System.Drawing.Size(47, 31)
        Me.fcCallIPA2.TabIndex = 5
        Me.fcCallIPA2.Text = "999"
        Me.fcCallIPA2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.fcCallIPA2.Visible = False
        '
        'fcCallIPA1
        '
        Me.fcCallIPA1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcCallIPA1.Location = New System.Drawing.Point(590, 79)
        Me.fcCallIPA1.MaxLength = 3
        Me.fcCallIPA1.Name = "fcCallIPA1"
        Me.fcCallIPA1.Size = New System.Drawing.Size(47, 31)
        Me.fcCallIPA1.TabIndex = 5
        Me.fcCallIPA1.Text = "999"
        Me.fcCallIPA1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.fcCallIPA1.Visible = False
        '
        'lblCallIPA1
        '
        Me.lblCallIPA1.AutoSize = True
        Me.lblCallIPA1.Location = New System.Drawing.Point(633, 91)
        Me.lblCallIPA1.Name = "lblCallIPA1"
        Me.lblCallIPA1.Size = New System.Drawing.Size(15, 24)
        Me.lblCallIPA1.TabIndex = 6
        Me.lblCallIPA1.Text = "."
        Me.lblCallIPA1.Visible = False
        '
        'lblCallIPA2
        '
        Me.lblCallIPA2.AutoSize = True
        Me.lblCallIPA2.Location = New System.Drawing.Point(685, 91)
        Me.lblCallIPA2.Name = "lblCallIPA2"
        Me.lblCallIPA2.Size = New System.Drawing.Size(15, 24)
        Me.lblCallIPA2.TabIndex = 6
        Me.lblCallIPA2.Text = "."
        Me.lblCallIPA2.Visible = False
        '
        'fcUpdate
        '
        Me.fcUpdate.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcUpdate.Location = New System.Drawing.Point(980, 88)
        Me.fcUpdate.Name = "fcUpdate"
        Me.fcUpdate.Size = New System.Drawing.Size(126, 40)
        Me.fcUpdate.TabIndex = 13
        Me.fcUpdate.Text = "変更"
        Me.fcUpdate.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(6, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 24)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "脈拍"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Controls.Add(Me.fcCallFunc)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.fcSensorNo)
        Me.GroupBox3.Controls.Add(Me.fcCallIPA4)
        Me.GroupBox3.Controls.Add(Me.fcCallIPA3)
        Me.GroupBox3.Controls.Add(Me.fcCallIPA2)
        Me.GroupBox3.Controls.Add(Me.fcCallIPA1)
        Me.GroupBox3.Controls.Add(Me.fcLearnig)
        Me.GroupBox3.Controls.Add(Me.lblCallIPA1)
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Controls.Add(Me.lblCallIPA2)
        Me.GroupBox3.Controls.Add(Me.lblCallIPA3)
        Me.GroupBox3.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(951, 307)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "センサー設定"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBox6)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 139)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(931, 162)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "しきい値設定"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(858, 27)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(34, 24)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "秒"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(783, 27)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(34, 24)
        Me.Label19.TabIndex = 15
        Me.Label19.Text = "分"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(512, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 24)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "秒"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(437, 27)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 24)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "分"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(158, 30)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(34, 24)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "秒"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(83, 30)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(34, 24)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "分"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox5.Controls.Add(Me.fcBreathUnderSecond)
        Me.GroupBox5.Controls.Add(Me.fcBreathOverSecond)
        Me.GroupBox5.Controls.Add(Me.fcBreathOverValue)
        Me.GroupBox5.Controls.Add(Me.fcBreathUnderMinute)
        Me.GroupBox5.Controls.Add(Me.fcBreathOverMinute)
        Me.GroupBox5.Controls.Add(Me.fcBreathUnderValue)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Location = New System.Drawing.Point(584, 57)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(333, 91)
        Me.GroupBox5.TabIndex = 11
        Me.GroupBox5.TabStop = False
        '
        'fcBreathUnderSecond
        '
        Me.fcBreathUnderSecond.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcBreathUnderSecond.Location = New System.Drawing.Point(265, 55)
        Me.fcBreathUnderSecond.Name = "fcBreathUnderSecond"
        Me.fcBreathUnderSecond.Size = New System.Drawing.Size(54, 31)
        Me.fcBreathUnderSecond.TabIndex = 5
        Me.fcBreathUnderSecond.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fcBreathOverSecond
        '
        Me.fcBreathOverSecond.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcBreathOverSecond.Location = New System.Drawing.Point(265, 19)
        Me.fcBreathOverSecond.Name = "fcBreathOverSecond"
        Me.fcBreathOverSecond.Size = New System.Drawing.Size(54, 31)
        Me.fcBreathOverSecond.TabIndex = 5
        Me.fcBreathOverSecond.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fcBreathOverValue
        '
        Me.fcBreathOverValue.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcBreathOverValue.Location = New System.Drawing.Point(128, 19)
        Me.fcBreathOverValue.MaxLength = 3
        Me.fcBreathOverValue.Name = "fcBreathOverValue"
        Me.fcBreathOverValue.Size = New System.Drawing.Size(43, 31)
        Me.fcBreathOverValue.TabIndex = 0
        Me.fcBreathOverValue.Text = "999"
        Me.fcBreathOverValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fcBreathUnderMinute
        '
        Me.fcBreathUnderMinute.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcBreathUnderMinute.Location = New System.Drawing.Point(190, 55)
        Me.fcBreathUnderMinute.Name = "fcBreathUnderMinute"
        Me.fcBreathUnderMinute.Size = New System.Drawing.Size(54, 31)
        Me.fcBreathUnderMinute.TabIndex = 5
        Me.fcBreathUnderMinute.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fcBreathOverMinute
        '
        Me.fcBreathOverMinute.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcBreathOverMinute.Location = New System.Drawing.Point(190, 19)
        Me.fcBreathOverMinute.Name = "fcBreathOverMinute"
        Me.fcBreathOverMinute.Size = New System.Drawing.Size(54, 31)
        Me.fcBreathOverMinute.TabIndex = 5
        Me.fcBreathOverMinute.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fcBreathUnderValue
        '
        Me.fcBreathUnderValue.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcBreathUnderValue.Location = New System.Drawing.Point(128, 55)
        Me.fcBreathUnderValue.MaxLength = 3
        Me.fcBreathUnderValue.Name = "fcBreathUnderValue"
        Me.fcBreathUnderValue.Size = New System.Drawing.Size(43, 31)
        Me.fcBreathUnderValue.TabIndex = 0
        Me.fcBreathUnderValue.Text = "999"
        Me.fcBreathUnderValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(64, 57)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(58, 24)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "以下"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 24)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "呼吸"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(64, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 24)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "以上"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GroupBox6.Controls.Add(Me.fcLeaveSecond)
        Me.GroupBox6.Controls.Add(Me.fcLeaveMinute)
        Me.GroupBox6.Controls.Add(Me.fcStaySecond)
        Me.GroupBox6.Controls.Add(Me.fcStayMinute)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 57)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(217, 96)
        Me.GroupBox6.TabIndex = 11
        Me.GroupBox6.TabStop = False
        '
        'fcLeaveSecond
        '
        Me.fcLeaveSecond.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcLeaveSecond.Location = New System.Drawing.Point(145, 19)
        Me.fcLeaveSecond.Name = "fcLeaveSecond"
        Me.fcLeaveSecond.Size = New System.Drawing.Size(54, 31)
        Me.fcLeaveSecond.TabIndex = 5
        Me.fcLeaveSecond.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fcLeaveMinute
        '
        Me.fcLeaveMinute.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcLeaveMinute.Location = New System.Drawing.Point(75, 19)
        Me.fcLeaveMinute.Name = "fcLeaveMinute"
        Me.fcLeaveMinute.Size = New System.Drawing.Size(54, 31)
        Me.fcLeaveMinute.TabIndex = 5
        Me.fcLeaveMinute.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fcStaySecond
        '
        Me.fcStaySecond.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcStaySecond.Location = New System.Drawing.Point(145, 55)
        Me.fcStaySecond.Name = "fcStaySecond"
        Me.fcStaySecond.Size = New System.Drawing.Size(54, 31)
        Me.fcStaySecond.TabIndex = 5
        Me.fcStaySecond.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fcStayMinute
        '
        Me.fcStayMinute.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcStayMinute.Location = New System.Drawing.Point(75, 55)
        Me.fcStayMinute.Name = "fcStayMinute"
        Me.fcStayMinute.Size = New System.Drawing.Size(54, 31)
        Me.fcStayMinute.TabIndex = 5
        Me.fcStayMinute.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(6, 57)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 24)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "着床"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(6, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(58, 24)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "離床"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GroupBox4.Controls.Add(Me.fcHeartOverSecond)
        Me.GroupBox4.Controls.Add(Me.fcHeartOverMinute)
        Me.GroupBox4.Controls.Add(Me.fcHeartUnderSecond)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.fcHeartUnderMinute)
        Me.GroupBox4.Controls.Add(Me.fcHeartUnderValue)
        Me.GroupBox4.Controls.Add(Me.fcHeartOverValue)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Location = New System.Drawing.Point(234, 57)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(337, 96)
        Me.GroupBox4.TabIndex = 11
        Me.GroupBox4.TabStop = False
        '
        'fcHeartUnderMinute
        '
        Me.fcHeartUnderMinute.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcHeartUnderMinute.Location = New System.Drawing.Point(194, 55)
        Me.fcHeartUnderMinute.Name = "fcHeartUnderMinute"
        Me.fcHeartUnderMinute.Size = New System.Drawing.Size(54, 31)
        Me.fcHeartUnderMinute.TabIndex = 5
        Me.fcHeartUnderMinute.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fcHeartUnderValue
        '
        Me.fcHeartUnderValue.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcHeartUnderValue.Location = New System.Drawing.Point(126, 55)
        Me.fcHeartUnderValue.MaxLength = 3
        Me.fcHeartUnderValue.Name = "fcHeartUnderValue"
        Me.fcHeartUnderValue.Size = New System.Drawing.Size(43, 31)
        Me.fcHeartUnderValue.TabIndex = 0
        Me.fcHeartUnderValue.Text = "999"
        Me.fcHeartUnderValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fcHeartOverValue
        '
        Me.fcHeartOverValue.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.fcHeartOverValue.Location = New System.Drawing.Point(126, 19)
        Me.fcHeartOverValue.MaxLength = 3
        Me.fcHeartOverValue.Name = "fcHeartOverValue"
        Me.fcHeartOverValue.Size = New System.Drawing.Size(43, 31)
        Me.fcHeartOverValue.TabIndex = 0
        Me.fcHeartOverValue.Text = "999"
        Me.fcHeartOverValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(62, 57)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 24)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "以下"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(62, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 24)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "以上"
        '
        'fcClose
        '
        Me.fcClose.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcClose.Location = New System.Drawing.Point(980, 219)
        Me.fcClose.Name = "fcClose"
        Me.fcClose.Size = New System.Drawing.Size(126, 44)
        Me.fcClose.TabIndex = 15
        Me.fcClose.Text = "終了"
        Me.fcClose.UseVisualStyleBackColor = True
        '
        'FormSensor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LemonChiffon
        Me.ClientSize = New System.Drawing.Size(1113, 333)
        Me.Controls.Add(Me.fcClose)
        Me.Controls.Add(Me.fcDelete)
        Me.Controls.Add(Me.fcAdd)
        Me.Controls.Add(Me.fcUpdate)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1024, 39)
        Me.Name = "FormSensor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "センサーメンテナンス画面"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents fcHeartOverSecond As System.Windows.Forms.DomainUpDown
    Friend WithEvents fcHeartUnderSecond As System.Windows.Forms.DomainUpDown
    Friend WithEvents lblCallIPA3 As System.Windows.Forms.Label
    Friend WithEvents fcDelete As System.Windows.Forms.Button
    Friend WithEvents fcAdd As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents fcPortNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents fcSocketIPA4 As System.Windows.Forms.TextBox
    Friend WithEvents fcSocketIPA3 As System.Windows.Forms.TextBox
    Friend WithEvents fcSocketIPA2 As System.Windows.Forms.TextBox
    Friend WithEvents fcSocketIPA1 As System.Windows.Forms.TextBox
    Friend WithEvents fcModePort As System.Windows.Forms.RadioButton
    Friend WithEvents fcModeSocket As System.Windows.Forms.RadioButton
    Friend WithEvents lblSocketIPA1 As System.Windows.Forms.Label
    Friend WithEvents lblSocketIPA2 As System.Windows.Forms.Label
    Friend WithEvents lblSocketIPA3 As System.Windows.Forms.Label
    Friend WithEvents fcLearnig As System.Windows.Forms.Button
    Friend WithEvents fcHeartOverMinute As System.Windows.Forms.DomainUpDown
    Friend WithEvents fcCallFunc As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents fcSensorNo As System.Windows.Forms.TextBox
    Friend WithEvents fcCallIPA4 As System.Windows.Forms.TextBox
    Friend WithEvents fcCallIPA3 As System.Windows.Forms.TextBox
    Friend WithEvents fcCallIPA2 As System.Windows.Forms.TextBox
    Friend WithEvents fcCallIPA1 As System.Windows.Forms.TextBox
    Friend WithEvents lblCallIPA1 As System.Windows.Forms.Label
    Friend WithEvents lblCallIPA2 As System.Windows.Forms.Label
    Friend WithEvents fcUpdate As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents fcBreathUnderSecond As System.Windows.Forms.DomainUpDown
    Friend WithEvents fcBreathOverSecond As System.Windows.Forms.DomainUpDown
    Friend WithEvents fcBreathOverValue As System.Windows.Forms.TextBox
    Friend WithEvents fcBreathUnderMinute As System.Windows.Forms.DomainUpDown
    Friend WithEvents fcBreathOverMinute As System.Windows.Forms.DomainUpDown
    Friend WithEvents fcBreathUnderValue As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents fcLeaveSecond As System.Windows.Forms.DomainUpDown
    Friend WithEvents fcLeaveMinute As System.Windows.Forms.DomainUpDown
    Friend WithEvents fcStaySecond As System.Windows.Forms.DomainUpDown
    Friend WithEvents fcStayMinute As System.Windows.Forms.DomainUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents fcHeartUnderMinute As System.Windows.Forms.DomainUpDown
    Friend WithEvents fcHeartUnderValue As System.Windows.Forms.TextBox
    Friend WithEvents fcHeartOverValue As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents fcClose As System.Windows.Forms.Button
End Class
