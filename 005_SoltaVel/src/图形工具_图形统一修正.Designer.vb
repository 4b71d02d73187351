<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 图形工具_图形统一修正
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(图形工具_图形统一修正))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.默认Button = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.自动修剪超大图片CheckBox = New System.Windows.Forms.CheckBox()
        Me.超大图片调整比例NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.自动调整表格内的图片CheckBox = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.嵌入式图形数量Label = New System.Windows.Forms.Label()
        Me.限于选定区域CheckBox = New System.Windows.Forms.CheckBox()
        Me.浮动式图形转嵌入式图形CheckBox = New System.Windows.Forms.CheckBox()
        Me.表格内图片修整比例NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.图标题Button = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.自动统一图形前后标题CheckBox = New System.Windows.Forms.CheckBox()
        Me.参与修正的最小图片比例NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.超大图片调整比例NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.表格内图片修整比例NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.参与修正的最小图片比例NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.默认Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(361, 352)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(51, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(42, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "确定"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(99, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(44, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        '
        '默认Button
        '
        Me.默认Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.默认Button.Location = New System.Drawing.Point(3, 3)
        Me.默认Button.Name = "默认Button"
        Me.默认Button.Size = New System.Drawing.Size(42, 21)
        Me.默认Button.TabIndex = 0
        Me.默认Button.Text = "默认"
        Me.ToolTip1.SetToolTip(Me.默认Button, "恢复默认的参数设置")
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(519, 100)
        Me.TableLayoutPanel2.TabIndex = 34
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
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox2.Size = New System.Drawing.Size(465, 94)
        Me.TextBox2.TabIndex = 26
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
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
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        '自动修剪超大图片CheckBox
        '
        Me.自动修剪超大图片CheckBox.AutoSize = True
        Me.自动修剪超大图片CheckBox.Checked = True
        Me.自动修剪超大图片CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.自动修剪超大图片CheckBox.Location = New System.Drawing.Point(3, 103)
        Me.自动修剪超大图片CheckBox.Name = "自动修剪超大图片CheckBox"
        Me.自动修剪超大图片CheckBox.Size = New System.Drawing.Size(120, 16)
        Me.自动修剪超大图片CheckBox.TabIndex = 35
        Me.自动修剪超大图片CheckBox.Text = "自动统一图片尺寸"
        Me.ToolTip1.SetToolTip(Me.自动修剪超大图片CheckBox, "按照右侧设定比例统一图片尺寸（小于参与修正的最小图形不做处理）")
        Me.自动修剪超大图片CheckBox.UseVisualStyleBackColor = True
        '
        '超大图片调整比例NumericUpDown
        '
        Me.超大图片调整比例NumericUpDown.Location = New System.Drawing.Point(198, 103)
        Me.超大图片调整比例NumericUpDown.Maximum = New Decimal(New Integer() {110, 0, 0, 0})
        Me.超大图片调整比例NumericUpDown.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.超大图片调整比例NumericUpDown.Name = "超大图片调整比例NumericUpDown"
        Me.超大图片调整比例NumericUpDown.Size = New System.Drawing.Size(61, 21)
        Me.超大图片调整比例NumericUpDown.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.超大图片调整比例NumericUpDown, "设定修正后的图形相对版心比例，一般为100%")
        Me.超大图片调整比例NumericUpDown.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        '自动调整表格内的图片CheckBox
        '
        Me.自动调整表格内的图片CheckBox.AutoSize = True
        Me.自动调整表格内的图片CheckBox.Location = New System.Drawing.Point(3, 159)
        Me.自动调整表格内的图片CheckBox.Name = "自动调整表格内的图片CheckBox"
        Me.自动调整表格内的图片CheckBox.Size = New System.Drawing.Size(144, 16)
        Me.自动调整表格内的图片CheckBox.TabIndex = 35
        Me.自动调整表格内的图片CheckBox.Text = "自动调整表格内的图片"
        Me.ToolTip1.SetToolTip(Me.自动调整表格内的图片CheckBox, "分析文档中表格内图片的大小，使表格能在一页放下（如果允许）")
        Me.自动调整表格内的图片CheckBox.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.Label1, 2)
        Me.Label1.Location = New System.Drawing.Point(198, 75)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(155, 12)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "%(相对当前文档版心百分比)"
        '
        '嵌入式图形数量Label
        '
        Me.嵌入式图形数量Label.AutoSize = True
        Me.嵌入式图形数量Label.ForeColor = System.Drawing.Color.Maroon
        Me.嵌入式图形数量Label.Location = New System.Drawing.Point(24, 112)
        Me.嵌入式图形数量Label.Name = "嵌入式图形数量Label"
        Me.嵌入式图形数量Label.Size = New System.Drawing.Size(161, 12)
        Me.嵌入式图形数量Label.TabIndex = 37
        Me.嵌入式图形数量Label.Text = "锁定文档共有嵌入式图形：个"
        '
        '限于选定区域CheckBox
        '
        Me.限于选定区域CheckBox.AutoSize = True
        Me.限于选定区域CheckBox.Location = New System.Drawing.Point(26, 352)
        Me.限于选定区域CheckBox.Name = "限于选定区域CheckBox"
        Me.限于选定区域CheckBox.Size = New System.Drawing.Size(96, 16)
        Me.限于选定区域CheckBox.TabIndex = 47
        Me.限于选定区域CheckBox.Text = "限于选定区域"
        Me.限于选定区域CheckBox.UseVisualStyleBackColor = True
        '
        '浮动式图形转嵌入式图形CheckBox
        '
        Me.浮动式图形转嵌入式图形CheckBox.AutoSize = True
        Me.浮动式图形转嵌入式图形CheckBox.Checked = True
        Me.浮动式图形转嵌入式图形CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TableLayoutPanel3.SetColumnSpan(Me.浮动式图形转嵌入式图形CheckBox, 2)
        Me.浮动式图形转嵌入式图形CheckBox.Location = New System.Drawing.Point(3, 3)
        Me.浮动式图形转嵌入式图形CheckBox.Name = "浮动式图形转嵌入式图形CheckBox"
        Me.浮动式图形转嵌入式图形CheckBox.Size = New System.Drawing.Size(216, 16)
        Me.浮动式图形转嵌入式图形CheckBox.TabIndex = 35
        Me.浮动式图形转嵌入式图形CheckBox.Text = "浮动式图形转嵌入式图形(如果允许)"
        Me.ToolTip1.SetToolTip(Me.浮动式图形转嵌入式图形CheckBox, "图片、嵌入对象（如CAD VISO）可以转化，线条、文本框等不能转化")
        Me.浮动式图形转嵌入式图形CheckBox.UseVisualStyleBackColor = True
        '
        '表格内图片修整比例NumericUpDown
        '
        Me.表格内图片修整比例NumericUpDown.Location = New System.Drawing.Point(198, 159)
        Me.表格内图片修整比例NumericUpDown.Maximum = New Decimal(New Integer() {110, 0, 0, 0})
        Me.表格内图片修整比例NumericUpDown.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.表格内图片修整比例NumericUpDown.Name = "表格内图片修整比例NumericUpDown"
        Me.表格内图片修整比例NumericUpDown.Size = New System.Drawing.Size(61, 21)
        Me.表格内图片修整比例NumericUpDown.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.表格内图片修整比例NumericUpDown, "图片在表格内时修正比例")
        Me.表格内图片修整比例NumericUpDown.Value = New Decimal(New Integer() {99, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(283, 159)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 12)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "%(修正后比例)"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 195.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 159.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.图标题Button, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.浮动式图形转嵌入式图形CheckBox, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.表格内图片修整比例NumericUpDown, 1, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 2, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 2, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.自动统一图形前后标题CheckBox, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.参与修正的最小图片比例NumericUpDown, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.超大图片调整比例NumericUpDown, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.自动修剪超大图片CheckBox, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.自动调整表格内的图片CheckBox, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 2, 4)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(23, 137)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 7
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(484, 186)
        Me.TableLayoutPanel3.TabIndex = 48
        '
        '图标题Button
        '
        Me.图标题Button.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.图标题Button, 2)
        Me.图标题Button.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.图标题Button.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.图标题Button.Location = New System.Drawing.Point(195, 28)
        Me.图标题Button.Margin = New System.Windows.Forms.Padding(0)
        Me.图标题Button.Name = "图标题Button"
        Me.图标题Button.Size = New System.Drawing.Size(256, 26)
        Me.图标题Button.TabIndex = 49
        Me.图标题Button.Text = "图×××标题样式..."
        Me.图标题Button.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTip1.SetToolTip(Me.图标题Button, "图形前后的较短段落按 图××× 标题处理（长度在参数内设置）")
        Me.图标题Button.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(283, 131)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(197, 12)
        Me.Label3.TabIndex = 37
        Me.Label3.Text = "%(参与修正的最小图形,推荐75-85%)"
        '
        '自动统一图形前后标题CheckBox
        '
        Me.自动统一图形前后标题CheckBox.AutoSize = True
        Me.自动统一图形前后标题CheckBox.Checked = True
        Me.自动统一图形前后标题CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.自动统一图形前后标题CheckBox.Location = New System.Drawing.Point(3, 31)
        Me.自动统一图形前后标题CheckBox.Name = "自动统一图形前后标题CheckBox"
        Me.自动统一图形前后标题CheckBox.Size = New System.Drawing.Size(144, 16)
        Me.自动统一图形前后标题CheckBox.TabIndex = 35
        Me.自动统一图形前后标题CheckBox.Text = "自动统一图形前后标题"
        Me.ToolTip1.SetToolTip(Me.自动统一图形前后标题CheckBox, "图形前后的较短段落按 图××× 标题处理（长度在参数内设置）")
        Me.自动统一图形前后标题CheckBox.UseVisualStyleBackColor = True
        '
        '参与修正的最小图片比例NumericUpDown
        '
        Me.参与修正的最小图片比例NumericUpDown.Location = New System.Drawing.Point(198, 131)
        Me.参与修正的最小图片比例NumericUpDown.Maximum = New Decimal(New Integer() {110, 0, 0, 0})
        Me.参与修正的最小图片比例NumericUpDown.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.参与修正的最小图片比例NumericUpDown.Name = "参与修正的最小图片比例NumericUpDown"
        Me.参与修正的最小图片比例NumericUpDown.Size = New System.Drawing.Size(59, 21)
        Me.参与修正的最小图片比例NumericUpDown.TabIndex = 36
        Me.ToolTip1.SetToolTip(Me.参与修正的最小图片比例NumericUpDown, "小于该值时图片不做调整（防止有特殊情况）")
        Me.参与修正的最小图片比例NumericUpDown.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(283, 103)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 12)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "%(修正后比例)"
        '
        '图形工具_图形统一修正
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(519, 390)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.限于选定区域CheckBox)
        Me.Controls.Add(Me.嵌入式图形数量Label)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "图形工具_图形统一修正"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "图形统一修正（商务文件）"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.超大图片调整比例NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.表格内图片修整比例NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.参与修正的最小图片比例NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents 自动修剪超大图片CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 超大图片调整比例NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents 自动调整表格内的图片CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 嵌入式图形数量Label As System.Windows.Forms.Label
    Friend WithEvents 限于选定区域CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 浮动式图形转嵌入式图形CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 表格内图片修整比例NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 参与修正的最小图片比例NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 自动统一图形前后标题CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 图标题Button As System.Windows.Forms.Button
    Friend WithEvents 默认Button As System.Windows.Forms.Button

End Class
