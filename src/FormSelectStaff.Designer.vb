<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSelectStaff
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.fcCancel = New System.Windows.Forms.Button()
        Me.fcOK = New System.Windows.Forms.Button()
        Me.fcStaffList = New System.Windows.Forms.ListBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.fcCancel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.fcOK, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 228)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(197, 44)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'fcCancel
        '
        Me.fcCancel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fcCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.fcCancel.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcCancel.Location = New System.Drawing.Point(101, 3)
        Me.fcCancel.Name = "fcCancel"
        Me.fcCancel.Size = New System.Drawing.Size(93, 38)
        Me.fcCancel.TabIndex = 1
        Me.fcCancel.Text = "キャンセル"
        '
        'fcOK
        '
        Me.fcOK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.fcOK.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcOK.Location = New System.Drawing.Point(3, 3)
        Me.fcOK.Name = "fcOK"
        Me.fcOK.Size = New System.Drawing.Size(92, 38)
        Me.fcOK.TabIndex = 0
        Me.fcOK.Text = "O K"
        '
        'fcStaffList
        '
        Me.fcStaffList.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.fcStaffList.ItemHeight = 21
        Me.fcStaffList.Location = New System.Drawing.Point(12, 12)
        Me.fcStaffList.Name = "fcStaffList"
        Me.fcStaffList.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.fcStaffList.Size = New System.Drawing.Size(197, 193)
        Me.fcStaffList.TabIndex = 3
        '
        'FormSelectStaff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(222, 286)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.fcStaffList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSelectStaff"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "スタッフ選択画面"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents fcCancel As System.Windows.Forms.Button
    Friend WithEvents fcOK As System.Windows.Forms.Button
    Friend WithEvents fcStaffList As System.Windows.Forms.ListBox
End Class
