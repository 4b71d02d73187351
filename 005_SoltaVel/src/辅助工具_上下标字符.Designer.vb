<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 辅助工具_上下标字符
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(辅助工具_上下标字符))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.上标字符ComboBox = New System.Windows.Forms.ComboBox()
        Me.保存上标字符ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.上标字符ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.上标字符恢复默认ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.下标字符ComboBox = New System.Windows.Forms.ComboBox()
        Me.保存下标字符ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.保存到下标列表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.下标字符恢复默认ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.限于选定区域CheckBox = New System.Windows.Forms.CheckBox()
        Me.上标字符CheckBox = New System.Windows.Forms.CheckBox()
        Me.下标字符CheckBox = New System.Windows.Forms.CheckBox()
        Me.固定格式CheckBox = New System.Windows.Forms.CheckBox()
        Me.专用文件处理CheckBox = New System.Windows.Forms.CheckBox()
        Me.专用文件TextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.编辑比对文件Button = New System.Windows.Forms.Button()
        Me.区分全半角比对文件CheckBox = New System.Windows.Forms.CheckBox()
        Me.区分大小写比对文件CheckBox = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.统一单位符号CheckBox = New System.Windows.Forms.CheckBox()
        Me.统一单位符号ComboBox = New System.Windows.Forms.ComboBox()
        Me.统一单位符号ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.保存统一单位符号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.统一单位符号恢复默认ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.区分大小写上标字符CheckBox = New System.Windows.Forms.CheckBox()
        Me.区分全半角上标字符CheckBox = New System.Windows.Forms.CheckBox()
        Me.区分大小写下标字符CheckBox = New System.Windows.Forms.CheckBox()
        Me.区分全半角下标字符CheckBox = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.保存上标字符ContextMenuStrip.SuspendLayout()
        Me.保存下标字符ContextMenuStrip.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.统一单位符号ContextMenuStrip.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(410, 351)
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
        '上标字符ComboBox
        '
        Me.上标字符ComboBox.ContextMenuStrip = Me.保存上标字符ContextMenuStrip
        Me.上标字符ComboBox.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.上标字符ComboBox.FormattingEnabled = True
        Me.上标字符ComboBox.Items.AddRange(New Object() {"m2,m3", "m2", "m3", "m4", "m5", "m6", "m7", "m8", "m9", "m10"})
        Me.上标字符ComboBox.Location = New System.Drawing.Point(105, 35)
        Me.上标字符ComboBox.Name = "上标字符ComboBox"
        Me.上标字符ComboBox.Size = New System.Drawing.Size(275, 25)
        Me.上标字符ComboBox.TabIndex = 2
        Me.上标字符ComboBox.Text = "m2,m3"
        Me.ToolTip1.SetToolTip(Me.上标字符ComboBox, "输入或选择需要上标字符的特征字符串，多个字符用半角逗号分隔（支持右键保存）")
        '
        '保存上标字符ContextMenuStrip
        '
        Me.保存上标字符ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.上标字符ToolStripMenuItem, Me.上标字符恢复默认ToolStripMenuItem})
        Me.保存上标字符ContextMenuStrip.Name = "文档ContextMenuStrip"
        Me.保存上标字符ContextMenuStrip.Size = New System.Drawing.Size(137, 48)
        Me.保存上标字符ContextMenuStrip.Text = "保存到列表"
        '
        '上标字符ToolStripMenuItem
        '
        Me.上标字符ToolStripMenuItem.Image = CType(resources.GetObject("上标字符ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.上标字符ToolStripMenuItem.Name = "上标字符ToolStripMenuItem"
        Me.上标字符ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.上标字符ToolStripMenuItem.Text = "保存到列表"
        Me.上标字符ToolStripMenuItem.ToolTipText = "将参数保存在列表中，便于下次使用"
        '
        '上标字符恢复默认ToolStripMenuItem
        '
        Me.上标字符恢复默认ToolStripMenuItem.Name = "上标字符恢复默认ToolStripMenuItem"
        Me.上标字符恢复默认ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.上标字符恢复默认ToolStripMenuItem.Text = "恢复默认"
        '
        '下标字符ComboBox
        '
        Me.下标字符ComboBox.ContextMenuStrip = Me.保存下标字符ContextMenuStrip
        Me.下标字符ComboBox.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.下标字符ComboBox.FormattingEnabled = True
        Me.下标字符ComboBox.Items.AddRange(New Object() {"CO2,H2,O2,SF6", "CO2", "CO3", "CO4", "CO5", "CO6", "CO7", "CO8", "CO9", "CO10"})
        Me.下标字符ComboBox.Location = New System.Drawing.Point(105, 67)
        Me.下标字符ComboBox.Name = "下标字符ComboBox"
        Me.下标字符ComboBox.Size = New System.Drawing.Size(275, 25)
        Me.下标字符ComboBox.TabIndex = 2
        Me.下标字符ComboBox.Text = "CO2,H2,O2,SF6"
        Me.ToolTip1.SetToolTip(Me.下标字符ComboBox, "输入或选择需要下标字符的特征字符串，多个字符用半角逗号分隔（支持右键保存）")
        '
        '保存下标字符ContextMenuStrip
        '
        Me.保存下标字符ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.保存到下标列表ToolStripMenuItem, Me.下标字符恢复默认ToolStripMenuItem})
        Me.保存下标字符ContextMenuStrip.Name = "文档ContextMenuStrip"
        Me.保存下标字符ContextMenuStrip.Size = New System.Drawing.Size(137, 48)
        Me.保存下标字符ContextMenuStrip.Text = "保存到列表"
        '
        '保存到下标列表ToolStripMenuItem
        '
        Me.保存到下标列表ToolStripMenuItem.Image = CType(resources.GetObject("保存到下标列表ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.保存到下标列表ToolStripMenuItem.Name = "保存到下标列表ToolStripMenuItem"
        Me.保存到下标列表ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.保存到下标列表ToolStripMenuItem.Text = "保存到列表"
        Me.保存到下标列表ToolStripMenuItem.ToolTipText = "将参数保存在列表中，便于下次使用"
        '
        '下标字符恢复默认ToolStripMenuItem
        '
        Me.下标字符恢复默认ToolStripMenuItem.Name = "下标字符恢复默认ToolStripMenuItem"
        Me.下标字符恢复默认ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.下标字符恢复默认ToolStripMenuItem.Text = "恢复默认"
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(51, 3)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(520, 94)
        Me.TextBox1.TabIndex = 26
        Me.TextBox1.Text = "1：多个字符之间用半角逗号,分割，统一单位符号及上下标字符均支持右键保存" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2：统一单位符号是进行字母大小写的纠正（非上下标），包括全角字符" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3：固定格式仅用于将非段首的[1][2][3]数字," & _
    "设置为上标（参考文献引用）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4：使用比对文件可以定义非常复杂的上下标字符，默认专用比对文件为：安装目录\config\上下标文件.doc，用户可在表格内自行修改或另行指定上下标文件"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(574, 100)
        Me.TableLayoutPanel2.TabIndex = 27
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
        '限于选定区域CheckBox
        '
        Me.限于选定区域CheckBox.AutoSize = True
        Me.限于选定区域CheckBox.Location = New System.Drawing.Point(9, 351)
        Me.限于选定区域CheckBox.Name = "限于选定区域CheckBox"
        Me.限于选定区域CheckBox.Size = New System.Drawing.Size(96, 16)
        Me.限于选定区域CheckBox.TabIndex = 29
        Me.限于选定区域CheckBox.Text = "限于选定区域"
        Me.ToolTip1.SetToolTip(Me.限于选定区域CheckBox, "只处理选定范围(为防止误操作,该选项不保存)")
        Me.限于选定区域CheckBox.UseVisualStyleBackColor = True
        '
        '上标字符CheckBox
        '
        Me.上标字符CheckBox.AutoSize = True
        Me.上标字符CheckBox.Checked = True
        Me.上标字符CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.上标字符CheckBox.Location = New System.Drawing.Point(3, 35)
        Me.上标字符CheckBox.Name = "上标字符CheckBox"
        Me.上标字符CheckBox.Size = New System.Drawing.Size(72, 16)
        Me.上标字符CheckBox.TabIndex = 31
        Me.上标字符CheckBox.Text = "上标字符"
        Me.ToolTip1.SetToolTip(Me.上标字符CheckBox, "对特征字符尾部字符进行上标")
        Me.上标字符CheckBox.UseVisualStyleBackColor = True
        '
        '下标字符CheckBox
        '
        Me.下标字符CheckBox.AutoSize = True
        Me.下标字符CheckBox.Checked = True
        Me.下标字符CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.下标字符CheckBox.Location = New System.Drawing.Point(3, 67)
        Me.下标字符CheckBox.Name = "下标字符CheckBox"
        Me.下标字符CheckBox.Size = New System.Drawing.Size(72, 16)
        Me.下标字符CheckBox.TabIndex = 31
        Me.下标字符CheckBox.Text = "下标字符"
        Me.ToolTip1.SetToolTip(Me.下标字符CheckBox, "对特征字符尾部字符进行下标")
        Me.下标字符CheckBox.UseVisualStyleBackColor = True
        '
        '固定格式CheckBox
        '
        Me.固定格式CheckBox.AutoSize = True
        Me.固定格式CheckBox.Location = New System.Drawing.Point(3, 99)
        Me.固定格式CheckBox.Name = "固定格式CheckBox"
        Me.固定格式CheckBox.Size = New System.Drawing.Size(72, 16)
        Me.固定格式CheckBox.TabIndex = 31
        Me.固定格式CheckBox.Text = "固定格式"
        Me.ToolTip1.SetToolTip(Me.固定格式CheckBox, "对类似参考文献引用的数字[1][2][3]进行上标")
        Me.固定格式CheckBox.UseVisualStyleBackColor = True
        '
        '专用文件处理CheckBox
        '
        Me.专用文件处理CheckBox.AutoSize = True
        Me.专用文件处理CheckBox.Location = New System.Drawing.Point(3, 131)
        Me.专用文件处理CheckBox.Name = "专用文件处理CheckBox"
        Me.专用文件处理CheckBox.Size = New System.Drawing.Size(96, 16)
        Me.专用文件处理CheckBox.TabIndex = 31
        Me.专用文件处理CheckBox.Text = "使用比对文件"
        Me.ToolTip1.SetToolTip(Me.专用文件处理CheckBox, "比对文件位于安装目录Config文件夹下，可以直接打开编辑")
        Me.专用文件处理CheckBox.UseVisualStyleBackColor = True
        '
        '专用文件TextBox
        '
        Me.专用文件TextBox.BackColor = System.Drawing.SystemColors.Control
        Me.专用文件TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.专用文件TextBox.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.专用文件TextBox.Location = New System.Drawing.Point(105, 131)
        Me.专用文件TextBox.Name = "专用文件TextBox"
        Me.专用文件TextBox.Size = New System.Drawing.Size(275, 21)
        Me.专用文件TextBox.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.专用文件TextBox, "比对文件可以直接打开编辑")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.Location = New System.Drawing.Point(105, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(3)
        Me.Label2.Size = New System.Drawing.Size(226, 23)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "[数字1,数字2,数字3]...（参考文献引用）"
        Me.ToolTip1.SetToolTip(Me.Label2, "对类似参考文献引用的数字[1][2][3]进行上标")
        '
        '编辑比对文件Button
        '
        Me.编辑比对文件Button.Location = New System.Drawing.Point(105, 163)
        Me.编辑比对文件Button.Name = "编辑比对文件Button"
        Me.编辑比对文件Button.Size = New System.Drawing.Size(111, 24)
        Me.编辑比对文件Button.TabIndex = 33
        Me.编辑比对文件Button.Text = "编辑比对文件..."
        Me.ToolTip1.SetToolTip(Me.编辑比对文件Button, "比对文件位于安装目录Config文件夹下，可以直接打开编辑")
        Me.编辑比对文件Button.UseVisualStyleBackColor = True
        '
        '区分全半角比对文件CheckBox
        '
        Me.区分全半角比对文件CheckBox.AutoSize = True
        Me.区分全半角比对文件CheckBox.Location = New System.Drawing.Point(477, 131)
        Me.区分全半角比对文件CheckBox.Name = "区分全半角比对文件CheckBox"
        Me.区分全半角比对文件CheckBox.Size = New System.Drawing.Size(90, 16)
        Me.区分全半角比对文件CheckBox.TabIndex = 31
        Me.区分全半角比对文件CheckBox.Text = "区分全/半角"
        Me.ToolTip1.SetToolTip(Me.区分全半角比对文件CheckBox, "选中后比对文件中区分半角全角")
        Me.区分全半角比对文件CheckBox.UseVisualStyleBackColor = True
        '
        '区分大小写比对文件CheckBox
        '
        Me.区分大小写比对文件CheckBox.AutoSize = True
        Me.区分大小写比对文件CheckBox.Location = New System.Drawing.Point(386, 131)
        Me.区分大小写比对文件CheckBox.Name = "区分大小写比对文件CheckBox"
        Me.区分大小写比对文件CheckBox.Size = New System.Drawing.Size(84, 16)
        Me.区分大小写比对文件CheckBox.TabIndex = 31
        Me.区分大小写比对文件CheckBox.Text = "区分大小写"
        Me.ToolTip1.SetToolTip(Me.区分大小写比对文件CheckBox, "选中后比对文件中区分大小写")
        Me.区分大小写比对文件CheckBox.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        '统一单位符号CheckBox
        '
        Me.统一单位符号CheckBox.AutoSize = True
        Me.统一单位符号CheckBox.Checked = True
        Me.统一单位符号CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.统一单位符号CheckBox.Location = New System.Drawing.Point(3, 3)
        Me.统一单位符号CheckBox.Name = "统一单位符号CheckBox"
        Me.统一单位符号CheckBox.Size = New System.Drawing.Size(96, 16)
        Me.统一单位符号CheckBox.TabIndex = 31
        Me.统一单位符号CheckBox.Text = "统一单位符号"
        Me.ToolTip1.SetToolTip(Me.统一单位符号CheckBox, "按照输入的单位符号统一单位大小写字母")
        Me.统一单位符号CheckBox.UseVisualStyleBackColor = True
        '
        '统一单位符号ComboBox
        '
        Me.统一单位符号ComboBox.ContextMenuStrip = Me.统一单位符号ContextMenuStrip
        Me.统一单位符号ComboBox.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.统一单位符号ComboBox.FormattingEnabled = True
        Me.统一单位符号ComboBox.Items.AddRange(New Object() {"kg,km,Pa,kPa,MPa,kW,Wh,kV,Hz,var", "min,rad,mol,dB,tex,lx,Bq,Gy,Sv,Wb,Bq,eV,mA,Ah", "dB3", "dB4", "dB5", "dB6", "dB7", "dB8", "dB9", "dB10"})
        Me.统一单位符号ComboBox.Location = New System.Drawing.Point(105, 3)
        Me.统一单位符号ComboBox.Name = "统一单位符号ComboBox"
        Me.统一单位符号ComboBox.Size = New System.Drawing.Size(275, 25)
        Me.统一单位符号ComboBox.TabIndex = 2
        Me.统一单位符号ComboBox.Text = "kg,km,Pa,kPa,MPa,kW,Wh,kV,Hz,var"
        Me.ToolTip1.SetToolTip(Me.统一单位符号ComboBox, "输入或选择需要统一的单位符号字符串，多个字符用半角逗号分隔（支持右键保存）")
        '
        '统一单位符号ContextMenuStrip
        '
        Me.统一单位符号ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.保存统一单位符号ToolStripMenuItem, Me.统一单位符号恢复默认ToolStripMenuItem})
        Me.统一单位符号ContextMenuStrip.Name = "文档ContextMenuStrip"
        Me.统一单位符号ContextMenuStrip.Size = New System.Drawing.Size(137, 48)
        Me.统一单位符号ContextMenuStrip.Text = "保存到列表"
        '
        '保存统一单位符号ToolStripMenuItem
        '
        Me.保存统一单位符号ToolStripMenuItem.Image = CType(resources.GetObject("保存统一单位符号ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.保存统一单位符号ToolStripMenuItem.Name = "保存统一单位符号ToolStripMenuItem"
        Me.保存统一单位符号ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.保存统一单位符号ToolStripMenuItem.Text = "保存到列表"
        Me.保存统一单位符号ToolStripMenuItem.ToolTipText = "将参数保存在列表中，便于下次使用"
        '
        '统一单位符号恢复默认ToolStripMenuItem
        '
        Me.统一单位符号恢复默认ToolStripMenuItem.Name = "统一单位符号恢复默认ToolStripMenuItem"
        Me.统一单位符号恢复默认ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.统一单位符号恢复默认ToolStripMenuItem.Text = "恢复默认"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 281.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 91.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 109.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.统一单位符号CheckBox, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.编辑比对文件Button, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.区分全半角比对文件CheckBox, 3, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.区分大小写比对文件CheckBox, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.统一单位符号ComboBox, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.上标字符CheckBox, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.上标字符ComboBox, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.下标字符ComboBox, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.专用文件处理CheckBox, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.下标字符CheckBox, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.固定格式CheckBox, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.专用文件TextBox, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.区分大小写上标字符CheckBox, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.区分全半角上标字符CheckBox, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.区分大小写下标字符CheckBox, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.区分全半角下标字符CheckBox, 3, 2)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(6, 106)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 6
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(565, 200)
        Me.TableLayoutPanel3.TabIndex = 34
        '
        '区分大小写上标字符CheckBox
        '
        Me.区分大小写上标字符CheckBox.AutoSize = True
        Me.区分大小写上标字符CheckBox.Location = New System.Drawing.Point(386, 35)
        Me.区分大小写上标字符CheckBox.Name = "区分大小写上标字符CheckBox"
        Me.区分大小写上标字符CheckBox.Size = New System.Drawing.Size(84, 16)
        Me.区分大小写上标字符CheckBox.TabIndex = 31
        Me.区分大小写上标字符CheckBox.Text = "区分大小写"
        Me.ToolTip1.SetToolTip(Me.区分大小写上标字符CheckBox, "选中后上标字符区分大小写")
        Me.区分大小写上标字符CheckBox.UseVisualStyleBackColor = True
        '
        '区分全半角上标字符CheckBox
        '
        Me.区分全半角上标字符CheckBox.AutoSize = True
        Me.区分全半角上标字符CheckBox.Location = New System.Drawing.Point(477, 35)
        Me.区分全半角上标字符CheckBox.Name = "区分全半角上标字符CheckBox"
        Me.区分全半角上标字符CheckBox.Size = New System.Drawing.Size(90, 16)
        Me.区分全半角上标字符CheckBox.TabIndex = 31
        Me.区分全半角上标字符CheckBox.Text = "区分全/半角"
        Me.ToolTip1.SetToolTip(Me.区分全半角上标字符CheckBox, "选中后上标字符区分半角全角")
        Me.区分全半角上标字符CheckBox.UseVisualStyleBackColor = True
        '
        '区分大小写下标字符CheckBox
        '
        Me.区分大小写下标字符CheckBox.AutoSize = True
        Me.区分大小写下标字符CheckBox.Location = New System.Drawing.Point(386, 67)
        Me.区分大小写下标字符CheckBox.Name = "区分大小写下标字符CheckBox"
        Me.区分大小写下标字符CheckBox.Size = New System.Drawing.Size(84, 16)
        Me.区分大小写下标字符CheckBox.TabIndex = 31
        Me.区分大小写下标字符CheckBox.Text = "区分大小写"
        Me.ToolTip1.SetToolTip(Me.区分大小写下标字符CheckBox, "选中后下标字符区分大小写")
        Me.区分大小写下标字符CheckBox.UseVisualStyleBackColor = True
        '
        '区分全半角下标字符CheckBox
        '
        Me.区分全半角下标字符CheckBox.AutoSize = True
        Me.区分全半角下标字符CheckBox.Location = New System.Drawing.Point(477, 67)
        Me.区分全半角下标字符CheckBox.Name = "区分全半角下标字符CheckBox"
        Me.区分全半角下标字符CheckBox.Size = New System.Drawing.Size(90, 16)
        Me.区分全半角下标字符CheckBox.TabIndex = 31
        Me.区分全半角下标字符CheckBox.Text = "区分全/半角"
        Me.ToolTip1.SetToolTip(Me.区分全半角下标字符CheckBox, "选中后下标字符区分半角全角")
        Me.区分全半角下标字符CheckBox.UseVisualStyleBackColor = True
        '
        '辅助工具_上下标字符
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(574, 390)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.限于选定区域CheckBox)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "辅助工具_上下标字符"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "上下标字符"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.保存上标字符ContextMenuStrip.ResumeLayout(False)
        Me.保存下标字符ContextMenuStrip.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.统一单位符号ContextMenuStrip.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents 上标字符ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 下标字符ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents 限于选定区域CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 上标字符CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 下标字符CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 固定格式CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 专用文件处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 专用文件TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 编辑比对文件Button As System.Windows.Forms.Button
    Friend WithEvents 区分全半角比对文件CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 区分大小写比对文件CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 统一单位符号CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 统一单位符号ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 区分大小写上标字符CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 区分全半角上标字符CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 区分大小写下标字符CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 区分全半角下标字符CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 统一单位符号ContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 保存统一单位符号ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存上标字符ContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 上标字符ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存下标字符ContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 保存到下标列表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 上标字符恢复默认ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 下标字符恢复默认ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 统一单位符号恢复默认ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
