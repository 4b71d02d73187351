<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class 辅助工具_字符批量替换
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(辅助工具_字符批量替换))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.替换编号限于段前固定字符数以内CheckBox = New System.Windows.Forms.CheckBox()
        Me.段前长度NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.原字符串ComboBox = New System.Windows.Forms.ComboBox()
        Me.替换字符串ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.包括表格内容CheckBox = New System.Windows.Forms.CheckBox()
        Me.原字符ASCNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.替换字符串ASCNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.限于选定区域CheckBox = New System.Windows.Forms.CheckBox()
        Me.颜色_ColorPicker = New LaMarvin.Windows.Forms.ColorPicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.自动计算替换对象ComboBox = New System.Windows.Forms.ComboBox()
        Me.原字符HEXTextBox = New System.Windows.Forms.TextBox()
        Me.替换字符HEXTextBox = New System.Windows.Forms.TextBox()
        Me.后1字符限制条件ComboBox = New System.Windows.Forms.ComboBox()
        Me.后1字符限制条件TextBox = New System.Windows.Forms.TextBox()
        Me.前1字符限制条件TextBox = New System.Windows.Forms.TextBox()
        Me.前1字符限制条件ComboBox = New System.Windows.Forms.ComboBox()
        Me.后1字符限制条件CheckBox = New System.Windows.Forms.CheckBox()
        Me.前1字符限制条件CheckBox = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.快捷配置ListBox = New System.Windows.Forms.ListBox()
        Me.字符串逐个处理RadioButton = New System.Windows.Forms.RadioButton()
        Me.字符串整体处理RadioButton = New System.Windows.Forms.RadioButton()
        Me.替换模式RadioButton = New System.Windows.Forms.RadioButton()
        Me.查找模式RadioButton = New System.Windows.Forms.RadioButton()
        Me.依次处理RadioButton = New System.Windows.Forms.RadioButton()
        Me.一次性处理RadioButton = New System.Windows.Forms.RadioButton()
        Me.原字符串使用通配符RadioButton = New System.Windows.Forms.RadioButton()
        Me.原字符串不使用通配符RadioButton = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.ASCWHEXCheckBox = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.段前长度NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.原字符ASCNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.替换字符串ASCNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(577, 439)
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
        '替换编号限于段前固定字符数以内CheckBox
        '
        Me.替换编号限于段前固定字符数以内CheckBox.AutoSize = True
        Me.替换编号限于段前固定字符数以内CheckBox.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.替换编号限于段前固定字符数以内CheckBox.Location = New System.Drawing.Point(4, 25)
        Me.替换编号限于段前固定字符数以内CheckBox.Name = "替换编号限于段前固定字符数以内CheckBox"
        Me.替换编号限于段前固定字符数以内CheckBox.Size = New System.Drawing.Size(132, 16)
        Me.替换编号限于段前固定字符数以内CheckBox.TabIndex = 3
        Me.替换编号限于段前固定字符数以内CheckBox.Text = "位置限于段首(字符)"
        Me.ToolTip1.SetToolTip(Me.替换编号限于段前固定字符数以内CheckBox, "替换的范围是否限制在段首指定字符内（编号区域）")
        Me.替换编号限于段前固定字符数以内CheckBox.UseVisualStyleBackColor = True
        '
        '段前长度NumericUpDown
        '
        Me.段前长度NumericUpDown.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.段前长度NumericUpDown.Location = New System.Drawing.Point(148, 25)
        Me.段前长度NumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.段前长度NumericUpDown.Name = "段前长度NumericUpDown"
        Me.段前长度NumericUpDown.Size = New System.Drawing.Size(110, 21)
        Me.段前长度NumericUpDown.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.段前长度NumericUpDown, "选择限于段前多少字符数以内（超过位置的不做处理）")
        Me.段前长度NumericUpDown.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        '原字符串ComboBox
        '
        Me.原字符串ComboBox.FormattingEnabled = True
        Me.原字符串ComboBox.Items.AddRange(New Object() {";,:()~", "；，：（）～", "．", ".", "％", "（）", "()", ")", "）", """""", "【】", "[]", "~", "～", "０１２３４５６７８９", "0123456789", "ａｂｃｄｅｆｇｈｉｊｋｌｍｎｏｐｑｒｓｔｕｖｗｘｙｚＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺ", "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ", "㈠㈡㈢㈣㈤㈥㈦㈧㈨㈩", "⒈⒉⒊⒋⒌⒍⒎⒏⒐⒑⒒⒓⒔⒕⒖⒗⒘⒙⒚⒛", "⑴⑵⑶⑷⑸⑹⑺⑻⑼⑽⑾⑿⒀⒁⒂⒃⒄⒅⒆⒇", "㈠㈡㈢㈣㈤㈥㈦㈧㈨㈩⒈⒉⒊⒋⒌⒍⒎⒏⒐⒑⒒⒓⒔⒕⒖⒗⒘⒙⒚⒛⑴⑵⑶⑷⑸⑹⑺⑻⑼⑽⑾⑿⒀⒁⒂⒃⒄⒅⒆⒇"})
        Me.原字符串ComboBox.Location = New System.Drawing.Point(3, 23)
        Me.原字符串ComboBox.MaxDropDownItems = 16
        Me.原字符串ComboBox.Name = "原字符串ComboBox"
        Me.原字符串ComboBox.Size = New System.Drawing.Size(298, 20)
        Me.原字符串ComboBox.TabIndex = 5
        Me.原字符串ComboBox.Text = "."
        Me.ToolTip1.SetToolTip(Me.原字符串ComboBox, "需要替换的原字符(可以在列表中选择,程序自动匹配新字符串)")
        '
        '替换字符串ComboBox
        '
        Me.替换字符串ComboBox.FormattingEnabled = True
        Me.替换字符串ComboBox.Items.AddRange(New Object() {";,:()~", "；，：（）～", ".", "．", "%", "()", "（）", ")", "）", """""", "[]", "【】", "~", "～", "0123456789", "０１２３４５６７８９", "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ", "ａｂｃｄｅｆｇｈｉｊｋｌｍｎｏｐｑｒｓｔｕｖｗｘｙｚＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺ"})
        Me.替换字符串ComboBox.Location = New System.Drawing.Point(3, 67)
        Me.替换字符串ComboBox.Name = "替换字符串ComboBox"
        Me.替换字符串ComboBox.Size = New System.Drawing.Size(298, 20)
        Me.替换字符串ComboBox.TabIndex = 5
        Me.替换字符串ComboBox.Text = "．"
        Me.ToolTip1.SetToolTip(Me.替换字符串ComboBox, "替换后的字符（可以选择自动计算新字符串，按照选择的计算方式自动由原字符计算新字符）")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(3, 47)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "新字符串"
        Me.ToolTip1.SetToolTip(Me.Label3, "替换后的字符（可以选择自动计算新字符串，按照选择的计算方式自动由原字符计算新字符）")
        '
        '包括表格内容CheckBox
        '
        Me.包括表格内容CheckBox.AutoSize = True
        Me.包括表格内容CheckBox.Checked = True
        Me.包括表格内容CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.包括表格内容CheckBox.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.包括表格内容CheckBox.ForeColor = System.Drawing.Color.Green
        Me.包括表格内容CheckBox.Location = New System.Drawing.Point(4, 121)
        Me.包括表格内容CheckBox.Name = "包括表格内容CheckBox"
        Me.包括表格内容CheckBox.Size = New System.Drawing.Size(96, 16)
        Me.包括表格内容CheckBox.TabIndex = 26
        Me.包括表格内容CheckBox.Text = "包括表格内容"
        Me.ToolTip1.SetToolTip(Me.包括表格内容CheckBox, "替换时是否包括表格内容")
        Me.包括表格内容CheckBox.UseVisualStyleBackColor = True
        '
        '原字符ASCNumericUpDown
        '
        Me.原字符ASCNumericUpDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.原字符ASCNumericUpDown.Location = New System.Drawing.Point(307, 23)
        Me.原字符ASCNumericUpDown.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.原字符ASCNumericUpDown.Minimum = New Decimal(New Integer() {32768, 0, 0, -2147483648})
        Me.原字符ASCNumericUpDown.Name = "原字符ASCNumericUpDown"
        Me.原字符ASCNumericUpDown.Size = New System.Drawing.Size(60, 21)
        Me.原字符ASCNumericUpDown.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.原字符ASCNumericUpDown, "可以自己输入特定的字符编码（限于单字符）")
        Me.原字符ASCNumericUpDown.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "原字符串"
        Me.ToolTip1.SetToolTip(Me.Label1, "需要替换的原字符(可以在列表中选择,程序自动匹配新字符串)")
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(307, 3)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "首字ASCII"
        '
        '替换字符串ASCNumericUpDown
        '
        Me.替换字符串ASCNumericUpDown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.替换字符串ASCNumericUpDown.Location = New System.Drawing.Point(307, 67)
        Me.替换字符串ASCNumericUpDown.Maximum = New Decimal(New Integer() {32767, 0, 0, 0})
        Me.替换字符串ASCNumericUpDown.Minimum = New Decimal(New Integer() {32768, 0, 0, -2147483648})
        Me.替换字符串ASCNumericUpDown.Name = "替换字符串ASCNumericUpDown"
        Me.替换字符串ASCNumericUpDown.Size = New System.Drawing.Size(60, 21)
        Me.替换字符串ASCNumericUpDown.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.替换字符串ASCNumericUpDown, "可以自己输入特定的字符编码（限于单字符）")
        Me.替换字符串ASCNumericUpDown.Value = New Decimal(New Integer() {23640, 0, 0, -2147483648})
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
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(735, 100)
        Me.TableLayoutPanel2.TabIndex = 29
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
        Me.TextBox2.Size = New System.Drawing.Size(681, 94)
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
        '限于选定区域CheckBox
        '
        Me.限于选定区域CheckBox.AutoSize = True
        Me.限于选定区域CheckBox.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.限于选定区域CheckBox.Location = New System.Drawing.Point(148, 121)
        Me.限于选定区域CheckBox.Name = "限于选定区域CheckBox"
        Me.限于选定区域CheckBox.Size = New System.Drawing.Size(96, 16)
        Me.限于选定区域CheckBox.TabIndex = 37
        Me.限于选定区域CheckBox.Text = "限于选定区域"
        Me.ToolTip1.SetToolTip(Me.限于选定区域CheckBox, "只处理选定范围(为防止误操作,该选项不保存)")
        Me.限于选定区域CheckBox.UseVisualStyleBackColor = True
        '
        '颜色_ColorPicker
        '
        Me.颜色_ColorPicker.Appearance = LaMarvin.Windows.Forms.ColorPicker.ColorPickerAppearance.Rectangular
        Me.颜色_ColorPicker.Color = System.Drawing.Color.Cyan
        Me.颜色_ColorPicker.Enabled = False
        Me.颜色_ColorPicker.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.颜色_ColorPicker.Location = New System.Drawing.Point(276, 25)
        Me.颜色_ColorPicker.Name = "颜色_ColorPicker"
        Me.颜色_ColorPicker.Size = New System.Drawing.Size(154, 18)
        Me.颜色_ColorPicker.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.颜色_ColorPicker, "突出显示被替换的字符（默认为粉色）")
        Me.颜色_ColorPicker.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 91)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "自动计算新字符串"
        Me.ToolTip1.SetToolTip(Me.Label6, "选择计算方式可以依据原字符计算新的字符串（常见如半角或全角）")
        '
        '自动计算替换对象ComboBox
        '
        Me.自动计算替换对象ComboBox.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.自动计算替换对象ComboBox.FormattingEnabled = True
        Me.自动计算替换对象ComboBox.Items.AddRange(New Object() {"半角Narrow", "全角Wide", "小写LowerCase", "大写UpperCase", "简体SimplifiedChinese", "繁体SimplifiedChinese", "ProperCase", "Katakana", "Hiragana", "LinguisticCasing"})
        Me.自动计算替换对象ComboBox.Location = New System.Drawing.Point(3, 111)
        Me.自动计算替换对象ComboBox.MaxDropDownItems = 12
        Me.自动计算替换对象ComboBox.Name = "自动计算替换对象ComboBox"
        Me.自动计算替换对象ComboBox.Size = New System.Drawing.Size(167, 20)
        Me.自动计算替换对象ComboBox.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me.自动计算替换对象ComboBox, "选择计算方式可以依据原字符计算新的字符串（常见如半角或全角）")
        '
        '原字符HEXTextBox
        '
        Me.原字符HEXTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.原字符HEXTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.原字符HEXTextBox.Location = New System.Drawing.Point(373, 23)
        Me.原字符HEXTextBox.Name = "原字符HEXTextBox"
        Me.原字符HEXTextBox.Size = New System.Drawing.Size(66, 21)
        Me.原字符HEXTextBox.TabIndex = 50
        '
        '替换字符HEXTextBox
        '
        Me.替换字符HEXTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.替换字符HEXTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.替换字符HEXTextBox.Location = New System.Drawing.Point(373, 67)
        Me.替换字符HEXTextBox.Name = "替换字符HEXTextBox"
        Me.替换字符HEXTextBox.Size = New System.Drawing.Size(66, 21)
        Me.替换字符HEXTextBox.TabIndex = 50
        '
        '后1字符限制条件ComboBox
        '
        Me.后1字符限制条件ComboBox.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.后1字符限制条件ComboBox.FormattingEnabled = True
        Me.后1字符限制条件ComboBox.Items.AddRange(New Object() {"无", "数字", "字母", "数字和字母", "英文符号", "中文一到十", "中文", "前括弧（", "后括弧）", "非数字", "非字母", "非数字和字母", "非英文符号", "非中文一到十", "非中文", "非前括弧（", "非后括弧）"})
        Me.后1字符限制条件ComboBox.Location = New System.Drawing.Point(148, 75)
        Me.后1字符限制条件ComboBox.Name = "后1字符限制条件ComboBox"
        Me.后1字符限制条件ComboBox.Size = New System.Drawing.Size(110, 20)
        Me.后1字符限制条件ComboBox.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.后1字符限制条件ComboBox, "选择适当的限制条件（后面的文本框内约束条件可根据需要进一步修改）")
        '
        '后1字符限制条件TextBox
        '
        Me.后1字符限制条件TextBox.BackColor = System.Drawing.SystemColors.Control
        Me.后1字符限制条件TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.后1字符限制条件TextBox.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.后1字符限制条件TextBox.Location = New System.Drawing.Point(276, 75)
        Me.后1字符限制条件TextBox.Name = "后1字符限制条件TextBox"
        Me.后1字符限制条件TextBox.Size = New System.Drawing.Size(163, 21)
        Me.后1字符限制条件TextBox.TabIndex = 50
        Me.ToolTip1.SetToolTip(Me.后1字符限制条件TextBox, "允许用户自己输入合法的查找条件，Word通配符使用见上面的说明文字")
        '
        '前1字符限制条件TextBox
        '
        Me.前1字符限制条件TextBox.BackColor = System.Drawing.SystemColors.Control
        Me.前1字符限制条件TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.前1字符限制条件TextBox.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.前1字符限制条件TextBox.Location = New System.Drawing.Point(276, 50)
        Me.前1字符限制条件TextBox.Name = "前1字符限制条件TextBox"
        Me.前1字符限制条件TextBox.Size = New System.Drawing.Size(163, 21)
        Me.前1字符限制条件TextBox.TabIndex = 50
        Me.ToolTip1.SetToolTip(Me.前1字符限制条件TextBox, "允许用户自己输入合法的查找条件，Word通配符使用见上面的说明文字")
        '
        '前1字符限制条件ComboBox
        '
        Me.前1字符限制条件ComboBox.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.前1字符限制条件ComboBox.FormattingEnabled = True
        Me.前1字符限制条件ComboBox.Items.AddRange(New Object() {"无", "数字", "字母", "数字和字母", "英文符号", "中文一到十", "中文", "前括弧（", "后括弧）", "非数字", "非字母", "非数字和字母", "非英文符号", "非中文一到十", "非中文", "非前括弧（", "非后括弧）"})
        Me.前1字符限制条件ComboBox.Location = New System.Drawing.Point(148, 50)
        Me.前1字符限制条件ComboBox.Name = "前1字符限制条件ComboBox"
        Me.前1字符限制条件ComboBox.Size = New System.Drawing.Size(110, 20)
        Me.前1字符限制条件ComboBox.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me.前1字符限制条件ComboBox, "选择适当的限制条件（后面的文本框内约束条件可根据需要进一步修改）")
        '
        '后1字符限制条件CheckBox
        '
        Me.后1字符限制条件CheckBox.AutoSize = True
        Me.后1字符限制条件CheckBox.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.后1字符限制条件CheckBox.Location = New System.Drawing.Point(4, 75)
        Me.后1字符限制条件CheckBox.Name = "后1字符限制条件CheckBox"
        Me.后1字符限制条件CheckBox.Size = New System.Drawing.Size(114, 16)
        Me.后1字符限制条件CheckBox.TabIndex = 50
        Me.后1字符限制条件CheckBox.Text = "后1字符限制条件"
        Me.ToolTip1.SetToolTip(Me.后1字符限制条件CheckBox, "替换时对后面一个字符的条件要求")
        Me.后1字符限制条件CheckBox.UseVisualStyleBackColor = True
        '
        '前1字符限制条件CheckBox
        '
        Me.前1字符限制条件CheckBox.AutoSize = True
        Me.前1字符限制条件CheckBox.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.前1字符限制条件CheckBox.Location = New System.Drawing.Point(4, 50)
        Me.前1字符限制条件CheckBox.Name = "前1字符限制条件CheckBox"
        Me.前1字符限制条件CheckBox.Size = New System.Drawing.Size(114, 16)
        Me.前1字符限制条件CheckBox.TabIndex = 50
        Me.前1字符限制条件CheckBox.Text = "前1字符限制条件"
        Me.ToolTip1.SetToolTip(Me.前1字符限制条件CheckBox, "替换时对前面一个字符的条件要求")
        Me.前1字符限制条件CheckBox.UseVisualStyleBackColor = True
        '
        '快捷配置ListBox
        '
        Me.快捷配置ListBox.BackColor = System.Drawing.Color.LightGreen
        Me.快捷配置ListBox.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.快捷配置ListBox.FormattingEnabled = True
        Me.快捷配置ListBox.HorizontalScrollbar = True
        Me.快捷配置ListBox.ItemHeight = 17
        Me.快捷配置ListBox.Items.AddRange(New Object() {"Word查找模式", "Word替换模式", "------------半角全角------------", "常用半角或全角符号统一(默认)", "常用全角符号统一为半角", "㈠→（一）/⒈→1．/⑴→（1）", "制表符替换为半角空格(标题内)", "制表符替换为半角空格(全文)", "常见空格统一替换为半角空格(全文)", "清除文中所有常见空格", "------------回车换行------------", "手工换行→回车(^l→^p)", "手工换行→删除(^l删除)", "------------Word模式(数字序号)------------", "*)或(*) 标题后加空格", "*)或(*) 标题后清除空格", "*)→*）标题半括弧替换为全角", "*）→*)标题半括弧替换为半角", "(*)→（*）标题两侧半括弧替换为全角", "（*）→(*)标题两侧半括弧替换为半角", "A  → A． (标题后必须带空格或点)", "A  → A． (段首单字母后接中文，谨慎)", "一 → 一、(标题后必须带空格或点)", "一 → 一、(段首1-2个中文数字，谨慎)", "1  → 1． (标题后必须带空格或点)", "1  → 1． (段首1-2个数字后接中文，谨慎)", "1. →　1．   数字标题后半角点到全角点", "1．1 → 1.1  数字标题中间的全角点替换为半角点", "1。1 → 1.1  去除数字标题中间的句号", "1*1 → 1×1   数字间的*号或xX字母替换为乘号", "1：1 → 1︰1 数字间的冒号替换为比号", "1.1 型数字标题后加空格(含1.1.1/1.1.1.1)", "1.1 型数字标题后去除空格(含1.1.1/1.1.1.1)", "------------Word模式(查找段落，不含表格)------------", "连续空段落", "连续非空重复段落", "不连续非空重复段落", "段落长度小于等于N字符(N=4)", "段落长度小于等于N字符(N=4, 中文)", "段落长度小于等于N字符(N=4, 英文符号)", "段落长度大于等于N字符(N=40)", "(一) 型中文数字开始段落", "一 二 三 型中文数字开始段落", "表××× 型标题段落", "图××× 型标题段落", "×××表 型标题段落", "×××图 型标题段落", "附××× 型标题段落(含附件附录附表附图)", "第××× 型标题段落", "数字开始段落", "1) 型数字开始段落", "(1) 型数字开始段落", "1 2 3 型数字开始段落", "1. 型数字开始段落", "1.1 型数字开始段落", "1.1.1 型数字开始段落", "1.1.1.1 型数字开始段落", "①②③ 型数字开始段落", "ⅠⅡⅢ 型数字开始段落", "全英文或数字符号段落", "字母开始段落", "A B C 单独字母开始段落", "A) 型字母开始段落", "(A) 型字母开始段落", "Fig××× 型标题段落", "Tab××× 型标题段落", "------------Word模式(查找叠字)------------", "重复标点符号", "AA型叠字(非段落标记)", "AA型叠字(非英文符号)", "AA型叠字(汉字)", "ABAB型叠字(非段落标记)", "ABAB型叠字(非英文符号)", "ABAB型叠字(汉字)", "AABB型叠字(非段落标记)", "AABB型叠字(非英文符号)", "AABB型叠字(汉字)", "------------Word模式（检查标点）------------", "中文开始(排除一～十第图表)和结束的段落", "中文结束尾部无标点(中部包含标点)", "以半角或错误标点符号结尾的段落", "------------Word模式（其它）------------", "查找11位数字(手机号)", "替换手机号中间N位为*号(N=4)", "统一中文日期 各种零→〇", "", "还有什么需要请联系QQ：10000000"})
        Me.快捷配置ListBox.Location = New System.Drawing.Point(462, 106)
        Me.快捷配置ListBox.Name = "快捷配置ListBox"
        Me.快捷配置ListBox.Size = New System.Drawing.Size(273, 327)
        Me.快捷配置ListBox.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me.快捷配置ListBox, "选择后自动配置参数（可根据需要再进一步修改）")
        '
        '字符串逐个处理RadioButton
        '
        Me.字符串逐个处理RadioButton.AutoSize = True
        Me.字符串逐个处理RadioButton.Checked = True
        Me.字符串逐个处理RadioButton.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.字符串逐个处理RadioButton.Location = New System.Drawing.Point(4, 4)
        Me.字符串逐个处理RadioButton.Name = "字符串逐个处理RadioButton"
        Me.字符串逐个处理RadioButton.Size = New System.Drawing.Size(107, 16)
        Me.字符串逐个处理RadioButton.TabIndex = 60
        Me.字符串逐个处理RadioButton.TabStop = True
        Me.字符串逐个处理RadioButton.Text = "字符串逐个处理"
        Me.ToolTip1.SetToolTip(Me.字符串逐个处理RadioButton, "原字符和新字符长度一致时，每个原字符替换为对应位置新字符；不一致时，每个原字符替换为新字符")
        Me.字符串逐个处理RadioButton.UseVisualStyleBackColor = True
        '
        '字符串整体处理RadioButton
        '
        Me.字符串整体处理RadioButton.AutoSize = True
        Me.字符串整体处理RadioButton.Location = New System.Drawing.Point(4, 29)
        Me.字符串整体处理RadioButton.Name = "字符串整体处理RadioButton"
        Me.字符串整体处理RadioButton.Size = New System.Drawing.Size(107, 16)
        Me.字符串整体处理RadioButton.TabIndex = 61
        Me.字符串整体处理RadioButton.TabStop = True
        Me.字符串整体处理RadioButton.Text = "字符串整体处理"
        Me.ToolTip1.SetToolTip(Me.字符串整体处理RadioButton, "源字符串整体替换为新的字符串")
        Me.字符串整体处理RadioButton.UseVisualStyleBackColor = True
        '
        '替换模式RadioButton
        '
        Me.替换模式RadioButton.AutoSize = True
        Me.替换模式RadioButton.Checked = True
        Me.替换模式RadioButton.Location = New System.Drawing.Point(4, 4)
        Me.替换模式RadioButton.Name = "替换模式RadioButton"
        Me.替换模式RadioButton.Size = New System.Drawing.Size(71, 16)
        Me.替换模式RadioButton.TabIndex = 61
        Me.替换模式RadioButton.TabStop = True
        Me.替换模式RadioButton.Text = "替换模式"
        Me.ToolTip1.SetToolTip(Me.替换模式RadioButton, "进行替换操作")
        Me.替换模式RadioButton.UseVisualStyleBackColor = True
        '
        '查找模式RadioButton
        '
        Me.查找模式RadioButton.AutoSize = True
        Me.查找模式RadioButton.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.查找模式RadioButton.Location = New System.Drawing.Point(4, 29)
        Me.查找模式RadioButton.Name = "查找模式RadioButton"
        Me.查找模式RadioButton.Size = New System.Drawing.Size(71, 16)
        Me.查找模式RadioButton.TabIndex = 60
        Me.查找模式RadioButton.Text = "查找模式"
        Me.ToolTip1.SetToolTip(Me.查找模式RadioButton, "只查找目标（仅限于依次处理）")
        Me.查找模式RadioButton.UseVisualStyleBackColor = True
        '
        '依次处理RadioButton
        '
        Me.依次处理RadioButton.AutoSize = True
        Me.依次处理RadioButton.Checked = True
        Me.依次处理RadioButton.Location = New System.Drawing.Point(4, 4)
        Me.依次处理RadioButton.Name = "依次处理RadioButton"
        Me.依次处理RadioButton.Size = New System.Drawing.Size(71, 16)
        Me.依次处理RadioButton.TabIndex = 61
        Me.依次处理RadioButton.TabStop = True
        Me.依次处理RadioButton.Text = "依次处理"
        Me.ToolTip1.SetToolTip(Me.依次处理RadioButton, "依次处理并在列表中显示结果")
        Me.依次处理RadioButton.UseVisualStyleBackColor = True
        '
        '一次性处理RadioButton
        '
        Me.一次性处理RadioButton.AutoSize = True
        Me.一次性处理RadioButton.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.一次性处理RadioButton.Location = New System.Drawing.Point(4, 29)
        Me.一次性处理RadioButton.Name = "一次性处理RadioButton"
        Me.一次性处理RadioButton.Size = New System.Drawing.Size(83, 16)
        Me.一次性处理RadioButton.TabIndex = 60
        Me.一次性处理RadioButton.Text = "一次性处理"
        Me.ToolTip1.SetToolTip(Me.一次性处理RadioButton, "一次性处理时速度最快，范围限制无效（列表不显示具体位置）")
        Me.一次性处理RadioButton.UseVisualStyleBackColor = True
        '
        '原字符串使用通配符RadioButton
        '
        Me.原字符串使用通配符RadioButton.AutoSize = True
        Me.原字符串使用通配符RadioButton.Location = New System.Drawing.Point(4, 29)
        Me.原字符串使用通配符RadioButton.Name = "原字符串使用通配符RadioButton"
        Me.原字符串使用通配符RadioButton.Size = New System.Drawing.Size(119, 16)
        Me.原字符串使用通配符RadioButton.TabIndex = 61
        Me.原字符串使用通配符RadioButton.Text = "原字符使用通配符"
        Me.ToolTip1.SetToolTip(Me.原字符串使用通配符RadioButton, "原字符串中如果遇到[]@<>/?*()等识别为通配符（限制条件中的通配符依旧有效）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.原字符串使用通配符RadioButton.UseVisualStyleBackColor = True
        '
        '原字符串不使用通配符RadioButton
        '
        Me.原字符串不使用通配符RadioButton.AutoSize = True
        Me.原字符串不使用通配符RadioButton.Checked = True
        Me.原字符串不使用通配符RadioButton.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.原字符串不使用通配符RadioButton.Location = New System.Drawing.Point(4, 4)
        Me.原字符串不使用通配符RadioButton.Name = "原字符串不使用通配符RadioButton"
        Me.原字符串不使用通配符RadioButton.Size = New System.Drawing.Size(131, 16)
        Me.原字符串不使用通配符RadioButton.TabIndex = 60
        Me.原字符串不使用通配符RadioButton.TabStop = True
        Me.原字符串不使用通配符RadioButton.Text = "原字符不使用通配符"
        Me.ToolTip1.SetToolTip(Me.原字符串不使用通配符RadioButton, "原字符串中如果遇到[]@<>/?*()等识别为一般字符（限制条件中的通配符依旧有效）")
        Me.原字符串不使用通配符RadioButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(459, 443)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "快捷配置"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.字符串整体处理RadioButton, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.字符串逐个处理RadioButton, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(86, 247)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(115, 51)
        Me.TableLayoutPanel3.TabIndex = 60
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.替换模式RadioButton, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.查找模式RadioButton, 0, 1)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(6, 247)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(81, 51)
        Me.TableLayoutPanel4.TabIndex = 60
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.依次处理RadioButton, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.一次性处理RadioButton, 0, 1)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(200, 247)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(109, 51)
        Me.TableLayoutPanel5.TabIndex = 60
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.33256!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.63741!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 39.03003!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.替换编号限于段前固定字符数以内CheckBox, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.段前长度NumericUpDown, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.前1字符限制条件CheckBox, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.后1字符限制条件CheckBox, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.前1字符限制条件ComboBox, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.后1字符限制条件ComboBox, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.前1字符限制条件TextBox, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.后1字符限制条件TextBox, 2, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Label7, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.颜色_ColorPicker, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.限于选定区域CheckBox, 1, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.包括表格内容CheckBox, 0, 5)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(6, 310)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 6
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(448, 145)
        Me.TableLayoutPanel6.TabIndex = 61
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(4, 4)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "限制条件"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(4, 100)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "限制范围"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 3
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 304.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 66.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 78.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.原字符串ComboBox, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.替换字符串ComboBox, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.原字符ASCNumericUpDown, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.替换字符串ASCNumericUpDown, 1, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Label6, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.Label4, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.原字符HEXTextBox, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.替换字符HEXTextBox, 2, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.自动计算替换对象ComboBox, 0, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.ASCWHEXCheckBox, 2, 0)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(6, 106)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 6
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(448, 135)
        Me.TableLayoutPanel7.TabIndex = 62
        '
        'ASCWHEXCheckBox
        '
        Me.ASCWHEXCheckBox.AutoSize = True
        Me.ASCWHEXCheckBox.Location = New System.Drawing.Point(373, 3)
        Me.ASCWHEXCheckBox.Name = "ASCWHEXCheckBox"
        Me.ASCWHEXCheckBox.Size = New System.Drawing.Size(72, 14)
        Me.ASCWHEXCheckBox.TabIndex = 51
        Me.ASCWHEXCheckBox.Text = "ASCW/HEX"
        Me.ASCWHEXCheckBox.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.原字符串使用通配符RadioButton, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.原字符串不使用通配符RadioButton, 0, 0)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(308, 247)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(146, 51)
        Me.TableLayoutPanel8.TabIndex = 60
        '
        '辅助工具_字符批量替换
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(735, 471)
        Me.Controls.Add(Me.TableLayoutPanel7)
        Me.Controls.Add(Me.TableLayoutPanel6)
        Me.Controls.Add(Me.TableLayoutPanel8)
        Me.Controls.Add(Me.TableLayoutPanel5)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.快捷配置ListBox)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "辅助工具_字符批量替换"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "字符批量替换"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.段前长度NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.原字符ASCNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.替换字符串ASCNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents 替换编号限于段前固定字符数以内CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 段前长度NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents 原字符串ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 替换字符串ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 包括表格内容CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 原字符ASCNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 替换字符串ASCNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents 限于选定区域CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 颜色_ColorPicker As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 自动计算替换对象ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 原字符HEXTextBox As System.Windows.Forms.TextBox
    Friend WithEvents 替换字符HEXTextBox As System.Windows.Forms.TextBox
    Friend WithEvents 前1字符限制条件CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 后1字符限制条件ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 前1字符限制条件ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 后1字符限制条件CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 后1字符限制条件TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 前1字符限制条件TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 快捷配置ListBox As System.Windows.Forms.ListBox
    Friend WithEvents 字符串逐个处理RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 字符串整体处理RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 替换模式RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 查找模式RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 依次处理RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 一次性处理RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 原字符串使用通配符RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 原字符串不使用通配符RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ASCWHEXCheckBox As System.Windows.Forms.CheckBox

End Class
