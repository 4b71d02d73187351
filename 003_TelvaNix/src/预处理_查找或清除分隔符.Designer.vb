Namespace TelvaNix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 预处理_查找或清除分隔符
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(预处理_查找或清除分隔符))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.默认Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.包括表格区域CheckBox = New System.Windows.Forms.CheckBox()
        Me.分页符CheckBox = New System.Windows.Forms.CheckBox()
        Me.分栏符CheckBox = New System.Windows.Forms.CheckBox()
        Me.换行符CheckBox = New System.Windows.Forms.CheckBox()
        Me.分节符CheckBox = New System.Windows.Forms.CheckBox()
        Me.限于选定区域CheckBox = New System.Windows.Forms.CheckBox()
        Me.保留标题前合理的分隔符CheckBox = New System.Windows.Forms.CheckBox()
        Me.保留断开续前节的分隔符CheckBox = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.默认Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(289, 352)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(180, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        '默认Button
        '
        Me.默认Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.默认Button.Location = New System.Drawing.Point(3, 3)
        Me.默认Button.Name = "默认Button"
        Me.默认Button.Size = New System.Drawing.Size(53, 21)
        Me.默认Button.TabIndex = 0
        Me.默认Button.Text = "默认(&D)"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(63, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(53, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "确定"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(123, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(53, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox1, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.PictureBox2, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(474, 100)
        Me.TableLayoutPanel3.TabIndex = 30
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(51, 3)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(420, 94)
        Me.TextBox1.TabIndex = 26
        Me.TextBox1.Text = "选择需要清除的分隔符：" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "通过批量清除分隔符，实现对不规范的文档简单排版以及" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "对文档的排版进行细致调整。"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.SystemColors.Window
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.InitialImage = Nothing
        Me.PictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(42, 94)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        '包括表格区域CheckBox
        '
        Me.包括表格区域CheckBox.AutoSize = True
        Me.包括表格区域CheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.包括表格区域CheckBox.Location = New System.Drawing.Point(153, 352)
        Me.包括表格区域CheckBox.Name = "包括表格区域CheckBox"
        Me.包括表格区域CheckBox.Size = New System.Drawing.Size(96, 16)
        Me.包括表格区域CheckBox.TabIndex = 31
        Me.包括表格区域CheckBox.Text = "包括表格内(&B)"
        Me.ToolTip1.SetToolTip(Me.包括表格区域CheckBox, "默认情况下，提升表格内容为正文，所以一般不清除")
        Me.包括表格区域CheckBox.UseVisualStyleBackColor = False
        '
        '分页符CheckBox
        '
        Me.分页符CheckBox.AutoSize = True
        Me.分页符CheckBox.Checked = True
        Me.分页符CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.分页符CheckBox.Location = New System.Drawing.Point(51, 145)
        Me.分页符CheckBox.Name = "分页符CheckBox"
        Me.分页符CheckBox.Size = New System.Drawing.Size(72, 16)
        Me.分页符CheckBox.TabIndex = 33
        Me.分页符CheckBox.Text = "分页符(&P)"
        Me.分页符CheckBox.UseVisualStyleBackColor = True
        '
        '分栏符CheckBox
        '
        Me.分栏符CheckBox.AutoSize = True
        Me.分栏符CheckBox.Location = New System.Drawing.Point(51, 189)
        Me.分栏符CheckBox.Name = "分栏符CheckBox"
        Me.分栏符CheckBox.Size = New System.Drawing.Size(72, 16)
        Me.分栏符CheckBox.TabIndex = 33
        Me.分栏符CheckBox.Text = "分栏符(&L)"
        Me.分栏符CheckBox.UseVisualStyleBackColor = True
        '
        '换行符CheckBox
        '
        Me.换行符CheckBox.AutoSize = True
        Me.换行符CheckBox.Location = New System.Drawing.Point(51, 167)
        Me.换行符CheckBox.Name = "换行符CheckBox"
        Me.换行符CheckBox.Size = New System.Drawing.Size(168, 16)
        Me.换行符CheckBox.TabIndex = 33
        Me.换行符CheckBox.Text = "字符排列方向分行符(&R)"
        Me.换行符CheckBox.UseVisualStyleBackColor = True
        '
        '分节符CheckBox
        '
        Me.分节符CheckBox.AutoSize = True
        Me.分节符CheckBox.Checked = True
        Me.分节符CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.分节符CheckBox.Location = New System.Drawing.Point(51, 123)
        Me.分节符CheckBox.Name = "分节符CheckBox"
        Me.分节符CheckBox.Size = New System.Drawing.Size(72, 16)
        Me.分节符CheckBox.TabIndex = 33
        Me.分节符CheckBox.Text = "分节符(&B)"
        Me.分节符CheckBox.UseVisualStyleBackColor = True
        '
        '限于选定区域CheckBox
        '
        Me.限于选定区域CheckBox.AutoSize = True
        Me.限于选定区域CheckBox.Location = New System.Drawing.Point(51, 352)
        Me.限于选定区域CheckBox.Name = "限于选定区域CheckBox"
        Me.限于选定区域CheckBox.Size = New System.Drawing.Size(96, 16)
        Me.限于选定区域CheckBox.TabIndex = 36
        Me.限于选定区域CheckBox.Text = "限于选定区域(&A)"
        Me.ToolTip1.SetToolTip(Me.限于选定区域CheckBox, "既可以通过焦点定位单位，也可以通过选中一些文本定位单位")
        Me.限于选定区域CheckBox.UseVisualStyleBackColor = True
        '
        '保留标题前合理的分隔符CheckBox
        '
        Me.保留标题前合理的分隔符CheckBox.AutoSize = True
        Me.保留标题前合理的分隔符CheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.保留标题前合理的分隔符CheckBox.Checked = True
        Me.保留标题前合理的分隔符CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.保留标题前合理的分隔符CheckBox.Location = New System.Drawing.Point(51, 229)
        Me.保留标题前合理的分隔符CheckBox.Name = "保留标题前合理的分隔符CheckBox"
        Me.保留标题前合理的分隔符CheckBox.Size = New System.Drawing.Size(156, 16)
        Me.保留标题前合理的分隔符CheckBox.TabIndex = 31
        Me.保留标题前合理的分隔符CheckBox.Text = "保留标题前合理的分隔符"
        Me.ToolTip1.SetToolTip(Me.保留标题前合理的分隔符CheckBox, "标题前面不宜有多余的空行，影响主体文档内容理解和阅读体验")
        Me.保留标题前合理的分隔符CheckBox.UseVisualStyleBackColor = False
        '
        '保留断开续前节的分隔符CheckBox
        '
        Me.保留断开续前节的分隔符CheckBox.AutoSize = True
        Me.保留断开续前节的分隔符CheckBox.BackColor = System.Drawing.SystemColors.Control
        Me.保留断开续前节的分隔符CheckBox.Checked = True
        Me.保留断开续前节的分隔符CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.保留断开续前节的分隔符CheckBox.Location = New System.Drawing.Point(51, 251)
        Me.保留断开续前节的分隔符CheckBox.Name = "保留断开续前节的分隔符CheckBox"
        Me.保留断开续前节的分隔符CheckBox.Size = New System.Drawing.Size(156, 16)
        Me.保留断开续前节的分隔符CheckBox.TabIndex = 31
        Me.保留断开续前节的分隔符CheckBox.Text = "保留断开续前节的分隔符"
        Me.保留断开续前节的分隔符CheckBox.UseVisualStyleBackColor = False
        '
        '预处理_查找或清除分隔符
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(474, 390)
        Me.Controls.Add(Me.限于选定区域CheckBox)
        Me.Controls.Add(Me.分节符CheckBox)
        Me.Controls.Add(Me.换行符CheckBox)
        Me.Controls.Add(Me.分栏符CheckBox)
        Me.Controls.Add(Me.分页符CheckBox)
        Me.Controls.Add(Me.保留断开续前节的分隔符CheckBox)
        Me.Controls.Add(Me.保留标题前合理的分隔符CheckBox)
        Me.Controls.Add(Me.包括表格区域CheckBox)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "预处理_查找或清除分隔符"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "清除分隔符"
        Me.ToolTip1.SetToolTip(Me, "默认情况下，自动识别不合理的分隔符")
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents 包括表格区域CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 分页符CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 分栏符CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 换行符CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 分节符CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 默认Button As System.Windows.Forms.Button
    Friend WithEvents 限于选定区域CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 保留标题前合理的分隔符CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 保留断开续前节的分隔符CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
End Namespace
