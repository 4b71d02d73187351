' Designer part of ClsStyle: creates, places and fills the dialog's controls (the font and paragraph
' format dialog for WFS.Public_当前使用的格式). Tabs, item lists and ranges follow what ClsStyle.FillControls, ClsStyle.WordFormatsAndPresets and ClsStyle.ControlEvents read and set.
Partial Class ClsStyle
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.示例_Label = New System.Windows.Forms.Label()
        Me.格式设置TabControl = New System.Windows.Forms.TabControl()
        Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.文中提取Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.处理模式TabPage = New System.Windows.Forms.TabPage()
        Me.字体TabPage = New System.Windows.Forms.TabPage()
        Me.段落TabPage = New System.Windows.Forms.TabPage()
        Me.换页分页制表TabPage = New System.Windows.Forms.TabPage()
        Me.中文板式TabPage = New System.Windows.Forms.TabPage()
        Me.特殊格式TabPage = New System.Windows.Forms.TabPage()
        Me.复制转移TabPage = New System.Windows.Forms.TabPage()
        Me.处理模式TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.正文处理RadioButton = New System.Windows.Forms.RadioButton()
        Me.设定格式RadioButton = New System.Windows.Forms.RadioButton()
        Me.模糊处理RadioButton = New System.Windows.Forms.RadioButton()
        Me.忽略处理RadioButton = New System.Windows.Forms.RadioButton()
        Me.处理状态CheckBox = New System.Windows.Forms.CheckBox()
        Me.判断条件TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.判断长度NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.段落超过长度时处理格式ComboBox = New System.Windows.Forms.ComboBox()
        Me.段落包含域时处理格式CheckBox = New System.Windows.Forms.CheckBox()
        Me.段落包含域时处理格式ComboBox = New System.Windows.Forms.ComboBox()
        Me.序号连续出现时处理格式CheckBox = New System.Windows.Forms.CheckBox()
        Me.序号连续出现时处理格式ComboBox = New System.Windows.Forms.ComboBox()
        Me.段尾有标点时处理格式CheckBox = New System.Windows.Forms.CheckBox()
        Me.段尾标点TextBox = New System.Windows.Forms.TextBox()
        Me.段尾有标点时处理格式ComboBox = New System.Windows.Forms.ComboBox()
        Me.段前前插入分节符号CheckBox = New System.Windows.Forms.CheckBox()
        Me.首个编号前插入分节符号CheckBox = New System.Windows.Forms.CheckBox()
        Me.段落右对齐不处理CheckBox = New System.Windows.Forms.CheckBox()
        Me.段落居中对齐不处理CheckBox = New System.Windows.Forms.CheckBox()
        Me.段落小于等于设定字号不处理CheckBox = New System.Windows.Forms.CheckBox()
        Me.段落小于等于设定字号值NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.段落大于等于设定字号不处理CheckBox = New System.Windows.Forms.CheckBox()
        Me.段落大于等于设定字号值NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.段落包含1至2级大纲不处理CheckBox = New System.Windows.Forms.CheckBox()
        Me.自定义字符TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.自定义标签Label = New System.Windows.Forms.Label()
        Me.自定义文本框TextBox = New System.Windows.Forms.TextBox()
        Me.自定义字符首字ASCLabel = New System.Windows.Forms.Label()
        Me.修改特征字符Button = New System.Windows.Forms.Button()
        Me.修改特征字符Label = New System.Windows.Forms.Label()
        Me.章节识别关键字TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.章节识别首字Label = New System.Windows.Forms.Label()
        Me.章节识别首字TextBox = New System.Windows.Forms.TextBox()
        Me.章节识别次字Label = New System.Windows.Forms.Label()
        Me.章节识别次字TextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.中文字体FontPicker = New Com.Windows.Forms.FontPicker()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.西文字体ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.颜色ColorPicker = New LaMarvin.Windows.Forms.ColorPicker()
        Me.序号部份单独处理_CheckBox = New System.Windows.Forms.CheckBox()
        Me.序号中文字体Label = New System.Windows.Forms.Label()
        Me.序号中文字体FontPicker = New Com.Windows.Forms.FontPicker()
        Me.序号西文字体Label = New System.Windows.Forms.Label()
        Me.序号西文字体ComboBox = New System.Windows.Forms.ComboBox()
        Me.自动修正序号后的空格CheckBox = New System.Windows.Forms.CheckBox()
        Me.序号后空格类型ComboBox = New System.Windows.Forms.ComboBox()
        Me.序号后空格的数量NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.至少包含一个分割符号才自动修正序号后的符号CheckBox = New System.Windows.Forms.CheckBox()
        Me.与样式关联CheckBox = New System.Windows.Forms.CheckBox()
        Me.ShapeContainer6 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape10 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape11 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape12 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.对齐方式ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.大纲级别ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.左缩进ComboBox = New System.Windows.Forms.ComboBox()
        Me.左缩进NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.特殊格式ComboBox = New System.Windows.Forms.ComboBox()
        Me.特殊格式NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.特殊格式缩进单位ComboBox = New System.Windows.Forms.ComboBox()
        Me.右缩进ComboBox = New System.Windows.Forms.ComboBox()
        Me.右缩进NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.自动调整右缩进CheckBox = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.段前距ComboBox = New System.Windows.Forms.ComboBox()
        Me.段前距NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.行距ComboBox = New System.Windows.Forms.ComboBox()
        Me.段后距ComboBox = New System.Windows.Forms.ComboBox()
        Me.段后距NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.行距NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.多倍或固定行距Label = New System.Windows.Forms.Label()
        Me.对齐网格CheckBox = New System.Windows.Forms.CheckBox()
        Me.ShapeContainer5 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape7 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape8 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape9 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.孤行控制CheckBox = New System.Windows.Forms.CheckBox()
        Me.与下段同页CheckBox = New System.Windows.Forms.CheckBox()
        Me.段中不分页CheckBox = New System.Windows.Forms.CheckBox()
        Me.段前分页CheckBox = New System.Windows.Forms.CheckBox()
        Me.取消行号CheckBox = New System.Windows.Forms.CheckBox()
        Me.取消断字CheckBox = New System.Windows.Forms.CheckBox()
        Me.段落添加制表位CheckBox = New System.Windows.Forms.CheckBox()
        Me.选择题调整段落制表位TextBox = New System.Windows.Forms.TextBox()
        Me.段落制表位对齐ComboBox = New System.Windows.Forms.ComboBox()
        Me.段落为选择题类型CheckBox = New System.Windows.Forms.CheckBox()
        Me.选择题选项GroupBox = New System.Windows.Forms.GroupBox()
        Me.选择题强制为一行排列CheckBox = New System.Windows.Forms.CheckBox()
        Me.选择题强制为一列排列CheckBox = New System.Windows.Forms.CheckBox()
        Me.选择题按长度自动排列CheckBox = New System.Windows.Forms.CheckBox()
        Me.选择题修正制表位CheckBox = New System.Windows.Forms.CheckBox()
        Me.选择题制表位统一ComboBox = New System.Windows.Forms.ComboBox()
        Me.选择题制表位修正首行缩进2字符CheckBox = New System.Windows.Forms.CheckBox()
        Me.ShapeContainer4 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.按中文习惯控制首尾字符CheckBox = New System.Windows.Forms.CheckBox()
        Me.允许西文在单词中间换行CheckBox = New System.Windows.Forms.CheckBox()
        Me.允许标点溢出边界CheckBox = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.允许行首标点压缩CheckBox = New System.Windows.Forms.CheckBox()
        Me.自动调整中文与西文间距CheckBox = New System.Windows.Forms.CheckBox()
        Me.自动调整中文与数字间距CheckBox = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.文本对齐方式ComboBox = New System.Windows.Forms.ComboBox()
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.需要整段保留的局部特殊格式GroupBox = New System.Windows.Forms.GroupBox()
        Me.保留上标CheckBox = New System.Windows.Forms.CheckBox()
        Me.保留下标CheckBox = New System.Windows.Forms.CheckBox()
        Me.保留斜体CheckBox = New System.Windows.Forms.CheckBox()
        Me.保留加粗CheckBox = New System.Windows.Forms.CheckBox()
        Me.保留下划线CheckBox = New System.Windows.Forms.CheckBox()
        Me.保留删除线CheckBox = New System.Windows.Forms.CheckBox()
        Me.颜色不同CheckBox = New System.Windows.Forms.CheckBox()
        Me.中文不同CheckBox = New System.Windows.Forms.CheckBox()
        Me.字号不同CheckBox = New System.Windows.Forms.CheckBox()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape14 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.复制格式TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.自定义13Button = New System.Windows.Forms.Button()
        Me.复制到自定义1Button = New System.Windows.Forms.Button()
        Me.从自定义1导入Button = New System.Windows.Forms.Button()
        Me.自定义14Button = New System.Windows.Forms.Button()
        Me.复制到自定义2Button = New System.Windows.Forms.Button()
        Me.从自定义2导入Button = New System.Windows.Forms.Button()
        Me.自定义15Button = New System.Windows.Forms.Button()
        Me.复制到自定义3Button = New System.Windows.Forms.Button()
        Me.从自定义3导入Button = New System.Windows.Forms.Button()
        Me.正文文本Button = New System.Windows.Forms.Button()
        Me.从正文文本导入Button = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.选定样式ComboBox = New System.Windows.Forms.ComboBox()
        Me.从样式导入Button = New System.Windows.Forms.Button()
        Me.复制到样式Button = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape13 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.提取颜色ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.字体颜色ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.提取突出显示颜色ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.提取底纹背景色ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.提取底纹前景色ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.格式设置TabControl.SuspendLayout()
        Me.TableLayoutPanel.SuspendLayout()
        Me.处理模式TabPage.SuspendLayout()
        Me.字体TabPage.SuspendLayout()
        Me.段落TabPage.SuspendLayout()
        Me.换页分页制表TabPage.SuspendLayout()
        Me.中文板式TabPage.SuspendLayout()
        Me.特殊格式TabPage.SuspendLayout()
        Me.复制转移TabPage.SuspendLayout()
        Me.处理模式TableLayoutPanel.SuspendLayout()
        Me.判断条件TableLayoutPanel.SuspendLayout()
        Me.自定义字符TableLayoutPanel.SuspendLayout()
        Me.章节识别关键字TableLayoutPanel.SuspendLayout()
        Me.选择题选项GroupBox.SuspendLayout()
        Me.需要整段保留的局部特殊格式GroupBox.SuspendLayout()
        Me.复制格式TableLayoutPanel.SuspendLayout()
        CType(Me.判断长度NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.段落小于等于设定字号值NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.段落大于等于设定字号值NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.序号后空格的数量NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.左缩进NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.特殊格式NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.右缩进NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.段前距NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.段后距NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.行距NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.提取颜色ContextMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        '示例_Label
        '
        Me.示例_Label.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.示例_Label.Location = New System.Drawing.Point(12, 9)
        Me.示例_Label.Name = "示例_Label"
        Me.示例_Label.Size = New System.Drawing.Size(536, 48)
        Me.示例_Label.TabIndex = 0
        Me.示例_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.示例_Label.Text = "示例"
        '
        '格式设置TabControl
        '
        Me.格式设置TabControl.Controls.Add(Me.处理模式TabPage)
        Me.格式设置TabControl.Controls.Add(Me.字体TabPage)
        Me.格式设置TabControl.Controls.Add(Me.段落TabPage)
        Me.格式设置TabControl.Controls.Add(Me.换页分页制表TabPage)
        Me.格式设置TabControl.Controls.Add(Me.中文板式TabPage)
        Me.格式设置TabControl.Controls.Add(Me.特殊格式TabPage)
        Me.格式设置TabControl.Controls.Add(Me.复制转移TabPage)
        Me.格式设置TabControl.Location = New System.Drawing.Point(12, 64)
        Me.格式设置TabControl.Name = "格式设置TabControl"
        Me.格式设置TabControl.Size = New System.Drawing.Size(536, 384)
        Me.格式设置TabControl.TabIndex = 1
        '
        '处理模式TabPage
        '
        Me.处理模式TabPage.Controls.Add(Me.处理模式TableLayoutPanel)
        Me.处理模式TabPage.Controls.Add(Me.判断条件TableLayoutPanel)
        Me.处理模式TabPage.Controls.Add(Me.自定义字符TableLayoutPanel)
        Me.处理模式TabPage.Controls.Add(Me.章节识别关键字TableLayoutPanel)
        Me.处理模式TabPage.Location = New System.Drawing.Point(4, 26)
        Me.处理模式TabPage.Name = "处理模式TabPage"
        Me.处理模式TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.处理模式TabPage.Size = New System.Drawing.Size(528, 354)
        Me.处理模式TabPage.Text = "处理模式"
        Me.处理模式TabPage.UseVisualStyleBackColor = True
        '
        '处理模式TableLayoutPanel
        '
        Me.处理模式TableLayoutPanel.ColumnCount = 5
        Me.处理模式TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.处理模式TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.处理模式TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.处理模式TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.处理模式TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20!))
        Me.处理模式TableLayoutPanel.Controls.Add(Me.正文处理RadioButton, 0, 0)
        Me.处理模式TableLayoutPanel.Controls.Add(Me.设定格式RadioButton, 1, 0)
        Me.处理模式TableLayoutPanel.Controls.Add(Me.模糊处理RadioButton, 2, 0)
        Me.处理模式TableLayoutPanel.Controls.Add(Me.忽略处理RadioButton, 3, 0)
        Me.处理模式TableLayoutPanel.Controls.Add(Me.处理状态CheckBox, 4, 0)
        Me.处理模式TableLayoutPanel.Location = New System.Drawing.Point(6, 6)
        Me.处理模式TableLayoutPanel.Name = "处理模式TableLayoutPanel"
        Me.处理模式TableLayoutPanel.RowCount = 1
        Me.处理模式TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.处理模式TableLayoutPanel.Size = New System.Drawing.Size(516, 30)
        Me.处理模式TableLayoutPanel.TabIndex = 2
        '
        '正文处理RadioButton
        '
        Me.正文处理RadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.正文处理RadioButton.AutoSize = True
        Me.正文处理RadioButton.Name = "正文处理RadioButton"
        Me.正文处理RadioButton.TabIndex = 3
        Me.正文处理RadioButton.Text = "正文处理"
        Me.正文处理RadioButton.UseVisualStyleBackColor = True
        '
        '设定格式RadioButton
        '
        Me.设定格式RadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.设定格式RadioButton.AutoSize = True
        Me.设定格式RadioButton.Name = "设定格式RadioButton"
        Me.设定格式RadioButton.TabIndex = 4
        Me.设定格式RadioButton.Text = "设定格式"
        Me.设定格式RadioButton.UseVisualStyleBackColor = True
        '
        '模糊处理RadioButton
        '
        Me.模糊处理RadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.模糊处理RadioButton.AutoSize = True
        Me.模糊处理RadioButton.Name = "模糊处理RadioButton"
        Me.模糊处理RadioButton.TabIndex = 5
        Me.模糊处理RadioButton.Text = "模糊处理"
        Me.模糊处理RadioButton.UseVisualStyleBackColor = True
        '
        '忽略处理RadioButton
        '
        Me.忽略处理RadioButton.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.忽略处理RadioButton.AutoSize = True
        Me.忽略处理RadioButton.Name = "忽略处理RadioButton"
        Me.忽略处理RadioButton.TabIndex = 6
        Me.忽略处理RadioButton.Text = "忽略处理"
        Me.忽略处理RadioButton.UseVisualStyleBackColor = True
        '
        '处理状态CheckBox
        '
        Me.处理状态CheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.处理状态CheckBox.AutoCheck = False
        Me.处理状态CheckBox.AutoSize = True
        Me.处理状态CheckBox.Name = "处理状态CheckBox"
        Me.处理状态CheckBox.TabIndex = 7
        Me.处理状态CheckBox.ThreeState = True
        Me.处理状态CheckBox.Text = "处理状态"
        Me.处理状态CheckBox.UseVisualStyleBackColor = True
        '
        '判断条件TableLayoutPanel
        '
        Me.判断条件TableLayoutPanel.ColumnCount = 4
        Me.判断条件TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196!))
        Me.判断条件TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80!))
        Me.判断条件TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90!))
        Me.判断条件TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150!))
        Me.判断条件TableLayoutPanel.Controls.Add(Me.Label13, 0, 0)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.判断长度NumericUpDown, 1, 0)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.Label20, 2, 0)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.段落超过长度时处理格式ComboBox, 3, 0)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.段落包含域时处理格式CheckBox, 0, 1)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.段落包含域时处理格式ComboBox, 3, 1)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.序号连续出现时处理格式CheckBox, 0, 2)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.序号连续出现时处理格式ComboBox, 3, 2)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.段尾有标点时处理格式CheckBox, 0, 3)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.段尾标点TextBox, 1, 3)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.段尾有标点时处理格式ComboBox, 3, 3)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.段前前插入分节符号CheckBox, 0, 4)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.首个编号前插入分节符号CheckBox, 1, 4)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.段落右对齐不处理CheckBox, 0, 5)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.段落居中对齐不处理CheckBox, 1, 5)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.段落小于等于设定字号不处理CheckBox, 0, 6)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.段落小于等于设定字号值NumericUpDown, 1, 6)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.段落大于等于设定字号不处理CheckBox, 0, 7)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.段落大于等于设定字号值NumericUpDown, 1, 7)
        Me.判断条件TableLayoutPanel.Controls.Add(Me.段落包含1至2级大纲不处理CheckBox, 0, 8)
        Me.判断条件TableLayoutPanel.Location = New System.Drawing.Point(6, 42)
        Me.判断条件TableLayoutPanel.Name = "判断条件TableLayoutPanel"
        Me.判断条件TableLayoutPanel.RowCount = 9
        Me.判断条件TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26!))
        Me.判断条件TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26!))
        Me.判断条件TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26!))
        Me.判断条件TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26!))
        Me.判断条件TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26!))
        Me.判断条件TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26!))
        Me.判断条件TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26!))
        Me.判断条件TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26!))
        Me.判断条件TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26!))
        Me.判断条件TableLayoutPanel.Size = New System.Drawing.Size(516, 234)
        Me.判断条件TableLayoutPanel.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label13.AutoSize = True
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "段落判断长度(字符)"
        '
        '判断长度NumericUpDown
        '
        Me.判断长度NumericUpDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.判断长度NumericUpDown.Maximum = 300D
        Me.判断长度NumericUpDown.Name = "判断长度NumericUpDown"
        Me.判断长度NumericUpDown.TabIndex = 10
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label20.AutoSize = True
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "超过长度时按"
        '
        '段落超过长度时处理格式ComboBox
        '
        Me.段落超过长度时处理格式ComboBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.段落超过长度时处理格式ComboBox.FormattingEnabled = True
        Me.段落超过长度时处理格式ComboBox.Items.AddRange([Enum].GetNames(GetType(E_StyleIndex)))
        Me.段落超过长度时处理格式ComboBox.Name = "段落超过长度时处理格式ComboBox"
        Me.段落超过长度时处理格式ComboBox.TabIndex = 12
        '
        '段落包含域时处理格式CheckBox
        '
        Me.段落包含域时处理格式CheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.段落包含域时处理格式CheckBox.AutoSize = True
        Me.段落包含域时处理格式CheckBox.Name = "段落包含域时处理格式CheckBox"
        Me.段落包含域时处理格式CheckBox.TabIndex = 13
        Me.段落包含域时处理格式CheckBox.Text = "段落包含域时按"
        Me.段落包含域时处理格式CheckBox.UseVisualStyleBackColor = True
        '
        '段落包含域时处理格式ComboBox
        '
        Me.段落包含域时处理格式ComboBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.段落包含域时处理格式ComboBox.FormattingEnabled = True
        Me.段落包含域时处理格式ComboBox.Items.AddRange([Enum].GetNames(GetType(E_StyleIndex)))
        Me.段落包含域时处理格式ComboBox.Name = "段落包含域时处理格式ComboBox"
        Me.段落包含域时处理格式ComboBox.TabIndex = 14
        '
        '序号连续出现时处理格式CheckBox
        '
        Me.序号连续出现时处理格式CheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.序号连续出现时处理格式CheckBox.AutoSize = True
        Me.序号连续出现时处理格式CheckBox.Name = "序号连续出现时处理格式CheckBox"
        Me.序号连续出现时处理格式CheckBox.TabIndex = 15
        Me.序号连续出现时处理格式CheckBox.Text = "序号连续出现时按"
        Me.序号连续出现时处理格式CheckBox.UseVisualStyleBackColor = True
        '
        '序号连续出现时处理格式ComboBox
        '
        Me.序号连续出现时处理格式ComboBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.序号连续出现时处理格式ComboBox.FormattingEnabled = True
        Me.序号连续出现时处理格式ComboBox.Items.AddRange([Enum].GetNames(GetType(E_StyleIndex)))
        Me.序号连续出现时处理格式ComboBox.Name = "序号连续出现时处理格式ComboBox"
        Me.序号连续出现时处理格式ComboBox.TabIndex = 16
        '
        '段尾有标点时处理格式CheckBox
        '
        Me.段尾有标点时处理格式CheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.段尾有标点时处理格式CheckBox.AutoSize = True
        Me.段尾有标点时处理格式CheckBox.Name = "段尾有标点时处理格式CheckBox"
        Me.段尾有标点时处理格式CheckBox.TabIndex = 17
        Me.段尾有标点时处理格式CheckBox.Text = "段尾有以下标点时按"
        Me.段尾有标点时处理格式CheckBox.UseVisualStyleBackColor = True
        '
        '段尾标点TextBox
        '
        Me.段尾标点TextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.段尾标点TextBox.Name = "段尾标点TextBox"
        Me.判断条件TableLayoutPanel.SetColumnSpan(Me.段尾标点TextBox, 2)
        Me.段尾标点TextBox.TabIndex = 18
        '
        '段尾有标点时处理格式ComboBox
        '
        Me.段尾有标点时处理格式ComboBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.段尾有标点时处理格式ComboBox.FormattingEnabled = True
        Me.段尾有标点时处理格式ComboBox.Items.AddRange([Enum].GetNames(GetType(E_StyleIndex)))
        Me.段尾有标点时处理格式ComboBox.Name = "段尾有标点时处理格式ComboBox"
        Me.段尾有标点时处理格式ComboBox.TabIndex = 19
        '
        '段前前插入分节符号CheckBox
        '
        Me.段前前插入分节符号CheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.段前前插入分节符号CheckBox.AutoSize = True
        Me.段前前插入分节符号CheckBox.Name = "段前前插入分节符号CheckBox"
        Me.段前前插入分节符号CheckBox.TabIndex = 20
        Me.段前前插入分节符号CheckBox.Text = "段前插入分节符"
        Me.段前前插入分节符号CheckBox.UseVisualStyleBackColor = True
        '
        '首个编号前插入分节符号CheckBox
        '
        Me.首个编号前插入分节符号CheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.首个编号前插入分节符号CheckBox.AutoSize = True
        Me.首个编号前插入分节符号CheckBox.Name = "首个编号前插入分节符号CheckBox"
        Me.判断条件TableLayoutPanel.SetColumnSpan(Me.首个编号前插入分节符号CheckBox, 3)
        Me.首个编号前插入分节符号CheckBox.TabIndex = 21
        Me.首个编号前插入分节符号CheckBox.Text = "首个编号前插入分节符"
        Me.首个编号前插入分节符号CheckBox.UseVisualStyleBackColor = True
        Me.首个编号前插入分节符号CheckBox.Visible = False
        '
        '段落右对齐不处理CheckBox
        '
        Me.段落右对齐不处理CheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.段落右对齐不处理CheckBox.AutoSize = True
        Me.段落右对齐不处理CheckBox.Name = "段落右对齐不处理CheckBox"
        Me.段落右对齐不处理CheckBox.TabIndex = 22
        Me.段落右对齐不处理CheckBox.Text = "右对齐的段落不处理"
        Me.段落右对齐不处理CheckBox.UseVisualStyleBackColor = True
        '
        '段落居中对齐不处理CheckBox
        '
        Me.段落居中对齐不处理CheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.段落居中对齐不处理CheckBox.AutoSize = True
        Me.段落居中对齐不处理CheckBox.Name = "段落居中对齐不处理CheckBox"
        Me.判断条件TableLayoutPanel.SetColumnSpan(Me.段落居中对齐不处理CheckBox, 3)
        Me.段落居中对齐不处理CheckBox.TabIndex = 23
        Me.段落居中对齐不处理CheckBox.Text = "居中的段落不处理"
        Me.段落居中对齐不处理CheckBox.UseVisualStyleBackColor = True
        '
        '段落小于等于设定字号不处理CheckBox
        '
        Me.段落小于等于设定字号不处理CheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.段落小于等于设定字号不处理CheckBox.AutoSize = True
        Me.段落小于等于设定字号不处理CheckBox.Name = "段落小于等于设定字号不处理CheckBox"
        Me.段落小于等于设定字号不处理CheckBox.TabIndex = 24
        Me.段落小于等于设定字号不处理CheckBox.Text = "字号小于等于(磅)时不处理"
        Me.段落小于等于设定字号不处理CheckBox.UseVisualStyleBackColor = True
        '
        '段落小于等于设定字号值NumericUpDown
        '
        Me.段落小于等于设定字号值NumericUpDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.段落小于等于设定字号值NumericUpDown.DecimalPlaces = 1
        Me.段落小于等于设定字号值NumericUpDown.Increment = 0.5D
        Me.段落小于等于设定字号值NumericUpDown.Maximum = 1638D
        Me.段落小于等于设定字号值NumericUpDown.Name = "段落小于等于设定字号值NumericUpDown"
        Me.段落小于等于设定字号值NumericUpDown.TabIndex = 25
        '
        '段落大于等于设定字号不处理CheckBox
        '
        Me.段落大于等于设定字号不处理CheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.段落大于等于设定字号不处理CheckBox.AutoSize = True
        Me.段落大于等于设定字号不处理CheckBox.Name = "段落大于等于设定字号不处理CheckBox"
        Me.段落大于等于设定字号不处理CheckBox.TabIndex = 26
        Me.段落大于等于设定字号不处理CheckBox.Text = "字号大于等于(磅)时不处理"
        Me.段落大于等于设定字号不处理CheckBox.UseVisualStyleBackColor = True
        '
        '段落大于等于设定字号值NumericUpDown
        '
        Me.段落大于等于设定字号值NumericUpDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.段落大于等于设定字号值NumericUpDown.DecimalPlaces = 1
        Me.段落大于等于设定字号值NumericUpDown.Increment = 0.5D
        Me.段落大于等于设定字号值NumericUpDown.Maximum = 1638D
        Me.段落大于等于设定字号值NumericUpDown.Name = "段落大于等于设定字号值NumericUpDown"
        Me.段落大于等于设定字号值NumericUpDown.TabIndex = 27
        '
        '段落包含1至2级大纲不处理CheckBox
        '
        Me.段落包含1至2级大纲不处理CheckBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.段落包含1至2级大纲不处理CheckBox.AutoSize = True
        Me.段落包含1至2级大纲不处理CheckBox.Name = "段落包含1至2级大纲不处理CheckBox"
        Me.判断条件TableLayoutPanel.SetColumnSpan(Me.段落包含1至2级大纲不处理CheckBox, 4)
        Me.段落包含1至2级大纲不处理CheckBox.TabIndex = 28
        Me.段落包含1至2级大纲不处理CheckBox.Text = "段落包含1至2级大纲时不处理"
        Me.段落包含1至2级大纲不处理CheckBox.UseVisualStyleBackColor = True
        '
        '自定义字符TableLayoutPanel
        '
        Me.自定义字符TableLayoutPanel.ColumnCount = 5
        Me.自定义字符TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80!))
        Me.自定义字符TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130!))
        Me.自定义字符TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160!))
        Me.自定义字符TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96!))
        Me.自定义字符TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50!))
        Me.自定义字符TableLayoutPanel.Controls.Add(Me.自定义标签Label, 0, 0)
        Me.自定义字符TableLayoutPanel.Controls.Add(Me.自定义文本框TextBox, 1, 0)
        Me.自定义字符TableLayoutPanel.Controls.Add(Me.自定义字符首字ASCLabel, 2, 0)
        Me.自定义字符TableLayoutPanel.Controls.Add(Me.修改特征字符Button, 3, 0)
        Me.自定义字符TableLayoutPanel.Controls.Add(Me.修改特征字符Label, 4, 0)
        Me.自定义字符TableLayoutPanel.Location = New System.Drawing.Point(6, 280)
        Me.自定义字符TableLayoutPanel.Name = "自定义字符TableLayoutPanel"
        Me.自定义字符TableLayoutPanel.RowCount = 1
        Me.自定义字符TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.自定义字符TableLayoutPanel.Size = New System.Drawing.Size(516, 30)
        Me.自定义字符TableLayoutPanel.TabIndex = 29
        Me.自定义字符TableLayoutPanel.Visible = False
        '
        '自定义标签Label
        '
        Me.自定义标签Label.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.自定义标签Label.AutoSize = True
        Me.自定义标签Label.Name = "自定义标签Label"
        Me.自定义标签Label.TabIndex = 30
        Me.自定义标签Label.Text = "特征字符"
        '
        '自定义文本框TextBox
        '
        Me.自定义文本框TextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.自定义文本框TextBox.Name = "自定义文本框TextBox"
        Me.自定义文本框TextBox.TabIndex = 31
        '
        '自定义字符首字ASCLabel
        '
        Me.自定义字符首字ASCLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.自定义字符首字ASCLabel.AutoSize = True
        Me.自定义字符首字ASCLabel.Name = "自定义字符首字ASCLabel"
        Me.自定义字符首字ASCLabel.TabIndex = 32
        Me.自定义字符首字ASCLabel.Text = "Asc="
        '
        '修改特征字符Button
        '
        Me.修改特征字符Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.修改特征字符Button.Name = "修改特征字符Button"
        Me.修改特征字符Button.TabIndex = 33
        Me.修改特征字符Button.Text = "修改特征字符"
        Me.修改特征字符Button.UseVisualStyleBackColor = True
        '
        '修改特征字符Label
        '
        Me.修改特征字符Label.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.修改特征字符Label.AutoSize = True
        Me.修改特征字符Label.Name = "修改特征字符Label"
        Me.修改特征字符Label.TabIndex = 34
        Me.修改特征字符Label.Text = ""
        '
        '章节识别关键字TableLayoutPanel
        '
        Me.章节识别关键字TableLayoutPanel.ColumnCount = 4
        Me.章节识别关键字TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90!))
        Me.章节识别关键字TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150!))
        Me.章节识别关键字TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90!))
        Me.章节识别关键字TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 186!))
        Me.章节识别关键字TableLayoutPanel.Controls.Add(Me.章节识别首字Label, 0, 0)
        Me.章节识别关键字TableLayoutPanel.Controls.Add(Me.章节识别首字TextBox, 1, 0)
        Me.章节识别关键字TableLayoutPanel.Controls.Add(Me.章节识别次字Label, 2, 0)
        Me.章节识别关键字TableLayoutPanel.Controls.Add(Me.章节识别次字TextBox, 3, 0)
        Me.章节识别关键字TableLayoutPanel.Location = New System.Drawing.Point(6, 314)
        Me.章节识别关键字TableLayoutPanel.Name = "章节识别关键字TableLayoutPanel"
        Me.章节识别关键字TableLayoutPanel.RowCount = 1
        Me.章节识别关键字TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.章节识别关键字TableLayoutPanel.Size = New System.Drawing.Size(516, 30)
        Me.章节识别关键字TableLayoutPanel.TabIndex = 35
        Me.章节识别关键字TableLayoutPanel.Visible = False
        '
        '章节识别首字Label
        '
        Me.章节识别首字Label.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.章节识别首字Label.AutoSize = True
        Me.章节识别首字Label.Name = "章节识别首字Label"
        Me.章节识别首字Label.TabIndex = 36
        Me.章节识别首字Label.Text = "识别首字"
        '
        '章节识别首字TextBox
        '
        Me.章节识别首字TextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.章节识别首字TextBox.Name = "章节识别首字TextBox"
        Me.章节识别首字TextBox.ReadOnly = True
        Me.章节识别首字TextBox.TabIndex = 37
        '
        '章节识别次字Label
        '
        Me.章节识别次字Label.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.章节识别次字Label.AutoSize = True
        Me.章节识别次字Label.Name = "章节识别次字Label"
        Me.章节识别次字Label.TabIndex = 38
        Me.章节识别次字Label.Text = "识别次字"
        '
        '章节识别次字TextBox
        '
        Me.章节识别次字TextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.章节识别次字TextBox.Name = "章节识别次字TextBox"
        Me.章节识别次字TextBox.ReadOnly = True
        Me.章节识别次字TextBox.TabIndex = 39
        '
        '字体TabPage
        '
        Me.字体TabPage.Controls.Add(Me.Label2)
        Me.字体TabPage.Controls.Add(Me.中文字体FontPicker)
        Me.字体TabPage.Controls.Add(Me.Label31)
        Me.字体TabPage.Controls.Add(Me.西文字体ComboBox)
        Me.字体TabPage.Controls.Add(Me.Label32)
        Me.字体TabPage.Controls.Add(Me.颜色ColorPicker)
        Me.字体TabPage.Controls.Add(Me.序号部份单独处理_CheckBox)
        Me.字体TabPage.Controls.Add(Me.序号中文字体Label)
        Me.字体TabPage.Controls.Add(Me.序号中文字体FontPicker)
        Me.字体TabPage.Controls.Add(Me.序号西文字体Label)
        Me.字体TabPage.Controls.Add(Me.序号西文字体ComboBox)
        Me.字体TabPage.Controls.Add(Me.自动修正序号后的空格CheckBox)
        Me.字体TabPage.Controls.Add(Me.序号后空格类型ComboBox)
        Me.字体TabPage.Controls.Add(Me.序号后空格的数量NumericUpDown)
        Me.字体TabPage.Controls.Add(Me.Label33)
        Me.字体TabPage.Controls.Add(Me.至少包含一个分割符号才自动修正序号后的符号CheckBox)
        Me.字体TabPage.Controls.Add(Me.与样式关联CheckBox)
        Me.字体TabPage.Controls.Add(Me.ShapeContainer6)
        Me.字体TabPage.Location = New System.Drawing.Point(4, 26)
        Me.字体TabPage.Name = "字体TabPage"
        Me.字体TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.字体TabPage.Size = New System.Drawing.Size(528, 354)
        Me.字体TabPage.Text = "字体"
        Me.字体TabPage.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "中文字体"
        '
        '中文字体FontPicker
        '
        Me.中文字体FontPicker.Location = New System.Drawing.Point(100, 10)
        Me.中文字体FontPicker.Name = "中文字体FontPicker"
        Me.中文字体FontPicker.Size = New System.Drawing.Size(320, 24)
        Me.中文字体FontPicker.TabIndex = 41
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(12, 47)
        Me.Label31.Name = "Label31"
        Me.Label31.TabIndex = 42
        Me.Label31.Text = "西文字体"
        '
        '西文字体ComboBox
        '
        Me.西文字体ComboBox.Location = New System.Drawing.Point(100, 43)
        Me.西文字体ComboBox.Name = "西文字体ComboBox"
        Me.西文字体ComboBox.Size = New System.Drawing.Size(320, 22)
        Me.西文字体ComboBox.TabIndex = 43
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(12, 79)
        Me.Label32.Name = "Label32"
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "字体颜色"
        '
        '颜色ColorPicker
        '
        Me.颜色ColorPicker.ContextMenuStrip = Me.提取颜色ContextMenuStrip
        Me.颜色ColorPicker.Location = New System.Drawing.Point(100, 75)
        Me.颜色ColorPicker.Name = "颜色ColorPicker"
        Me.颜色ColorPicker.Size = New System.Drawing.Size(150, 22)
        Me.颜色ColorPicker.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.颜色ColorPicker, "右键单击：从文中选定的文字提取颜色")
        '
        '序号部份单独处理_CheckBox
        '
        Me.序号部份单独处理_CheckBox.AutoSize = True
        Me.序号部份单独处理_CheckBox.Location = New System.Drawing.Point(12, 118)
        Me.序号部份单独处理_CheckBox.Name = "序号部份单独处理_CheckBox"
        Me.序号部份单独处理_CheckBox.TabIndex = 46
        Me.序号部份单独处理_CheckBox.Text = "序号部分单独设置字体"
        Me.序号部份单独处理_CheckBox.UseVisualStyleBackColor = True
        '
        '序号中文字体Label
        '
        Me.序号中文字体Label.AutoSize = True
        Me.序号中文字体Label.Cursor = System.Windows.Forms.Cursors.Hand
        Me.序号中文字体Label.Location = New System.Drawing.Point(12, 153)
        Me.序号中文字体Label.Name = "序号中文字体Label"
        Me.序号中文字体Label.TabIndex = 47
        Me.序号中文字体Label.Text = "序号中文字体"
        Me.ToolTip1.SetToolTip(Me.序号中文字体Label, "单击：与中文字体相同")
        '
        '序号中文字体FontPicker
        '
        Me.序号中文字体FontPicker.Location = New System.Drawing.Point(100, 148)
        Me.序号中文字体FontPicker.Name = "序号中文字体FontPicker"
        Me.序号中文字体FontPicker.Size = New System.Drawing.Size(320, 24)
        Me.序号中文字体FontPicker.TabIndex = 48
        '
        '序号西文字体Label
        '
        Me.序号西文字体Label.AutoSize = True
        Me.序号西文字体Label.Cursor = System.Windows.Forms.Cursors.Hand
        Me.序号西文字体Label.Location = New System.Drawing.Point(12, 185)
        Me.序号西文字体Label.Name = "序号西文字体Label"
        Me.序号西文字体Label.TabIndex = 49
        Me.序号西文字体Label.Text = "序号西文字体"
        Me.ToolTip1.SetToolTip(Me.序号西文字体Label, "单击：与西文字体相同")
        '
        '序号西文字体ComboBox
        '
        Me.序号西文字体ComboBox.Location = New System.Drawing.Point(100, 181)
        Me.序号西文字体ComboBox.Name = "序号西文字体ComboBox"
        Me.序号西文字体ComboBox.Size = New System.Drawing.Size(320, 22)
        Me.序号西文字体ComboBox.TabIndex = 50
        '
        '自动修正序号后的空格CheckBox
        '
        Me.自动修正序号后的空格CheckBox.AutoSize = True
        Me.自动修正序号后的空格CheckBox.Location = New System.Drawing.Point(12, 228)
        Me.自动修正序号后的空格CheckBox.Name = "自动修正序号后的空格CheckBox"
        Me.自动修正序号后的空格CheckBox.TabIndex = 51
        Me.自动修正序号后的空格CheckBox.Text = "自动修正序号后的空格为"
        Me.自动修正序号后的空格CheckBox.UseVisualStyleBackColor = True
        '
        '序号后空格类型ComboBox
        '
        Me.序号后空格类型ComboBox.FormattingEnabled = True
        Me.序号后空格类型ComboBox.Items.AddRange(New Object() {"不要任何符号", "全角空格", "制表符号", "半角空格", "全角点．", "半角点.", "全角冒号：", "半角冒号:", "顿号、"})
        Me.序号后空格类型ComboBox.Location = New System.Drawing.Point(190, 226)
        Me.序号后空格类型ComboBox.Name = "序号后空格类型ComboBox"
        Me.序号后空格类型ComboBox.Size = New System.Drawing.Size(130, 22)
        Me.序号后空格类型ComboBox.TabIndex = 52
        '
        '序号后空格的数量NumericUpDown
        '
        Me.序号后空格的数量NumericUpDown.Location = New System.Drawing.Point(330, 226)
        Me.序号后空格的数量NumericUpDown.Maximum = 10D
        Me.序号后空格的数量NumericUpDown.Name = "序号后空格的数量NumericUpDown"
        Me.序号后空格的数量NumericUpDown.Size = New System.Drawing.Size(50, 22)
        Me.序号后空格的数量NumericUpDown.TabIndex = 53
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(386, 230)
        Me.Label33.Name = "Label33"
        Me.Label33.TabIndex = 54
        Me.Label33.Text = "个"
        '
        '至少包含一个分割符号才自动修正序号后的符号CheckBox
        '
        Me.至少包含一个分割符号才自动修正序号后的符号CheckBox.AutoSize = True
        Me.至少包含一个分割符号才自动修正序号后的符号CheckBox.Location = New System.Drawing.Point(12, 256)
        Me.至少包含一个分割符号才自动修正序号后的符号CheckBox.Name = "至少包含一个分割符号才自动修正序号后的符号CheckBox"
        Me.至少包含一个分割符号才自动修正序号后的符号CheckBox.TabIndex = 55
        Me.至少包含一个分割符号才自动修正序号后的符号CheckBox.Text = "至少包含一个分隔符号才自动修正序号后的符号"
        Me.至少包含一个分割符号才自动修正序号后的符号CheckBox.UseVisualStyleBackColor = True
        Me.至少包含一个分割符号才自动修正序号后的符号CheckBox.Visible = False
        '
        '与样式关联CheckBox
        '
        Me.与样式关联CheckBox.AutoSize = True
        Me.与样式关联CheckBox.Location = New System.Drawing.Point(12, 302)
        Me.与样式关联CheckBox.Name = "与样式关联CheckBox"
        Me.与样式关联CheckBox.TabIndex = 56
        Me.与样式关联CheckBox.Text = "与样式关联"
        Me.与样式关联CheckBox.UseVisualStyleBackColor = True
        '
        'ShapeContainer6
        '
        Me.ShapeContainer6.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer6.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer6.Name = "ShapeContainer6"
        Me.ShapeContainer6.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape10, Me.LineShape11, Me.LineShape12})
        Me.ShapeContainer6.Size = New System.Drawing.Size(522, 348)
        Me.ShapeContainer6.TabIndex = 57
        Me.ShapeContainer6.TabStop = False
        '
        'LineShape10
        '
        Me.LineShape10.Name = "LineShape10"
        Me.LineShape10.X1 = 12
        Me.LineShape10.X2 = 510
        Me.LineShape10.Y1 = 108
        Me.LineShape10.Y2 = 108
        '
        'LineShape11
        '
        Me.LineShape11.Name = "LineShape11"
        Me.LineShape11.X1 = 12
        Me.LineShape11.X2 = 510
        Me.LineShape11.Y1 = 214
        Me.LineShape11.Y2 = 214
        '
        'LineShape12
        '
        Me.LineShape12.Name = "LineShape12"
        Me.LineShape12.X1 = 12
        Me.LineShape12.X2 = 510
        Me.LineShape12.Y1 = 290
        Me.LineShape12.Y2 = 290
        '
        '段落TabPage
        '
        Me.段落TabPage.Controls.Add(Me.Label1)
        Me.段落TabPage.Controls.Add(Me.对齐方式ComboBox)
        Me.段落TabPage.Controls.Add(Me.Label10)
        Me.段落TabPage.Controls.Add(Me.大纲级别ComboBox)
        Me.段落TabPage.Controls.Add(Me.Label9)
        Me.段落TabPage.Controls.Add(Me.左缩进ComboBox)
        Me.段落TabPage.Controls.Add(Me.左缩进NumericUpDown)
        Me.段落TabPage.Controls.Add(Me.特殊格式ComboBox)
        Me.段落TabPage.Controls.Add(Me.特殊格式NumericUpDown)
        Me.段落TabPage.Controls.Add(Me.特殊格式缩进单位ComboBox)
        Me.段落TabPage.Controls.Add(Me.右缩进ComboBox)
        Me.段落TabPage.Controls.Add(Me.右缩进NumericUpDown)
        Me.段落TabPage.Controls.Add(Me.自动调整右缩进CheckBox)
        Me.段落TabPage.Controls.Add(Me.Label4)
        Me.段落TabPage.Controls.Add(Me.段前距ComboBox)
        Me.段落TabPage.Controls.Add(Me.段前距NumericUpDown)
        Me.段落TabPage.Controls.Add(Me.Label3)
        Me.段落TabPage.Controls.Add(Me.行距ComboBox)
        Me.段落TabPage.Controls.Add(Me.段后距ComboBox)
        Me.段落TabPage.Controls.Add(Me.段后距NumericUpDown)
        Me.段落TabPage.Controls.Add(Me.行距NumericUpDown)
        Me.段落TabPage.Controls.Add(Me.多倍或固定行距Label)
        Me.段落TabPage.Controls.Add(Me.对齐网格CheckBox)
        Me.段落TabPage.Controls.Add(Me.ShapeContainer5)
        Me.段落TabPage.Location = New System.Drawing.Point(4, 26)
        Me.段落TabPage.Name = "段落TabPage"
        Me.段落TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.段落TabPage.Size = New System.Drawing.Size(528, 354)
        Me.段落TabPage.Text = "缩进和间距"
        Me.段落TabPage.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 58
        Me.Label1.Text = "对齐方式"
        '
        '对齐方式ComboBox
        '
        Me.对齐方式ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.对齐方式ComboBox.FormattingEnabled = True
        Me.对齐方式ComboBox.Items.AddRange(New Object() {"左对齐", "居中", "右对齐", "两端对齐", "分散对齐", "不处理对齐"})
        Me.对齐方式ComboBox.Location = New System.Drawing.Point(90, 11)
        Me.对齐方式ComboBox.Name = "对齐方式ComboBox"
        Me.对齐方式ComboBox.Size = New System.Drawing.Size(120, 22)
        Me.对齐方式ComboBox.TabIndex = 59
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(260, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 60
        Me.Label10.Text = "大纲级别"
        '
        '大纲级别ComboBox
        '
        Me.大纲级别ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.大纲级别ComboBox.FormattingEnabled = True
        Me.大纲级别ComboBox.Items.AddRange(New Object() {"第1级", "第2级", "第3级", "第4级", "第5级", "第6级", "第7级", "第8级", "第9级", "正文文本"})
        Me.大纲级别ComboBox.Location = New System.Drawing.Point(340, 11)
        Me.大纲级别ComboBox.Name = "大纲级别ComboBox"
        Me.大纲级别ComboBox.Size = New System.Drawing.Size(120, 22)
        Me.大纲级别ComboBox.TabIndex = 61
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 62
        Me.Label9.Text = "缩进"
        '
        '左缩进ComboBox
        '
        Me.左缩进ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.左缩进ComboBox.FormattingEnabled = True
        Me.左缩进ComboBox.Items.AddRange(New Object() {"左(字符)", "左(厘米)"})
        Me.左缩进ComboBox.SelectedIndex = 0
        Me.左缩进ComboBox.Location = New System.Drawing.Point(12, 78)
        Me.左缩进ComboBox.Name = "左缩进ComboBox"
        Me.左缩进ComboBox.Size = New System.Drawing.Size(90, 22)
        Me.左缩进ComboBox.TabIndex = 63
        '
        '左缩进NumericUpDown
        '
        Me.左缩进NumericUpDown.DecimalPlaces = 2
        Me.左缩进NumericUpDown.Increment = 0.5D
        Me.左缩进NumericUpDown.Location = New System.Drawing.Point(108, 78)
        Me.左缩进NumericUpDown.Maximum = 300D
        Me.左缩进NumericUpDown.Minimum = -300D
        Me.左缩进NumericUpDown.Name = "左缩进NumericUpDown"
        Me.左缩进NumericUpDown.Size = New System.Drawing.Size(70, 22)
        Me.左缩进NumericUpDown.TabIndex = 64
        '
        '特殊格式ComboBox
        '
        Me.特殊格式ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.特殊格式ComboBox.FormattingEnabled = True
        Me.特殊格式ComboBox.Items.AddRange(New Object() {"无缩进", "首行缩进", "悬挂缩进"})
        Me.特殊格式ComboBox.Location = New System.Drawing.Point(260, 78)
        Me.特殊格式ComboBox.Name = "特殊格式ComboBox"
        Me.特殊格式ComboBox.Size = New System.Drawing.Size(90, 22)
        Me.特殊格式ComboBox.TabIndex = 65
        '
        '特殊格式NumericUpDown
        '
        Me.特殊格式NumericUpDown.DecimalPlaces = 2
        Me.特殊格式NumericUpDown.Increment = 0.5D
        Me.特殊格式NumericUpDown.Location = New System.Drawing.Point(356, 78)
        Me.特殊格式NumericUpDown.Maximum = 300D
        Me.特殊格式NumericUpDown.Minimum = -300D
        Me.特殊格式NumericUpDown.Name = "特殊格式NumericUpDown"
        Me.特殊格式NumericUpDown.Size = New System.Drawing.Size(70, 22)
        Me.特殊格式NumericUpDown.TabIndex = 66
        '
        '特殊格式缩进单位ComboBox
        '
        Me.特殊格式缩进单位ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.特殊格式缩进单位ComboBox.FormattingEnabled = True
        Me.特殊格式缩进单位ComboBox.Items.AddRange(New Object() {"缩进(字符)", "缩进(厘米)"})
        Me.特殊格式缩进单位ComboBox.SelectedIndex = 0
        Me.特殊格式缩进单位ComboBox.Location = New System.Drawing.Point(432, 78)
        Me.特殊格式缩进单位ComboBox.Name = "特殊格式缩进单位ComboBox"
        Me.特殊格式缩进单位ComboBox.Size = New System.Drawing.Size(88, 22)
        Me.特殊格式缩进单位ComboBox.TabIndex = 67
        '
        '右缩进ComboBox
        '
        Me.右缩进ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.右缩进ComboBox.FormattingEnabled = True
        Me.右缩进ComboBox.Items.AddRange(New Object() {"右(字符)", "右(厘米)"})
        Me.右缩进ComboBox.SelectedIndex = 0
        Me.右缩进ComboBox.Location = New System.Drawing.Point(12, 108)
        Me.右缩进ComboBox.Name = "右缩进ComboBox"
        Me.右缩进ComboBox.Size = New System.Drawing.Size(90, 22)
        Me.右缩进ComboBox.TabIndex = 68
        '
        '右缩进NumericUpDown
        '
        Me.右缩进NumericUpDown.DecimalPlaces = 2
        Me.右缩进NumericUpDown.Increment = 0.5D
        Me.右缩进NumericUpDown.Location = New System.Drawing.Point(108, 108)
        Me.右缩进NumericUpDown.Maximum = 300D
        Me.右缩进NumericUpDown.Minimum = -300D
        Me.右缩进NumericUpDown.Name = "右缩进NumericUpDown"
        Me.右缩进NumericUpDown.Size = New System.Drawing.Size(70, 22)
        Me.右缩进NumericUpDown.TabIndex = 69
        '
        '自动调整右缩进CheckBox
        '
        Me.自动调整右缩进CheckBox.AutoSize = True
        Me.自动调整右缩进CheckBox.Location = New System.Drawing.Point(12, 138)
        Me.自动调整右缩进CheckBox.Name = "自动调整右缩进CheckBox"
        Me.自动调整右缩进CheckBox.TabIndex = 70
        Me.自动调整右缩进CheckBox.Text = "如果定义了文档网格，则自动调整右缩进"
        Me.自动调整右缩进CheckBox.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 178)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "间距"
        '
        '段前距ComboBox
        '
        Me.段前距ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.段前距ComboBox.FormattingEnabled = True
        Me.段前距ComboBox.Items.AddRange(New Object() {"段前(行)", "段前(磅)", "段前自动"})
        Me.段前距ComboBox.SelectedIndex = 0
        Me.段前距ComboBox.Location = New System.Drawing.Point(12, 200)
        Me.段前距ComboBox.Name = "段前距ComboBox"
        Me.段前距ComboBox.Size = New System.Drawing.Size(90, 22)
        Me.段前距ComboBox.TabIndex = 72
        '
        '段前距NumericUpDown
        '
        Me.段前距NumericUpDown.DecimalPlaces = 2
        Me.段前距NumericUpDown.Increment = 0.5D
        Me.段前距NumericUpDown.Location = New System.Drawing.Point(108, 200)
        Me.段前距NumericUpDown.Maximum = 300D
        Me.段前距NumericUpDown.Name = "段前距NumericUpDown"
        Me.段前距NumericUpDown.Size = New System.Drawing.Size(70, 22)
        Me.段前距NumericUpDown.TabIndex = 73
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(260, 204)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 74
        Me.Label3.Text = "行距"
        '
        '行距ComboBox
        '
        Me.行距ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.行距ComboBox.FormattingEnabled = True
        Me.行距ComboBox.Items.AddRange(New Object() {"固定值", "最小值", "单倍行距", "1.5倍行距", "2倍行距", "多倍行距"})
        Me.行距ComboBox.Location = New System.Drawing.Point(300, 200)
        Me.行距ComboBox.Name = "行距ComboBox"
        Me.行距ComboBox.Size = New System.Drawing.Size(100, 22)
        Me.行距ComboBox.TabIndex = 75
        '
        '段后距ComboBox
        '
        Me.段后距ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.段后距ComboBox.FormattingEnabled = True
        Me.段后距ComboBox.Items.AddRange(New Object() {"段后(行)", "段后(磅)", "段后自动"})
        Me.段后距ComboBox.SelectedIndex = 0
        Me.段后距ComboBox.Location = New System.Drawing.Point(12, 230)
        Me.段后距ComboBox.Name = "段后距ComboBox"
        Me.段后距ComboBox.Size = New System.Drawing.Size(90, 22)
        Me.段后距ComboBox.TabIndex = 76
        '
        '段后距NumericUpDown
        '
        Me.段后距NumericUpDown.DecimalPlaces = 2
        Me.段后距NumericUpDown.Increment = 0.5D
        Me.段后距NumericUpDown.Location = New System.Drawing.Point(108, 230)
        Me.段后距NumericUpDown.Maximum = 300D
        Me.段后距NumericUpDown.Name = "段后距NumericUpDown"
        Me.段后距NumericUpDown.Size = New System.Drawing.Size(70, 22)
        Me.段后距NumericUpDown.TabIndex = 77
        '
        '行距NumericUpDown
        '
        Me.行距NumericUpDown.DecimalPlaces = 2
        Me.行距NumericUpDown.Increment = 0.5D
        Me.行距NumericUpDown.Location = New System.Drawing.Point(300, 230)
        Me.行距NumericUpDown.Maximum = 1200D
        Me.行距NumericUpDown.Name = "行距NumericUpDown"
        Me.行距NumericUpDown.Size = New System.Drawing.Size(70, 22)
        Me.行距NumericUpDown.TabIndex = 78
        '
        '多倍或固定行距Label
        '
        Me.多倍或固定行距Label.AutoSize = True
        Me.多倍或固定行距Label.Location = New System.Drawing.Point(376, 234)
        Me.多倍或固定行距Label.Name = "多倍或固定行距Label"
        Me.多倍或固定行距Label.TabIndex = 79
        Me.多倍或固定行距Label.Text = "磅"
        '
        '对齐网格CheckBox
        '
        Me.对齐网格CheckBox.AutoSize = True
        Me.对齐网格CheckBox.Location = New System.Drawing.Point(12, 262)
        Me.对齐网格CheckBox.Name = "对齐网格CheckBox"
        Me.对齐网格CheckBox.TabIndex = 80
        Me.对齐网格CheckBox.Text = "如果定义了文档网格，则对齐到网格"
        Me.对齐网格CheckBox.UseVisualStyleBackColor = True
        '
        'ShapeContainer5
        '
        Me.ShapeContainer5.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer5.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer5.Name = "ShapeContainer5"
        Me.ShapeContainer5.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape7, Me.LineShape8, Me.LineShape9})
        Me.ShapeContainer5.Size = New System.Drawing.Size(522, 348)
        Me.ShapeContainer5.TabIndex = 81
        Me.ShapeContainer5.TabStop = False
        '
        'LineShape7
        '
        Me.LineShape7.Name = "LineShape7"
        Me.LineShape7.X1 = 12
        Me.LineShape7.X2 = 510
        Me.LineShape7.Y1 = 46
        Me.LineShape7.Y2 = 46
        '
        'LineShape8
        '
        Me.LineShape8.Name = "LineShape8"
        Me.LineShape8.X1 = 12
        Me.LineShape8.X2 = 510
        Me.LineShape8.Y1 = 168
        Me.LineShape8.Y2 = 168
        '
        'LineShape9
        '
        Me.LineShape9.Name = "LineShape9"
        Me.LineShape9.X1 = 12
        Me.LineShape9.X2 = 510
        Me.LineShape9.Y1 = 292
        Me.LineShape9.Y2 = 292
        '
        '换页分页制表TabPage
        '
        Me.换页分页制表TabPage.Controls.Add(Me.Label15)
        Me.换页分页制表TabPage.Controls.Add(Me.孤行控制CheckBox)
        Me.换页分页制表TabPage.Controls.Add(Me.与下段同页CheckBox)
        Me.换页分页制表TabPage.Controls.Add(Me.段中不分页CheckBox)
        Me.换页分页制表TabPage.Controls.Add(Me.段前分页CheckBox)
        Me.换页分页制表TabPage.Controls.Add(Me.取消行号CheckBox)
        Me.换页分页制表TabPage.Controls.Add(Me.取消断字CheckBox)
        Me.换页分页制表TabPage.Controls.Add(Me.段落添加制表位CheckBox)
        Me.换页分页制表TabPage.Controls.Add(Me.选择题调整段落制表位TextBox)
        Me.换页分页制表TabPage.Controls.Add(Me.段落制表位对齐ComboBox)
        Me.换页分页制表TabPage.Controls.Add(Me.段落为选择题类型CheckBox)
        Me.换页分页制表TabPage.Controls.Add(Me.选择题选项GroupBox)
        Me.换页分页制表TabPage.Controls.Add(Me.ShapeContainer4)
        Me.换页分页制表TabPage.Location = New System.Drawing.Point(4, 26)
        Me.换页分页制表TabPage.Name = "换页分页制表TabPage"
        Me.换页分页制表TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.换页分页制表TabPage.Size = New System.Drawing.Size(528, 354)
        Me.换页分页制表TabPage.Text = "换行分页和制表位"
        Me.换页分页制表TabPage.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 82
        Me.Label15.Text = "分页"
        '
        '孤行控制CheckBox
        '
        Me.孤行控制CheckBox.AutoSize = True
        Me.孤行控制CheckBox.Location = New System.Drawing.Point(24, 34)
        Me.孤行控制CheckBox.Name = "孤行控制CheckBox"
        Me.孤行控制CheckBox.TabIndex = 83
        Me.孤行控制CheckBox.Text = "孤行控制"
        Me.孤行控制CheckBox.UseVisualStyleBackColor = True
        '
        '与下段同页CheckBox
        '
        Me.与下段同页CheckBox.AutoSize = True
        Me.与下段同页CheckBox.Location = New System.Drawing.Point(200, 34)
        Me.与下段同页CheckBox.Name = "与下段同页CheckBox"
        Me.与下段同页CheckBox.TabIndex = 84
        Me.与下段同页CheckBox.Text = "与下段同页"
        Me.与下段同页CheckBox.UseVisualStyleBackColor = True
        '
        '段中不分页CheckBox
        '
        Me.段中不分页CheckBox.AutoSize = True
        Me.段中不分页CheckBox.Location = New System.Drawing.Point(24, 58)
        Me.段中不分页CheckBox.Name = "段中不分页CheckBox"
        Me.段中不分页CheckBox.TabIndex = 85
        Me.段中不分页CheckBox.Text = "段中不分页"
        Me.段中不分页CheckBox.UseVisualStyleBackColor = True
        '
        '段前分页CheckBox
        '
        Me.段前分页CheckBox.AutoSize = True
        Me.段前分页CheckBox.Location = New System.Drawing.Point(200, 58)
        Me.段前分页CheckBox.Name = "段前分页CheckBox"
        Me.段前分页CheckBox.TabIndex = 86
        Me.段前分页CheckBox.Text = "段前分页"
        Me.段前分页CheckBox.UseVisualStyleBackColor = True
        '
        '取消行号CheckBox
        '
        Me.取消行号CheckBox.AutoSize = True
        Me.取消行号CheckBox.Location = New System.Drawing.Point(24, 82)
        Me.取消行号CheckBox.Name = "取消行号CheckBox"
        Me.取消行号CheckBox.TabIndex = 87
        Me.取消行号CheckBox.Text = "取消行号"
        Me.取消行号CheckBox.UseVisualStyleBackColor = True
        '
        '取消断字CheckBox
        '
        Me.取消断字CheckBox.AutoSize = True
        Me.取消断字CheckBox.Location = New System.Drawing.Point(200, 82)
        Me.取消断字CheckBox.Name = "取消断字CheckBox"
        Me.取消断字CheckBox.TabIndex = 88
        Me.取消断字CheckBox.Text = "取消断字"
        Me.取消断字CheckBox.UseVisualStyleBackColor = True
        '
        '段落添加制表位CheckBox
        '
        Me.段落添加制表位CheckBox.AutoSize = True
        Me.段落添加制表位CheckBox.Location = New System.Drawing.Point(12, 120)
        Me.段落添加制表位CheckBox.Name = "段落添加制表位CheckBox"
        Me.段落添加制表位CheckBox.TabIndex = 89
        Me.段落添加制表位CheckBox.Text = "段落添加制表位（厘米，逗号分隔）"
        Me.段落添加制表位CheckBox.UseVisualStyleBackColor = True
        '
        '选择题调整段落制表位TextBox
        '
        Me.选择题调整段落制表位TextBox.Location = New System.Drawing.Point(24, 146)
        Me.选择题调整段落制表位TextBox.Name = "选择题调整段落制表位TextBox"
        Me.选择题调整段落制表位TextBox.Size = New System.Drawing.Size(300, 22)
        Me.选择题调整段落制表位TextBox.TabIndex = 90
        '
        '段落制表位对齐ComboBox
        '
        Me.段落制表位对齐ComboBox.FormattingEnabled = True
        Me.段落制表位对齐ComboBox.Items.AddRange(New Object() {"制表位左对齐", "制表位居中", "制表位右对齐", "制表位小数点对齐", "制表位竖线对齐"})
        Me.段落制表位对齐ComboBox.Location = New System.Drawing.Point(332, 146)
        Me.段落制表位对齐ComboBox.Name = "段落制表位对齐ComboBox"
        Me.段落制表位对齐ComboBox.Size = New System.Drawing.Size(130, 22)
        Me.段落制表位对齐ComboBox.TabIndex = 91
        '
        '段落为选择题类型CheckBox
        '
        Me.段落为选择题类型CheckBox.AutoSize = True
        Me.段落为选择题类型CheckBox.Location = New System.Drawing.Point(12, 178)
        Me.段落为选择题类型CheckBox.Name = "段落为选择题类型CheckBox"
        Me.段落为选择题类型CheckBox.TabIndex = 92
        Me.段落为选择题类型CheckBox.Text = "段落为选择题类型"
        Me.段落为选择题类型CheckBox.UseVisualStyleBackColor = True
        Me.段落为选择题类型CheckBox.Visible = False
        '
        '选择题选项GroupBox
        '
        Me.选择题选项GroupBox.Controls.Add(Me.选择题强制为一行排列CheckBox)
        Me.选择题选项GroupBox.Controls.Add(Me.选择题强制为一列排列CheckBox)
        Me.选择题选项GroupBox.Controls.Add(Me.选择题按长度自动排列CheckBox)
        Me.选择题选项GroupBox.Controls.Add(Me.选择题修正制表位CheckBox)
        Me.选择题选项GroupBox.Controls.Add(Me.选择题制表位统一ComboBox)
        Me.选择题选项GroupBox.Controls.Add(Me.选择题制表位修正首行缩进2字符CheckBox)
        Me.选择题选项GroupBox.Enabled = False
        Me.选择题选项GroupBox.Location = New System.Drawing.Point(12, 202)
        Me.选择题选项GroupBox.Name = "选择题选项GroupBox"
        Me.选择题选项GroupBox.Size = New System.Drawing.Size(504, 112)
        Me.选择题选项GroupBox.TabIndex = 93
        Me.选择题选项GroupBox.Text = "选择题选项"
        Me.选择题选项GroupBox.Visible = False
        '
        '选择题强制为一行排列CheckBox
        '
        Me.选择题强制为一行排列CheckBox.AutoSize = True
        Me.选择题强制为一行排列CheckBox.Location = New System.Drawing.Point(12, 22)
        Me.选择题强制为一行排列CheckBox.Name = "选择题强制为一行排列CheckBox"
        Me.选择题强制为一行排列CheckBox.TabIndex = 94
        Me.选择题强制为一行排列CheckBox.Text = "强制为一行排列"
        Me.选择题强制为一行排列CheckBox.UseVisualStyleBackColor = True
        '
        '选择题强制为一列排列CheckBox
        '
        Me.选择题强制为一列排列CheckBox.AutoSize = True
        Me.选择题强制为一列排列CheckBox.Location = New System.Drawing.Point(170, 22)
        Me.选择题强制为一列排列CheckBox.Name = "选择题强制为一列排列CheckBox"
        Me.选择题强制为一列排列CheckBox.TabIndex = 95
        Me.选择题强制为一列排列CheckBox.Text = "强制为一列排列"
        Me.选择题强制为一列排列CheckBox.UseVisualStyleBackColor = True
        '
        '选择题按长度自动排列CheckBox
        '
        Me.选择题按长度自动排列CheckBox.AutoSize = True
        Me.选择题按长度自动排列CheckBox.Location = New System.Drawing.Point(330, 22)
        Me.选择题按长度自动排列CheckBox.Name = "选择题按长度自动排列CheckBox"
        Me.选择题按长度自动排列CheckBox.TabIndex = 96
        Me.选择题按长度自动排列CheckBox.Text = "按长度自动排列"
        Me.选择题按长度自动排列CheckBox.UseVisualStyleBackColor = True
        '
        '选择题修正制表位CheckBox
        '
        Me.选择题修正制表位CheckBox.AutoSize = True
        Me.选择题修正制表位CheckBox.Location = New System.Drawing.Point(12, 50)
        Me.选择题修正制表位CheckBox.Name = "选择题修正制表位CheckBox"
        Me.选择题修正制表位CheckBox.TabIndex = 97
        Me.选择题修正制表位CheckBox.Text = "序号前修正制表位"
        Me.选择题修正制表位CheckBox.UseVisualStyleBackColor = True
        '
        '选择题制表位统一ComboBox
        '
        Me.选择题制表位统一ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.选择题制表位统一ComboBox.FormattingEnabled = True
        Me.选择题制表位统一ComboBox.Items.AddRange(New Object() {"1个制表位2等分AB", "2个制表位3等分ABC", "3个制表位4等分ABCD", "4个制表位5等分ABCDE", "5个制表位6等分ABCDEF", "6个制表位7等分ABCDEFG"})
        Me.选择题制表位统一ComboBox.Location = New System.Drawing.Point(12, 78)
        Me.选择题制表位统一ComboBox.Name = "选择题制表位统一ComboBox"
        Me.选择题制表位统一ComboBox.Size = New System.Drawing.Size(200, 22)
        Me.选择题制表位统一ComboBox.TabIndex = 98
        '
        '选择题制表位修正首行缩进2字符CheckBox
        '
        Me.选择题制表位修正首行缩进2字符CheckBox.AutoSize = True
        Me.选择题制表位修正首行缩进2字符CheckBox.Location = New System.Drawing.Point(224, 80)
        Me.选择题制表位修正首行缩进2字符CheckBox.Name = "选择题制表位修正首行缩进2字符CheckBox"
        Me.选择题制表位修正首行缩进2字符CheckBox.TabIndex = 99
        Me.选择题制表位修正首行缩进2字符CheckBox.Text = "制表位修正首行缩进2字符"
        Me.选择题制表位修正首行缩进2字符CheckBox.UseVisualStyleBackColor = True
        '
        'ShapeContainer4
        '
        Me.ShapeContainer4.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer4.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer4.Name = "ShapeContainer4"
        Me.ShapeContainer4.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape6})
        Me.ShapeContainer4.Size = New System.Drawing.Size(522, 348)
        Me.ShapeContainer4.TabIndex = 100
        Me.ShapeContainer4.TabStop = False
        '
        'LineShape6
        '
        Me.LineShape6.Name = "LineShape6"
        Me.LineShape6.X1 = 12
        Me.LineShape6.X2 = 510
        Me.LineShape6.Y1 = 110
        Me.LineShape6.Y2 = 110
        '
        '中文板式TabPage
        '
        Me.中文板式TabPage.Controls.Add(Me.Label16)
        Me.中文板式TabPage.Controls.Add(Me.按中文习惯控制首尾字符CheckBox)
        Me.中文板式TabPage.Controls.Add(Me.允许西文在单词中间换行CheckBox)
        Me.中文板式TabPage.Controls.Add(Me.允许标点溢出边界CheckBox)
        Me.中文板式TabPage.Controls.Add(Me.Label17)
        Me.中文板式TabPage.Controls.Add(Me.允许行首标点压缩CheckBox)
        Me.中文板式TabPage.Controls.Add(Me.自动调整中文与西文间距CheckBox)
        Me.中文板式TabPage.Controls.Add(Me.自动调整中文与数字间距CheckBox)
        Me.中文板式TabPage.Controls.Add(Me.Label18)
        Me.中文板式TabPage.Controls.Add(Me.文本对齐方式ComboBox)
        Me.中文板式TabPage.Controls.Add(Me.ShapeContainer3)
        Me.中文板式TabPage.Location = New System.Drawing.Point(4, 26)
        Me.中文板式TabPage.Name = "中文板式TabPage"
        Me.中文板式TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.中文板式TabPage.Size = New System.Drawing.Size(528, 354)
        Me.中文板式TabPage.Text = "中文版式"
        Me.中文板式TabPage.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 101
        Me.Label16.Text = "换行"
        '
        '按中文习惯控制首尾字符CheckBox
        '
        Me.按中文习惯控制首尾字符CheckBox.AutoSize = True
        Me.按中文习惯控制首尾字符CheckBox.Location = New System.Drawing.Point(24, 34)
        Me.按中文习惯控制首尾字符CheckBox.Name = "按中文习惯控制首尾字符CheckBox"
        Me.按中文习惯控制首尾字符CheckBox.TabIndex = 102
        Me.按中文习惯控制首尾字符CheckBox.Text = "按中文习惯控制首尾字符"
        Me.按中文习惯控制首尾字符CheckBox.UseVisualStyleBackColor = True
        '
        '允许西文在单词中间换行CheckBox
        '
        Me.允许西文在单词中间换行CheckBox.AutoSize = True
        Me.允许西文在单词中间换行CheckBox.Location = New System.Drawing.Point(24, 58)
        Me.允许西文在单词中间换行CheckBox.Name = "允许西文在单词中间换行CheckBox"
        Me.允许西文在单词中间换行CheckBox.TabIndex = 103
        Me.允许西文在单词中间换行CheckBox.Text = "允许西文在单词中间换行"
        Me.允许西文在单词中间换行CheckBox.UseVisualStyleBackColor = True
        '
        '允许标点溢出边界CheckBox
        '
        Me.允许标点溢出边界CheckBox.AutoSize = True
        Me.允许标点溢出边界CheckBox.Location = New System.Drawing.Point(24, 82)
        Me.允许标点溢出边界CheckBox.Name = "允许标点溢出边界CheckBox"
        Me.允许标点溢出边界CheckBox.TabIndex = 104
        Me.允许标点溢出边界CheckBox.Text = "允许标点溢出边界"
        Me.允许标点溢出边界CheckBox.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(12, 120)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 105
        Me.Label17.Text = "字符间距"
        '
        '允许行首标点压缩CheckBox
        '
        Me.允许行首标点压缩CheckBox.AutoSize = True
        Me.允许行首标点压缩CheckBox.Location = New System.Drawing.Point(24, 142)
        Me.允许行首标点压缩CheckBox.Name = "允许行首标点压缩CheckBox"
        Me.允许行首标点压缩CheckBox.TabIndex = 106
        Me.允许行首标点压缩CheckBox.Text = "允许行首标点压缩"
        Me.允许行首标点压缩CheckBox.UseVisualStyleBackColor = True
        '
        '自动调整中文与西文间距CheckBox
        '
        Me.自动调整中文与西文间距CheckBox.AutoSize = True
        Me.自动调整中文与西文间距CheckBox.Location = New System.Drawing.Point(24, 166)
        Me.自动调整中文与西文间距CheckBox.Name = "自动调整中文与西文间距CheckBox"
        Me.自动调整中文与西文间距CheckBox.TabIndex = 107
        Me.自动调整中文与西文间距CheckBox.Text = "自动调整中文与西文的间距"
        Me.自动调整中文与西文间距CheckBox.UseVisualStyleBackColor = True
        '
        '自动调整中文与数字间距CheckBox
        '
        Me.自动调整中文与数字间距CheckBox.AutoSize = True
        Me.自动调整中文与数字间距CheckBox.Location = New System.Drawing.Point(24, 190)
        Me.自动调整中文与数字间距CheckBox.Name = "自动调整中文与数字间距CheckBox"
        Me.自动调整中文与数字间距CheckBox.TabIndex = 108
        Me.自动调整中文与数字间距CheckBox.Text = "自动调整中文与数字的间距"
        Me.自动调整中文与数字间距CheckBox.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 232)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 109
        Me.Label18.Text = "文本对齐方式"
        '
        '文本对齐方式ComboBox
        '
        Me.文本对齐方式ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.文本对齐方式ComboBox.FormattingEnabled = True
        Me.文本对齐方式ComboBox.Items.AddRange(New Object() {"自动", "顶端对齐", "居中", "基线对齐", "底端对齐"})
        Me.文本对齐方式ComboBox.Location = New System.Drawing.Point(110, 228)
        Me.文本对齐方式ComboBox.Name = "文本对齐方式ComboBox"
        Me.文本对齐方式ComboBox.Size = New System.Drawing.Size(120, 22)
        Me.文本对齐方式ComboBox.TabIndex = 110
        '
        'ShapeContainer3
        '
        Me.ShapeContainer3.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer3.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer3.Name = "ShapeContainer3"
        Me.ShapeContainer3.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape4, Me.LineShape5})
        Me.ShapeContainer3.Size = New System.Drawing.Size(522, 348)
        Me.ShapeContainer3.TabIndex = 111
        Me.ShapeContainer3.TabStop = False
        '
        'LineShape4
        '
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 12
        Me.LineShape4.X2 = 510
        Me.LineShape4.Y1 = 110
        Me.LineShape4.Y2 = 110
        '
        'LineShape5
        '
        Me.LineShape5.Name = "LineShape5"
        Me.LineShape5.X1 = 12
        Me.LineShape5.X2 = 510
        Me.LineShape5.Y1 = 218
        Me.LineShape5.Y2 = 218
        '
        '特殊格式TabPage
        '
        Me.特殊格式TabPage.Controls.Add(Me.需要整段保留的局部特殊格式GroupBox)
        Me.特殊格式TabPage.Controls.Add(Me.颜色不同CheckBox)
        Me.特殊格式TabPage.Controls.Add(Me.中文不同CheckBox)
        Me.特殊格式TabPage.Controls.Add(Me.字号不同CheckBox)
        Me.特殊格式TabPage.Controls.Add(Me.ShapeContainer2)
        Me.特殊格式TabPage.Location = New System.Drawing.Point(4, 26)
        Me.特殊格式TabPage.Name = "特殊格式TabPage"
        Me.特殊格式TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.特殊格式TabPage.Size = New System.Drawing.Size(528, 354)
        Me.特殊格式TabPage.Text = "特殊格式"
        Me.特殊格式TabPage.UseVisualStyleBackColor = True
        '
        '需要整段保留的局部特殊格式GroupBox
        '
        Me.需要整段保留的局部特殊格式GroupBox.Controls.Add(Me.保留上标CheckBox)
        Me.需要整段保留的局部特殊格式GroupBox.Controls.Add(Me.保留下标CheckBox)
        Me.需要整段保留的局部特殊格式GroupBox.Controls.Add(Me.保留斜体CheckBox)
        Me.需要整段保留的局部特殊格式GroupBox.Controls.Add(Me.保留加粗CheckBox)
        Me.需要整段保留的局部特殊格式GroupBox.Controls.Add(Me.保留下划线CheckBox)
        Me.需要整段保留的局部特殊格式GroupBox.Controls.Add(Me.保留删除线CheckBox)
        Me.需要整段保留的局部特殊格式GroupBox.Location = New System.Drawing.Point(12, 12)
        Me.需要整段保留的局部特殊格式GroupBox.Name = "需要整段保留的局部特殊格式GroupBox"
        Me.需要整段保留的局部特殊格式GroupBox.Size = New System.Drawing.Size(504, 90)
        Me.需要整段保留的局部特殊格式GroupBox.TabIndex = 112
        Me.需要整段保留的局部特殊格式GroupBox.Text = "需要整段保留的局部特殊格式"
        '
        '保留上标CheckBox
        '
        Me.保留上标CheckBox.AutoSize = True
        Me.保留上标CheckBox.Location = New System.Drawing.Point(16, 24)
        Me.保留上标CheckBox.Name = "保留上标CheckBox"
        Me.保留上标CheckBox.TabIndex = 113
        Me.保留上标CheckBox.Text = "保留上标"
        Me.保留上标CheckBox.UseVisualStyleBackColor = True
        '
        '保留下标CheckBox
        '
        Me.保留下标CheckBox.AutoSize = True
        Me.保留下标CheckBox.Location = New System.Drawing.Point(176, 24)
        Me.保留下标CheckBox.Name = "保留下标CheckBox"
        Me.保留下标CheckBox.TabIndex = 114
        Me.保留下标CheckBox.Text = "保留下标"
        Me.保留下标CheckBox.UseVisualStyleBackColor = True
        '
        '保留斜体CheckBox
        '
        Me.保留斜体CheckBox.AutoSize = True
        Me.保留斜体CheckBox.Location = New System.Drawing.Point(336, 24)
        Me.保留斜体CheckBox.Name = "保留斜体CheckBox"
        Me.保留斜体CheckBox.TabIndex = 115
        Me.保留斜体CheckBox.Text = "保留斜体"
        Me.保留斜体CheckBox.UseVisualStyleBackColor = True
        '
        '保留加粗CheckBox
        '
        Me.保留加粗CheckBox.AutoSize = True
        Me.保留加粗CheckBox.Location = New System.Drawing.Point(16, 54)
        Me.保留加粗CheckBox.Name = "保留加粗CheckBox"
        Me.保留加粗CheckBox.TabIndex = 116
        Me.保留加粗CheckBox.Text = "保留加粗"
        Me.保留加粗CheckBox.UseVisualStyleBackColor = True
        '
        '保留下划线CheckBox
        '
        Me.保留下划线CheckBox.AutoSize = True
        Me.保留下划线CheckBox.Location = New System.Drawing.Point(176, 54)
        Me.保留下划线CheckBox.Name = "保留下划线CheckBox"
        Me.保留下划线CheckBox.TabIndex = 117
        Me.保留下划线CheckBox.Text = "保留下划线"
        Me.保留下划线CheckBox.UseVisualStyleBackColor = True
        '
        '保留删除线CheckBox
        '
        Me.保留删除线CheckBox.AutoSize = True
        Me.保留删除线CheckBox.Location = New System.Drawing.Point(336, 54)
        Me.保留删除线CheckBox.Name = "保留删除线CheckBox"
        Me.保留删除线CheckBox.TabIndex = 118
        Me.保留删除线CheckBox.Text = "保留删除线"
        Me.保留删除线CheckBox.UseVisualStyleBackColor = True
        '
        '颜色不同CheckBox
        '
        Me.颜色不同CheckBox.AutoSize = True
        Me.颜色不同CheckBox.Location = New System.Drawing.Point(28, 128)
        Me.颜色不同CheckBox.Name = "颜色不同CheckBox"
        Me.颜色不同CheckBox.TabIndex = 119
        Me.颜色不同CheckBox.Text = "颜色不同"
        Me.颜色不同CheckBox.UseVisualStyleBackColor = True
        '
        '中文不同CheckBox
        '
        Me.中文不同CheckBox.AutoSize = True
        Me.中文不同CheckBox.Location = New System.Drawing.Point(188, 128)
        Me.中文不同CheckBox.Name = "中文不同CheckBox"
        Me.中文不同CheckBox.TabIndex = 120
        Me.中文不同CheckBox.Text = "中文不同"
        Me.中文不同CheckBox.UseVisualStyleBackColor = True
        '
        '字号不同CheckBox
        '
        Me.字号不同CheckBox.AutoSize = True
        Me.字号不同CheckBox.Location = New System.Drawing.Point(348, 128)
        Me.字号不同CheckBox.Name = "字号不同CheckBox"
        Me.字号不同CheckBox.TabIndex = 121
        Me.字号不同CheckBox.Text = "字号不同"
        Me.字号不同CheckBox.UseVisualStyleBackColor = True
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape14})
        Me.ShapeContainer2.Size = New System.Drawing.Size(522, 348)
        Me.ShapeContainer2.TabIndex = 122
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape14
        '
        Me.LineShape14.Name = "LineShape14"
        Me.LineShape14.X1 = 12
        Me.LineShape14.X2 = 510
        Me.LineShape14.Y1 = 116
        Me.LineShape14.Y2 = 116
        '
        '复制转移TabPage
        '
        Me.复制转移TabPage.Controls.Add(Me.Label5)
        Me.复制转移TabPage.Controls.Add(Me.复制格式TableLayoutPanel)
        Me.复制转移TabPage.Controls.Add(Me.Label12)
        Me.复制转移TabPage.Controls.Add(Me.选定样式ComboBox)
        Me.复制转移TabPage.Controls.Add(Me.从样式导入Button)
        Me.复制转移TabPage.Controls.Add(Me.复制到样式Button)
        Me.复制转移TabPage.Controls.Add(Me.ShapeContainer1)
        Me.复制转移TabPage.Location = New System.Drawing.Point(4, 26)
        Me.复制转移TabPage.Name = "复制转移TabPage"
        Me.复制转移TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.复制转移TabPage.Size = New System.Drawing.Size(528, 354)
        Me.复制转移TabPage.Text = "复制转移"
        Me.复制转移TabPage.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 123
        Me.Label5.Text = "预设格式（单击左列按钮编辑该格式）"
        '
        '复制格式TableLayoutPanel
        '
        Me.复制格式TableLayoutPanel.ColumnCount = 3
        Me.复制格式TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.复制格式TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.复制格式TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.复制格式TableLayoutPanel.Controls.Add(Me.自定义13Button, 0, 0)
        Me.复制格式TableLayoutPanel.Controls.Add(Me.复制到自定义1Button, 1, 0)
        Me.复制格式TableLayoutPanel.Controls.Add(Me.从自定义1导入Button, 2, 0)
        Me.复制格式TableLayoutPanel.Controls.Add(Me.自定义14Button, 0, 1)
        Me.复制格式TableLayoutPanel.Controls.Add(Me.复制到自定义2Button, 1, 1)
        Me.复制格式TableLayoutPanel.Controls.Add(Me.从自定义2导入Button, 2, 1)
        Me.复制格式TableLayoutPanel.Controls.Add(Me.自定义15Button, 0, 2)
        Me.复制格式TableLayoutPanel.Controls.Add(Me.复制到自定义3Button, 1, 2)
        Me.复制格式TableLayoutPanel.Controls.Add(Me.从自定义3导入Button, 2, 2)
        Me.复制格式TableLayoutPanel.Controls.Add(Me.正文文本Button, 0, 3)
        Me.复制格式TableLayoutPanel.Controls.Add(Me.从正文文本导入Button, 2, 3)
        Me.复制格式TableLayoutPanel.Location = New System.Drawing.Point(12, 30)
        Me.复制格式TableLayoutPanel.Name = "复制格式TableLayoutPanel"
        Me.复制格式TableLayoutPanel.RowCount = 4
        Me.复制格式TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.复制格式TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.复制格式TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.复制格式TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25!))
        Me.复制格式TableLayoutPanel.Size = New System.Drawing.Size(504, 128)
        Me.复制格式TableLayoutPanel.TabIndex = 124
        '
        '自定义13Button
        '
        Me.自定义13Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.自定义13Button.Name = "自定义13Button"
        Me.自定义13Button.TabIndex = 125
        Me.自定义13Button.Text = "自定义13"
        Me.自定义13Button.UseVisualStyleBackColor = True
        '
        '复制到自定义1Button
        '
        Me.复制到自定义1Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.复制到自定义1Button.Name = "复制到自定义1Button"
        Me.复制到自定义1Button.TabIndex = 126
        Me.复制到自定义1Button.Text = "复制到自定义13"
        Me.复制到自定义1Button.UseVisualStyleBackColor = True
        '
        '从自定义1导入Button
        '
        Me.从自定义1导入Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.从自定义1导入Button.Name = "从自定义1导入Button"
        Me.从自定义1导入Button.TabIndex = 127
        Me.从自定义1导入Button.Text = "从自定义13导入"
        Me.从自定义1导入Button.UseVisualStyleBackColor = True
        '
        '自定义14Button
        '
        Me.自定义14Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.自定义14Button.Name = "自定义14Button"
        Me.自定义14Button.TabIndex = 128
        Me.自定义14Button.Text = "自定义14"
        Me.自定义14Button.UseVisualStyleBackColor = True
        '
        '复制到自定义2Button
        '
        Me.复制到自定义2Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.复制到自定义2Button.Name = "复制到自定义2Button"
        Me.复制到自定义2Button.TabIndex = 129
        Me.复制到自定义2Button.Text = "复制到自定义14"
        Me.复制到自定义2Button.UseVisualStyleBackColor = True
        '
        '从自定义2导入Button
        '
        Me.从自定义2导入Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.从自定义2导入Button.Name = "从自定义2导入Button"
        Me.从自定义2导入Button.TabIndex = 130
        Me.从自定义2导入Button.Text = "从自定义14导入"
        Me.从自定义2导入Button.UseVisualStyleBackColor = True
        '
        '自定义15Button
        '
        Me.自定义15Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.自定义15Button.Name = "自定义15Button"
        Me.自定义15Button.TabIndex = 131
        Me.自定义15Button.Text = "自定义15"
        Me.自定义15Button.UseVisualStyleBackColor = True
        '
        '复制到自定义3Button
        '
        Me.复制到自定义3Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.复制到自定义3Button.Name = "复制到自定义3Button"
        Me.复制到自定义3Button.TabIndex = 132
        Me.复制到自定义3Button.Text = "复制到自定义15"
        Me.复制到自定义3Button.UseVisualStyleBackColor = True
        '
        '从自定义3导入Button
        '
        Me.从自定义3导入Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.从自定义3导入Button.Name = "从自定义3导入Button"
        Me.从自定义3导入Button.TabIndex = 133
        Me.从自定义3导入Button.Text = "从自定义15导入"
        Me.从自定义3导入Button.UseVisualStyleBackColor = True
        '
        '正文文本Button
        '
        Me.正文文本Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.正文文本Button.Name = "正文文本Button"
        Me.正文文本Button.TabIndex = 134
        Me.正文文本Button.Text = "正文文本"
        Me.正文文本Button.UseVisualStyleBackColor = True
        '
        '从正文文本导入Button
        '
        Me.从正文文本导入Button.Dock = System.Windows.Forms.DockStyle.Fill
        Me.从正文文本导入Button.Name = "从正文文本导入Button"
        Me.从正文文本导入Button.TabIndex = 135
        Me.从正文文本导入Button.Text = "从正文文本导入"
        Me.从正文文本导入Button.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 184)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 136
        Me.Label12.Text = "Word样式"
        '
        '选定样式ComboBox
        '
        Me.选定样式ComboBox.FormattingEnabled = True
        Me.选定样式ComboBox.Items.AddRange(New Object() {"正文", "标题 1", "标题 2", "标题 3", "标题 4", "标题 5", "标题 6", "标题 7", "标题 8", "标题 9"})
        Me.选定样式ComboBox.Location = New System.Drawing.Point(90, 180)
        Me.选定样式ComboBox.Name = "选定样式ComboBox"
        Me.选定样式ComboBox.Size = New System.Drawing.Size(200, 22)
        Me.选定样式ComboBox.TabIndex = 137
        '
        '从样式导入Button
        '
        Me.从样式导入Button.Location = New System.Drawing.Point(300, 179)
        Me.从样式导入Button.Name = "从样式导入Button"
        Me.从样式导入Button.Size = New System.Drawing.Size(100, 25)
        Me.从样式导入Button.TabIndex = 138
        Me.从样式导入Button.Text = "从样式导入"
        Me.从样式导入Button.UseVisualStyleBackColor = True
        '
        '复制到样式Button
        '
        Me.复制到样式Button.Location = New System.Drawing.Point(408, 179)
        Me.复制到样式Button.Name = "复制到样式Button"
        Me.复制到样式Button.Size = New System.Drawing.Size(100, 25)
        Me.复制到样式Button.TabIndex = 139
        Me.复制到样式Button.Text = "复制到样式"
        Me.复制到样式Button.UseVisualStyleBackColor = True
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1, Me.LineShape13})
        Me.ShapeContainer1.Size = New System.Drawing.Size(522, 348)
        Me.ShapeContainer1.TabIndex = 140
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 12
        Me.LineShape1.X2 = 510
        Me.LineShape1.Y1 = 168
        Me.LineShape1.Y2 = 168
        '
        'LineShape13
        '
        Me.LineShape13.Name = "LineShape13"
        Me.LineShape13.X1 = 12
        Me.LineShape13.X2 = 510
        Me.LineShape13.Y1 = 216
        Me.LineShape13.Y2 = 216
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel.ColumnCount = 3
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel.Controls.Add(Me.文中提取Button, 0, 0)
        Me.TableLayoutPanel.Controls.Add(Me.OK_Button, 1, 0)
        Me.TableLayoutPanel.Controls.Add(Me.Cancel_Button, 2, 0)
        Me.TableLayoutPanel.Location = New System.Drawing.Point(230, 456)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        Me.TableLayoutPanel.RowCount = 1
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100!))
        Me.TableLayoutPanel.Size = New System.Drawing.Size(318, 32)
        Me.TableLayoutPanel.TabIndex = 141
        '
        '文中提取Button
        '
        Me.文中提取Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.文中提取Button.Name = "文中提取Button"
        Me.文中提取Button.Size = New System.Drawing.Size(96, 25)
        Me.文中提取Button.TabIndex = 142
        Me.文中提取Button.Text = "文中提取"
        Me.文中提取Button.UseVisualStyleBackColor = True
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(96, 25)
        Me.OK_Button.TabIndex = 143
        Me.OK_Button.Text = "确定"
        Me.OK_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(96, 25)
        Me.Cancel_Button.TabIndex = 144
        Me.Cancel_Button.Text = "取消"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        '提取颜色ContextMenuStrip
        '
        Me.提取颜色ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.字体颜色ToolStripMenuItem, Me.提取突出显示颜色ToolStripMenuItem, Me.提取底纹背景色ToolStripMenuItem, Me.提取底纹前景色ToolStripMenuItem})
        Me.提取颜色ContextMenuStrip.Name = "提取颜色ContextMenuStrip"
        Me.提取颜色ContextMenuStrip.Size = New System.Drawing.Size(173, 92)
        '
        '字体颜色ToolStripMenuItem
        '
        Me.字体颜色ToolStripMenuItem.Name = "字体颜色ToolStripMenuItem"
        Me.字体颜色ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.字体颜色ToolStripMenuItem.Text = "提取字体颜色"
        '
        '提取突出显示颜色ToolStripMenuItem
        '
        Me.提取突出显示颜色ToolStripMenuItem.Name = "提取突出显示颜色ToolStripMenuItem"
        Me.提取突出显示颜色ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.提取突出显示颜色ToolStripMenuItem.Text = "提取突出显示颜色"
        '
        '提取底纹背景色ToolStripMenuItem
        '
        Me.提取底纹背景色ToolStripMenuItem.Name = "提取底纹背景色ToolStripMenuItem"
        Me.提取底纹背景色ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.提取底纹背景色ToolStripMenuItem.Text = "提取底纹背景色"
        '
        '提取底纹前景色ToolStripMenuItem
        '
        Me.提取底纹前景色ToolStripMenuItem.Name = "提取底纹前景色ToolStripMenuItem"
        Me.提取底纹前景色ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.提取底纹前景色ToolStripMenuItem.Text = "提取底纹前景色"
        '
        'ClsStyle
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(560, 496)
        Me.Controls.Add(Me.示例_Label)
        Me.Controls.Add(Me.格式设置TabControl)
        Me.Controls.Add(Me.TableLayoutPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ClsStyle"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "字体和段落格式"
        Me.复制格式TableLayoutPanel.ResumeLayout(False)
        Me.复制格式TableLayoutPanel.PerformLayout()
        Me.需要整段保留的局部特殊格式GroupBox.ResumeLayout(False)
        Me.需要整段保留的局部特殊格式GroupBox.PerformLayout()
        Me.选择题选项GroupBox.ResumeLayout(False)
        Me.选择题选项GroupBox.PerformLayout()
        Me.章节识别关键字TableLayoutPanel.ResumeLayout(False)
        Me.章节识别关键字TableLayoutPanel.PerformLayout()
        Me.自定义字符TableLayoutPanel.ResumeLayout(False)
        Me.自定义字符TableLayoutPanel.PerformLayout()
        Me.判断条件TableLayoutPanel.ResumeLayout(False)
        Me.判断条件TableLayoutPanel.PerformLayout()
        Me.处理模式TableLayoutPanel.ResumeLayout(False)
        Me.处理模式TableLayoutPanel.PerformLayout()
        Me.复制转移TabPage.ResumeLayout(False)
        Me.复制转移TabPage.PerformLayout()
        Me.特殊格式TabPage.ResumeLayout(False)
        Me.特殊格式TabPage.PerformLayout()
        Me.中文板式TabPage.ResumeLayout(False)
        Me.中文板式TabPage.PerformLayout()
        Me.换页分页制表TabPage.ResumeLayout(False)
        Me.换页分页制表TabPage.PerformLayout()
        Me.段落TabPage.ResumeLayout(False)
        Me.段落TabPage.PerformLayout()
        Me.字体TabPage.ResumeLayout(False)
        Me.字体TabPage.PerformLayout()
        Me.处理模式TabPage.ResumeLayout(False)
        Me.处理模式TabPage.PerformLayout()
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.TableLayoutPanel.PerformLayout()
        Me.格式设置TabControl.ResumeLayout(False)
        CType(Me.判断长度NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.段落小于等于设定字号值NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.段落大于等于设定字号值NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.序号后空格的数量NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.左缩进NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.特殊格式NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.右缩进NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.段前距NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.段后距NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.行距NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.提取颜色ContextMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
