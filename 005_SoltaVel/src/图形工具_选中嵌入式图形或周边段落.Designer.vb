<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 图形工具_选中嵌入式图形或周边段落
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(图形工具_选中嵌入式图形或周边段落))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.包括表格内容CheckBox = New System.Windows.Forms.CheckBox
        Me.限于选定区域CheckBox = New System.Windows.Forms.CheckBox
        Me.段落长度限制NumericUpDown = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.选中嵌入式图形前1段落RadioButton = New System.Windows.Forms.RadioButton
        Me.选中嵌入式图形后1段落RadioButton = New System.Windows.Forms.RadioButton
        Me.选中嵌入式图形所在段落RadioButton = New System.Windows.Forms.RadioButton
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.段落长度限制NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(316, 313)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "确定"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox2, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(474, 100)
        Me.TableLayoutPanel2.TabIndex = 36
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(42, 94)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 27
        Me.PictureBox1.TabStop = False
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(51, 3)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(420, 94)
        Me.TextBox2.TabIndex = 26
        Me.TextBox2.Text = "1：嵌入式图形（InlineShape）代表文档的文字层中的对象。嵌入式图形只能是图片、OLE 对象或 Active" & _
            "X 控件，嵌入式图形（InlineShape）对象被视为字符，可将其象字符一样放置于一行文本中，选中时周围显示边框" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2：一般嵌入式图形后的一个段落为 图标题（图×××）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3：段落长度=0 表示不限制"
        '
        '包括表格内容CheckBox
        '
        Me.包括表格内容CheckBox.AutoSize = True
        Me.包括表格内容CheckBox.ForeColor = System.Drawing.Color.Green
        Me.包括表格内容CheckBox.Location = New System.Drawing.Point(4, 139)
        Me.包括表格内容CheckBox.Name = "包括表格内容CheckBox"
        Me.包括表格内容CheckBox.Size = New System.Drawing.Size(108, 16)
        Me.包括表格内容CheckBox.TabIndex = 53
        Me.包括表格内容CheckBox.Text = "包括表格内图形"
        Me.包括表格内容CheckBox.UseVisualStyleBackColor = True
        '
        '限于选定区域CheckBox
        '
        Me.限于选定区域CheckBox.AutoSize = True
        Me.限于选定区域CheckBox.Location = New System.Drawing.Point(42, 313)
        Me.限于选定区域CheckBox.Name = "限于选定区域CheckBox"
        Me.限于选定区域CheckBox.Size = New System.Drawing.Size(96, 16)
        Me.限于选定区域CheckBox.TabIndex = 52
        Me.限于选定区域CheckBox.Text = "限于选定区域"
        Me.限于选定区域CheckBox.UseVisualStyleBackColor = True
        '
        '段落长度限制NumericUpDown
        '
        Me.段落长度限制NumericUpDown.Location = New System.Drawing.Point(198, 112)
        Me.段落长度限制NumericUpDown.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.段落长度限制NumericUpDown.Name = "段落长度限制NumericUpDown"
        Me.段落长度限制NumericUpDown.Size = New System.Drawing.Size(79, 21)
        Me.段落长度限制NumericUpDown.TabIndex = 55
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 112)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 12)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "段落长度限制(不限制=0)："
        '
        '选中嵌入式图形前1段落RadioButton
        '
        Me.选中嵌入式图形前1段落RadioButton.AutoSize = True
        Me.选中嵌入式图形前1段落RadioButton.Location = New System.Drawing.Point(4, 31)
        Me.选中嵌入式图形前1段落RadioButton.Name = "选中嵌入式图形前1段落RadioButton"
        Me.选中嵌入式图形前1段落RadioButton.Size = New System.Drawing.Size(149, 16)
        Me.选中嵌入式图形前1段落RadioButton.TabIndex = 56
        Me.选中嵌入式图形前1段落RadioButton.Text = "选中嵌入式图形前1段落"
        Me.选中嵌入式图形前1段落RadioButton.UseVisualStyleBackColor = True
        '
        '选中嵌入式图形后1段落RadioButton
        '
        Me.选中嵌入式图形后1段落RadioButton.AutoSize = True
        Me.选中嵌入式图形后1段落RadioButton.Checked = True
        Me.选中嵌入式图形后1段落RadioButton.Location = New System.Drawing.Point(4, 58)
        Me.选中嵌入式图形后1段落RadioButton.Name = "选中嵌入式图形后1段落RadioButton"
        Me.选中嵌入式图形后1段落RadioButton.Size = New System.Drawing.Size(149, 16)
        Me.选中嵌入式图形后1段落RadioButton.TabIndex = 56
        Me.选中嵌入式图形后1段落RadioButton.TabStop = True
        Me.选中嵌入式图形后1段落RadioButton.Text = "选中嵌入式图形后1段落"
        Me.选中嵌入式图形后1段落RadioButton.UseVisualStyleBackColor = True
        '
        '选中嵌入式图形所在段落RadioButton
        '
        Me.选中嵌入式图形所在段落RadioButton.AutoSize = True
        Me.选中嵌入式图形所在段落RadioButton.Location = New System.Drawing.Point(4, 4)
        Me.选中嵌入式图形所在段落RadioButton.Name = "选中嵌入式图形所在段落RadioButton"
        Me.选中嵌入式图形所在段落RadioButton.Size = New System.Drawing.Size(155, 16)
        Me.选中嵌入式图形所在段落RadioButton.TabIndex = 56
        Me.选中嵌入式图形所在段落RadioButton.Text = "选中嵌入式图形所在段落"
        Me.选中嵌入式图形所在段落RadioButton.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.选中嵌入式图形所在段落RadioButton, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.包括表格内容CheckBox, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.段落长度限制NumericUpDown, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.选中嵌入式图形前1段落RadioButton, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.选中嵌入式图形后1段落RadioButton, 0, 2)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(42, 106)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 6
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(389, 163)
        Me.TableLayoutPanel3.TabIndex = 57
        '
        '图形工具_选中嵌入式图形或周边段落
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(474, 351)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.限于选定区域CheckBox)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "图形工具_选中嵌入式图形或周边段落"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "图形工具_选中嵌入式图形或周边段落"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.段落长度限制NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents 包括表格内容CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 限于选定区域CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 段落长度限制NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 选中嵌入式图形前1段落RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 选中嵌入式图形后1段落RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 选中嵌入式图形所在段落RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel

End Class
