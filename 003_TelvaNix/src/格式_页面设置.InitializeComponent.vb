Namespace TelvaNix
Partial Class 格式_页面设置
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A tab per paper and orientation, each with a box for every measure of C_页面设置 (in mm; the
    ''' grids in lines and characters) and its 使用 switches; 文中提取, OK and Cancel below.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl With {.Name = "TabControl1", .Dock = DockStyle.Fill}
        Dim 表格 As System.Windows.Forms.TableLayoutPanel
        Me.A4竖向TabPage = New System.Windows.Forms.TabPage With {.Name = "A4竖向TabPage", .Text = "A4竖向"}
        表格 = New System.Windows.Forms.TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoScroll = True}
        Me.A4竖向_纸张宽度NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4竖向_纸张宽度NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "纸张宽度", .AutoSize = True})
        表格.Controls.Add(Me.A4竖向_纸张宽度NumericUpDown)
        Me.A4竖向_纸张高度NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4竖向_纸张高度NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "纸张高度", .AutoSize = True})
        表格.Controls.Add(Me.A4竖向_纸张高度NumericUpDown)
        Me.A4竖向_上边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4竖向_上边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "上边距", .AutoSize = True})
        表格.Controls.Add(Me.A4竖向_上边距NumericUpDown)
        Me.A4竖向_下边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4竖向_下边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "下边距", .AutoSize = True})
        表格.Controls.Add(Me.A4竖向_下边距NumericUpDown)
        Me.A4竖向_左边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4竖向_左边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "左边距", .AutoSize = True})
        表格.Controls.Add(Me.A4竖向_左边距NumericUpDown)
        Me.A4竖向_右边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4竖向_右边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "右边距", .AutoSize = True})
        表格.Controls.Add(Me.A4竖向_右边距NumericUpDown)
        Me.A4竖向_页眉NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4竖向_页眉NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "页眉", .AutoSize = True})
        表格.Controls.Add(Me.A4竖向_页眉NumericUpDown)
        Me.A4竖向_页脚NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4竖向_页脚NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "页脚", .AutoSize = True})
        表格.Controls.Add(Me.A4竖向_页脚NumericUpDown)
        Me.A4竖向_装订线边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4竖向_装订线边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "装订线边距", .AutoSize = True})
        表格.Controls.Add(Me.A4竖向_装订线边距NumericUpDown)
        Me.A4竖向_文档行网格NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4竖向_文档行网格NumericUpDown", .Maximum = 1000, .DecimalPlaces = 0}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "文档行网格", .AutoSize = True})
        表格.Controls.Add(Me.A4竖向_文档行网格NumericUpDown)
        Me.A4竖向_文档字符网格NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4竖向_文档字符网格NumericUpDown", .Maximum = 1000, .DecimalPlaces = 0}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "文档字符网格", .AutoSize = True})
        表格.Controls.Add(Me.A4竖向_文档字符网格NumericUpDown)
        Me.A4竖向_分栏间距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4竖向_分栏间距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "分栏间距", .AutoSize = True})
        表格.Controls.Add(Me.A4竖向_分栏间距NumericUpDown)
        Me.A4竖向_使用页面设置CheckBox = New System.Windows.Forms.CheckBox With {.Name = "A4竖向_使用页面设置CheckBox", .Text = "使用页面设置", .AutoSize = True}
        表格.Controls.Add(Me.A4竖向_使用页面设置CheckBox)
        Me.A4竖向_使用文档行网格CheckBox = New System.Windows.Forms.CheckBox With {.Name = "A4竖向_使用文档行网格CheckBox", .Text = "使用文档行网格", .AutoSize = True}
        表格.Controls.Add(Me.A4竖向_使用文档行网格CheckBox)
        Me.A4竖向_使用文档字符网格CheckBox = New System.Windows.Forms.CheckBox With {.Name = "A4竖向_使用文档字符网格CheckBox", .Text = "使用文档字符网格", .AutoSize = True}
        表格.Controls.Add(Me.A4竖向_使用文档字符网格CheckBox)
        Me.A4竖向_使用分栏间距CheckBox = New System.Windows.Forms.CheckBox With {.Name = "A4竖向_使用分栏间距CheckBox", .Text = "使用分栏间距", .AutoSize = True}
        表格.Controls.Add(Me.A4竖向_使用分栏间距CheckBox)
        Me.A4竖向TabPage.Controls.Add(表格)
        Me.TabControl1.TabPages.Add(Me.A4竖向TabPage)
        Me.A4横向TabPage = New System.Windows.Forms.TabPage With {.Name = "A4横向TabPage", .Text = "A4横向"}
        表格 = New System.Windows.Forms.TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoScroll = True}
        Me.A4横向_纸张宽度NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4横向_纸张宽度NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "纸张宽度", .AutoSize = True})
        表格.Controls.Add(Me.A4横向_纸张宽度NumericUpDown)
        Me.A4横向_纸张高度NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4横向_纸张高度NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "纸张高度", .AutoSize = True})
        表格.Controls.Add(Me.A4横向_纸张高度NumericUpDown)
        Me.A4横向_上边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4横向_上边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "上边距", .AutoSize = True})
        表格.Controls.Add(Me.A4横向_上边距NumericUpDown)
        Me.A4横向_下边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4横向_下边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "下边距", .AutoSize = True})
        表格.Controls.Add(Me.A4横向_下边距NumericUpDown)
        Me.A4横向_左边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4横向_左边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "左边距", .AutoSize = True})
        表格.Controls.Add(Me.A4横向_左边距NumericUpDown)
        Me.A4横向_右边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4横向_右边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "右边距", .AutoSize = True})
        表格.Controls.Add(Me.A4横向_右边距NumericUpDown)
        Me.A4横向_页眉NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4横向_页眉NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "页眉", .AutoSize = True})
        表格.Controls.Add(Me.A4横向_页眉NumericUpDown)
        Me.A4横向_页脚NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4横向_页脚NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "页脚", .AutoSize = True})
        表格.Controls.Add(Me.A4横向_页脚NumericUpDown)
        Me.A4横向_装订线边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4横向_装订线边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "装订线边距", .AutoSize = True})
        表格.Controls.Add(Me.A4横向_装订线边距NumericUpDown)
        Me.A4横向_文档行网格NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4横向_文档行网格NumericUpDown", .Maximum = 1000, .DecimalPlaces = 0}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "文档行网格", .AutoSize = True})
        表格.Controls.Add(Me.A4横向_文档行网格NumericUpDown)
        Me.A4横向_文档字符网格NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4横向_文档字符网格NumericUpDown", .Maximum = 1000, .DecimalPlaces = 0}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "文档字符网格", .AutoSize = True})
        表格.Controls.Add(Me.A4横向_文档字符网格NumericUpDown)
        Me.A4横向_分栏间距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A4横向_分栏间距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "分栏间距", .AutoSize = True})
        表格.Controls.Add(Me.A4横向_分栏间距NumericUpDown)
        Me.A4横向_使用页面设置CheckBox = New System.Windows.Forms.CheckBox With {.Name = "A4横向_使用页面设置CheckBox", .Text = "使用页面设置", .AutoSize = True}
        表格.Controls.Add(Me.A4横向_使用页面设置CheckBox)
        Me.A4横向_使用文档行网格CheckBox = New System.Windows.Forms.CheckBox With {.Name = "A4横向_使用文档行网格CheckBox", .Text = "使用文档行网格", .AutoSize = True}
        表格.Controls.Add(Me.A4横向_使用文档行网格CheckBox)
        Me.A4横向_使用文档字符网格CheckBox = New System.Windows.Forms.CheckBox With {.Name = "A4横向_使用文档字符网格CheckBox", .Text = "使用文档字符网格", .AutoSize = True}
        表格.Controls.Add(Me.A4横向_使用文档字符网格CheckBox)
        Me.A4横向_使用分栏间距CheckBox = New System.Windows.Forms.CheckBox With {.Name = "A4横向_使用分栏间距CheckBox", .Text = "使用分栏间距", .AutoSize = True}
        表格.Controls.Add(Me.A4横向_使用分栏间距CheckBox)
        Me.A4横向TabPage.Controls.Add(表格)
        Me.TabControl1.TabPages.Add(Me.A4横向TabPage)
        Me.A3竖向TabPage = New System.Windows.Forms.TabPage With {.Name = "A3竖向TabPage", .Text = "A3竖向"}
        表格 = New System.Windows.Forms.TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoScroll = True}
        Me.A3竖向_纸张宽度NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3竖向_纸张宽度NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "纸张宽度", .AutoSize = True})
        表格.Controls.Add(Me.A3竖向_纸张宽度NumericUpDown)
        Me.A3竖向_纸张高度NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3竖向_纸张高度NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "纸张高度", .AutoSize = True})
        表格.Controls.Add(Me.A3竖向_纸张高度NumericUpDown)
        Me.A3竖向_上边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3竖向_上边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "上边距", .AutoSize = True})
        表格.Controls.Add(Me.A3竖向_上边距NumericUpDown)
        Me.A3竖向_下边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3竖向_下边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "下边距", .AutoSize = True})
        表格.Controls.Add(Me.A3竖向_下边距NumericUpDown)
        Me.A3竖向_左边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3竖向_左边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "左边距", .AutoSize = True})
        表格.Controls.Add(Me.A3竖向_左边距NumericUpDown)
        Me.A3竖向_右边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3竖向_右边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "右边距", .AutoSize = True})
        表格.Controls.Add(Me.A3竖向_右边距NumericUpDown)
        Me.A3竖向_页眉NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3竖向_页眉NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "页眉", .AutoSize = True})
        表格.Controls.Add(Me.A3竖向_页眉NumericUpDown)
        Me.A3竖向_页脚NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3竖向_页脚NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "页脚", .AutoSize = True})
        表格.Controls.Add(Me.A3竖向_页脚NumericUpDown)
        Me.A3竖向_装订线边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3竖向_装订线边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "装订线边距", .AutoSize = True})
        表格.Controls.Add(Me.A3竖向_装订线边距NumericUpDown)
        Me.A3竖向_文档行网格NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3竖向_文档行网格NumericUpDown", .Maximum = 1000, .DecimalPlaces = 0}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "文档行网格", .AutoSize = True})
        表格.Controls.Add(Me.A3竖向_文档行网格NumericUpDown)
        Me.A3竖向_文档字符网格NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3竖向_文档字符网格NumericUpDown", .Maximum = 1000, .DecimalPlaces = 0}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "文档字符网格", .AutoSize = True})
        表格.Controls.Add(Me.A3竖向_文档字符网格NumericUpDown)
        Me.A3竖向_分栏间距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3竖向_分栏间距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "分栏间距", .AutoSize = True})
        表格.Controls.Add(Me.A3竖向_分栏间距NumericUpDown)
        Me.A3竖向_使用页面设置CheckBox = New System.Windows.Forms.CheckBox With {.Name = "A3竖向_使用页面设置CheckBox", .Text = "使用页面设置", .AutoSize = True}
        表格.Controls.Add(Me.A3竖向_使用页面设置CheckBox)
        Me.A3竖向_使用文档行网格CheckBox = New System.Windows.Forms.CheckBox With {.Name = "A3竖向_使用文档行网格CheckBox", .Text = "使用文档行网格", .AutoSize = True}
        表格.Controls.Add(Me.A3竖向_使用文档行网格CheckBox)
        Me.A3竖向_使用文档字符网格CheckBox = New System.Windows.Forms.CheckBox With {.Name = "A3竖向_使用文档字符网格CheckBox", .Text = "使用文档字符网格", .AutoSize = True}
        表格.Controls.Add(Me.A3竖向_使用文档字符网格CheckBox)
        Me.A3竖向_使用分栏间距CheckBox = New System.Windows.Forms.CheckBox With {.Name = "A3竖向_使用分栏间距CheckBox", .Text = "使用分栏间距", .AutoSize = True}
        表格.Controls.Add(Me.A3竖向_使用分栏间距CheckBox)
        Me.A3竖向TabPage.Controls.Add(表格)
        Me.TabControl1.TabPages.Add(Me.A3竖向TabPage)
        Me.A3横向TabPage = New System.Windows.Forms.TabPage With {.Name = "A3横向TabPage", .Text = "A3横向"}
        表格 = New System.Windows.Forms.TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoScroll = True}
        Me.A3横向_纸张宽度NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3横向_纸张宽度NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "纸张宽度", .AutoSize = True})
        表格.Controls.Add(Me.A3横向_纸张宽度NumericUpDown)
        Me.A3横向_纸张高度NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3横向_纸张高度NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "纸张高度", .AutoSize = True})
        表格.Controls.Add(Me.A3横向_纸张高度NumericUpDown)
        Me.A3横向_上边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3横向_上边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "上边距", .AutoSize = True})
        表格.Controls.Add(Me.A3横向_上边距NumericUpDown)
        Me.A3横向_下边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3横向_下边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "下边距", .AutoSize = True})
        表格.Controls.Add(Me.A3横向_下边距NumericUpDown)
        Me.A3横向_左边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3横向_左边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "左边距", .AutoSize = True})
        表格.Controls.Add(Me.A3横向_左边距NumericUpDown)
        Me.A3横向_右边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3横向_右边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "右边距", .AutoSize = True})
        表格.Controls.Add(Me.A3横向_右边距NumericUpDown)
        Me.A3横向_页眉NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3横向_页眉NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "页眉", .AutoSize = True})
        表格.Controls.Add(Me.A3横向_页眉NumericUpDown)
        Me.A3横向_页脚NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3横向_页脚NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "页脚", .AutoSize = True})
        表格.Controls.Add(Me.A3横向_页脚NumericUpDown)
        Me.A3横向_装订线边距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3横向_装订线边距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "装订线边距", .AutoSize = True})
        表格.Controls.Add(Me.A3横向_装订线边距NumericUpDown)
        Me.A3横向_文档行网格NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3横向_文档行网格NumericUpDown", .Maximum = 1000, .DecimalPlaces = 0}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "文档行网格", .AutoSize = True})
        表格.Controls.Add(Me.A3横向_文档行网格NumericUpDown)
        Me.A3横向_文档字符网格NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3横向_文档字符网格NumericUpDown", .Maximum = 1000, .DecimalPlaces = 0}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "文档字符网格", .AutoSize = True})
        表格.Controls.Add(Me.A3横向_文档字符网格NumericUpDown)
        Me.A3横向_分栏间距NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "A3横向_分栏间距NumericUpDown", .Maximum = 1000, .DecimalPlaces = 1}
        表格.Controls.Add(New System.Windows.Forms.Label With {.Text = "分栏间距", .AutoSize = True})
        表格.Controls.Add(Me.A3横向_分栏间距NumericUpDown)
        Me.A3横向_使用页面设置CheckBox = New System.Windows.Forms.CheckBox With {.Name = "A3横向_使用页面设置CheckBox", .Text = "使用页面设置", .AutoSize = True}
        表格.Controls.Add(Me.A3横向_使用页面设置CheckBox)
        Me.A3横向_使用文档行网格CheckBox = New System.Windows.Forms.CheckBox With {.Name = "A3横向_使用文档行网格CheckBox", .Text = "使用文档行网格", .AutoSize = True}
        表格.Controls.Add(Me.A3横向_使用文档行网格CheckBox)
        Me.A3横向_使用文档字符网格CheckBox = New System.Windows.Forms.CheckBox With {.Name = "A3横向_使用文档字符网格CheckBox", .Text = "使用文档字符网格", .AutoSize = True}
        表格.Controls.Add(Me.A3横向_使用文档字符网格CheckBox)
        Me.A3横向_使用分栏间距CheckBox = New System.Windows.Forms.CheckBox With {.Name = "A3横向_使用分栏间距CheckBox", .Text = "使用分栏间距", .AutoSize = True}
        表格.Controls.Add(Me.A3横向_使用分栏间距CheckBox)
        Me.A3横向TabPage.Controls.Add(表格)
        Me.TabControl1.TabPages.Add(Me.A3横向TabPage)
        Me.文中提取Button = New System.Windows.Forms.Button With {.Name = "文中提取Button", .Text = "文中提取", .AutoSize = True}
        Me.OK_Button = New System.Windows.Forms.Button With {.Name = "OK_Button", .Text = "确定"}
        Me.Cancel_Button = New System.Windows.Forms.Button With {.Name = "Cancel_Button", .Text = "取消", .DialogResult = DialogResult.Cancel}
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel With {.Name = "TableLayoutPanel1", .Dock = DockStyle.Bottom, .Height = 36, .ColumnCount = 3}
        Me.TableLayoutPanel1.Controls.Add(Me.文中提取Button)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(420, 520)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "页面设置"
    End Sub

End Class
End Namespace
