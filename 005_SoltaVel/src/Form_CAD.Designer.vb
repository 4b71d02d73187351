Partial Class Form_CAD
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_CAD))
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.NumericUpDown_输出坐标Y = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_文本框边界按照字号修正 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_输出坐标X = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_默认字体 = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_填充比例 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_输出比例 = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.CheckBox_文本框内使用默认字体 = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CheckBox_自选图形使用默认字体 = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NumericUpDown_文本框内字号修正 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_文本框边界修正 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_自选图形字号修正 = New System.Windows.Forms.NumericUpDown()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown_线形比例长划线点点 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_图层圆点 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_线形比例长划线点 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_图层方点 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_线形比例长划线 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_图层短划线 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_线形比例短划线点 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_图层短划线点 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_线形比例短划线 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_图层长划线 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_线形比例方点 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_图层长划线点 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_线形比例圆点 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_图层长划线点点 = New System.Windows.Forms.CheckBox()
        Me.NumericUpDown_线形比例实线 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_图层实线 = New System.Windows.Forms.CheckBox()
        Me.ComboBox_图层实线 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_图层圆点 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_图层方点 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_图层短划线 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_图层短划线点 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_图层长划线 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_图层长划线点 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_图层长划线点点 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_图层文本框文字 = New System.Windows.Forms.ComboBox()
        Me.CheckBox_图层文本框文字 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBox_25线条宽度 = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown_CAD箭头夹角 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox_600线条宽度 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBox_450线条宽度 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox_225线条宽度 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_150线条宽度 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_100线条宽度 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_75线条宽度 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_50线条宽度 = New System.Windows.Forms.ComboBox()
        Me.ComboBox_300线条宽度 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.NumericUpDown_50箭头边长 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_600箭头边长 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_450箭头边长 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_300箭头边长 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_225箭头边长 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_25箭头边长 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_150箭头边长 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_100箭头边长 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_75箭头边长 = New System.Windows.Forms.NumericUpDown()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.应用CAD背景颜色Button = New System.Windows.Forms.Button()
        Me.ColorPicker_CAD背景颜色 = New LaMarvin.Windows.Forms.ColorPicker()
        Me.ColorPicker_CAD鼠标颜色 = New LaMarvin.Windows.Forms.ColorPicker()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.限于选定区域CheckBox = New System.Windows.Forms.CheckBox()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Button_默认 = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.转化Excel表格RadioButton = New System.Windows.Forms.RadioButton()
        Me.转化Excel图形RadioButton = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.NumericUpDown_输出坐标Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_输出坐标X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_填充比例, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_输出比例, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_文本框内字号修正, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_文本框边界修正, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_自选图形字号修正, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_线形比例长划线点点, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_线形比例长划线点, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_线形比例长划线, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_线形比例短划线点, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_线形比例短划线, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_线形比例方点, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_线形比例圆点, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_线形比例实线, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.NumericUpDown_CAD箭头夹角, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_50箭头边长, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_600箭头边长, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_450箭头边长, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_300箭头边长, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_225箭头边长, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_25箭头边长, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_150箭头边长, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_100箭头边长, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_75箭头边长, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(16, 106)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(529, 302)
        Me.TabControl1.TabIndex = 56
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_输出坐标Y)
        Me.TabPage1.Controls.Add(Me.CheckBox_文本框边界按照字号修正)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_输出坐标X)
        Me.TabPage1.Controls.Add(Me.ComboBox_默认字体)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_填充比例)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_输出比例)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.CheckBox_文本框内使用默认字体)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.CheckBox_自选图形使用默认字体)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_文本框内字号修正)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_文本框边界修正)
        Me.TabPage1.Controls.Add(Me.NumericUpDown_自选图形字号修正)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(521, 276)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "参数"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(338, 24)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(53, 12)
        Me.Label36.TabIndex = 44
        Me.Label36.Text = "填充比例"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(16, 17)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(53, 12)
        Me.Label26.TabIndex = 44
        Me.Label26.Text = "输出比例"
        '
        'NumericUpDown_输出坐标Y
        '
        Me.NumericUpDown_输出坐标Y.DecimalPlaces = 2
        Me.NumericUpDown_输出坐标Y.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown_输出坐标Y.Location = New System.Drawing.Point(140, 64)
        Me.NumericUpDown_输出坐标Y.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_输出坐标Y.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_输出坐标Y.Name = "NumericUpDown_输出坐标Y"
        Me.NumericUpDown_输出坐标Y.Size = New System.Drawing.Size(110, 21)
        Me.NumericUpDown_输出坐标Y.TabIndex = 45
        '
        'CheckBox_文本框边界按照字号修正
        '
        Me.CheckBox_文本框边界按照字号修正.AutoSize = True
        Me.CheckBox_文本框边界按照字号修正.Checked = True
        Me.CheckBox_文本框边界按照字号修正.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_文本框边界按照字号修正.Location = New System.Drawing.Point(18, 205)
        Me.CheckBox_文本框边界按照字号修正.Name = "CheckBox_文本框边界按照字号修正"
        Me.CheckBox_文本框边界按照字号修正.Size = New System.Drawing.Size(156, 16)
        Me.CheckBox_文本框边界按照字号修正.TabIndex = 26
        Me.CheckBox_文本框边界按照字号修正.Text = "文本框边界按照字号修正"
        Me.CheckBox_文本框边界按照字号修正.UseVisualStyleBackColor = True
        '
        'NumericUpDown_输出坐标X
        '
        Me.NumericUpDown_输出坐标X.DecimalPlaces = 2
        Me.NumericUpDown_输出坐标X.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown_输出坐标X.Location = New System.Drawing.Point(140, 39)
        Me.NumericUpDown_输出坐标X.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_输出坐标X.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NumericUpDown_输出坐标X.Name = "NumericUpDown_输出坐标X"
        Me.NumericUpDown_输出坐标X.Size = New System.Drawing.Size(110, 21)
        Me.NumericUpDown_输出坐标X.TabIndex = 46
        '
        'ComboBox_默认字体
        '
        Me.ComboBox_默认字体.FormattingEnabled = True
        Me.ComboBox_默认字体.Location = New System.Drawing.Point(140, 154)
        Me.ComboBox_默认字体.Name = "ComboBox_默认字体"
        Me.ComboBox_默认字体.Size = New System.Drawing.Size(110, 20)
        Me.ComboBox_默认字体.TabIndex = 7
        Me.ComboBox_默认字体.Text = "仿宋_GB2312"
        '
        'NumericUpDown_填充比例
        '
        Me.NumericUpDown_填充比例.DecimalPlaces = 2
        Me.NumericUpDown_填充比例.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown_填充比例.Location = New System.Drawing.Point(397, 20)
        Me.NumericUpDown_填充比例.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_填充比例.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown_填充比例.Name = "NumericUpDown_填充比例"
        Me.NumericUpDown_填充比例.Size = New System.Drawing.Size(79, 21)
        Me.NumericUpDown_填充比例.TabIndex = 47
        Me.NumericUpDown_填充比例.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'NumericUpDown_输出比例
        '
        Me.NumericUpDown_输出比例.DecimalPlaces = 2
        Me.NumericUpDown_输出比例.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown_输出比例.Location = New System.Drawing.Point(140, 15)
        Me.NumericUpDown_输出比例.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDown_输出比例.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NumericUpDown_输出比例.Name = "NumericUpDown_输出比例"
        Me.NumericUpDown_输出比例.Size = New System.Drawing.Size(110, 21)
        Me.NumericUpDown_输出比例.TabIndex = 47
        Me.NumericUpDown_输出比例.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(16, 232)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(113, 12)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "单元格边界固定修正"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(16, 42)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(65, 12)
        Me.Label25.TabIndex = 43
        Me.Label25.Text = "输出坐标X:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(290, 137)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(101, 12)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "自选图形字号修正"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(16, 67)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 12)
        Me.Label24.TabIndex = 42
        Me.Label24.Text = "输出坐标Y:"
        '
        'CheckBox_文本框内使用默认字体
        '
        Me.CheckBox_文本框内使用默认字体.AutoSize = True
        Me.CheckBox_文本框内使用默认字体.Location = New System.Drawing.Point(18, 108)
        Me.CheckBox_文本框内使用默认字体.Name = "CheckBox_文本框内使用默认字体"
        Me.CheckBox_文本框内使用默认字体.Size = New System.Drawing.Size(144, 16)
        Me.CheckBox_文本框内使用默认字体.TabIndex = 6
        Me.CheckBox_文本框内使用默认字体.Text = "文本框内使用默认字体"
        Me.CheckBox_文本框内使用默认字体.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(290, 115)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(101, 12)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "文本框内字号修正"
        '
        'CheckBox_自选图形使用默认字体
        '
        Me.CheckBox_自选图形使用默认字体.AutoSize = True
        Me.CheckBox_自选图形使用默认字体.Location = New System.Drawing.Point(18, 130)
        Me.CheckBox_自选图形使用默认字体.Name = "CheckBox_自选图形使用默认字体"
        Me.CheckBox_自选图形使用默认字体.Size = New System.Drawing.Size(144, 16)
        Me.CheckBox_自选图形使用默认字体.TabIndex = 6
        Me.CheckBox_自选图形使用默认字体.Text = "自选图形使用默认字体"
        Me.CheckBox_自选图形使用默认字体.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 157)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(77, 12)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "默认字体样式"
        '
        'NumericUpDown_文本框内字号修正
        '
        Me.NumericUpDown_文本框内字号修正.DecimalPlaces = 1
        Me.NumericUpDown_文本框内字号修正.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericUpDown_文本框内字号修正.Location = New System.Drawing.Point(397, 110)
        Me.NumericUpDown_文本框内字号修正.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDown_文本框内字号修正.Minimum = New Decimal(New Integer() {6, 0, 0, -2147483648})
        Me.NumericUpDown_文本框内字号修正.Name = "NumericUpDown_文本框内字号修正"
        Me.NumericUpDown_文本框内字号修正.Size = New System.Drawing.Size(79, 21)
        Me.NumericUpDown_文本框内字号修正.TabIndex = 4
        Me.NumericUpDown_文本框内字号修正.Value = New Decimal(New Integer() {3, 0, 0, -2147483648})
        '
        'NumericUpDown_文本框边界修正
        '
        Me.NumericUpDown_文本框边界修正.DecimalPlaces = 1
        Me.NumericUpDown_文本框边界修正.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericUpDown_文本框边界修正.Location = New System.Drawing.Point(140, 227)
        Me.NumericUpDown_文本框边界修正.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDown_文本框边界修正.Minimum = New Decimal(New Integer() {6, 0, 0, -2147483648})
        Me.NumericUpDown_文本框边界修正.Name = "NumericUpDown_文本框边界修正"
        Me.NumericUpDown_文本框边界修正.Size = New System.Drawing.Size(110, 21)
        Me.NumericUpDown_文本框边界修正.TabIndex = 4
        Me.NumericUpDown_文本框边界修正.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'NumericUpDown_自选图形字号修正
        '
        Me.NumericUpDown_自选图形字号修正.DecimalPlaces = 1
        Me.NumericUpDown_自选图形字号修正.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericUpDown_自选图形字号修正.Location = New System.Drawing.Point(397, 132)
        Me.NumericUpDown_自选图形字号修正.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDown_自选图形字号修正.Minimum = New Decimal(New Integer() {6, 0, 0, -2147483648})
        Me.NumericUpDown_自选图形字号修正.Name = "NumericUpDown_自选图形字号修正"
        Me.NumericUpDown_自选图形字号修正.Size = New System.Drawing.Size(79, 21)
        Me.NumericUpDown_自选图形字号修正.TabIndex = 4
        Me.NumericUpDown_自选图形字号修正.Value = New Decimal(New Integer() {2, 0, 0, -2147483648})
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(521, 276)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "线型图层"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.44898!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.55102!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 91.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label22, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.NumericUpDown_线形比例长划线点点, 3, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox_图层圆点, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.NumericUpDown_线形比例长划线点, 3, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox_图层方点, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.NumericUpDown_线形比例长划线, 3, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox_图层短划线, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.NumericUpDown_线形比例短划线点, 3, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox_图层短划线点, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.NumericUpDown_线形比例短划线, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox_图层长划线, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.NumericUpDown_线形比例方点, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox_图层长划线点, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.NumericUpDown_线形比例圆点, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox_图层长划线点点, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.NumericUpDown_线形比例实线, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox_图层实线, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox_图层实线, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox_图层圆点, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox_图层方点, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox_图层短划线, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox_图层短划线点, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox_图层长划线, 2, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox_图层长划线点, 2, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox_图层长划线点点, 2, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox_图层文本框文字, 2, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.CheckBox_图层文本框文字, 1, 8)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(7, 27)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 9
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(412, 218)
        Me.TableLayoutPanel2.TabIndex = 5
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 192)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65, 12)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "文本框图层"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.TableLayoutPanel2.SetRowSpan(Me.PictureBox1, 8)
        Me.PictureBox1.Size = New System.Drawing.Size(73, 184)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'NumericUpDown_线形比例长划线点点
        '
        Me.NumericUpDown_线形比例长划线点点.Location = New System.Drawing.Point(323, 171)
        Me.NumericUpDown_线形比例长划线点点.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_线形比例长划线点点.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_线形比例长划线点点.Name = "NumericUpDown_线形比例长划线点点"
        Me.NumericUpDown_线形比例长划线点点.Size = New System.Drawing.Size(55, 21)
        Me.NumericUpDown_线形比例长划线点点.TabIndex = 4
        Me.NumericUpDown_线形比例长划线点点.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'CheckBox_图层圆点
        '
        Me.CheckBox_图层圆点.AutoSize = True
        Me.CheckBox_图层圆点.Checked = True
        Me.CheckBox_图层圆点.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_图层圆点.Location = New System.Drawing.Point(91, 27)
        Me.CheckBox_图层圆点.Name = "CheckBox_图层圆点"
        Me.CheckBox_图层圆点.Size = New System.Drawing.Size(48, 16)
        Me.CheckBox_图层圆点.TabIndex = 3
        Me.CheckBox_图层圆点.Text = "DOT2"
        Me.CheckBox_图层圆点.UseVisualStyleBackColor = True
        '
        'NumericUpDown_线形比例长划线点
        '
        Me.NumericUpDown_线形比例长划线点.Location = New System.Drawing.Point(323, 147)
        Me.NumericUpDown_线形比例长划线点.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_线形比例长划线点.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_线形比例长划线点.Name = "NumericUpDown_线形比例长划线点"
        Me.NumericUpDown_线形比例长划线点.Size = New System.Drawing.Size(55, 21)
        Me.NumericUpDown_线形比例长划线点.TabIndex = 4
        Me.NumericUpDown_线形比例长划线点.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'CheckBox_图层方点
        '
        Me.CheckBox_图层方点.AutoSize = True
        Me.CheckBox_图层方点.Checked = True
        Me.CheckBox_图层方点.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_图层方点.Location = New System.Drawing.Point(91, 51)
        Me.CheckBox_图层方点.Name = "CheckBox_图层方点"
        Me.CheckBox_图层方点.Size = New System.Drawing.Size(66, 16)
        Me.CheckBox_图层方点.TabIndex = 3
        Me.CheckBox_图层方点.Text = "HIDDEN2"
        Me.CheckBox_图层方点.UseVisualStyleBackColor = True
        '
        'NumericUpDown_线形比例长划线
        '
        Me.NumericUpDown_线形比例长划线.Location = New System.Drawing.Point(323, 123)
        Me.NumericUpDown_线形比例长划线.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_线形比例长划线.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_线形比例长划线.Name = "NumericUpDown_线形比例长划线"
        Me.NumericUpDown_线形比例长划线.Size = New System.Drawing.Size(55, 21)
        Me.NumericUpDown_线形比例长划线.TabIndex = 4
        Me.NumericUpDown_线形比例长划线.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'CheckBox_图层短划线
        '
        Me.CheckBox_图层短划线.AutoSize = True
        Me.CheckBox_图层短划线.Checked = True
        Me.CheckBox_图层短划线.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_图层短划线.Location = New System.Drawing.Point(91, 75)
        Me.CheckBox_图层短划线.Name = "CheckBox_图层短划线"
        Me.CheckBox_图层短划线.Size = New System.Drawing.Size(60, 16)
        Me.CheckBox_图层短划线.TabIndex = 3
        Me.CheckBox_图层短划线.Text = "HIDDEN"
        Me.CheckBox_图层短划线.UseVisualStyleBackColor = True
        '
        'NumericUpDown_线形比例短划线点
        '
        Me.NumericUpDown_线形比例短划线点.Location = New System.Drawing.Point(323, 99)
        Me.NumericUpDown_线形比例短划线点.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_线形比例短划线点.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_线形比例短划线点.Name = "NumericUpDown_线形比例短划线点"
        Me.NumericUpDown_线形比例短划线点.Size = New System.Drawing.Size(55, 21)
        Me.NumericUpDown_线形比例短划线点.TabIndex = 4
        Me.NumericUpDown_线形比例短划线点.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'CheckBox_图层短划线点
        '
        Me.CheckBox_图层短划线点.AutoSize = True
        Me.CheckBox_图层短划线点.Checked = True
        Me.CheckBox_图层短划线点.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_图层短划线点.Location = New System.Drawing.Point(91, 99)
        Me.CheckBox_图层短划线点.Name = "CheckBox_图层短划线点"
        Me.CheckBox_图层短划线点.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox_图层短划线点.TabIndex = 3
        Me.CheckBox_图层短划线点.Text = "DASHDOT2"
        Me.CheckBox_图层短划线点.UseVisualStyleBackColor = True
        '
        'NumericUpDown_线形比例短划线
        '
        Me.NumericUpDown_线形比例短划线.Location = New System.Drawing.Point(323, 75)
        Me.NumericUpDown_线形比例短划线.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_线形比例短划线.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_线形比例短划线.Name = "NumericUpDown_线形比例短划线"
        Me.NumericUpDown_线形比例短划线.Size = New System.Drawing.Size(55, 21)
        Me.NumericUpDown_线形比例短划线.TabIndex = 4
        Me.NumericUpDown_线形比例短划线.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'CheckBox_图层长划线
        '
        Me.CheckBox_图层长划线.AutoSize = True
        Me.CheckBox_图层长划线.Checked = True
        Me.CheckBox_图层长划线.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_图层长划线.Location = New System.Drawing.Point(91, 123)
        Me.CheckBox_图层长划线.Name = "CheckBox_图层长划线"
        Me.CheckBox_图层长划线.Size = New System.Drawing.Size(60, 16)
        Me.CheckBox_图层长划线.TabIndex = 3
        Me.CheckBox_图层长划线.Text = "DASHED"
        Me.CheckBox_图层长划线.UseVisualStyleBackColor = True
        '
        'NumericUpDown_线形比例方点
        '
        Me.NumericUpDown_线形比例方点.Location = New System.Drawing.Point(323, 51)
        Me.NumericUpDown_线形比例方点.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_线形比例方点.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_线形比例方点.Name = "NumericUpDown_线形比例方点"
        Me.NumericUpDown_线形比例方点.Size = New System.Drawing.Size(55, 21)
        Me.NumericUpDown_线形比例方点.TabIndex = 4
        Me.NumericUpDown_线形比例方点.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'CheckBox_图层长划线点
        '
        Me.CheckBox_图层长划线点.AutoSize = True
        Me.CheckBox_图层长划线点.Checked = True
        Me.CheckBox_图层长划线点.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_图层长划线点.Location = New System.Drawing.Point(91, 147)
        Me.CheckBox_图层长划线点.Name = "CheckBox_图层长划线点"
        Me.CheckBox_图层长划线点.Size = New System.Drawing.Size(66, 16)
        Me.CheckBox_图层长划线点.TabIndex = 3
        Me.CheckBox_图层长划线点.Text = "DASHDOT"
        Me.CheckBox_图层长划线点.UseVisualStyleBackColor = True
        '
        'NumericUpDown_线形比例圆点
        '
        Me.NumericUpDown_线形比例圆点.Location = New System.Drawing.Point(323, 27)
        Me.NumericUpDown_线形比例圆点.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_线形比例圆点.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_线形比例圆点.Name = "NumericUpDown_线形比例圆点"
        Me.NumericUpDown_线形比例圆点.Size = New System.Drawing.Size(55, 21)
        Me.NumericUpDown_线形比例圆点.TabIndex = 4
        Me.NumericUpDown_线形比例圆点.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'CheckBox_图层长划线点点
        '
        Me.CheckBox_图层长划线点点.AutoSize = True
        Me.CheckBox_图层长划线点点.Checked = True
        Me.CheckBox_图层长划线点点.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_图层长划线点点.Location = New System.Drawing.Point(91, 171)
        Me.CheckBox_图层长划线点点.Name = "CheckBox_图层长划线点点"
        Me.CheckBox_图层长划线点点.Size = New System.Drawing.Size(60, 16)
        Me.CheckBox_图层长划线点点.TabIndex = 3
        Me.CheckBox_图层长划线点点.Text = "DIVIDE"
        Me.CheckBox_图层长划线点点.UseVisualStyleBackColor = True
        '
        'NumericUpDown_线形比例实线
        '
        Me.NumericUpDown_线形比例实线.Location = New System.Drawing.Point(323, 3)
        Me.NumericUpDown_线形比例实线.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDown_线形比例实线.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_线形比例实线.Name = "NumericUpDown_线形比例实线"
        Me.NumericUpDown_线形比例实线.Size = New System.Drawing.Size(55, 21)
        Me.NumericUpDown_线形比例实线.TabIndex = 4
        Me.NumericUpDown_线形比例实线.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'CheckBox_图层实线
        '
        Me.CheckBox_图层实线.AutoSize = True
        Me.CheckBox_图层实线.Checked = True
        Me.CheckBox_图层实线.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_图层实线.Location = New System.Drawing.Point(91, 3)
        Me.CheckBox_图层实线.Name = "CheckBox_图层实线"
        Me.CheckBox_图层实线.Size = New System.Drawing.Size(84, 16)
        Me.CheckBox_图层实线.TabIndex = 3
        Me.CheckBox_图层实线.Text = "CONTINUOUS"
        Me.CheckBox_图层实线.UseVisualStyleBackColor = True
        '
        'ComboBox_图层实线
        '
        Me.ComboBox_图层实线.FormattingEnabled = True
        Me.ComboBox_图层实线.Items.AddRange(New Object() {"Excel_实线", "Excel_圆点", "Excel_方点", "Excel_短划线", "Excel_短划线点", "Excel_长划线", "Excel_长划线点", "Excel_长划线点点", "Excel_文本框", "Excel_单元格"})
        Me.ComboBox_图层实线.Location = New System.Drawing.Point(188, 3)
        Me.ComboBox_图层实线.Name = "ComboBox_图层实线"
        Me.ComboBox_图层实线.Size = New System.Drawing.Size(125, 20)
        Me.ComboBox_图层实线.TabIndex = 6
        Me.ComboBox_图层实线.Text = "Excel_实线"
        '
        'ComboBox_图层圆点
        '
        Me.ComboBox_图层圆点.FormattingEnabled = True
        Me.ComboBox_图层圆点.Items.AddRange(New Object() {"Excel_实线", "Excel_圆点", "Excel_方点", "Excel_短划线", "Excel_短划线点", "Excel_长划线", "Excel_长划线点", "Excel_长划线点点", "Excel_文本框", "Excel_单元格"})
        Me.ComboBox_图层圆点.Location = New System.Drawing.Point(188, 27)
        Me.ComboBox_图层圆点.Name = "ComboBox_图层圆点"
        Me.ComboBox_图层圆点.Size = New System.Drawing.Size(125, 20)
        Me.ComboBox_图层圆点.TabIndex = 6
        Me.ComboBox_图层圆点.Text = "Excel_圆点"
        '
        'ComboBox_图层方点
        '
        Me.ComboBox_图层方点.FormattingEnabled = True
        Me.ComboBox_图层方点.Items.AddRange(New Object() {"Excel_实线", "Excel_圆点", "Excel_方点", "Excel_短划线", "Excel_短划线点", "Excel_长划线", "Excel_长划线点", "Excel_长划线点点", "Excel_文本框", "Excel_单元格"})
        Me.ComboBox_图层方点.Location = New System.Drawing.Point(188, 51)
        Me.ComboBox_图层方点.Name = "ComboBox_图层方点"
        Me.ComboBox_图层方点.Size = New System.Drawing.Size(125, 20)
        Me.ComboBox_图层方点.TabIndex = 6
        Me.ComboBox_图层方点.Text = "Excel_方点"
        '
        'ComboBox_图层短划线
        '
        Me.ComboBox_图层短划线.FormattingEnabled = True
        Me.ComboBox_图层短划线.Items.AddRange(New Object() {"Excel_实线", "Excel_圆点", "Excel_方点", "Excel_短划线", "Excel_短划线点", "Excel_长划线", "Excel_长划线点", "Excel_长划线点点", "Excel_文本框", "Excel_单元格"})
        Me.ComboBox_图层短划线.Location = New System.Drawing.Point(188, 75)
        Me.ComboBox_图层短划线.Name = "ComboBox_图层短划线"
        Me.ComboBox_图层短划线.Size = New System.Drawing.Size(125, 20)
        Me.ComboBox_图层短划线.TabIndex = 6
        Me.ComboBox_图层短划线.Text = "Excel_短划线"
        '
        'ComboBox_图层短划线点
        '
        Me.ComboBox_图层短划线点.FormattingEnabled = True
        Me.ComboBox_图层短划线点.Items.AddRange(New Object() {"Excel_实线", "Excel_圆点", "Excel_方点", "Excel_短划线", "Excel_短划线点", "Excel_长划线", "Excel_长划线点", "Excel_长划线点点", "Excel_文本框", "Excel_单元格"})
        Me.ComboBox_图层短划线点.Location = New System.Drawing.Point(188, 99)
        Me.ComboBox_图层短划线点.Name = "ComboBox_图层短划线点"
        Me.ComboBox_图层短划线点.Size = New System.Drawing.Size(125, 20)
        Me.ComboBox_图层短划线点.TabIndex = 6
        Me.ComboBox_图层短划线点.Text = "Excel_短划线点"
        '
        'ComboBox_图层长划线
        '
        Me.ComboBox_图层长划线.FormattingEnabled = True
        Me.ComboBox_图层长划线.Items.AddRange(New Object() {"Excel_实线", "Excel_圆点", "Excel_方点", "Excel_短划线", "Excel_短划线点", "Excel_长划线", "Excel_长划线点", "Excel_长划线点点", "Excel_文本框", "Excel_单元格"})
        Me.ComboBox_图层长划线.Location = New System.Drawing.Point(188, 123)
        Me.ComboBox_图层长划线.Name = "ComboBox_图层长划线"
        Me.ComboBox_图层长划线.Size = New System.Drawing.Size(125, 20)
        Me.ComboBox_图层长划线.TabIndex = 6
        Me.ComboBox_图层长划线.Text = "Excel_长划线"
        '
        'ComboBox_图层长划线点
        '
        Me.ComboBox_图层长划线点.FormattingEnabled = True
        Me.ComboBox_图层长划线点.Items.AddRange(New Object() {"Excel_实线", "Excel_圆点", "Excel_方点", "Excel_短划线", "Excel_短划线点", "Excel_长划线", "Excel_长划线点", "Excel_长划线点点", "Excel_文本框", "Excel_单元格"})
        Me.ComboBox_图层长划线点.Location = New System.Drawing.Point(188, 147)
        Me.ComboBox_图层长划线点.Name = "ComboBox_图层长划线点"
        Me.ComboBox_图层长划线点.Size = New System.Drawing.Size(125, 20)
        Me.ComboBox_图层长划线点.TabIndex = 6
        Me.ComboBox_图层长划线点.Text = "Excel_长划线点"
        '
        'ComboBox_图层长划线点点
        '
        Me.ComboBox_图层长划线点点.FormattingEnabled = True
        Me.ComboBox_图层长划线点点.Items.AddRange(New Object() {"Excel_实线", "Excel_圆点", "Excel_方点", "Excel_短划线", "Excel_短划线点", "Excel_长划线", "Excel_长划线点", "Excel_长划线点点", "Excel_文本框", "Excel_单元格"})
        Me.ComboBox_图层长划线点点.Location = New System.Drawing.Point(188, 171)
        Me.ComboBox_图层长划线点点.Name = "ComboBox_图层长划线点点"
        Me.ComboBox_图层长划线点点.Size = New System.Drawing.Size(125, 20)
        Me.ComboBox_图层长划线点点.TabIndex = 6
        Me.ComboBox_图层长划线点点.Text = "Excel_长划线点点"
        '
        'ComboBox_图层文本框文字
        '
        Me.ComboBox_图层文本框文字.FormattingEnabled = True
        Me.ComboBox_图层文本框文字.Items.AddRange(New Object() {"Excel_实线", "Excel_圆点", "Excel_方点", "Excel_短划线", "Excel_短划线点", "Excel_长划线", "Excel_长划线点", "Excel_长划线点点", "Excel_文本框", "Excel_单元格"})
        Me.ComboBox_图层文本框文字.Location = New System.Drawing.Point(188, 195)
        Me.ComboBox_图层文本框文字.Name = "ComboBox_图层文本框文字"
        Me.ComboBox_图层文本框文字.Size = New System.Drawing.Size(125, 20)
        Me.ComboBox_图层文本框文字.TabIndex = 6
        Me.ComboBox_图层文本框文字.Text = "Excel_文本框"
        '
        'CheckBox_图层文本框文字
        '
        Me.CheckBox_图层文本框文字.AutoSize = True
        Me.CheckBox_图层文本框文字.Checked = True
        Me.CheckBox_图层文本框文字.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_图层文本框文字.Location = New System.Drawing.Point(91, 195)
        Me.CheckBox_图层文本框文字.Name = "CheckBox_图层文本框文字"
        Me.CheckBox_图层文本框文字.Size = New System.Drawing.Size(84, 16)
        Me.CheckBox_图层文本框文字.TabIndex = 3
        Me.CheckBox_图层文本框文字.Text = "CONTINUOUS"
        Me.CheckBox_图层文本框文字.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Excel线条样式"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(104, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(95, 12)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "对应CAD线条样式"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(212, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "图层名称"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(347, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "线型比例"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label35)
        Me.TabPage3.Controls.Add(Me.Label34)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.Label33)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.Label32)
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.ComboBox_25线条宽度)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_CAD箭头夹角)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.ComboBox_600线条宽度)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.ComboBox_450线条宽度)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.ComboBox_225线条宽度)
        Me.TabPage3.Controls.Add(Me.ComboBox_150线条宽度)
        Me.TabPage3.Controls.Add(Me.ComboBox_100线条宽度)
        Me.TabPage3.Controls.Add(Me.ComboBox_75线条宽度)
        Me.TabPage3.Controls.Add(Me.ComboBox_50线条宽度)
        Me.TabPage3.Controls.Add(Me.ComboBox_300线条宽度)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_50箭头边长)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_600箭头边长)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_450箭头边长)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_300箭头边长)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_225箭头边长)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_25箭头边长)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_150箭头边长)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_100箭头边长)
        Me.TabPage3.Controls.Add(Me.NumericUpDown_75箭头边长)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(521, 276)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "线条粗细与箭头"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(160, 228)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(53, 12)
        Me.Label35.TabIndex = 14
        Me.Label35.Text = "×0.01mm"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(160, 205)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(53, 12)
        Me.Label34.TabIndex = 14
        Me.Label34.Text = "×0.01mm"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(160, 108)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(53, 12)
        Me.Label27.TabIndex = 14
        Me.Label27.Text = "×0.01mm"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(160, 181)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(53, 12)
        Me.Label33.TabIndex = 15
        Me.Label33.Text = "×0.01mm"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(160, 84)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 12)
        Me.Label28.TabIndex = 15
        Me.Label28.Text = "×0.01mm"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(160, 157)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(53, 12)
        Me.Label32.TabIndex = 12
        Me.Label32.Text = "×0.01mm"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(160, 133)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(53, 12)
        Me.Label31.TabIndex = 13
        Me.Label31.Text = "×0.01mm"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(160, 60)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(53, 12)
        Me.Label29.TabIndex = 12
        Me.Label29.Text = "×0.01mm"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(160, 36)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(53, 12)
        Me.Label30.TabIndex = 13
        Me.Label30.Text = "×0.01mm"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(34, 85)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 12)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "0.75="
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox_25线条宽度
        '
        Me.ComboBox_25线条宽度.FormattingEnabled = True
        Me.ComboBox_25线条宽度.Items.AddRange(New Object() {"0", "5", "9", "13", "15", "20", "25", "30", "35", "40", "50", "53", "60", "70", "80", "90", "100", "106", "120", "140", "158", "200", "211"})
        Me.ComboBox_25线条宽度.Location = New System.Drawing.Point(91, 33)
        Me.ComboBox_25线条宽度.Name = "ComboBox_25线条宽度"
        Me.ComboBox_25线条宽度.Size = New System.Drawing.Size(63, 20)
        Me.ComboBox_25线条宽度.TabIndex = 6
        Me.ComboBox_25线条宽度.Text = "15"
        '
        'NumericUpDown_CAD箭头夹角
        '
        Me.NumericUpDown_CAD箭头夹角.DecimalPlaces = 2
        Me.NumericUpDown_CAD箭头夹角.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown_CAD箭头夹角.Location = New System.Drawing.Point(339, 224)
        Me.NumericUpDown_CAD箭头夹角.Maximum = New Decimal(New Integer() {314, 0, 0, 131072})
        Me.NumericUpDown_CAD箭头夹角.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDown_CAD箭头夹角.Name = "NumericUpDown_CAD箭头夹角"
        Me.NumericUpDown_CAD箭头夹角.Size = New System.Drawing.Size(98, 21)
        Me.NumericUpDown_CAD箭头夹角.TabIndex = 4
        Me.NumericUpDown_CAD箭头夹角.Value = New Decimal(New Integer() {4, 0, 0, 65536})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(34, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 12)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "0.25="
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(34, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 12)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "0.50="
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox_600线条宽度
        '
        Me.ComboBox_600线条宽度.FormattingEnabled = True
        Me.ComboBox_600线条宽度.Items.AddRange(New Object() {"0", "5", "9", "13", "15", "20", "25", "30", "35", "40", "50", "53", "60", "70", "80", "90", "100", "106", "120", "140", "158", "200", "211"})
        Me.ComboBox_600线条宽度.Location = New System.Drawing.Point(91, 225)
        Me.ComboBox_600线条宽度.Name = "ComboBox_600线条宽度"
        Me.ComboBox_600线条宽度.Size = New System.Drawing.Size(63, 20)
        Me.ComboBox_600线条宽度.TabIndex = 6
        Me.ComboBox_600线条宽度.Text = "200"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(34, 109)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 12)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "1.00="
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(297, 204)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(143, 12)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "CAD箭头与直线夹角(弧度)"
        '
        'ComboBox_450线条宽度
        '
        Me.ComboBox_450线条宽度.FormattingEnabled = True
        Me.ComboBox_450线条宽度.Items.AddRange(New Object() {"0", "5", "9", "13", "15", "20", "25", "30", "35", "40", "50", "53", "60", "70", "80", "90", "100", "106", "120", "140", "158", "200", "211"})
        Me.ComboBox_450线条宽度.Location = New System.Drawing.Point(91, 201)
        Me.ComboBox_450线条宽度.Name = "ComboBox_450线条宽度"
        Me.ComboBox_450线条宽度.Size = New System.Drawing.Size(63, 20)
        Me.ComboBox_450线条宽度.TabIndex = 6
        Me.ComboBox_450线条宽度.Text = "140"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(34, 133)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "1.50="
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox_225线条宽度
        '
        Me.ComboBox_225线条宽度.FormattingEnabled = True
        Me.ComboBox_225线条宽度.Items.AddRange(New Object() {"0", "5", "9", "13", "15", "20", "25", "30", "35", "40", "50", "53", "60", "70", "80", "90", "100", "106", "120", "140", "158", "200", "211"})
        Me.ComboBox_225线条宽度.Location = New System.Drawing.Point(91, 153)
        Me.ComboBox_225线条宽度.Name = "ComboBox_225线条宽度"
        Me.ComboBox_225线条宽度.Size = New System.Drawing.Size(63, 20)
        Me.ComboBox_225线条宽度.TabIndex = 6
        Me.ComboBox_225线条宽度.Text = "60"
        '
        'ComboBox_150线条宽度
        '
        Me.ComboBox_150线条宽度.FormattingEnabled = True
        Me.ComboBox_150线条宽度.Items.AddRange(New Object() {"0", "5", "9", "13", "15", "20", "25", "30", "35", "40", "50", "53", "60", "70", "80", "90", "100", "106", "120", "140", "158", "200", "211"})
        Me.ComboBox_150线条宽度.Location = New System.Drawing.Point(91, 129)
        Me.ComboBox_150线条宽度.Name = "ComboBox_150线条宽度"
        Me.ComboBox_150线条宽度.Size = New System.Drawing.Size(63, 20)
        Me.ComboBox_150线条宽度.TabIndex = 6
        Me.ComboBox_150线条宽度.Text = "50"
        '
        'ComboBox_100线条宽度
        '
        Me.ComboBox_100线条宽度.FormattingEnabled = True
        Me.ComboBox_100线条宽度.Items.AddRange(New Object() {"0", "5", "9", "13", "15", "20", "25", "30", "35", "40", "50", "53", "60", "70", "80", "90", "100", "106", "120", "140", "158", "200", "211"})
        Me.ComboBox_100线条宽度.Location = New System.Drawing.Point(91, 105)
        Me.ComboBox_100线条宽度.Name = "ComboBox_100线条宽度"
        Me.ComboBox_100线条宽度.Size = New System.Drawing.Size(63, 20)
        Me.ComboBox_100线条宽度.TabIndex = 6
        Me.ComboBox_100线条宽度.Text = "30"
        '
        'ComboBox_75线条宽度
        '
        Me.ComboBox_75线条宽度.FormattingEnabled = True
        Me.ComboBox_75线条宽度.Items.AddRange(New Object() {"0", "5", "9", "13", "15", "20", "25", "30", "35", "40", "50", "53", "60", "70", "80", "90", "100", "106", "120", "140", "158", "200", "211"})
        Me.ComboBox_75线条宽度.Location = New System.Drawing.Point(91, 81)
        Me.ComboBox_75线条宽度.Name = "ComboBox_75线条宽度"
        Me.ComboBox_75线条宽度.Size = New System.Drawing.Size(63, 20)
        Me.ComboBox_75线条宽度.TabIndex = 6
        Me.ComboBox_75线条宽度.Text = "25"
        '
        'ComboBox_50线条宽度
        '
        Me.ComboBox_50线条宽度.FormattingEnabled = True
        Me.ComboBox_50线条宽度.Items.AddRange(New Object() {"0", "5", "9", "13", "15", "20", "25", "30", "35", "40", "50", "53", "60", "70", "80", "90", "100", "106", "120", "140", "158", "200", "211"})
        Me.ComboBox_50线条宽度.Location = New System.Drawing.Point(91, 57)
        Me.ComboBox_50线条宽度.Name = "ComboBox_50线条宽度"
        Me.ComboBox_50线条宽度.Size = New System.Drawing.Size(63, 20)
        Me.ComboBox_50线条宽度.TabIndex = 6
        Me.ComboBox_50线条宽度.Text = "25"
        '
        'ComboBox_300线条宽度
        '
        Me.ComboBox_300线条宽度.FormattingEnabled = True
        Me.ComboBox_300线条宽度.Items.AddRange(New Object() {"0", "5", "9", "13", "15", "20", "25", "30", "35", "40", "50", "53", "60", "70", "80", "90", "100", "106", "120", "140", "158", "200", "211"})
        Me.ComboBox_300线条宽度.Location = New System.Drawing.Point(91, 177)
        Me.ComboBox_300线条宽度.Name = "ComboBox_300线条宽度"
        Me.ComboBox_300线条宽度.Size = New System.Drawing.Size(63, 20)
        Me.ComboBox_300线条宽度.TabIndex = 6
        Me.ComboBox_300线条宽度.Text = "100"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(34, 229)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 12)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "6.00="
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(34, 157)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 12)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "2.25="
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(34, 181)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 12)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "3.00="
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(34, 205)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 12)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "4.50="
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Excel线条/磅"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(221, 13)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 12)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "CAD箭头长mm"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(89, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 12)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "CAD线条粗细"
        '
        'NumericUpDown_50箭头边长
        '
        Me.NumericUpDown_50箭头边长.DecimalPlaces = 2
        Me.NumericUpDown_50箭头边长.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.NumericUpDown_50箭头边长.Location = New System.Drawing.Point(223, 56)
        Me.NumericUpDown_50箭头边长.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_50箭头边长.Name = "NumericUpDown_50箭头边长"
        Me.NumericUpDown_50箭头边长.Size = New System.Drawing.Size(63, 21)
        Me.NumericUpDown_50箭头边长.TabIndex = 4
        Me.NumericUpDown_50箭头边长.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'NumericUpDown_600箭头边长
        '
        Me.NumericUpDown_600箭头边长.DecimalPlaces = 2
        Me.NumericUpDown_600箭头边长.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.NumericUpDown_600箭头边长.Location = New System.Drawing.Point(223, 224)
        Me.NumericUpDown_600箭头边长.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_600箭头边长.Name = "NumericUpDown_600箭头边长"
        Me.NumericUpDown_600箭头边长.Size = New System.Drawing.Size(63, 21)
        Me.NumericUpDown_600箭头边长.TabIndex = 4
        Me.NumericUpDown_600箭头边长.Value = New Decimal(New Integer() {125, 0, 0, 65536})
        '
        'NumericUpDown_450箭头边长
        '
        Me.NumericUpDown_450箭头边长.DecimalPlaces = 2
        Me.NumericUpDown_450箭头边长.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.NumericUpDown_450箭头边长.Location = New System.Drawing.Point(223, 200)
        Me.NumericUpDown_450箭头边长.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_450箭头边长.Name = "NumericUpDown_450箭头边长"
        Me.NumericUpDown_450箭头边长.Size = New System.Drawing.Size(63, 21)
        Me.NumericUpDown_450箭头边长.TabIndex = 4
        Me.NumericUpDown_450箭头边长.Value = New Decimal(New Integer() {11, 0, 0, 0})
        '
        'NumericUpDown_300箭头边长
        '
        Me.NumericUpDown_300箭头边长.DecimalPlaces = 2
        Me.NumericUpDown_300箭头边长.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.NumericUpDown_300箭头边长.Location = New System.Drawing.Point(223, 176)
        Me.NumericUpDown_300箭头边长.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_300箭头边长.Name = "NumericUpDown_300箭头边长"
        Me.NumericUpDown_300箭头边长.Size = New System.Drawing.Size(63, 21)
        Me.NumericUpDown_300箭头边长.TabIndex = 4
        Me.NumericUpDown_300箭头边长.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown_225箭头边长
        '
        Me.NumericUpDown_225箭头边长.DecimalPlaces = 2
        Me.NumericUpDown_225箭头边长.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.NumericUpDown_225箭头边长.Location = New System.Drawing.Point(223, 152)
        Me.NumericUpDown_225箭头边长.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_225箭头边长.Name = "NumericUpDown_225箭头边长"
        Me.NumericUpDown_225箭头边长.Size = New System.Drawing.Size(63, 21)
        Me.NumericUpDown_225箭头边长.TabIndex = 4
        Me.NumericUpDown_225箭头边长.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NumericUpDown_25箭头边长
        '
        Me.NumericUpDown_25箭头边长.DecimalPlaces = 2
        Me.NumericUpDown_25箭头边长.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.NumericUpDown_25箭头边长.Location = New System.Drawing.Point(223, 32)
        Me.NumericUpDown_25箭头边长.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_25箭头边长.Name = "NumericUpDown_25箭头边长"
        Me.NumericUpDown_25箭头边长.Size = New System.Drawing.Size(63, 21)
        Me.NumericUpDown_25箭头边长.TabIndex = 4
        Me.NumericUpDown_25箭头边长.Value = New Decimal(New Integer() {25, 0, 0, 65536})
        '
        'NumericUpDown_150箭头边长
        '
        Me.NumericUpDown_150箭头边长.DecimalPlaces = 2
        Me.NumericUpDown_150箭头边长.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.NumericUpDown_150箭头边长.Location = New System.Drawing.Point(223, 128)
        Me.NumericUpDown_150箭头边长.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_150箭头边长.Name = "NumericUpDown_150箭头边长"
        Me.NumericUpDown_150箭头边长.Size = New System.Drawing.Size(63, 21)
        Me.NumericUpDown_150箭头边长.TabIndex = 4
        Me.NumericUpDown_150箭头边长.Value = New Decimal(New Integer() {75, 0, 0, 65536})
        '
        'NumericUpDown_100箭头边长
        '
        Me.NumericUpDown_100箭头边长.DecimalPlaces = 2
        Me.NumericUpDown_100箭头边长.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.NumericUpDown_100箭头边长.Location = New System.Drawing.Point(223, 104)
        Me.NumericUpDown_100箭头边长.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_100箭头边长.Name = "NumericUpDown_100箭头边长"
        Me.NumericUpDown_100箭头边长.Size = New System.Drawing.Size(63, 21)
        Me.NumericUpDown_100箭头边长.TabIndex = 4
        Me.NumericUpDown_100箭头边长.Value = New Decimal(New Integer() {625, 0, 0, 131072})
        '
        'NumericUpDown_75箭头边长
        '
        Me.NumericUpDown_75箭头边长.DecimalPlaces = 2
        Me.NumericUpDown_75箭头边长.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.NumericUpDown_75箭头边长.Location = New System.Drawing.Point(223, 80)
        Me.NumericUpDown_75箭头边长.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_75箭头边长.Name = "NumericUpDown_75箭头边长"
        Me.NumericUpDown_75箭头边长.Size = New System.Drawing.Size(63, 21)
        Me.NumericUpDown_75箭头边长.TabIndex = 4
        Me.NumericUpDown_75箭头边长.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.应用CAD背景颜色Button)
        Me.TabPage5.Controls.Add(Me.ColorPicker_CAD背景颜色)
        Me.TabPage5.Controls.Add(Me.ColorPicker_CAD鼠标颜色)
        Me.TabPage5.Controls.Add(Me.Label38)
        Me.TabPage5.Controls.Add(Me.Label37)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(521, 276)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "CAD背景颜色"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        '应用CAD背景颜色Button
        '
        Me.应用CAD背景颜色Button.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.应用CAD背景颜色Button.ForeColor = System.Drawing.Color.Black
        Me.应用CAD背景颜色Button.Location = New System.Drawing.Point(218, 115)
        Me.应用CAD背景颜色Button.Name = "应用CAD背景颜色Button"
        Me.应用CAD背景颜色Button.Size = New System.Drawing.Size(34, 18)
        Me.应用CAD背景颜色Button.TabIndex = 73
        Me.应用CAD背景颜色Button.Text = "√"
        '
        'ColorPicker_CAD背景颜色
        '
        Me.ColorPicker_CAD背景颜色.Appearance = LaMarvin.Windows.Forms.ColorPicker.ColorPickerAppearance.Flat
        Me.ColorPicker_CAD背景颜色.Color = System.Drawing.Color.White
        Me.ColorPicker_CAD背景颜色.Location = New System.Drawing.Point(36, 56)
        Me.ColorPicker_CAD背景颜色.Name = "ColorPicker_CAD背景颜色"
        Me.ColorPicker_CAD背景颜色.Size = New System.Drawing.Size(141, 21)
        Me.ColorPicker_CAD背景颜色.TabIndex = 49
        '
        'ColorPicker_CAD鼠标颜色
        '
        Me.ColorPicker_CAD鼠标颜色.Appearance = LaMarvin.Windows.Forms.ColorPicker.ColorPickerAppearance.Flat
        Me.ColorPicker_CAD鼠标颜色.Location = New System.Drawing.Point(36, 115)
        Me.ColorPicker_CAD鼠标颜色.Name = "ColorPicker_CAD鼠标颜色"
        Me.ColorPicker_CAD鼠标颜色.Size = New System.Drawing.Size(141, 21)
        Me.ColorPicker_CAD鼠标颜色.TabIndex = 49
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(39, 100)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(95, 12)
        Me.Label38.TabIndex = 44
        Me.Label38.Text = "CAD鼠标光标颜色"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(39, 41)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(71, 12)
        Me.Label37.TabIndex = 44
        Me.Label37.Text = "CAD背景颜色"
        '
        '限于选定区域CheckBox
        '
        Me.限于选定区域CheckBox.AutoSize = True
        Me.限于选定区域CheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.限于选定区域CheckBox.Location = New System.Drawing.Point(3, 75)
        Me.限于选定区域CheckBox.Name = "限于选定区域CheckBox"
        Me.限于选定区域CheckBox.Padding = New System.Windows.Forms.Padding(3)
        Me.限于选定区域CheckBox.Size = New System.Drawing.Size(102, 22)
        Me.限于选定区域CheckBox.TabIndex = 48
        Me.限于选定区域CheckBox.Text = "限于选定区域"
        Me.ToolTip1.SetToolTip(Me.限于选定区域CheckBox, "转换时是否只处理选定区域")
        Me.限于选定区域CheckBox.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(677, 439)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(48, 20)
        Me.Cancel_Button.TabIndex = 54
        Me.Cancel_Button.Text = "取消"
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(619, 439)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(52, 20)
        Me.OK_Button.TabIndex = 52
        Me.OK_Button.Text = "确定"
        '
        'Button_默认
        '
        Me.Button_默认.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Button_默认.Location = New System.Drawing.Point(563, 439)
        Me.Button_默认.Name = "Button_默认"
        Me.Button_默认.Size = New System.Drawing.Size(50, 20)
        Me.Button_默认.TabIndex = 53
        Me.Button_默认.Text = "默认"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(18, 439)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(245, 12)
        Me.Label23.TabIndex = 55
        Me.Label23.Text = "提示：必须同时打开Excel和CAD(最低2007版)"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox4, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(737, 100)
        Me.TableLayoutPanel1.TabIndex = 60
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(51, 3)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox2.Size = New System.Drawing.Size(683, 94)
        Me.TextBox2.TabIndex = 26
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        '转化Excel表格RadioButton
        '
        Me.转化Excel表格RadioButton.AutoSize = True
        Me.转化Excel表格RadioButton.Checked = True
        Me.转化Excel表格RadioButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.转化Excel表格RadioButton.Image = CType(resources.GetObject("转化Excel表格RadioButton.Image"), System.Drawing.Image)
        Me.转化Excel表格RadioButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.转化Excel表格RadioButton.Location = New System.Drawing.Point(3, 3)
        Me.转化Excel表格RadioButton.Name = "转化Excel表格RadioButton"
        Me.转化Excel表格RadioButton.Padding = New System.Windows.Forms.Padding(3)
        Me.转化Excel表格RadioButton.Size = New System.Drawing.Size(133, 30)
        Me.转化Excel表格RadioButton.TabIndex = 61
        Me.转化Excel表格RadioButton.TabStop = True
        Me.转化Excel表格RadioButton.Text = "转化Excel表格"
        Me.ToolTip1.SetToolTip(Me.转化Excel表格RadioButton, "将打开的Excel表格绘制到CAD中")
        Me.转化Excel表格RadioButton.UseVisualStyleBackColor = True
        '
        '转化Excel图形RadioButton
        '
        Me.转化Excel图形RadioButton.AutoSize = True
        Me.转化Excel图形RadioButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.转化Excel图形RadioButton.Image = CType(resources.GetObject("转化Excel图形RadioButton.Image"), System.Drawing.Image)
        Me.转化Excel图形RadioButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.转化Excel图形RadioButton.Location = New System.Drawing.Point(3, 39)
        Me.转化Excel图形RadioButton.Name = "转化Excel图形RadioButton"
        Me.转化Excel图形RadioButton.Padding = New System.Windows.Forms.Padding(3)
        Me.转化Excel图形RadioButton.Size = New System.Drawing.Size(133, 30)
        Me.转化Excel图形RadioButton.TabIndex = 61
        Me.转化Excel图形RadioButton.Text = "转化Excel图形"
        Me.ToolTip1.SetToolTip(Me.转化Excel图形RadioButton, "将打开的Excel表格内的图形绘制到CAD中")
        Me.转化Excel图形RadioButton.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.转化Excel表格RadioButton, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.限于选定区域CheckBox, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.转化Excel图形RadioButton, 0, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(563, 312)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(139, 112)
        Me.TableLayoutPanel3.TabIndex = 62
        '
        'Form_CAD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(737, 471)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Button_默认)
        Me.Controls.Add(Me.Label23)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_CAD"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Excel转CAD"
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.NumericUpDown_输出坐标Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_输出坐标X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_填充比例, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_输出比例, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_文本框内字号修正, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_文本框边界修正, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_自选图形字号修正, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_线形比例长划线点点, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_线形比例长划线点, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_线形比例长划线, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_线形比例短划线点, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_线形比例短划线, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_线形比例方点, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_线形比例圆点, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_线形比例实线, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.NumericUpDown_CAD箭头夹角, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_50箭头边长, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_600箭头边长, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_450箭头边长, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_300箭头边长, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_225箭头边长, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_25箭头边长, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_150箭头边长, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_100箭头边长, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_75箭头边长, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
