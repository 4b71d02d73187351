Namespace TelvaNix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 格式板_修复特殊符号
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(格式板_修复特殊符号))
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.默认Button = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.格式板_修复特殊符号1CheckBox = New System.Windows.Forms.CheckBox()
        Me.格式板_修复特殊符号1ASCWTextBox = New System.Windows.Forms.TextBox()
        Me.格式板_修复特殊符号1例子TextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.格式板_修复特殊符号1字体ComboBox = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.格式板_修复特殊符号2ASCWTextBox = New System.Windows.Forms.TextBox()
        Me.格式板_修复特殊符号3ASCWTextBox = New System.Windows.Forms.TextBox()
        Me.格式板_修复特殊符号4ASCWTextBox = New System.Windows.Forms.TextBox()
        Me.格式板_修复特殊符号2CheckBox = New System.Windows.Forms.CheckBox()
        Me.格式板_修复特殊符号3CheckBox = New System.Windows.Forms.CheckBox()
        Me.格式板_修复特殊符号4CheckBox = New System.Windows.Forms.CheckBox()
        Me.格式板_修复特殊符号5CheckBox = New System.Windows.Forms.CheckBox()
        Me.格式板_修复特殊符号5ASCWTextBox = New System.Windows.Forms.TextBox()
        Me.格式板_修复特殊符号2例子TextBox = New System.Windows.Forms.TextBox()
        Me.格式板_修复特殊符号3例子TextBox = New System.Windows.Forms.TextBox()
        Me.格式板_修复特殊符号4例子TextBox = New System.Windows.Forms.TextBox()
        Me.格式板_修复特殊符号5例子TextBox = New System.Windows.Forms.TextBox()
        Me.格式板_修复特殊符号2字体ComboBox = New System.Windows.Forms.ComboBox()
        Me.格式板_修复特殊符号3字体ComboBox = New System.Windows.Forms.ComboBox()
        Me.格式板_修复特殊符号4字体ComboBox = New System.Windows.Forms.ComboBox()
        Me.格式板_修复特殊符号5字体ComboBox = New System.Windows.Forms.ComboBox()
        Me.格式板_修复特殊符号西文CheckBox = New System.Windows.Forms.CheckBox()
        Me.格式板_修复特殊符号中文CheckBox = New System.Windows.Forms.CheckBox()
        Me.格式板_修复特殊符号西文字体ComboBox = New System.Windows.Forms.ComboBox()
        Me.格式板_修复特殊符号中文字体ComboBox = New System.Windows.Forms.ComboBox()
        Me.提示_ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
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
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(616, 100)
        Me.TableLayoutPanel2.TabIndex = 30
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Font = New System.Drawing.Font("微软雅黑", 9.0!)
        Me.TextBox1.Location = New System.Drawing.Point(51, 3)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(562, 94)
        Me.TextBox1.TabIndex = 5
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "批量将西文全角或中文半角符号转换为西文半角或中文全角符号。"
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
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.默认Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(445, 354)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(159, 27)
        Me.TableLayoutPanel1.TabIndex = 56
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(109, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(47, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(56, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(46, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "确定"
        '
        '默认Button
        '
        Me.默认Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.默认Button.Location = New System.Drawing.Point(3, 3)
        Me.默认Button.Name = "默认Button"
        Me.默认Button.Size = New System.Drawing.Size(46, 21)
        Me.默认Button.TabIndex = 0
        Me.默认Button.Text = "默认"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 311.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 155.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号1CheckBox, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号1ASCWTextBox, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号1例子TextBox, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号1字体ComboBox, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label32, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号2ASCWTextBox, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号3ASCWTextBox, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号4ASCWTextBox, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号2CheckBox, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号3CheckBox, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号4CheckBox, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号5CheckBox, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号5ASCWTextBox, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号2例子TextBox, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号3例子TextBox, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号4例子TextBox, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号5例子TextBox, 2, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号2字体ComboBox, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号3字体ComboBox, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号4字体ComboBox, 3, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号5字体ComboBox, 3, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号西文CheckBox, 2, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号中文CheckBox, 2, 7)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号西文字体ComboBox, 3, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.格式板_修复特殊符号中文字体ComboBox, 3, 7)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 106)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 8
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(613, 229)
        Me.TableLayoutPanel3.TabIndex = 62
        '
        '格式板_修复特殊符号1CheckBox
        '
        Me.格式板_修复特殊符号1CheckBox.AutoSize = True
        Me.格式板_修复特殊符号1CheckBox.Checked = True
        Me.格式板_修复特殊符号1CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.格式板_修复特殊符号1CheckBox.Location = New System.Drawing.Point(4, 27)
        Me.格式板_修复特殊符号1CheckBox.Name = "格式板_修复特殊符号1CheckBox"
        Me.格式板_修复特殊符号1CheckBox.Size = New System.Drawing.Size(27, 16)
        Me.格式板_修复特殊符号1CheckBox.TabIndex = 63
        Me.格式板_修复特殊符号1CheckBox.Text = "1"
        Me.格式板_修复特殊符号1CheckBox.UseVisualStyleBackColor = True
        '
        '格式板_修复特殊符号1ASCWTextBox
        '
        Me.格式板_修复特殊符号1ASCWTextBox.Location = New System.Drawing.Point(38, 27)
        Me.格式板_修复特殊符号1ASCWTextBox.Name = "格式板_修复特殊符号1ASCWTextBox"
        Me.格式板_修复特殊符号1ASCWTextBox.Size = New System.Drawing.Size(305, 21)
        Me.格式板_修复特殊符号1ASCWTextBox.TabIndex = 63
        Me.格式板_修复特殊符号1ASCWTextBox.Text = ",　，"
        '
        '格式板_修复特殊符号1例子TextBox
        '
        Me.格式板_修复特殊符号1例子TextBox.BackColor = System.Drawing.SystemColors.Control
        Me.格式板_修复特殊符号1例子TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.格式板_修复特殊符号1例子TextBox.Location = New System.Drawing.Point(350, 27)
        Me.格式板_修复特殊符号1例子TextBox.Name = "格式板_修复特殊符号1例子TextBox"
        Me.格式板_修复特殊符号1例子TextBox.Size = New System.Drawing.Size(149, 21)
        Me.格式板_修复特殊符号1例子TextBox.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(350, 4)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 12)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "设置效果(双击修改)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 12)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "获得效果(添加:,换行:,[Return])"
        '
        '格式板_修复特殊符号1字体ComboBox
        '
        Me.格式板_修复特殊符号1字体ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.格式板_修复特殊符号1字体ComboBox.FormattingEnabled = True
        Me.格式板_修复特殊符号1字体ComboBox.Location = New System.Drawing.Point(506, 27)
        Me.格式板_修复特殊符号1字体ComboBox.Name = "格式板_修复特殊符号1字体ComboBox"
        Me.格式板_修复特殊符号1字体ComboBox.Size = New System.Drawing.Size(102, 20)
        Me.格式板_修复特殊符号1字体ComboBox.TabIndex = 63
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(506, 4)
        Me.Label32.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(65, 12)
        Me.Label32.TabIndex = 49
        Me.Label32.Text = "字体(必选)"
        '
        '格式板_修复特殊符号2ASCWTextBox
        '
        Me.格式板_修复特殊符号2ASCWTextBox.Location = New System.Drawing.Point(38, 59)
        Me.格式板_修复特殊符号2ASCWTextBox.Name = "格式板_修复特殊符号2ASCWTextBox"
        Me.格式板_修复特殊符号2ASCWTextBox.Size = New System.Drawing.Size(305, 21)
        Me.格式板_修复特殊符号2ASCWTextBox.TabIndex = 63
        Me.格式板_修复特殊符号2ASCWTextBox.Text = ";；"
        '
        '格式板_修复特殊符号3ASCWTextBox
        '
        Me.格式板_修复特殊符号3ASCWTextBox.Location = New System.Drawing.Point(38, 85)
        Me.格式板_修复特殊符号3ASCWTextBox.Name = "格式板_修复特殊符号3ASCWTextBox"
        Me.格式板_修复特殊符号3ASCWTextBox.Size = New System.Drawing.Size(305, 21)
        Me.格式板_修复特殊符号3ASCWTextBox.TabIndex = 63
        Me.格式板_修复特殊符号3ASCWTextBox.Text = "！："
        '
        '格式板_修复特殊符号4ASCWTextBox
        '
        Me.格式板_修复特殊符号4ASCWTextBox.Location = New System.Drawing.Point(38, 114)
        Me.格式板_修复特殊符号4ASCWTextBox.Name = "格式板_修复特殊符号4ASCWTextBox"
        Me.格式板_修复特殊符号4ASCWTextBox.Size = New System.Drawing.Size(305, 21)
        Me.格式板_修复特殊符号4ASCWTextBox.TabIndex = 63
        Me.格式板_修复特殊符号4ASCWTextBox.Text = "？＞＜"
        '
        '格式板_修复特殊符号2CheckBox
        '
        Me.格式板_修复特殊符号2CheckBox.AutoSize = True
        Me.格式板_修复特殊符号2CheckBox.Checked = True
        Me.格式板_修复特殊符号2CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.格式板_修复特殊符号2CheckBox.Location = New System.Drawing.Point(4, 59)
        Me.格式板_修复特殊符号2CheckBox.Name = "格式板_修复特殊符号2CheckBox"
        Me.格式板_修复特殊符号2CheckBox.Size = New System.Drawing.Size(27, 16)
        Me.格式板_修复特殊符号2CheckBox.TabIndex = 63
        Me.格式板_修复特殊符号2CheckBox.Text = "2"
        Me.格式板_修复特殊符号2CheckBox.UseVisualStyleBackColor = True
        '
        '格式板_修复特殊符号3CheckBox
        '
        Me.格式板_修复特殊符号3CheckBox.AutoSize = True
        Me.格式板_修复特殊符号3CheckBox.Checked = True
        Me.格式板_修复特殊符号3CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.格式板_修复特殊符号3CheckBox.Location = New System.Drawing.Point(4, 85)
        Me.格式板_修复特殊符号3CheckBox.Name = "格式板_修复特殊符号3CheckBox"
        Me.格式板_修复特殊符号3CheckBox.Size = New System.Drawing.Size(27, 16)
        Me.格式板_修复特殊符号3CheckBox.TabIndex = 63
        Me.格式板_修复特殊符号3CheckBox.Text = "3"
        Me.格式板_修复特殊符号3CheckBox.UseVisualStyleBackColor = True
        '
        '格式板_修复特殊符号4CheckBox
        '
        Me.格式板_修复特殊符号4CheckBox.AutoSize = True
        Me.格式板_修复特殊符号4CheckBox.Location = New System.Drawing.Point(4, 114)
        Me.格式板_修复特殊符号4CheckBox.Name = "格式板_修复特殊符号4CheckBox"
        Me.格式板_修复特殊符号4CheckBox.Size = New System.Drawing.Size(27, 16)
        Me.格式板_修复特殊符号4CheckBox.TabIndex = 63
        Me.格式板_修复特殊符号4CheckBox.Text = "4"
        Me.格式板_修复特殊符号4CheckBox.UseVisualStyleBackColor = True
        '
        '格式板_修复特殊符号5CheckBox
        '
        Me.格式板_修复特殊符号5CheckBox.AutoSize = True
        Me.格式板_修复特殊符号5CheckBox.Location = New System.Drawing.Point(4, 143)
        Me.格式板_修复特殊符号5CheckBox.Name = "格式板_修复特殊符号5CheckBox"
        Me.格式板_修复特殊符号5CheckBox.Size = New System.Drawing.Size(27, 16)
        Me.格式板_修复特殊符号5CheckBox.TabIndex = 63
        Me.格式板_修复特殊符号5CheckBox.Text = "5"
        Me.格式板_修复特殊符号5CheckBox.UseVisualStyleBackColor = True
        '
        '格式板_修复特殊符号5ASCWTextBox
        '
        Me.格式板_修复特殊符号5ASCWTextBox.Location = New System.Drawing.Point(38, 143)
        Me.格式板_修复特殊符号5ASCWTextBox.Name = "格式板_修复特殊符号5ASCWTextBox"
        Me.格式板_修复特殊符号5ASCWTextBox.Size = New System.Drawing.Size(305, 21)
        Me.格式板_修复特殊符号5ASCWTextBox.TabIndex = 63
        '
        '格式板_修复特殊符号2例子TextBox
        '
        Me.格式板_修复特殊符号2例子TextBox.BackColor = System.Drawing.SystemColors.Control
        Me.格式板_修复特殊符号2例子TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.格式板_修复特殊符号2例子TextBox.Location = New System.Drawing.Point(350, 59)
        Me.格式板_修复特殊符号2例子TextBox.Name = "格式板_修复特殊符号2例子TextBox"
        Me.格式板_修复特殊符号2例子TextBox.Size = New System.Drawing.Size(149, 21)
        Me.格式板_修复特殊符号2例子TextBox.TabIndex = 4
        '
        '格式板_修复特殊符号3例子TextBox
        '
        Me.格式板_修复特殊符号3例子TextBox.BackColor = System.Drawing.SystemColors.Control
        Me.格式板_修复特殊符号3例子TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.格式板_修复特殊符号3例子TextBox.Location = New System.Drawing.Point(350, 85)
        Me.格式板_修复特殊符号3例子TextBox.Name = "格式板_修复特殊符号3例子TextBox"
        Me.格式板_修复特殊符号3例子TextBox.Size = New System.Drawing.Size(149, 21)
        Me.格式板_修复特殊符号3例子TextBox.TabIndex = 4
        '
        '格式板_修复特殊符号4例子TextBox
        '
        Me.格式板_修复特殊符号4例子TextBox.BackColor = System.Drawing.SystemColors.Control
        Me.格式板_修复特殊符号4例子TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.格式板_修复特殊符号4例子TextBox.Location = New System.Drawing.Point(350, 114)
        Me.格式板_修复特殊符号4例子TextBox.Name = "格式板_修复特殊符号4例子TextBox"
        Me.格式板_修复特殊符号4例子TextBox.Size = New System.Drawing.Size(149, 21)
        Me.格式板_修复特殊符号4例子TextBox.TabIndex = 4
        '
        '格式板_修复特殊符号5例子TextBox
        '
        Me.格式板_修复特殊符号5例子TextBox.BackColor = System.Drawing.SystemColors.Control
        Me.格式板_修复特殊符号5例子TextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.格式板_修复特殊符号5例子TextBox.Location = New System.Drawing.Point(350, 143)
        Me.格式板_修复特殊符号5例子TextBox.Name = "格式板_修复特殊符号5例子TextBox"
        Me.格式板_修复特殊符号5例子TextBox.Size = New System.Drawing.Size(149, 21)
        Me.格式板_修复特殊符号5例子TextBox.TabIndex = 4
        '
        '格式板_修复特殊符号2字体ComboBox
        '
        Me.格式板_修复特殊符号2字体ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.格式板_修复特殊符号2字体ComboBox.FormattingEnabled = True
        Me.格式板_修复特殊符号2字体ComboBox.Location = New System.Drawing.Point(506, 59)
        Me.格式板_修复特殊符号2字体ComboBox.Name = "格式板_修复特殊符号2字体ComboBox"
        Me.格式板_修复特殊符号2字体ComboBox.Size = New System.Drawing.Size(102, 20)
        Me.格式板_修复特殊符号2字体ComboBox.TabIndex = 63
        '
        '格式板_修复特殊符号3字体ComboBox
        '
        Me.格式板_修复特殊符号3字体ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.格式板_修复特殊符号3字体ComboBox.FormattingEnabled = True
        Me.格式板_修复特殊符号3字体ComboBox.Location = New System.Drawing.Point(506, 85)
        Me.格式板_修复特殊符号3字体ComboBox.Name = "格式板_修复特殊符号3字体ComboBox"
        Me.格式板_修复特殊符号3字体ComboBox.Size = New System.Drawing.Size(102, 20)
        Me.格式板_修复特殊符号3字体ComboBox.TabIndex = 63
        '
        '格式板_修复特殊符号4字体ComboBox
        '
        Me.格式板_修复特殊符号4字体ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.格式板_修复特殊符号4字体ComboBox.FormattingEnabled = True
        Me.格式板_修复特殊符号4字体ComboBox.Location = New System.Drawing.Point(506, 114)
        Me.格式板_修复特殊符号4字体ComboBox.Name = "格式板_修复特殊符号4字体ComboBox"
        Me.格式板_修复特殊符号4字体ComboBox.Size = New System.Drawing.Size(102, 20)
        Me.格式板_修复特殊符号4字体ComboBox.TabIndex = 63
        '
        '格式板_修复特殊符号5字体ComboBox
        '
        Me.格式板_修复特殊符号5字体ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.格式板_修复特殊符号5字体ComboBox.FormattingEnabled = True
        Me.格式板_修复特殊符号5字体ComboBox.Location = New System.Drawing.Point(506, 143)
        Me.格式板_修复特殊符号5字体ComboBox.Name = "格式板_修复特殊符号5字体ComboBox"
        Me.格式板_修复特殊符号5字体ComboBox.Size = New System.Drawing.Size(102, 20)
        Me.格式板_修复特殊符号5字体ComboBox.TabIndex = 63
        '
        '格式板_修复特殊符号西文CheckBox
        '
        Me.格式板_修复特殊符号西文CheckBox.AutoSize = True
        Me.格式板_修复特殊符号西文CheckBox.Location = New System.Drawing.Point(350, 172)
        Me.格式板_修复特殊符号西文CheckBox.Name = "格式板_修复特殊符号西文CheckBox"
        Me.格式板_修复特殊符号西文CheckBox.Size = New System.Drawing.Size(72, 16)
        Me.格式板_修复特殊符号西文CheckBox.TabIndex = 63
        Me.格式板_修复特殊符号西文CheckBox.Text = "改西文码"
        Me.提示_ToolTip.SetToolTip(Me.格式板_修复特殊符号西文CheckBox, "不选字体时转为西文半角，选择字体后可转为西文全角")
        Me.格式板_修复特殊符号西文CheckBox.UseVisualStyleBackColor = True
        '
        '格式板_修复特殊符号中文CheckBox
        '
        Me.格式板_修复特殊符号中文CheckBox.AutoSize = True
        Me.格式板_修复特殊符号中文CheckBox.Location = New System.Drawing.Point(350, 201)
        Me.格式板_修复特殊符号中文CheckBox.Name = "格式板_修复特殊符号中文CheckBox"
        Me.格式板_修复特殊符号中文CheckBox.Size = New System.Drawing.Size(72, 16)
        Me.格式板_修复特殊符号中文CheckBox.TabIndex = 63
        Me.格式板_修复特殊符号中文CheckBox.Text = "改中文码"
        Me.提示_ToolTip.SetToolTip(Me.格式板_修复特殊符号中文CheckBox, "不选字体时转为中文全角，选择字体后可转为中文半角")
        Me.格式板_修复特殊符号中文CheckBox.UseVisualStyleBackColor = True
        '
        '格式板_修复特殊符号西文字体ComboBox
        '
        Me.格式板_修复特殊符号西文字体ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.格式板_修复特殊符号西文字体ComboBox.FormattingEnabled = True
        Me.格式板_修复特殊符号西文字体ComboBox.Location = New System.Drawing.Point(506, 172)
        Me.格式板_修复特殊符号西文字体ComboBox.Name = "格式板_修复特殊符号西文字体ComboBox"
        Me.格式板_修复特殊符号西文字体ComboBox.Size = New System.Drawing.Size(102, 20)
        Me.格式板_修复特殊符号西文字体ComboBox.TabIndex = 63
        '
        '格式板_修复特殊符号中文字体ComboBox
        '
        Me.格式板_修复特殊符号中文字体ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.格式板_修复特殊符号中文字体ComboBox.FormattingEnabled = True
        Me.格式板_修复特殊符号中文字体ComboBox.Location = New System.Drawing.Point(506, 201)
        Me.格式板_修复特殊符号中文字体ComboBox.Name = "格式板_修复特殊符号中文字体ComboBox"
        Me.格式板_修复特殊符号中文字体ComboBox.Size = New System.Drawing.Size(102, 20)
        Me.格式板_修复特殊符号中文字体ComboBox.TabIndex = 63
        '
        '格式板_修复特殊符号
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(616, 393)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "格式板_修复特殊符号"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "格式板_修复特殊符号"
        Me.TopMost = True
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents 默认Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 格式板_修复特殊符号1例子TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号1字体ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 格式板_修复特殊符号1ASCWTextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号1CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 格式板_修复特殊符号2ASCWTextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号3ASCWTextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号4ASCWTextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号2CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 格式板_修复特殊符号3CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 格式板_修复特殊符号4CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 格式板_修复特殊符号5CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 格式板_修复特殊符号5ASCWTextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号2例子TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号3例子TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号4例子TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号5例子TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号2字体ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 格式板_修复特殊符号3字体ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 格式板_修复特殊符号4字体ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 格式板_修复特殊符号5字体ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 格式板_修复特殊符号西文CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 提示_ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents 格式板_修复特殊符号中文CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 格式板_修复特殊符号西文字体ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 格式板_修复特殊符号中文字体ComboBox As System.Windows.Forms.ComboBox
End Class
End Namespace
