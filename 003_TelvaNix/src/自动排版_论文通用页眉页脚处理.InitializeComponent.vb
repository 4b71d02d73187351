Namespace TelvaNix
Partial Public Class 自动排版_论文通用页眉页脚处理
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A row per part of a thesis (cover, front sections, chapters, closing sections): the keyword
    ''' that recognises it and whether its header and footer are set; OK runs the job.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel With {.Name = "TableLayoutPanel2", .Dock = DockStyle.Fill, .ColumnCount = 4, .AutoScroll = True}
        Me.TableLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {New System.Windows.Forms.Label With {.Text = "节"}, New System.Windows.Forms.Label With {.Text = "关键字"}, New System.Windows.Forms.Label With {.Text = "页眉"}, New System.Windows.Forms.Label With {.Text = "页脚"}})
        Me.封面_关键字TextBox = New System.Windows.Forms.TextBox With {.Name = "封面_关键字TextBox", .Width = 260}
        Me.封面页眉_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "封面页眉_是否处理CheckBox", .AutoSize = True}
        Me.封面页脚_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "封面页脚_是否处理CheckBox", .AutoSize = True}
        Me.TableLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {New System.Windows.Forms.Label With {.Text = "封面", .AutoSize = True}, Me.封面_关键字TextBox, Me.封面页眉_是否处理CheckBox, Me.封面页脚_是否处理CheckBox})
        Me.首部节1_关键字TextBox = New System.Windows.Forms.TextBox With {.Name = "首部节1_关键字TextBox", .Width = 260}
        Me.首部节1页眉_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "首部节1页眉_是否处理CheckBox", .AutoSize = True}
        Me.首部节1页脚_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "首部节1页脚_是否处理CheckBox", .AutoSize = True}
        Me.TableLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {New System.Windows.Forms.Label With {.Text = "首部节1", .AutoSize = True}, Me.首部节1_关键字TextBox, Me.首部节1页眉_是否处理CheckBox, Me.首部节1页脚_是否处理CheckBox})
        Me.首部节2_关键字TextBox = New System.Windows.Forms.TextBox With {.Name = "首部节2_关键字TextBox", .Width = 260}
        Me.首部节2页眉_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "首部节2页眉_是否处理CheckBox", .AutoSize = True}
        Me.首部节2页脚_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "首部节2页脚_是否处理CheckBox", .AutoSize = True}
        Me.TableLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {New System.Windows.Forms.Label With {.Text = "首部节2", .AutoSize = True}, Me.首部节2_关键字TextBox, Me.首部节2页眉_是否处理CheckBox, Me.首部节2页脚_是否处理CheckBox})
        Me.首部节3_关键字TextBox = New System.Windows.Forms.TextBox With {.Name = "首部节3_关键字TextBox", .Width = 260}
        Me.首部节3页眉_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "首部节3页眉_是否处理CheckBox", .AutoSize = True}
        Me.首部节3页脚_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "首部节3页脚_是否处理CheckBox", .AutoSize = True}
        Me.TableLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {New System.Windows.Forms.Label With {.Text = "首部节3", .AutoSize = True}, Me.首部节3_关键字TextBox, Me.首部节3页眉_是否处理CheckBox, Me.首部节3页脚_是否处理CheckBox})
        Me.首部节4_关键字TextBox = New System.Windows.Forms.TextBox With {.Name = "首部节4_关键字TextBox", .Width = 260}
        Me.首部节4页眉_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "首部节4页眉_是否处理CheckBox", .AutoSize = True}
        Me.首部节4页脚_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "首部节4页脚_是否处理CheckBox", .AutoSize = True}
        Me.TableLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {New System.Windows.Forms.Label With {.Text = "首部节4", .AutoSize = True}, Me.首部节4_关键字TextBox, Me.首部节4页眉_是否处理CheckBox, Me.首部节4页脚_是否处理CheckBox})
        Me.首部节5_关键字TextBox = New System.Windows.Forms.TextBox With {.Name = "首部节5_关键字TextBox", .Width = 260}
        Me.首部节5页眉_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "首部节5页眉_是否处理CheckBox", .AutoSize = True}
        Me.首部节5页脚_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "首部节5页脚_是否处理CheckBox", .AutoSize = True}
        Me.TableLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {New System.Windows.Forms.Label With {.Text = "首部节5", .AutoSize = True}, Me.首部节5_关键字TextBox, Me.首部节5页眉_是否处理CheckBox, Me.首部节5页脚_是否处理CheckBox})
        Me.首部节6_关键字TextBox = New System.Windows.Forms.TextBox With {.Name = "首部节6_关键字TextBox", .Width = 260}
        Me.首部节6页眉_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "首部节6页眉_是否处理CheckBox", .AutoSize = True}
        Me.首部节6页脚_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "首部节6页脚_是否处理CheckBox", .AutoSize = True}
        Me.TableLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {New System.Windows.Forms.Label With {.Text = "首部节6", .AutoSize = True}, Me.首部节6_关键字TextBox, Me.首部节6页眉_是否处理CheckBox, Me.首部节6页脚_是否处理CheckBox})
        Me.第X章_关键字TextBox = New System.Windows.Forms.TextBox With {.Name = "第X章_关键字TextBox", .Width = 260}
        Me.第X章页眉_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "第X章页眉_是否处理CheckBox", .AutoSize = True}
        Me.第X章页脚_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "第X章页脚_是否处理CheckBox", .AutoSize = True}
        Me.TableLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {New System.Windows.Forms.Label With {.Text = "第X章", .AutoSize = True}, Me.第X章_关键字TextBox, Me.第X章页眉_是否处理CheckBox, Me.第X章页脚_是否处理CheckBox})
        Me.尾部节1_关键字TextBox = New System.Windows.Forms.TextBox With {.Name = "尾部节1_关键字TextBox", .Width = 260}
        Me.尾部节1页眉_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "尾部节1页眉_是否处理CheckBox", .AutoSize = True}
        Me.尾部节1页脚_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "尾部节1页脚_是否处理CheckBox", .AutoSize = True}
        Me.TableLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {New System.Windows.Forms.Label With {.Text = "尾部节1", .AutoSize = True}, Me.尾部节1_关键字TextBox, Me.尾部节1页眉_是否处理CheckBox, Me.尾部节1页脚_是否处理CheckBox})
        Me.尾部节2_关键字TextBox = New System.Windows.Forms.TextBox With {.Name = "尾部节2_关键字TextBox", .Width = 260}
        Me.尾部节2页眉_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "尾部节2页眉_是否处理CheckBox", .AutoSize = True}
        Me.尾部节2页脚_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "尾部节2页脚_是否处理CheckBox", .AutoSize = True}
        Me.TableLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {New System.Windows.Forms.Label With {.Text = "尾部节2", .AutoSize = True}, Me.尾部节2_关键字TextBox, Me.尾部节2页眉_是否处理CheckBox, Me.尾部节2页脚_是否处理CheckBox})
        Me.尾部节3_关键字TextBox = New System.Windows.Forms.TextBox With {.Name = "尾部节3_关键字TextBox", .Width = 260}
        Me.尾部节3页眉_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "尾部节3页眉_是否处理CheckBox", .AutoSize = True}
        Me.尾部节3页脚_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "尾部节3页脚_是否处理CheckBox", .AutoSize = True}
        Me.TableLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {New System.Windows.Forms.Label With {.Text = "尾部节3", .AutoSize = True}, Me.尾部节3_关键字TextBox, Me.尾部节3页眉_是否处理CheckBox, Me.尾部节3页脚_是否处理CheckBox})
        Me.尾部节4_关键字TextBox = New System.Windows.Forms.TextBox With {.Name = "尾部节4_关键字TextBox", .Width = 260}
        Me.尾部节4页眉_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "尾部节4页眉_是否处理CheckBox", .AutoSize = True}
        Me.尾部节4页脚_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "尾部节4页脚_是否处理CheckBox", .AutoSize = True}
        Me.TableLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {New System.Windows.Forms.Label With {.Text = "尾部节4", .AutoSize = True}, Me.尾部节4_关键字TextBox, Me.尾部节4页眉_是否处理CheckBox, Me.尾部节4页脚_是否处理CheckBox})
        Me.尾部节5_关键字TextBox = New System.Windows.Forms.TextBox With {.Name = "尾部节5_关键字TextBox", .Width = 260}
        Me.尾部节5页眉_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "尾部节5页眉_是否处理CheckBox", .AutoSize = True}
        Me.尾部节5页脚_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "尾部节5页脚_是否处理CheckBox", .AutoSize = True}
        Me.TableLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {New System.Windows.Forms.Label With {.Text = "尾部节5", .AutoSize = True}, Me.尾部节5_关键字TextBox, Me.尾部节5页眉_是否处理CheckBox, Me.尾部节5页脚_是否处理CheckBox})
        Me.尾部节6_关键字TextBox = New System.Windows.Forms.TextBox With {.Name = "尾部节6_关键字TextBox", .Width = 260}
        Me.尾部节6页眉_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "尾部节6页眉_是否处理CheckBox", .AutoSize = True}
        Me.尾部节6页脚_是否处理CheckBox = New System.Windows.Forms.CheckBox With {.Name = "尾部节6页脚_是否处理CheckBox", .AutoSize = True}
        Me.TableLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {New System.Windows.Forms.Label With {.Text = "尾部节6", .AutoSize = True}, Me.尾部节6_关键字TextBox, Me.尾部节6页眉_是否处理CheckBox, Me.尾部节6页脚_是否处理CheckBox})
        Me.OK_Button = New System.Windows.Forms.Button With {.Name = "OK_Button", .Text = "确定"}
        Me.Cancel_Button = New System.Windows.Forms.Button With {.Name = "Cancel_Button", .Text = "取消", .DialogResult = DialogResult.Cancel}
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel With {.Name = "TableLayoutPanel1", .Dock = DockStyle.Bottom, .Height = 36, .ColumnCount = 2}
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(480, 560)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "论文通用页眉页脚处理"
    End Sub

End Class
End Namespace
