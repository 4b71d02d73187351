<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 表格工具_选中表格或周边段落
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(表格工具_选中表格或周边段落))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.提示窗口TextBox = New System.Windows.Forms.TextBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.限于选定区域CheckBox = New System.Windows.Forms.CheckBox()
        Me.选中所有表格区域RadioButton = New System.Windows.Forms.RadioButton()
        Me.选中所有非表格区域RadioButton = New System.Windows.Forms.RadioButton()
        Me.选中所有表格首行RadioButton = New System.Windows.Forms.RadioButton()
        Me.选中所有表格非首行RadioButton = New System.Windows.Forms.RadioButton()
        Me.选中所有表格前1段落RadioButton = New System.Windows.Forms.RadioButton()
        Me.选中所有表格后1段落RadioButton = New System.Windows.Forms.RadioButton()
        Me.段落长度限制NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.包括虚边框表格CheckBox = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.选中所有表格首列RadioButton = New System.Windows.Forms.RadioButton()
        Me.选中所有表格最后1行RadioButton = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel2.Controls.Add(Me.提示窗口TextBox, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox4, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(474, 100)
        Me.TableLayoutPanel2.TabIndex = 62
        '
        '提示窗口TextBox
        '
        Me.提示窗口TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.提示窗口TextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.提示窗口TextBox.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.提示窗口TextBox.Location = New System.Drawing.Point(51, 3)
        Me.提示窗口TextBox.Multiline = True
        Me.提示窗口TextBox.Name = "提示窗口TextBox"
        Me.提示窗口TextBox.Size = New System.Drawing.Size(420, 94)
        Me.提示窗口TextBox.TabIndex = 26
        Me.提示窗口TextBox.Text = "1：先选择目标类型，确定后对整个文档的目标区域进行选中" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2：一般表格前一个段落为 表标题（表×××）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3：段落长度限制只针对表格前1或后1段落，段落长度=0 表示不限制" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4：虚边框表格是指边框打印不显示的表格"
        '
        'PictureBox4
        '
        Me.PictureBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Padding = New System.Windows.Forms.Padding(3)
        Me.PictureBox4.Size = New System.Drawing.Size(42, 94)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox4.TabIndex = 59
        Me.PictureBox4.TabStop = False
        '
        '限于选定区域CheckBox
        '
        Me.限于选定区域CheckBox.AutoSize = True
        Me.限于选定区域CheckBox.Location = New System.Drawing.Point(47, 313)
        Me.限于选定区域CheckBox.Name = "限于选定区域CheckBox"
        Me.限于选定区域CheckBox.Size = New System.Drawing.Size(96, 16)
        Me.限于选定区域CheckBox.TabIndex = 63
        Me.限于选定区域CheckBox.Text = "限于选定区域"
        Me.限于选定区域CheckBox.UseVisualStyleBackColor = True
        '
        '选中所有表格区域RadioButton
        '
        Me.选中所有表格区域RadioButton.AutoSize = True
        Me.选中所有表格区域RadioButton.Checked = True
        Me.选中所有表格区域RadioButton.Location = New System.Drawing.Point(4, 4)
        Me.选中所有表格区域RadioButton.Name = "选中所有表格区域RadioButton"
        Me.选中所有表格区域RadioButton.Size = New System.Drawing.Size(119, 16)
        Me.选中所有表格区域RadioButton.TabIndex = 64
        Me.选中所有表格区域RadioButton.TabStop = True
        Me.选中所有表格区域RadioButton.Text = "选中所有表格区域"
        Me.选中所有表格区域RadioButton.UseVisualStyleBackColor = True
        '
        '选中所有非表格区域RadioButton
        '
        Me.选中所有非表格区域RadioButton.AutoSize = True
        Me.选中所有非表格区域RadioButton.Location = New System.Drawing.Point(195, 4)
        Me.选中所有非表格区域RadioButton.Name = "选中所有非表格区域RadioButton"
        Me.选中所有非表格区域RadioButton.Size = New System.Drawing.Size(131, 16)
        Me.选中所有非表格区域RadioButton.TabIndex = 64
        Me.选中所有非表格区域RadioButton.Text = "选中所有非表格区域"
        Me.选中所有非表格区域RadioButton.UseVisualStyleBackColor = True
        '
        '选中所有表格首行RadioButton
        '
        Me.选中所有表格首行RadioButton.AutoSize = True
        Me.选中所有表格首行RadioButton.Location = New System.Drawing.Point(4, 31)
        Me.选中所有表格首行RadioButton.Name = "选中所有表格首行RadioButton"
        Me.选中所有表格首行RadioButton.Size = New System.Drawing.Size(119, 16)
        Me.选中所有表格首行RadioButton.TabIndex = 64
        Me.选中所有表格首行RadioButton.Text = "选中所有表格首行"
        Me.选中所有表格首行RadioButton.UseVisualStyleBackColor = True
        '
        '选中所有表格非首行RadioButton
        '
        Me.选中所有表格非首行RadioButton.AutoSize = True
        Me.选中所有表格非首行RadioButton.Location = New System.Drawing.Point(195, 31)
        Me.选中所有表格非首行RadioButton.Name = "选中所有表格非首行RadioButton"
        Me.选中所有表格非首行RadioButton.Size = New System.Drawing.Size(131, 16)
        Me.选中所有表格非首行RadioButton.TabIndex = 64
        Me.选中所有表格非首行RadioButton.Text = "选中所有表格非首行"
        Me.选中所有表格非首行RadioButton.UseVisualStyleBackColor = True
        '
        '选中所有表格前1段落RadioButton
        '
        Me.选中所有表格前1段落RadioButton.AutoSize = True
        Me.选中所有表格前1段落RadioButton.Location = New System.Drawing.Point(4, 85)
        Me.选中所有表格前1段落RadioButton.Name = "选中所有表格前1段落RadioButton"
        Me.选中所有表格前1段落RadioButton.Size = New System.Drawing.Size(137, 16)
        Me.选中所有表格前1段落RadioButton.TabIndex = 64
        Me.选中所有表格前1段落RadioButton.Text = "选中所有表格前1段落"
        Me.选中所有表格前1段落RadioButton.UseVisualStyleBackColor = True
        '
        '选中所有表格后1段落RadioButton
        '
        Me.选中所有表格后1段落RadioButton.AutoSize = True
        Me.选中所有表格后1段落RadioButton.Location = New System.Drawing.Point(195, 85)
        Me.选中所有表格后1段落RadioButton.Name = "选中所有表格后1段落RadioButton"
        Me.选中所有表格后1段落RadioButton.Size = New System.Drawing.Size(137, 16)
        Me.选中所有表格后1段落RadioButton.TabIndex = 64
        Me.选中所有表格后1段落RadioButton.Text = "选中所有表格后1段落"
        Me.选中所有表格后1段落RadioButton.UseVisualStyleBackColor = True
        '
        '段落长度限制NumericUpDown
        '
        Me.段落长度限制NumericUpDown.Location = New System.Drawing.Point(195, 134)
        Me.段落长度限制NumericUpDown.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.段落长度限制NumericUpDown.Name = "段落长度限制NumericUpDown"
        Me.段落长度限制NumericUpDown.Size = New System.Drawing.Size(79, 21)
        Me.段落长度限制NumericUpDown.TabIndex = 67
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 134)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 12)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "段落长度限制(不限制=0)："
        '
        '包括虚边框表格CheckBox
        '
        Me.包括虚边框表格CheckBox.AutoSize = True
        Me.包括虚边框表格CheckBox.Checked = True
        Me.包括虚边框表格CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.包括虚边框表格CheckBox.ForeColor = System.Drawing.Color.Green
        Me.包括虚边框表格CheckBox.Location = New System.Drawing.Point(4, 161)
        Me.包括虚边框表格CheckBox.Name = "包括虚边框表格CheckBox"
        Me.包括虚边框表格CheckBox.Size = New System.Drawing.Size(108, 16)
        Me.包括虚边框表格CheckBox.TabIndex = 68
        Me.包括虚边框表格CheckBox.Text = "包括虚边框表格"
        Me.包括虚边框表格CheckBox.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.选中所有表格区域RadioButton, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.选中所有非表格区域RadioButton, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.选中所有表格首行RadioButton, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.选中所有表格非首行RadioButton, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.选中所有表格前1段落RadioButton, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.选中所有表格后1段落RadioButton, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.包括虚边框表格CheckBox, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.段落长度限制NumericUpDown, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.选中所有表格首列RadioButton, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.选中所有表格最后1行RadioButton, 1, 2)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(47, 106)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 7
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(384, 186)
        Me.TableLayoutPanel3.TabIndex = 69
        '
        '选中所有表格首列RadioButton
        '
        Me.选中所有表格首列RadioButton.AutoSize = True
        Me.选中所有表格首列RadioButton.Location = New System.Drawing.Point(4, 58)
        Me.选中所有表格首列RadioButton.Name = "选中所有表格首列RadioButton"
        Me.选中所有表格首列RadioButton.Size = New System.Drawing.Size(119, 16)
        Me.选中所有表格首列RadioButton.TabIndex = 64
        Me.选中所有表格首列RadioButton.Text = "选中所有表格首列"
        Me.选中所有表格首列RadioButton.UseVisualStyleBackColor = True
        '
        '选中所有表格最后1行RadioButton
        '
        Me.选中所有表格最后1行RadioButton.AutoSize = True
        Me.选中所有表格最后1行RadioButton.Location = New System.Drawing.Point(195, 58)
        Me.选中所有表格最后1行RadioButton.Name = "选中所有表格最后1行RadioButton"
        Me.选中所有表格最后1行RadioButton.Size = New System.Drawing.Size(137, 16)
        Me.选中所有表格最后1行RadioButton.TabIndex = 64
        Me.选中所有表格最后1行RadioButton.Text = "选中所有表格最后1行"
        Me.选中所有表格最后1行RadioButton.UseVisualStyleBackColor = True
        '
        '表格工具_选中表格或周边段落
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
        Me.Name = "表格工具_选中表格或周边段落"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "表格工具_选中表格或周边段落"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents 提示窗口TextBox As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents 限于选定区域CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 选中所有表格区域RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 选中所有非表格区域RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 选中所有表格首行RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 选中所有表格非首行RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 选中所有表格前1段落RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 选中所有表格后1段落RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 段落长度限制NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 包括虚边框表格CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 选中所有表格首列RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 选中所有表格最后1行RadioButton As System.Windows.Forms.RadioButton

End Class
