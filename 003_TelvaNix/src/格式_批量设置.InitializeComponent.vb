Namespace TelvaNix
Partial Public Class 格式_批量设置
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The heading presets to change (with 全选), and for each property a switch that says whether
    ''' it is set and the control that gives its value; OK and Cancel below.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.批量设置格式_选择标题CheckedListBox = New System.Windows.Forms.CheckedListBox With {.Name = "批量设置格式_选择标题CheckedListBox", .Dock = DockStyle.Left, .Width = 200, .CheckOnClick = True}
        Me.全选CheckBox = New System.Windows.Forms.CheckBox With {.Name = "全选CheckBox", .Text = "全选", .Dock = DockStyle.Top}
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel With {.Name = "TableLayoutPanel3", .Dock = DockStyle.Fill, .ColumnCount = 3, .AutoScroll = True}
        Me.批量设置格式_中文字体CheckBox = New System.Windows.Forms.CheckBox With {.Name = "批量设置格式_中文字体CheckBox", .Text = "中文字体", .AutoSize = True}
        Me.中文字体ComboBox = New System.Windows.Forms.ComboBox With {.Name = "中文字体ComboBox", .Text = "宋体"}
        Me.批量设置格式_西文字体CheckBox = New System.Windows.Forms.CheckBox With {.Name = "批量设置格式_西文字体CheckBox", .Text = "西文字体", .AutoSize = True}
        Me.西文字体ComboBox = New System.Windows.Forms.ComboBox With {.Name = "西文字体ComboBox", .Text = "Times New Roman"}
        Me.批量设置格式_字体字号CheckBox = New System.Windows.Forms.CheckBox With {.Name = "批量设置格式_字体字号CheckBox", .Text = "字号(磅)", .AutoSize = True}
        Me.中文字号ComboBox = New System.Windows.Forms.ComboBox With {.Name = "中文字号ComboBox", .Text = "12"}
        Me.中文字号ComboBox.Items.AddRange(New Object() {"9", "10.5", "12", "14", "15", "16", "18", "22", "24", "26"})
        Me.批量设置格式_字体颜色CheckBox = New System.Windows.Forms.CheckBox With {.Name = "批量设置格式_字体颜色CheckBox", .Text = "字体颜色", .AutoSize = True}
        Me.颜色ColorPicker = New LaMarvin.Windows.Forms.ColorPicker With {.Name = "颜色ColorPicker"}
        Me.批量设置格式_字体加粗CheckBox = New System.Windows.Forms.CheckBox With {.Name = "批量设置格式_字体加粗CheckBox", .Text = "加粗", .AutoSize = True}
        Me.字体加粗CheckBox = New System.Windows.Forms.CheckBox With {.Name = "字体加粗CheckBox", .Text = "加粗", .AutoSize = True}
        Me.批量设置格式_字体倾斜CheckBox = New System.Windows.Forms.CheckBox With {.Name = "批量设置格式_字体倾斜CheckBox", .Text = "倾斜", .AutoSize = True}
        Me.字体倾斜CheckBox = New System.Windows.Forms.CheckBox With {.Name = "字体倾斜CheckBox", .Text = "倾斜", .AutoSize = True}
        Me.批量设置格式_字体下划线CheckBox = New System.Windows.Forms.CheckBox With {.Name = "批量设置格式_字体下划线CheckBox", .Text = "下划线", .AutoSize = True}
        Me.字体下划线CheckBox = New System.Windows.Forms.CheckBox With {.Name = "字体下划线CheckBox", .Text = "下划线", .AutoSize = True}
        Me.批量设置格式_段前间距CheckBox = New System.Windows.Forms.CheckBox With {.Name = "批量设置格式_段前间距CheckBox", .Text = "段前间距", .AutoSize = True}
        Me.段前距ComboBox = New System.Windows.Forms.ComboBox With {.Name = "段前距ComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.段前距_NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "段前距_NumericUpDown", .DecimalPlaces = 1, .Maximum = 1000}
        Me.批量设置格式_段后间距CheckBox = New System.Windows.Forms.CheckBox With {.Name = "批量设置格式_段后间距CheckBox", .Text = "段后间距", .AutoSize = True}
        Me.段后距ComboBox = New System.Windows.Forms.ComboBox With {.Name = "段后距ComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.段后距_NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "段后距_NumericUpDown", .DecimalPlaces = 1, .Maximum = 1000}
        Me.段前距ComboBox.Items.AddRange(New Object() {"磅", "行"})
        Me.段后距ComboBox.Items.AddRange(New Object() {"磅", "行"})
        Me.段前距ComboBox.SelectedIndex = 0
        Me.段后距ComboBox.SelectedIndex = 0
        Me.批量设置格式_段间距CheckBox = New System.Windows.Forms.CheckBox With {.Name = "批量设置格式_段间距CheckBox", .Text = "行距", .AutoSize = True}
        Me.行距_ComboBox = New System.Windows.Forms.ComboBox With {.Name = "行距_ComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.行距_ComboBox.Items.AddRange(New Object() {"固定值", "最小值", "单倍行距", "1.5倍行距", "2倍行距", "多倍行距"})
        Me.行距_ComboBox.SelectedIndex = 2
        Me.行距_NumericUpDown = New System.Windows.Forms.NumericUpDown With {.Name = "行距_NumericUpDown", .DecimalPlaces = 1, .Maximum = 1000}
        Me.批量设置格式_大纲级别CheckBox = New System.Windows.Forms.CheckBox With {.Name = "批量设置格式_大纲级别CheckBox", .Text = "大纲级别", .AutoSize = True}
        Me.大纲级别ComboBox = New System.Windows.Forms.ComboBox With {.Name = "大纲级别ComboBox", .DropDownStyle = ComboBoxStyle.DropDownList}
        Me.大纲级别ComboBox.Items.AddRange(New Object() {"第1级", "第2级", "第3级", "第4级", "第5级", "第6级", "第7级", "第8级", "第9级", "正文文本"})
        Me.大纲级别ComboBox.SelectedIndex = 9
        For Each 行 In New System.Windows.Forms.Control()() {
                New System.Windows.Forms.Control() {Me.批量设置格式_中文字体CheckBox, Me.中文字体ComboBox},
                New System.Windows.Forms.Control() {Me.批量设置格式_西文字体CheckBox, Me.西文字体ComboBox},
                New System.Windows.Forms.Control() {Me.批量设置格式_字体字号CheckBox, Me.中文字号ComboBox},
                New System.Windows.Forms.Control() {Me.批量设置格式_字体颜色CheckBox, Me.颜色ColorPicker},
                New System.Windows.Forms.Control() {Me.批量设置格式_字体加粗CheckBox, Me.字体加粗CheckBox},
                New System.Windows.Forms.Control() {Me.批量设置格式_字体倾斜CheckBox, Me.字体倾斜CheckBox},
                New System.Windows.Forms.Control() {Me.批量设置格式_字体下划线CheckBox, Me.字体下划线CheckBox},
                New System.Windows.Forms.Control() {Me.批量设置格式_段前间距CheckBox, Me.段前距_NumericUpDown, Me.段前距ComboBox},
                New System.Windows.Forms.Control() {Me.批量设置格式_段后间距CheckBox, Me.段后距_NumericUpDown, Me.段后距ComboBox},
                New System.Windows.Forms.Control() {Me.批量设置格式_段间距CheckBox, Me.行距_NumericUpDown, Me.行距_ComboBox},
                New System.Windows.Forms.Control() {Me.批量设置格式_大纲级别CheckBox, Me.大纲级别ComboBox}}
            For 列 = 0 To 2
                Me.TableLayoutPanel3.Controls.Add(If(列 < 行.Length, 行(列), New System.Windows.Forms.Label))
            Next
        Next
        Me.OK_Button = New System.Windows.Forms.Button With {.Name = "OK_Button", .Text = "确定"}
        Me.Cancel_Button = New System.Windows.Forms.Button With {.Name = "Cancel_Button", .Text = "取消", .DialogResult = DialogResult.Cancel}
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel With {.Name = "TableLayoutPanel1", .Dock = DockStyle.Bottom, .Height = 36, .ColumnCount = 2}
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.全选CheckBox)
        Me.Controls.Add(Me.批量设置格式_选择标题CheckedListBox)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(620, 440)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "批量设置格式"
    End Sub

End Class
End Namespace
