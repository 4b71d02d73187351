Namespace TelvaNix
Partial Class 公文_文件模板
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The official-document presets: a button per preset that opens the font and paragraph
    ''' dialog on it, and beside it the box that previews the preset when it has one.
    ''' </summary>
    Private Sub InitializeComponent()
        Me.设置GroupBox = New System.Windows.Forms.GroupBox With {.Dock = DockStyle.Fill, .Text = "公文格式"}
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoScroll = True}
        Me.公文_正文文本Button = New System.Windows.Forms.Button With {.Name = "公文_正文文本Button", .Text = "正文文本", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_正文文本Button)
        Me.公文_正文文本CheckBox = New System.Windows.Forms.CheckBox With {.Name = "公文_正文文本CheckBox", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_正文文本CheckBox)
        Me.公文_密级Button = New System.Windows.Forms.Button With {.Name = "公文_密级Button", .Text = "密级", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_密级Button)
        Me.公文_密级CheckBox = New System.Windows.Forms.CheckBox With {.Name = "公文_密级CheckBox", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_密级CheckBox)
        Me.公文_发文机关Button = New System.Windows.Forms.Button With {.Name = "公文_发文机关Button", .Text = "发文机关", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_发文机关Button)
        Me.公文_发文机关CheckBox = New System.Windows.Forms.CheckBox With {.Name = "公文_发文机关CheckBox", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_发文机关CheckBox)
        Me.公文_文件标题Button = New System.Windows.Forms.Button With {.Name = "公文_文件标题Button", .Text = "文件标题", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_文件标题Button)
        Me.公文_文件标题CheckBox = New System.Windows.Forms.CheckBox With {.Name = "公文_文件标题CheckBox", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_文件标题CheckBox)
        Me.公文_主送单位Button = New System.Windows.Forms.Button With {.Name = "公文_主送单位Button", .Text = "主送单位", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_主送单位Button)
        Me.公文_主送单位CheckBox = New System.Windows.Forms.CheckBox With {.Name = "公文_主送单位CheckBox", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_主送单位CheckBox)
        Me.公文_摘要Button = New System.Windows.Forms.Button With {.Name = "公文_摘要Button", .Text = "摘要", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_摘要Button)
        Me.公文_摘要CheckBox = New System.Windows.Forms.CheckBox With {.Name = "公文_摘要CheckBox", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_摘要CheckBox)
        Me.公文_中文一二三Button = New System.Windows.Forms.Button With {.Name = "公文_中文一二三Button", .Text = "中文一二三", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_中文一二三Button)
        Me.公文_中文一二三CheckBox = New System.Windows.Forms.CheckBox With {.Name = "公文_中文一二三CheckBox", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_中文一二三CheckBox)
        Me.公文_数字123Button = New System.Windows.Forms.Button With {.Name = "公文_数字123Button", .Text = "数字123", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_数字123Button)
        Me.公文_数字123CheckBox = New System.Windows.Forms.CheckBox With {.Name = "公文_数字123CheckBox", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_数字123CheckBox)
        Me.公文_数字括号123Button = New System.Windows.Forms.Button With {.Name = "公文_数字括号123Button", .Text = "数字括号123", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_数字括号123Button)
        Me.TableLayoutPanel3.Controls.Add(New System.Windows.Forms.Label)
        Me.公文_附件目录Button = New System.Windows.Forms.Button With {.Name = "公文_附件目录Button", .Text = "附件目录", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_附件目录Button)
        Me.公文_附件目录CheckBox = New System.Windows.Forms.CheckBox With {.Name = "公文_附件目录CheckBox", .AutoSize = True}
        Me.TableLayoutPanel3.Controls.Add(Me.公文_附件目录CheckBox)
        Me.设置GroupBox.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.设置GroupBox)
        Me.ClientSize = New System.Drawing.Size(420, 420)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "公文文件模板"
    End Sub

End Class
End Namespace
