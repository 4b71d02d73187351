Partial Public Class Form_Excel调整行高列宽
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    '注意: 以下过程是 Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.提示窗口TextBox = New System.Windows.Forms.TextBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.选中地址TextBox = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.手动表格4TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.行号表ComboBox = New System.Windows.Forms.ComboBox()
        Me.行距表ComboBox = New System.Windows.Forms.ComboBox()
        Me.行距单位ComboBox = New System.Windows.Forms.ComboBox()
        Me.刷新行范围Button = New System.Windows.Forms.Button()
        Me.提取行距Button = New System.Windows.Forms.Button()
        Me.调行距Button = New System.Windows.Forms.Button()
        Me.加行距Button = New System.Windows.Forms.Button()
        Me.减行距Button = New System.Windows.Forms.Button()
        Me.均布行距Button = New System.Windows.Forms.Button()
        Me.行调整幅度NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.选中行数TextBox = New System.Windows.Forms.TextBox()
        Me.最小行高TextBox = New System.Windows.Forms.TextBox()
        Me.最大行高TextBox = New System.Windows.Forms.TextBox()
        Me.保存行号ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.保存行号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.清空行号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.保存行距ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.保存行距ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.清空行距ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.列号表ComboBox = New System.Windows.Forms.ComboBox()
        Me.列距表ComboBox = New System.Windows.Forms.ComboBox()
        Me.列距单位ComboBox = New System.Windows.Forms.ComboBox()
        Me.刷新列范围Button = New System.Windows.Forms.Button()
        Me.提取列距Button = New System.Windows.Forms.Button()
        Me.调列距Button = New System.Windows.Forms.Button()
        Me.加列距Button = New System.Windows.Forms.Button()
        Me.减列距Button = New System.Windows.Forms.Button()
        Me.均布列距Button = New System.Windows.Forms.Button()
        Me.列调整幅度NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.选中列数TextBox = New System.Windows.Forms.TextBox()
        Me.最小列宽TextBox = New System.Windows.Forms.TextBox()
        Me.最大列宽TextBox = New System.Windows.Forms.TextBox()
        Me.保存列号ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.保存列号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.清空列号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.保存列距ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.保存列距ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.清空列距ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.处理隐藏的行或列CheckBox = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.手动表格4TableLayoutPanel.SuspendLayout()
        CType(Me.行调整幅度NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.保存行号ContextMenuStrip.SuspendLayout()
        Me.保存行距ContextMenuStrip.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.列调整幅度NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.保存列号ContextMenuStrip.SuspendLayout()
        Me.保存列距ContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(400, 382)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(68, 36)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(6, 5)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(56, 25)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "退出"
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
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(474, 50)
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
        Me.提示窗口TextBox.ReadOnly = True
        Me.提示窗口TextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.提示窗口TextBox.Size = New System.Drawing.Size(420, 44)
        Me.提示窗口TextBox.TabIndex = 26
        Me.提示窗口TextBox.Text = "1：打开Excel表格，选中要调整的行或列（支持CTRL或SHIFT多选），刷新后获取行号或列号；也可手工输入（用 : 或 ; 分割），右键保存或清空列表。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2：按幅度（磅或%）增加或减少，提取当前行高列宽，按列表调整，或均布为平均值。"
        '
        'PictureBox4
        '
        Me.PictureBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox4.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Padding = New System.Windows.Forms.Padding(3)
        Me.PictureBox4.Size = New System.Drawing.Size(42, 44)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox4.TabIndex = 59
        Me.PictureBox4.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 60)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 12)
        Me.Label13.TabIndex = 63
        Me.Label13.Text = "选中地址"
        '
        '选中地址TextBox
        '
        Me.选中地址TextBox.Location = New System.Drawing.Point(70, 56)
        Me.选中地址TextBox.Name = "选中地址TextBox"
        Me.选中地址TextBox.ReadOnly = True
        Me.选中地址TextBox.Size = New System.Drawing.Size(396, 21)
        Me.选中地址TextBox.TabIndex = 64
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.手动表格4TableLayoutPanel)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 84)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(462, 146)
        Me.GroupBox1.TabIndex = 101
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "行高（磅）"
        '
        '手动表格4TableLayoutPanel
        '
        Me.手动表格4TableLayoutPanel.ColumnCount = 6
        Me.手动表格4TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.手动表格4TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.手动表格4TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.手动表格4TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.手动表格4TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.手动表格4TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.Label1, 0, 0)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.行号表ComboBox, 1, 0)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.刷新行范围Button, 4, 0)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.Label4, 0, 1)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.行距表ComboBox, 1, 1)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.提取行距Button, 4, 1)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.调行距Button, 5, 1)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.Label6, 0, 2)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.行调整幅度NumericUpDown, 1, 2)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.行距单位ComboBox, 2, 2)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.加行距Button, 3, 2)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.减行距Button, 4, 2)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.均布行距Button, 5, 2)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.Label8, 0, 3)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.选中行数TextBox, 1, 3)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.Label2, 2, 3)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.最小行高TextBox, 3, 3)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.Label3, 4, 3)
        Me.手动表格4TableLayoutPanel.Controls.Add(Me.最大行高TextBox, 5, 3)
        Me.手动表格4TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.手动表格4TableLayoutPanel.Location = New System.Drawing.Point(3, 17)
        Me.手动表格4TableLayoutPanel.Name = "手动表格4TableLayoutPanel"
        Me.手动表格4TableLayoutPanel.RowCount = 4
        Me.手动表格4TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.手动表格4TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.手动表格4TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.手动表格4TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.手动表格4TableLayoutPanel.Size = New System.Drawing.Size(456, 126)
        Me.手动表格4TableLayoutPanel.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 102
        Me.Label1.Text = "行号"
        '
        '行号表ComboBox
        '
        Me.手动表格4TableLayoutPanel.SetColumnSpan(Me.行号表ComboBox, 3)
        Me.行号表ComboBox.ContextMenuStrip = Me.保存行号ContextMenuStrip
        Me.行号表ComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.行号表ComboBox.FormattingEnabled = True
        Me.行号表ComboBox.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.行号表ComboBox.Location = New System.Drawing.Point(79, 3)
        Me.行号表ComboBox.Name = "行号表ComboBox"
        Me.行号表ComboBox.Size = New System.Drawing.Size(222, 20)
        Me.行号表ComboBox.TabIndex = 103
        Me.ToolTip1.SetToolTip(Me.行号表ComboBox, "行号：刷新取选中范围，或手工输入（用 : 或 ; 分割）；右键保存或清空")
        '
        '刷新行范围Button
        '
        Me.刷新行范围Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.刷新行范围Button.Location = New System.Drawing.Point(307, 3)
        Me.刷新行范围Button.Name = "刷新行范围Button"
        Me.刷新行范围Button.Size = New System.Drawing.Size(70, 25)
        Me.刷新行范围Button.TabIndex = 104
        Me.刷新行范围Button.Text = "刷新"
        Me.ToolTip1.SetToolTip(Me.刷新行范围Button, "刷新选中的行范围")
        Me.刷新行范围Button.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 12)
        Me.Label4.TabIndex = 105
        Me.Label4.Text = "行高"
        '
        '行距表ComboBox
        '
        Me.手动表格4TableLayoutPanel.SetColumnSpan(Me.行距表ComboBox, 3)
        Me.行距表ComboBox.ContextMenuStrip = Me.保存行距ContextMenuStrip
        Me.行距表ComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.行距表ComboBox.FormattingEnabled = True
        Me.行距表ComboBox.Items.AddRange(New Object() {"11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.行距表ComboBox.Location = New System.Drawing.Point(79, 34)
        Me.行距表ComboBox.Name = "行距表ComboBox"
        Me.行距表ComboBox.Size = New System.Drawing.Size(222, 20)
        Me.行距表ComboBox.TabIndex = 106
        Me.ToolTip1.SetToolTip(Me.行距表ComboBox, "行高：用 ; 分割，按顺序循环用于各行；右键保存或清空")
        '
        '提取行距Button
        '
        Me.提取行距Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.提取行距Button.Location = New System.Drawing.Point(307, 34)
        Me.提取行距Button.Name = "提取行距Button"
        Me.提取行距Button.Size = New System.Drawing.Size(70, 25)
        Me.提取行距Button.TabIndex = 107
        Me.提取行距Button.Text = "提取"
        Me.ToolTip1.SetToolTip(Me.提取行距Button, "提取各行的行高")
        Me.提取行距Button.UseVisualStyleBackColor = True
        '
        '调行距Button
        '
        Me.调行距Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.调行距Button.Location = New System.Drawing.Point(383, 34)
        Me.调行距Button.Name = "调行距Button"
        Me.调行距Button.Size = New System.Drawing.Size(70, 25)
        Me.调行距Button.TabIndex = 108
        Me.调行距Button.Text = "调整"
        Me.ToolTip1.SetToolTip(Me.调行距Button, "按行高列表调整各行")
        Me.调行距Button.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 71)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 109
        Me.Label6.Text = "幅度"
        '
        '行调整幅度NumericUpDown
        '
        Me.行调整幅度NumericUpDown.DecimalPlaces = 1
        Me.行调整幅度NumericUpDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.行调整幅度NumericUpDown.Location = New System.Drawing.Point(79, 65)
        Me.行调整幅度NumericUpDown.Name = "行调整幅度NumericUpDown"
        Me.行调整幅度NumericUpDown.Size = New System.Drawing.Size(70, 21)
        Me.行调整幅度NumericUpDown.TabIndex = 110
        '
        '行距单位ComboBox
        '
        Me.行距单位ComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.行距单位ComboBox.FormattingEnabled = True
        Me.行距单位ComboBox.Items.AddRange(New Object() {"%", "磅"})
        Me.行距单位ComboBox.Location = New System.Drawing.Point(155, 65)
        Me.行距单位ComboBox.Name = "行距单位ComboBox"
        Me.行距单位ComboBox.Size = New System.Drawing.Size(70, 20)
        Me.行距单位ComboBox.TabIndex = 111
        Me.ToolTip1.SetToolTip(Me.行距单位ComboBox, "幅度单位：% 按比例，磅 按数值")
        '
        '加行距Button
        '
        Me.加行距Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.加行距Button.Location = New System.Drawing.Point(231, 65)
        Me.加行距Button.Name = "加行距Button"
        Me.加行距Button.Size = New System.Drawing.Size(70, 25)
        Me.加行距Button.TabIndex = 112
        Me.加行距Button.Text = "增加"
        Me.ToolTip1.SetToolTip(Me.加行距Button, "按幅度增加行高")
        Me.加行距Button.UseVisualStyleBackColor = True
        '
        '减行距Button
        '
        Me.减行距Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.减行距Button.Location = New System.Drawing.Point(307, 65)
        Me.减行距Button.Name = "减行距Button"
        Me.减行距Button.Size = New System.Drawing.Size(70, 25)
        Me.减行距Button.TabIndex = 113
        Me.减行距Button.Text = "减少"
        Me.ToolTip1.SetToolTip(Me.减行距Button, "按幅度减少行高")
        Me.减行距Button.UseVisualStyleBackColor = True
        '
        '均布行距Button
        '
        Me.均布行距Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.均布行距Button.Location = New System.Drawing.Point(383, 65)
        Me.均布行距Button.Name = "均布行距Button"
        Me.均布行距Button.Size = New System.Drawing.Size(70, 25)
        Me.均布行距Button.TabIndex = 114
        Me.均布行距Button.Text = "均布"
        Me.ToolTip1.SetToolTip(Me.均布行距Button, "各行均布为平均行高")
        Me.均布行距Button.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 115
        Me.Label8.Text = "行数"
        '
        '选中行数TextBox
        '
        Me.选中行数TextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.选中行数TextBox.Location = New System.Drawing.Point(79, 96)
        Me.选中行数TextBox.Name = "选中行数TextBox"
        Me.选中行数TextBox.ReadOnly = True
        Me.选中行数TextBox.Size = New System.Drawing.Size(70, 21)
        Me.选中行数TextBox.TabIndex = 116
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(155, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 117
        Me.Label2.Text = "最小"
        '
        '最小行高TextBox
        '
        Me.最小行高TextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.最小行高TextBox.Location = New System.Drawing.Point(231, 96)
        Me.最小行高TextBox.Name = "最小行高TextBox"
        Me.最小行高TextBox.ReadOnly = True
        Me.最小行高TextBox.Size = New System.Drawing.Size(70, 21)
        Me.最小行高TextBox.TabIndex = 118
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(307, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 119
        Me.Label3.Text = "最大"
        '
        '最大行高TextBox
        '
        Me.最大行高TextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.最大行高TextBox.Location = New System.Drawing.Point(383, 96)
        Me.最大行高TextBox.Name = "最大行高TextBox"
        Me.最大行高TextBox.ReadOnly = True
        Me.最大行高TextBox.Size = New System.Drawing.Size(70, 21)
        Me.最大行高TextBox.TabIndex = 120
        '
        '保存行号ContextMenuStrip
        '
        Me.保存行号ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.保存行号ToolStripMenuItem, Me.清空行号ToolStripMenuItem})
        Me.保存行号ContextMenuStrip.Name = "保存行号ContextMenuStrip"
        Me.保存行号ContextMenuStrip.Size = New System.Drawing.Size(125, 48)
        '
        '保存行号ToolStripMenuItem
        '
        Me.保存行号ToolStripMenuItem.Name = "保存行号ToolStripMenuItem"
        Me.保存行号ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.保存行号ToolStripMenuItem.Text = "保存行号"
        '
        '清空行号ToolStripMenuItem
        '
        Me.清空行号ToolStripMenuItem.Name = "清空行号ToolStripMenuItem"
        Me.清空行号ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.清空行号ToolStripMenuItem.Text = "清空行号"
        '
        '保存行距ContextMenuStrip
        '
        Me.保存行距ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.保存行距ToolStripMenuItem, Me.清空行距ToolStripMenuItem})
        Me.保存行距ContextMenuStrip.Name = "保存行距ContextMenuStrip"
        Me.保存行距ContextMenuStrip.Size = New System.Drawing.Size(125, 48)
        '
        '保存行距ToolStripMenuItem
        '
        Me.保存行距ToolStripMenuItem.Name = "保存行距ToolStripMenuItem"
        Me.保存行距ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.保存行距ToolStripMenuItem.Text = "保存行高"
        '
        '清空行距ToolStripMenuItem
        '
        Me.清空行距ToolStripMenuItem.Name = "清空行距ToolStripMenuItem"
        Me.清空行距ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.清空行距ToolStripMenuItem.Text = "清空行高"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 236)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(462, 146)
        Me.GroupBox2.TabIndex = 121
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "列宽（字符）"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 6
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.列号表ComboBox, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.刷新列范围Button, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.列距表ComboBox, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.提取列距Button, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.调列距Button, 5, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.列调整幅度NumericUpDown, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.列距单位ComboBox, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.加列距Button, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.减列距Button, 4, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.均布列距Button, 5, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.选中列数TextBox, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.最小列宽TextBox, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 4, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.最大列宽TextBox, 5, 3)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 17)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(456, 126)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 122
        Me.Label5.Text = "列号"
        '
        '列号表ComboBox
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.列号表ComboBox, 3)
        Me.列号表ComboBox.ContextMenuStrip = Me.保存列号ContextMenuStrip
        Me.列号表ComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.列号表ComboBox.FormattingEnabled = True
        Me.列号表ComboBox.Items.AddRange(New Object() {"A", "B", "C", "D", "E", "F", "G", "H", "I", "J"})
        Me.列号表ComboBox.Location = New System.Drawing.Point(79, 3)
        Me.列号表ComboBox.Name = "列号表ComboBox"
        Me.列号表ComboBox.Size = New System.Drawing.Size(222, 20)
        Me.列号表ComboBox.TabIndex = 123
        Me.ToolTip1.SetToolTip(Me.列号表ComboBox, "列号：刷新取选中范围，或手工输入（用 : 或 ; 分割）；右键保存或清空")
        '
        '刷新列范围Button
        '
        Me.刷新列范围Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.刷新列范围Button.Location = New System.Drawing.Point(307, 3)
        Me.刷新列范围Button.Name = "刷新列范围Button"
        Me.刷新列范围Button.Size = New System.Drawing.Size(70, 25)
        Me.刷新列范围Button.TabIndex = 124
        Me.刷新列范围Button.Text = "刷新"
        Me.ToolTip1.SetToolTip(Me.刷新列范围Button, "刷新选中的列范围")
        Me.刷新列范围Button.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 125
        Me.Label7.Text = "列宽"
        '
        '列距表ComboBox
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.列距表ComboBox, 3)
        Me.列距表ComboBox.ContextMenuStrip = Me.保存列距ContextMenuStrip
        Me.列距表ComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.列距表ComboBox.FormattingEnabled = True
        Me.列距表ComboBox.Items.AddRange(New Object() {"11", "12", "13", "14", "15", "16", "17", "18", "19", "20"})
        Me.列距表ComboBox.Location = New System.Drawing.Point(79, 34)
        Me.列距表ComboBox.Name = "列距表ComboBox"
        Me.列距表ComboBox.Size = New System.Drawing.Size(222, 20)
        Me.列距表ComboBox.TabIndex = 126
        Me.ToolTip1.SetToolTip(Me.列距表ComboBox, "列宽：用 ; 分割，按顺序循环用于各列；右键保存或清空")
        '
        '提取列距Button
        '
        Me.提取列距Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.提取列距Button.Location = New System.Drawing.Point(307, 34)
        Me.提取列距Button.Name = "提取列距Button"
        Me.提取列距Button.Size = New System.Drawing.Size(70, 25)
        Me.提取列距Button.TabIndex = 127
        Me.提取列距Button.Text = "提取"
        Me.ToolTip1.SetToolTip(Me.提取列距Button, "提取各列的列宽")
        Me.提取列距Button.UseVisualStyleBackColor = True
        '
        '调列距Button
        '
        Me.调列距Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.调列距Button.Location = New System.Drawing.Point(383, 34)
        Me.调列距Button.Name = "调列距Button"
        Me.调列距Button.Size = New System.Drawing.Size(70, 25)
        Me.调列距Button.TabIndex = 128
        Me.调列距Button.Text = "调整"
        Me.ToolTip1.SetToolTip(Me.调列距Button, "按列宽列表调整各列")
        Me.调列距Button.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 129
        Me.Label9.Text = "幅度"
        '
        '列调整幅度NumericUpDown
        '
        Me.列调整幅度NumericUpDown.DecimalPlaces = 1
        Me.列调整幅度NumericUpDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.列调整幅度NumericUpDown.Location = New System.Drawing.Point(79, 65)
        Me.列调整幅度NumericUpDown.Name = "列调整幅度NumericUpDown"
        Me.列调整幅度NumericUpDown.Size = New System.Drawing.Size(70, 21)
        Me.列调整幅度NumericUpDown.TabIndex = 130
        '
        '列距单位ComboBox
        '
        Me.列距单位ComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.列距单位ComboBox.FormattingEnabled = True
        Me.列距单位ComboBox.Items.AddRange(New Object() {"%", "磅"})
        Me.列距单位ComboBox.Location = New System.Drawing.Point(155, 65)
        Me.列距单位ComboBox.Name = "列距单位ComboBox"
        Me.列距单位ComboBox.Size = New System.Drawing.Size(70, 20)
        Me.列距单位ComboBox.TabIndex = 131
        Me.ToolTip1.SetToolTip(Me.列距单位ComboBox, "幅度单位：% 按比例，磅 按数值")
        '
        '加列距Button
        '
        Me.加列距Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.加列距Button.Location = New System.Drawing.Point(231, 65)
        Me.加列距Button.Name = "加列距Button"
        Me.加列距Button.Size = New System.Drawing.Size(70, 25)
        Me.加列距Button.TabIndex = 132
        Me.加列距Button.Text = "增加"
        Me.ToolTip1.SetToolTip(Me.加列距Button, "按幅度增加列宽")
        Me.加列距Button.UseVisualStyleBackColor = True
        '
        '减列距Button
        '
        Me.减列距Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.减列距Button.Location = New System.Drawing.Point(307, 65)
        Me.减列距Button.Name = "减列距Button"
        Me.减列距Button.Size = New System.Drawing.Size(70, 25)
        Me.减列距Button.TabIndex = 133
        Me.减列距Button.Text = "减少"
        Me.ToolTip1.SetToolTip(Me.减列距Button, "按幅度减少列宽")
        Me.减列距Button.UseVisualStyleBackColor = True
        '
        '均布列距Button
        '
        Me.均布列距Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.均布列距Button.Location = New System.Drawing.Point(383, 65)
        Me.均布列距Button.Name = "均布列距Button"
        Me.均布列距Button.Size = New System.Drawing.Size(70, 25)
        Me.均布列距Button.TabIndex = 134
        Me.均布列距Button.Text = "均布"
        Me.ToolTip1.SetToolTip(Me.均布列距Button, "各列均布为平均列宽")
        Me.均布列距Button.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 102)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 135
        Me.Label12.Text = "列数"
        '
        '选中列数TextBox
        '
        Me.选中列数TextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.选中列数TextBox.Location = New System.Drawing.Point(79, 96)
        Me.选中列数TextBox.Name = "选中列数TextBox"
        Me.选中列数TextBox.ReadOnly = True
        Me.选中列数TextBox.Size = New System.Drawing.Size(70, 21)
        Me.选中列数TextBox.TabIndex = 136
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(155, 102)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 137
        Me.Label10.Text = "最小"
        '
        '最小列宽TextBox
        '
        Me.最小列宽TextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.最小列宽TextBox.Location = New System.Drawing.Point(231, 96)
        Me.最小列宽TextBox.Name = "最小列宽TextBox"
        Me.最小列宽TextBox.ReadOnly = True
        Me.最小列宽TextBox.Size = New System.Drawing.Size(70, 21)
        Me.最小列宽TextBox.TabIndex = 138
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(307, 102)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 139
        Me.Label11.Text = "最大"
        '
        '最大列宽TextBox
        '
        Me.最大列宽TextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.最大列宽TextBox.Location = New System.Drawing.Point(383, 96)
        Me.最大列宽TextBox.Name = "最大列宽TextBox"
        Me.最大列宽TextBox.ReadOnly = True
        Me.最大列宽TextBox.Size = New System.Drawing.Size(70, 21)
        Me.最大列宽TextBox.TabIndex = 140
        '
        '保存列号ContextMenuStrip
        '
        Me.保存列号ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.保存列号ToolStripMenuItem, Me.清空列号ToolStripMenuItem})
        Me.保存列号ContextMenuStrip.Name = "保存列号ContextMenuStrip"
        Me.保存列号ContextMenuStrip.Size = New System.Drawing.Size(125, 48)
        '
        '保存列号ToolStripMenuItem
        '
        Me.保存列号ToolStripMenuItem.Name = "保存列号ToolStripMenuItem"
        Me.保存列号ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.保存列号ToolStripMenuItem.Text = "保存列号"
        '
        '清空列号ToolStripMenuItem
        '
        Me.清空列号ToolStripMenuItem.Name = "清空列号ToolStripMenuItem"
        Me.清空列号ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.清空列号ToolStripMenuItem.Text = "清空列号"
        '
        '保存列距ContextMenuStrip
        '
        Me.保存列距ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.保存列距ToolStripMenuItem, Me.清空列距ToolStripMenuItem})
        Me.保存列距ContextMenuStrip.Name = "保存列距ContextMenuStrip"
        Me.保存列距ContextMenuStrip.Size = New System.Drawing.Size(125, 48)
        '
        '保存列距ToolStripMenuItem
        '
        Me.保存列距ToolStripMenuItem.Name = "保存列距ToolStripMenuItem"
        Me.保存列距ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.保存列距ToolStripMenuItem.Text = "保存列宽"
        '
        '清空列距ToolStripMenuItem
        '
        Me.清空列距ToolStripMenuItem.Name = "清空列距ToolStripMenuItem"
        Me.清空列距ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.清空列距ToolStripMenuItem.Text = "清空列宽"
        '
        '处理隐藏的行或列CheckBox
        '
        Me.处理隐藏的行或列CheckBox.AutoSize = True
        Me.处理隐藏的行或列CheckBox.Location = New System.Drawing.Point(12, 392)
        Me.处理隐藏的行或列CheckBox.Name = "处理隐藏的行或列CheckBox"
        Me.处理隐藏的行或列CheckBox.Size = New System.Drawing.Size(120, 16)
        Me.处理隐藏的行或列CheckBox.TabIndex = 141
        Me.处理隐藏的行或列CheckBox.Text = "处理隐藏的行或列"
        Me.ToolTip1.SetToolTip(Me.处理隐藏的行或列CheckBox, "隐藏的行或列（高度或宽度为0）也一并调整")
        Me.处理隐藏的行或列CheckBox.UseVisualStyleBackColor = True
        '
        'Form_Excel调整行高列宽
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(474, 424)
        Me.Controls.Add(Me.处理隐藏的行或列CheckBox)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.选中地址TextBox)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Excel调整行高列宽"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Excel调整行高列宽"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.手动表格4TableLayoutPanel.ResumeLayout(False)
        Me.手动表格4TableLayoutPanel.PerformLayout()
        CType(Me.行调整幅度NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.保存行号ContextMenuStrip.ResumeLayout(False)
        Me.保存行距ContextMenuStrip.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.列调整幅度NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.保存列号ContextMenuStrip.ResumeLayout(False)
        Me.保存列距ContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
