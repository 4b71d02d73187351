<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 书签工具_分析或处理书签
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(书签工具_分析或处理书签))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.删除书签RadioButton = New System.Windows.Forms.RadioButton()
        Me.选择书签RadioButton = New System.Windows.Forms.RadioButton()
        Me.浏览书签RadioButton = New System.Windows.Forms.RadioButton()
        Me.书签前缀名称ComboBox = New System.Windows.Forms.ComboBox()
        Me.处理时限于特定前缀名称CheckBox = New System.Windows.Forms.CheckBox()
        Me.限于选定区域CheckBox = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(316, 352)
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
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(474, 100)
        Me.TableLayoutPanel2.TabIndex = 32
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(51, 3)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(420, 94)
        Me.TextBox1.TabIndex = 26
        Me.TextBox1.Text = "1：浏览、选择（为防止长时间等待，选中时限制上限200个）、删除所有或者指定前缀名称的书签" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2：处理是限于特定前缀名称，只处理前缀名称和指定字符相同的书签，目的是用户可以根据需要对" & _
            "书签分组处理"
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
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.85906!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 37.58389!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label40, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.删除书签RadioButton, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.选择书签RadioButton, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.浏览书签RadioButton, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.书签前缀名称ComboBox, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.处理时限于特定前缀名称CheckBox, 1, 2)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(12, 118)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 5
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(447, 155)
        Me.TableLayoutPanel3.TabIndex = 33
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label40.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label40.Location = New System.Drawing.Point(67, 87)
        Me.Label40.Margin = New System.Windows.Forms.Padding(3)
        Me.Label40.Name = "Label40"
        Me.Label40.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.Label40.Size = New System.Drawing.Size(59, 22)
        Me.Label40.TabIndex = 62
        Me.Label40.Text = "前缀名称:"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '删除书签RadioButton
        '
        Me.删除书签RadioButton.AutoSize = True
        Me.删除书签RadioButton.Location = New System.Drawing.Point(300, 3)
        Me.删除书签RadioButton.Name = "删除书签RadioButton"
        Me.删除书签RadioButton.Padding = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.删除书签RadioButton.Size = New System.Drawing.Size(77, 19)
        Me.删除书签RadioButton.TabIndex = 0
        Me.删除书签RadioButton.Text = "删除书签"
        Me.删除书签RadioButton.UseVisualStyleBackColor = True
        '
        '选择书签RadioButton
        '
        Me.选择书签RadioButton.AutoSize = True
        Me.选择书签RadioButton.Location = New System.Drawing.Point(132, 3)
        Me.选择书签RadioButton.Name = "选择书签RadioButton"
        Me.选择书签RadioButton.Padding = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.选择书签RadioButton.Size = New System.Drawing.Size(125, 19)
        Me.选择书签RadioButton.TabIndex = 0
        Me.选择书签RadioButton.Text = "选择书签(<200个)"
        Me.选择书签RadioButton.UseVisualStyleBackColor = True
        '
        '浏览书签RadioButton
        '
        Me.浏览书签RadioButton.AutoSize = True
        Me.浏览书签RadioButton.Checked = True
        Me.浏览书签RadioButton.Location = New System.Drawing.Point(3, 3)
        Me.浏览书签RadioButton.Name = "浏览书签RadioButton"
        Me.浏览书签RadioButton.Padding = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.浏览书签RadioButton.Size = New System.Drawing.Size(77, 19)
        Me.浏览书签RadioButton.TabIndex = 0
        Me.浏览书签RadioButton.TabStop = True
        Me.浏览书签RadioButton.Text = "浏览书签"
        Me.浏览书签RadioButton.UseVisualStyleBackColor = True
        '
        '书签前缀名称ComboBox
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.书签前缀名称ComboBox, 2)
        Me.书签前缀名称ComboBox.FormattingEnabled = True
        Me.书签前缀名称ComboBox.Items.AddRange(New Object() {"OLE_LINK", "格式_上标_", "格式_下标_", "格式_斜体_", "格式_加粗_", "格式_下划线_", "格式_居中对齐_", "格式_右对齐_", "格式_字体中文_", "格式_字体英文_", "格式_字号_", "格式_大纲1_", "格式_大纲2_", "格式_大纲3_", "格式_大纲4_", "格式_大纲5_", "格式_大纲6_", "格式_颜色_", "格式_突出显示_"})
        Me.书签前缀名称ComboBox.Location = New System.Drawing.Point(132, 87)
        Me.书签前缀名称ComboBox.Name = "书签前缀名称ComboBox"
        Me.书签前缀名称ComboBox.Size = New System.Drawing.Size(180, 20)
        Me.书签前缀名称ComboBox.TabIndex = 64
        Me.书签前缀名称ComboBox.Text = "OLE_LINK"
        '
        '处理时限于特定前缀名称CheckBox
        '
        Me.处理时限于特定前缀名称CheckBox.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.处理时限于特定前缀名称CheckBox, 2)
        Me.处理时限于特定前缀名称CheckBox.Location = New System.Drawing.Point(132, 59)
        Me.处理时限于特定前缀名称CheckBox.Name = "处理时限于特定前缀名称CheckBox"
        Me.处理时限于特定前缀名称CheckBox.Size = New System.Drawing.Size(156, 16)
        Me.处理时限于特定前缀名称CheckBox.TabIndex = 63
        Me.处理时限于特定前缀名称CheckBox.Text = "处理时限于特定前缀名称"
        Me.处理时限于特定前缀名称CheckBox.UseVisualStyleBackColor = True
        '
        '限于选定区域CheckBox
        '
        Me.限于选定区域CheckBox.AutoSize = True
        Me.限于选定区域CheckBox.Location = New System.Drawing.Point(33, 355)
        Me.限于选定区域CheckBox.Name = "限于选定区域CheckBox"
        Me.限于选定区域CheckBox.Size = New System.Drawing.Size(96, 16)
        Me.限于选定区域CheckBox.TabIndex = 34
        Me.限于选定区域CheckBox.Text = "限于选定区域"
        Me.限于选定区域CheckBox.UseVisualStyleBackColor = True
        '
        '书签工具_分析或处理书签
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(474, 390)
        Me.Controls.Add(Me.限于选定区域CheckBox)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "书签工具_分析或处理书签"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "书签工具_分析或处理书签"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 删除书签RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 选择书签RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 浏览书签RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 处理时限于特定前缀名称CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents 书签前缀名称ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 限于选定区域CheckBox As System.Windows.Forms.CheckBox

End Class
