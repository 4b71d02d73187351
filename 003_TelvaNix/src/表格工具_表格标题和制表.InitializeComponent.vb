Namespace TelvaNix
Partial Public Class 表格工具_表格标题和制表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A row per title line of a table (main title, two subtitles, unit, 制表 line) and the
    ''' 续上表 line: its switch, the feature text of its preset, the button that opens the preset,
    ''' and the alignment choices with a two-box picture of the line; the title options and OK
    ''' and Cancel below.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel With {.Name = "TableLayoutPanel3", .Dock = DockStyle.Fill, .ColumnCount = 4, .AutoScroll = True}
        Me.中文_表标题CheckBox = New System.Windows.Forms.CheckBox With {.Name = "中文_表标题CheckBox", .Text = "处理", .AutoSize = True}
        Me.中文_表标题TextBox = New System.Windows.Forms.TextBox With {.Name = "中文_表标题TextBox", .ReadOnly = True, .Width = 140}
        Me.中文_表标题Button = New System.Windows.Forms.Button With {.Name = "中文_表标题Button", .Text = "中文_表标题", .AutoSize = True}
        Me.GroupBox4 = New System.Windows.Forms.GroupBox With {.Name = "GroupBox4", .Text = "对齐", .Size = New System.Drawing.Size(300, 70)}
        Dim GroupBox4排列 As New System.Windows.Forms.FlowLayoutPanel With {.Dock = DockStyle.Fill}
        Me.主标题栏对齐_整行对齐RadioButton = New System.Windows.Forms.RadioButton With {.Name = "主标题栏对齐_整行对齐RadioButton", .Text = "整行对齐", .AutoSize = True}
        GroupBox4排列.Controls.Add(Me.主标题栏对齐_整行对齐RadioButton)
        Me.主标题栏对齐_前部标题居中RadioButton = New System.Windows.Forms.RadioButton With {.Name = "主标题栏对齐_前部标题居中RadioButton", .Text = "前部标题居中", .AutoSize = True}
        GroupBox4排列.Controls.Add(Me.主标题栏对齐_前部标题居中RadioButton)
        Me.主标题栏对齐_后部标题居中RadioButton = New System.Windows.Forms.RadioButton With {.Name = "主标题栏对齐_后部标题居中RadioButton", .Text = "后部标题居中", .AutoSize = True}
        GroupBox4排列.Controls.Add(Me.主标题栏对齐_后部标题居中RadioButton)
        Me.主标题栏对齐_不处理RadioButton = New System.Windows.Forms.RadioButton With {.Name = "主标题栏对齐_不处理RadioButton", .Text = "不处理", .AutoSize = True}
        GroupBox4排列.Controls.Add(Me.主标题栏对齐_不处理RadioButton)
        Me.ShapeContainer3 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer With {.Name = "ShapeContainer3", .Dock = DockStyle.None, .Size = New System.Drawing.Size(60, 20)}
        Me.主标题1RectangleShape = New Microsoft.VisualBasic.PowerPacks.RectangleShape(Me.ShapeContainer3) With {.Name = "主标题1RectangleShape", .Location = New System.Drawing.Point(2, 4), .Size = New System.Drawing.Size(24, 12)}
        Me.主标题2RectangleShape = New Microsoft.VisualBasic.PowerPacks.RectangleShape(Me.ShapeContainer3) With {.Name = "主标题2RectangleShape", .Location = New System.Drawing.Point(32, 4), .Size = New System.Drawing.Size(24, 12)}
        GroupBox4排列.Controls.Add(Me.ShapeContainer3)
        Me.GroupBox4.Controls.Add(GroupBox4排列)
        Me.TableLayoutPanel3.Controls.Add(Me.中文_表标题CheckBox)
        Me.TableLayoutPanel3.Controls.Add(Me.中文_表标题TextBox)
        Me.TableLayoutPanel3.Controls.Add(Me.中文_表标题Button)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox4)
        Me.表格_副标题栏1CheckBox = New System.Windows.Forms.CheckBox With {.Name = "表格_副标题栏1CheckBox", .Text = "处理", .AutoSize = True}
        Me.表格_副标题栏1TextBox = New System.Windows.Forms.TextBox With {.Name = "表格_副标题栏1TextBox", .ReadOnly = True, .Width = 140}
        Me.表格_副标题栏1Button = New System.Windows.Forms.Button With {.Name = "表格_副标题栏1Button", .Text = "表格_副标题栏1", .AutoSize = True}
        Me.GroupBox2 = New System.Windows.Forms.GroupBox With {.Name = "GroupBox2", .Text = "对齐", .Size = New System.Drawing.Size(300, 70)}
        Dim GroupBox2排列 As New System.Windows.Forms.FlowLayoutPanel With {.Dock = DockStyle.Fill}
        Me.副标题1对齐_整行对齐RadioButton = New System.Windows.Forms.RadioButton With {.Name = "副标题1对齐_整行对齐RadioButton", .Text = "整行对齐", .AutoSize = True}
        GroupBox2排列.Controls.Add(Me.副标题1对齐_整行对齐RadioButton)
        Me.副标题1对齐_前部标题居中RadioButton = New System.Windows.Forms.RadioButton With {.Name = "副标题1对齐_前部标题居中RadioButton", .Text = "前部标题居中", .AutoSize = True}
        GroupBox2排列.Controls.Add(Me.副标题1对齐_前部标题居中RadioButton)
        Me.副标题1对齐_后部标题居中RadioButton = New System.Windows.Forms.RadioButton With {.Name = "副标题1对齐_后部标题居中RadioButton", .Text = "后部标题居中", .AutoSize = True}
        GroupBox2排列.Controls.Add(Me.副标题1对齐_后部标题居中RadioButton)
        Me.副标题1对齐_不处理RadioButton = New System.Windows.Forms.RadioButton With {.Name = "副标题1对齐_不处理RadioButton", .Text = "不处理", .AutoSize = True}
        GroupBox2排列.Controls.Add(Me.副标题1对齐_不处理RadioButton)
        Me.ShapeContainer4 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer With {.Name = "ShapeContainer4", .Dock = DockStyle.None, .Size = New System.Drawing.Size(60, 20)}
        Me.副标题1_1RectangleShape = New Microsoft.VisualBasic.PowerPacks.RectangleShape(Me.ShapeContainer4) With {.Name = "副标题1_1RectangleShape", .Location = New System.Drawing.Point(2, 4), .Size = New System.Drawing.Size(24, 12)}
        Me.副标题1_2RectangleShape = New Microsoft.VisualBasic.PowerPacks.RectangleShape(Me.ShapeContainer4) With {.Name = "副标题1_2RectangleShape", .Location = New System.Drawing.Point(32, 4), .Size = New System.Drawing.Size(24, 12)}
        GroupBox2排列.Controls.Add(Me.ShapeContainer4)
        Me.GroupBox2.Controls.Add(GroupBox2排列)
        Me.TableLayoutPanel3.Controls.Add(Me.表格_副标题栏1CheckBox)
        Me.TableLayoutPanel3.Controls.Add(Me.表格_副标题栏1TextBox)
        Me.TableLayoutPanel3.Controls.Add(Me.表格_副标题栏1Button)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox2)
        Me.表格_副标题栏2CheckBox = New System.Windows.Forms.CheckBox With {.Name = "表格_副标题栏2CheckBox", .Text = "处理", .AutoSize = True}
        Me.表格_副标题栏2TextBox = New System.Windows.Forms.TextBox With {.Name = "表格_副标题栏2TextBox", .ReadOnly = True, .Width = 140}
        Me.表格_副标题栏2Button = New System.Windows.Forms.Button With {.Name = "表格_副标题栏2Button", .Text = "表格_副标题栏2", .AutoSize = True}
        Me.GroupBox5 = New System.Windows.Forms.GroupBox With {.Name = "GroupBox5", .Text = "对齐", .Size = New System.Drawing.Size(300, 70)}
        Dim GroupBox5排列 As New System.Windows.Forms.FlowLayoutPanel With {.Dock = DockStyle.Fill}
        Me.副标题2对齐_整行对齐RadioButton = New System.Windows.Forms.RadioButton With {.Name = "副标题2对齐_整行对齐RadioButton", .Text = "整行对齐", .AutoSize = True}
        GroupBox5排列.Controls.Add(Me.副标题2对齐_整行对齐RadioButton)
        Me.副标题2对齐_前部标题居中RadioButton = New System.Windows.Forms.RadioButton With {.Name = "副标题2对齐_前部标题居中RadioButton", .Text = "前部标题居中", .AutoSize = True}
        GroupBox5排列.Controls.Add(Me.副标题2对齐_前部标题居中RadioButton)
        Me.副标题2对齐_后部标题居中RadioButton = New System.Windows.Forms.RadioButton With {.Name = "副标题2对齐_后部标题居中RadioButton", .Text = "后部标题居中", .AutoSize = True}
        GroupBox5排列.Controls.Add(Me.副标题2对齐_后部标题居中RadioButton)
        Me.副标题2对齐_不处理RadioButton = New System.Windows.Forms.RadioButton With {.Name = "副标题2对齐_不处理RadioButton", .Text = "不处理", .AutoSize = True}
        GroupBox5排列.Controls.Add(Me.副标题2对齐_不处理RadioButton)
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer With {.Name = "ShapeContainer2", .Dock = DockStyle.None, .Size = New System.Drawing.Size(60, 20)}
        Me.副标题2_1RectangleShape = New Microsoft.VisualBasic.PowerPacks.RectangleShape(Me.ShapeContainer2) With {.Name = "副标题2_1RectangleShape", .Location = New System.Drawing.Point(2, 4), .Size = New System.Drawing.Size(24, 12)}
        Me.副标题2_2RectangleShape = New Microsoft.VisualBasic.PowerPacks.RectangleShape(Me.ShapeContainer2) With {.Name = "副标题2_2RectangleShape", .Location = New System.Drawing.Point(32, 4), .Size = New System.Drawing.Size(24, 12)}
        GroupBox5排列.Controls.Add(Me.ShapeContainer2)
        Me.GroupBox5.Controls.Add(GroupBox5排列)
        Me.TableLayoutPanel3.Controls.Add(Me.表格_副标题栏2CheckBox)
        Me.TableLayoutPanel3.Controls.Add(Me.表格_副标题栏2TextBox)
        Me.TableLayoutPanel3.Controls.Add(Me.表格_副标题栏2Button)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox5)
        Me.表格_单位CheckBox = New System.Windows.Forms.CheckBox With {.Name = "表格_单位CheckBox", .Text = "处理", .AutoSize = True}
        Me.表格_单位TextBox = New System.Windows.Forms.TextBox With {.Name = "表格_单位TextBox", .ReadOnly = True, .Width = 140}
        Me.表格_单位Button = New System.Windows.Forms.Button With {.Name = "表格_单位Button", .Text = "表格_单位", .AutoSize = True}
        Me.GroupBox1 = New System.Windows.Forms.GroupBox With {.Name = "GroupBox1", .Text = "对齐", .Size = New System.Drawing.Size(300, 70)}
        Dim GroupBox1排列 As New System.Windows.Forms.FlowLayoutPanel With {.Dock = DockStyle.Fill}
        Me.单位所在栏对齐_整行对齐RadioButton = New System.Windows.Forms.RadioButton With {.Name = "单位所在栏对齐_整行对齐RadioButton", .Text = "整行对齐", .AutoSize = True}
        GroupBox1排列.Controls.Add(Me.单位所在栏对齐_整行对齐RadioButton)
        Me.单位所在栏对齐_前部标题居中RadioButton = New System.Windows.Forms.RadioButton With {.Name = "单位所在栏对齐_前部标题居中RadioButton", .Text = "前部标题居中", .AutoSize = True}
        GroupBox1排列.Controls.Add(Me.单位所在栏对齐_前部标题居中RadioButton)
        Me.单位所在栏对齐_后部标题居中RadioButton = New System.Windows.Forms.RadioButton With {.Name = "单位所在栏对齐_后部标题居中RadioButton", .Text = "后部标题居中", .AutoSize = True}
        GroupBox1排列.Controls.Add(Me.单位所在栏对齐_后部标题居中RadioButton)
        Me.单位所在栏对齐_不处理RadioButton = New System.Windows.Forms.RadioButton With {.Name = "单位所在栏对齐_不处理RadioButton", .Text = "不处理", .AutoSize = True}
        GroupBox1排列.Controls.Add(Me.单位所在栏对齐_不处理RadioButton)
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer With {.Name = "ShapeContainer1", .Dock = DockStyle.None, .Size = New System.Drawing.Size(60, 20)}
        Me.单位1RectangleShape = New Microsoft.VisualBasic.PowerPacks.RectangleShape(Me.ShapeContainer1) With {.Name = "单位1RectangleShape", .Location = New System.Drawing.Point(2, 4), .Size = New System.Drawing.Size(24, 12)}
        Me.单位2RectangleShape = New Microsoft.VisualBasic.PowerPacks.RectangleShape(Me.ShapeContainer1) With {.Name = "单位2RectangleShape", .Location = New System.Drawing.Point(32, 4), .Size = New System.Drawing.Size(24, 12)}
        GroupBox1排列.Controls.Add(Me.ShapeContainer1)
        Me.GroupBox1.Controls.Add(GroupBox1排列)
        Me.TableLayoutPanel3.Controls.Add(Me.表格_单位CheckBox)
        Me.TableLayoutPanel3.Controls.Add(Me.表格_单位TextBox)
        Me.TableLayoutPanel3.Controls.Add(Me.表格_单位Button)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox1)
        Me.表格_制表栏CheckBox = New System.Windows.Forms.CheckBox With {.Name = "表格_制表栏CheckBox", .Text = "处理", .AutoSize = True}
        Me.表格_制表栏TextBox = New System.Windows.Forms.TextBox With {.Name = "表格_制表栏TextBox", .ReadOnly = True, .Width = 140}
        Me.表格_制表栏Button = New System.Windows.Forms.Button With {.Name = "表格_制表栏Button", .Text = "表格_制表栏", .AutoSize = True}
        Me.GroupBox3 = New System.Windows.Forms.GroupBox With {.Name = "GroupBox3", .Text = "对齐", .Size = New System.Drawing.Size(300, 70)}
        Dim GroupBox3排列 As New System.Windows.Forms.FlowLayoutPanel With {.Dock = DockStyle.Fill}
        Me.制表栏对齐_整行对齐RadioButton = New System.Windows.Forms.RadioButton With {.Name = "制表栏对齐_整行对齐RadioButton", .Text = "整行对齐", .AutoSize = True}
        GroupBox3排列.Controls.Add(Me.制表栏对齐_整行对齐RadioButton)
        Me.制表栏对齐_前部标题居中RadioButton = New System.Windows.Forms.RadioButton With {.Name = "制表栏对齐_前部标题居中RadioButton", .Text = "前部标题居中", .AutoSize = True}
        GroupBox3排列.Controls.Add(Me.制表栏对齐_前部标题居中RadioButton)
        Me.制表栏对齐_后部标题居中RadioButton = New System.Windows.Forms.RadioButton With {.Name = "制表栏对齐_后部标题居中RadioButton", .Text = "后部标题居中", .AutoSize = True}
        GroupBox3排列.Controls.Add(Me.制表栏对齐_后部标题居中RadioButton)
        Me.制表栏对齐_不处理RadioButton = New System.Windows.Forms.RadioButton With {.Name = "制表栏对齐_不处理RadioButton", .Text = "不处理", .AutoSize = True}
        GroupBox3排列.Controls.Add(Me.制表栏对齐_不处理RadioButton)
        Me.ShapeContainer5 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer With {.Name = "ShapeContainer5", .Dock = DockStyle.None, .Size = New System.Drawing.Size(60, 20)}
        Me.制表1RectangleShape = New Microsoft.VisualBasic.PowerPacks.RectangleShape(Me.ShapeContainer5) With {.Name = "制表1RectangleShape", .Location = New System.Drawing.Point(2, 4), .Size = New System.Drawing.Size(24, 12)}
        Me.制表2RectangleShape = New Microsoft.VisualBasic.PowerPacks.RectangleShape(Me.ShapeContainer5) With {.Name = "制表2RectangleShape", .Location = New System.Drawing.Point(32, 4), .Size = New System.Drawing.Size(24, 12)}
        GroupBox3排列.Controls.Add(Me.ShapeContainer5)
        Me.GroupBox3.Controls.Add(GroupBox3排列)
        Me.TableLayoutPanel3.Controls.Add(Me.表格_制表栏CheckBox)
        Me.TableLayoutPanel3.Controls.Add(Me.表格_制表栏TextBox)
        Me.TableLayoutPanel3.Controls.Add(Me.表格_制表栏Button)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupBox3)
        Me.表格_续上表CheckBox = New System.Windows.Forms.CheckBox With {.Name = "表格_续上表CheckBox", .Text = "处理", .AutoSize = True}
        Me.表格_续上表TextBox = New System.Windows.Forms.TextBox With {.Name = "表格_续上表TextBox", .ReadOnly = True, .Width = 140}
        Me.表格_续上表Button = New System.Windows.Forms.Button With {.Name = "表格_续上表Button", .Text = "表格_续上表", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.表格_续上表CheckBox)
        Me.TableLayoutPanel3.Controls.Add(Me.表格_续上表TextBox)
        Me.TableLayoutPanel3.Controls.Add(Me.表格_续上表Button)
        Me.TableLayoutPanel3.Controls.Add(New System.Windows.Forms.Label)
        Me.主标题以表结尾时强制居中CheckBox = New System.Windows.Forms.CheckBox With {.Name = "主标题以表结尾时强制居中CheckBox", .Text = "主标题以表结尾时强制居中", .AutoSize = True}
        Me.表格主标题支持模糊判断CheckBox = New System.Windows.Forms.CheckBox With {.Name = "表格主标题支持模糊判断CheckBox", .Text = "表格主标题支持模糊判断", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.主标题以表结尾时强制居中CheckBox)
        Me.TableLayoutPanel3.SetColumnSpan(Me.主标题以表结尾时强制居中CheckBox, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.表格主标题支持模糊判断CheckBox)
        Me.TableLayoutPanel3.SetColumnSpan(Me.表格主标题支持模糊判断CheckBox, 2)
        Me.OK_Button = New System.Windows.Forms.Button With {.Name = "OK_Button", .Text = "确定"}
        Me.Cancel_Button = New System.Windows.Forms.Button With {.Name = "Cancel_Button", .Text = "取消", .DialogResult = DialogResult.Cancel}
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel With {.Name = "TableLayoutPanel1", .Dock = DockStyle.Bottom, .Height = 36, .ColumnCount = 2}
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(720, 560)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "表格标题和制表"
    End Sub

End Class
End Namespace
