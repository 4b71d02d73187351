Namespace TelvaNix
Partial Class 格式_手动快速处理设置
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The highlight colour of the manual quick tools and, on its own tab, the fix of special
    ''' symbols (five symbol groups with their fonts, and the western and Chinese fonts), with the
    ''' button that restores its defaults; OK and Cancel below.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl With {.Name = "TabControl1", .Dock = DockStyle.Fill}
        Me.TabPage1 = New System.Windows.Forms.TabPage With {.Name = "TabPage1", .Text = "突出显示"}
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel With {.Name = "TableLayoutPanel4", .Dock = DockStyle.Top, .ColumnCount = 2, .Height = 40}
        Me.Label3 = New System.Windows.Forms.Label With {.Name = "Label3", .Text = "突出显示颜色", .AutoSize = True}
        Me.突出显示颜色Button = New System.Windows.Forms.Button With {.Name = "突出显示颜色Button", .BackColor = System.Drawing.Color.Yellow}
        Me.TableLayoutPanel4.Controls.Add(Me.Label3)
        Me.TableLayoutPanel4.Controls.Add(Me.突出显示颜色Button)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage3 = New System.Windows.Forms.TabPage With {.Name = "TabPage3", .Text = "修复特殊符号"}
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel With {.Name = "TableLayoutPanel11", .Dock = DockStyle.Fill, .ColumnCount = 4, .AutoScroll = True}
        Me.格式板_修复特殊符号1CheckBox = New System.Windows.Forms.CheckBox With {.Name = "格式板_修复特殊符号1CheckBox", .Text = "符号1", .AutoSize = True}
        Me.格式板_修复特殊符号1ASCWTextBox = New System.Windows.Forms.TextBox With {.Name = "格式板_修复特殊符号1ASCWTextBox"}
        Me.格式板_修复特殊符号1字体ComboBox = New System.Windows.Forms.ComboBox With {.Name = "格式板_修复特殊符号1字体ComboBox"}
        Me.格式板_修复特殊符号1例子TextBox = New System.Windows.Forms.TextBox With {.Name = "格式板_修复特殊符号1例子TextBox", .ReadOnly = True}
        Me.TableLayoutPanel11.Controls.AddRange(New System.Windows.Forms.Control() {Me.格式板_修复特殊符号1CheckBox, Me.格式板_修复特殊符号1ASCWTextBox, Me.格式板_修复特殊符号1字体ComboBox, Me.格式板_修复特殊符号1例子TextBox})
        Me.格式板_修复特殊符号2CheckBox = New System.Windows.Forms.CheckBox With {.Name = "格式板_修复特殊符号2CheckBox", .Text = "符号2", .AutoSize = True}
        Me.格式板_修复特殊符号2ASCWTextBox = New System.Windows.Forms.TextBox With {.Name = "格式板_修复特殊符号2ASCWTextBox"}
        Me.格式板_修复特殊符号2字体ComboBox = New System.Windows.Forms.ComboBox With {.Name = "格式板_修复特殊符号2字体ComboBox"}
        Me.格式板_修复特殊符号2例子TextBox = New System.Windows.Forms.TextBox With {.Name = "格式板_修复特殊符号2例子TextBox", .ReadOnly = True}
        Me.TableLayoutPanel11.Controls.AddRange(New System.Windows.Forms.Control() {Me.格式板_修复特殊符号2CheckBox, Me.格式板_修复特殊符号2ASCWTextBox, Me.格式板_修复特殊符号2字体ComboBox, Me.格式板_修复特殊符号2例子TextBox})
        Me.格式板_修复特殊符号3CheckBox = New System.Windows.Forms.CheckBox With {.Name = "格式板_修复特殊符号3CheckBox", .Text = "符号3", .AutoSize = True}
        Me.格式板_修复特殊符号3ASCWTextBox = New System.Windows.Forms.TextBox With {.Name = "格式板_修复特殊符号3ASCWTextBox"}
        Me.格式板_修复特殊符号3字体ComboBox = New System.Windows.Forms.ComboBox With {.Name = "格式板_修复特殊符号3字体ComboBox"}
        Me.格式板_修复特殊符号3例子TextBox = New System.Windows.Forms.TextBox With {.Name = "格式板_修复特殊符号3例子TextBox", .ReadOnly = True}
        Me.TableLayoutPanel11.Controls.AddRange(New System.Windows.Forms.Control() {Me.格式板_修复特殊符号3CheckBox, Me.格式板_修复特殊符号3ASCWTextBox, Me.格式板_修复特殊符号3字体ComboBox, Me.格式板_修复特殊符号3例子TextBox})
        Me.格式板_修复特殊符号4CheckBox = New System.Windows.Forms.CheckBox With {.Name = "格式板_修复特殊符号4CheckBox", .Text = "符号4", .AutoSize = True}
        Me.格式板_修复特殊符号4ASCWTextBox = New System.Windows.Forms.TextBox With {.Name = "格式板_修复特殊符号4ASCWTextBox"}
        Me.格式板_修复特殊符号4字体ComboBox = New System.Windows.Forms.ComboBox With {.Name = "格式板_修复特殊符号4字体ComboBox"}
        Me.格式板_修复特殊符号4例子TextBox = New System.Windows.Forms.TextBox With {.Name = "格式板_修复特殊符号4例子TextBox", .ReadOnly = True}
        Me.TableLayoutPanel11.Controls.AddRange(New System.Windows.Forms.Control() {Me.格式板_修复特殊符号4CheckBox, Me.格式板_修复特殊符号4ASCWTextBox, Me.格式板_修复特殊符号4字体ComboBox, Me.格式板_修复特殊符号4例子TextBox})
        Me.格式板_修复特殊符号5CheckBox = New System.Windows.Forms.CheckBox With {.Name = "格式板_修复特殊符号5CheckBox", .Text = "符号5", .AutoSize = True}
        Me.格式板_修复特殊符号5ASCWTextBox = New System.Windows.Forms.TextBox With {.Name = "格式板_修复特殊符号5ASCWTextBox"}
        Me.格式板_修复特殊符号5字体ComboBox = New System.Windows.Forms.ComboBox With {.Name = "格式板_修复特殊符号5字体ComboBox"}
        Me.格式板_修复特殊符号5例子TextBox = New System.Windows.Forms.TextBox With {.Name = "格式板_修复特殊符号5例子TextBox", .ReadOnly = True}
        Me.TableLayoutPanel11.Controls.AddRange(New System.Windows.Forms.Control() {Me.格式板_修复特殊符号5CheckBox, Me.格式板_修复特殊符号5ASCWTextBox, Me.格式板_修复特殊符号5字体ComboBox, Me.格式板_修复特殊符号5例子TextBox})
        Me.格式板_修复特殊符号西文CheckBox = New System.Windows.Forms.CheckBox With {.Name = "格式板_修复特殊符号西文CheckBox", .Text = "西文", .AutoSize = True}
        Me.格式板_修复特殊符号西文字体ComboBox = New System.Windows.Forms.ComboBox With {.Name = "格式板_修复特殊符号西文字体ComboBox"}
        Me.TableLayoutPanel11.Controls.AddRange(New System.Windows.Forms.Control() {Me.格式板_修复特殊符号西文CheckBox, New System.Windows.Forms.Label, Me.格式板_修复特殊符号西文字体ComboBox, New System.Windows.Forms.Label})
        Me.格式板_修复特殊符号中文CheckBox = New System.Windows.Forms.CheckBox With {.Name = "格式板_修复特殊符号中文CheckBox", .Text = "中文", .AutoSize = True}
        Me.格式板_修复特殊符号中文字体ComboBox = New System.Windows.Forms.ComboBox With {.Name = "格式板_修复特殊符号中文字体ComboBox"}
        Me.TableLayoutPanel11.Controls.AddRange(New System.Windows.Forms.Control() {Me.格式板_修复特殊符号中文CheckBox, New System.Windows.Forms.Label, Me.格式板_修复特殊符号中文字体ComboBox, New System.Windows.Forms.Label})
        Me.默认特殊符号Button = New System.Windows.Forms.Button With {.Name = "默认特殊符号Button", .Text = "默认", .AutoSize = True}
        Me.TableLayoutPanel11.Controls.Add(Me.默认特殊符号Button)
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel11)
        Me.TabControl1.TabPages.Add(Me.TabPage1)
        Me.TabControl1.TabPages.Add(Me.TabPage3)
        Me.OK_Button = New System.Windows.Forms.Button With {.Name = "OK_Button", .Text = "确定"}
        Me.Cancel_Button = New System.Windows.Forms.Button With {.Name = "Cancel_Button", .Text = "取消", .DialogResult = DialogResult.Cancel}
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel With {.Name = "TableLayoutPanel1", .Dock = DockStyle.Bottom, .Height = 36, .ColumnCount = 2}
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(560, 420)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "手动快速处理设置"
    End Sub

End Class
End Namespace
