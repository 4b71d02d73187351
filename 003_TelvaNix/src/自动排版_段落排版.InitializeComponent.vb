Namespace TelvaNix
Partial Class 自动排版_段落排版
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The parameter menu (save, load, extract, export, batch edit) and exit on the tool strip; a
    ''' button and a preview box for each heading level; a button for each format and layout dialog.
    ''' </summary>
    Private Sub InitializeComponent()
        Me._paragraphToolStrip = New System.Windows.Forms.ToolStrip With {.Name = "_paragraphToolStrip"}
        Me._parametersDropDown = New System.Windows.Forms.ToolStripDropDownButton With {.Name = "_parametersDropDown", .Text = "参数"}
        Me._exitToolButton = New System.Windows.Forms.ToolStripButton With {.Name = "_exitToolButton", .Text = "退出"}
        Me._firstSeparator = New System.Windows.Forms.ToolStripSeparator
        Me._secondSeparator = New System.Windows.Forms.ToolStripSeparator
        Me._saveParametersMenuItem = New System.Windows.Forms.ToolStripMenuItem With {.Name = "_saveParametersMenuItem", .Text = "保存参数"}
        Me._loadParametersMenuItem = New System.Windows.Forms.ToolStripMenuItem With {.Name = "_loadParametersMenuItem", .Text = "加载参数"}
        Me._extractTemplateMenuItem = New System.Windows.Forms.ToolStripMenuItem With {.Name = "_extractTemplateMenuItem", .Text = "从文中提取参数"}
        Me._outputExampleMenuItem = New System.Windows.Forms.ToolStripMenuItem With {.Name = "_outputExampleMenuItem", .Text = "输出参数"}
        Me._batchEditMenuItem = New System.Windows.Forms.ToolStripMenuItem With {.Name = "_batchEditMenuItem", .Text = "批量设置格式"}
        Me._parametersDropDown.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._saveParametersMenuItem, Me._loadParametersMenuItem, Me._firstSeparator, Me._extractTemplateMenuItem, Me._outputExampleMenuItem, Me._secondSeparator, Me._batchEditMenuItem})
        Me._paragraphToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._parametersDropDown, Me._exitToolButton})
        Me._paragraphTableLayout = New System.Windows.Forms.TableLayoutPanel With {.Name = "_paragraphTableLayout", .Dock = DockStyle.Fill, .ColumnCount = 2, .AutoScroll = True}
        Me.数字_2JiButton = New System.Windows.Forms.Button With {.Name = "数字_2JiButton", .Text = "1.1", .AutoSize = True}
        Me.数字_2JiCheckBox = New System.Windows.Forms.CheckBox With {.Name = "数字_2JiCheckBox", .AutoSize = True}
        Me._paragraphTableLayout.Controls.Add(Me.数字_2JiButton)
        Me._paragraphTableLayout.Controls.Add(Me.数字_2JiCheckBox)
        Me.数字_3JiButton = New System.Windows.Forms.Button With {.Name = "数字_3JiButton", .Text = "1.1.1", .AutoSize = True}
        Me.数字_3JiCheckBox = New System.Windows.Forms.CheckBox With {.Name = "数字_3JiCheckBox", .AutoSize = True}
        Me._paragraphTableLayout.Controls.Add(Me.数字_3JiButton)
        Me._paragraphTableLayout.Controls.Add(Me.数字_3JiCheckBox)
        Me._fourLevelNumberButton = New System.Windows.Forms.Button With {.Name = "_fourLevelNumberButton", .Text = "1.1.1.1", .AutoSize = True}
        Me.数字_4JiCheckBox = New System.Windows.Forms.CheckBox With {.Name = "数字_4JiCheckBox", .AutoSize = True}
        Me._paragraphTableLayout.Controls.Add(Me._fourLevelNumberButton)
        Me._paragraphTableLayout.Controls.Add(Me.数字_4JiCheckBox)
        Me._arabic123Button = New System.Windows.Forms.Button With {.Name = "_arabic123Button", .Text = "1.", .AutoSize = True}
        Me.数字_123CheckBox = New System.Windows.Forms.CheckBox With {.Name = "数字_123CheckBox", .AutoSize = True}
        Me._paragraphTableLayout.Controls.Add(Me._arabic123Button)
        Me._paragraphTableLayout.Controls.Add(Me.数字_123CheckBox)
        Me.数字_单圆括号123Button = New System.Windows.Forms.Button With {.Name = "数字_单圆括号123Button", .Text = "1)", .AutoSize = True}
        Me.数字_单圆括号123CheckBox = New System.Windows.Forms.CheckBox With {.Name = "数字_单圆括号123CheckBox", .AutoSize = True}
        Me._paragraphTableLayout.Controls.Add(Me.数字_单圆括号123Button)
        Me._paragraphTableLayout.Controls.Add(Me.数字_单圆括号123CheckBox)
        Me._doubleParenNumberButton = New System.Windows.Forms.Button With {.Name = "_doubleParenNumberButton", .Text = "(1)", .AutoSize = True}
        Me.数字_双圆括号123CheckBox = New System.Windows.Forms.CheckBox With {.Name = "数字_双圆括号123CheckBox", .AutoSize = True}
        Me._paragraphTableLayout.Controls.Add(Me._doubleParenNumberButton)
        Me._paragraphTableLayout.Controls.Add(Me.数字_双圆括号123CheckBox)
        Me._doubleBracketNumberButton = New System.Windows.Forms.Button With {.Name = "_doubleBracketNumberButton", .Text = "[1]", .AutoSize = True}
        Me.数字_双方括号123CheckBox = New System.Windows.Forms.CheckBox With {.Name = "数字_双方括号123CheckBox", .AutoSize = True}
        Me._paragraphTableLayout.Controls.Add(Me._doubleBracketNumberButton)
        Me._paragraphTableLayout.Controls.Add(Me.数字_双方括号123CheckBox)
        Me._chineseOneTwoThreeButton = New System.Windows.Forms.Button With {.Name = "_chineseOneTwoThreeButton", .Text = "一、", .AutoSize = True}
        Me.中文_一二三CheckBox = New System.Windows.Forms.CheckBox With {.Name = "中文_一二三CheckBox", .AutoSize = True}
        Me._paragraphTableLayout.Controls.Add(Me._chineseOneTwoThreeButton)
        Me._paragraphTableLayout.Controls.Add(Me.中文_一二三CheckBox)
        Me._chineseSingleParenButton = New System.Windows.Forms.Button With {.Name = "_chineseSingleParenButton", .Text = "一)", .AutoSize = True}
        Me.中文_单圆括号一二三CheckBox = New System.Windows.Forms.CheckBox With {.Name = "中文_单圆括号一二三CheckBox", .AutoSize = True}
        Me._paragraphTableLayout.Controls.Add(Me._chineseSingleParenButton)
        Me._paragraphTableLayout.Controls.Add(Me.中文_单圆括号一二三CheckBox)
        Me._chineseDoubleParenButton = New System.Windows.Forms.Button With {.Name = "_chineseDoubleParenButton", .Text = "（一）", .AutoSize = True}
        Me.中文_双圆括号一二三CheckBox = New System.Windows.Forms.CheckBox With {.Name = "中文_双圆括号一二三CheckBox", .AutoSize = True}
        Me._paragraphTableLayout.Controls.Add(Me._chineseDoubleParenButton)
        Me._paragraphTableLayout.Controls.Add(Me.中文_双圆括号一二三CheckBox)
        Me.中文_双方括号一二三Button = New System.Windows.Forms.Button With {.Name = "中文_双方括号一二三Button", .Text = "［一］", .AutoSize = True}
        Me.中文_双方括号一二三CheckBox = New System.Windows.Forms.CheckBox With {.Name = "中文_双方括号一二三CheckBox", .AutoSize = True}
        Me._paragraphTableLayout.Controls.Add(Me.中文_双方括号一二三Button)
        Me._paragraphTableLayout.Controls.Add(Me.中文_双方括号一二三CheckBox)
        Me._chinesePartButton = New System.Windows.Forms.Button With {.Name = "_chinesePartButton", .Text = "第X篇", .AutoSize = True}
        Me.中文_第X篇CheckBox = New System.Windows.Forms.CheckBox With {.Name = "中文_第X篇CheckBox", .AutoSize = True}
        Me._paragraphTableLayout.Controls.Add(Me._chinesePartButton)
        Me._paragraphTableLayout.Controls.Add(Me.中文_第X篇CheckBox)
        Me._chineseChapterButton = New System.Windows.Forms.Button With {.Name = "_chineseChapterButton", .Text = "第X章", .AutoSize = True}
        Me.中文_第X章CheckBox = New System.Windows.Forms.CheckBox With {.Name = "中文_第X章CheckBox", .AutoSize = True}
        Me._paragraphTableLayout.Controls.Add(Me._chineseChapterButton)
        Me._paragraphTableLayout.Controls.Add(Me.中文_第X章CheckBox)
        Me._chineseSectionButton = New System.Windows.Forms.Button With {.Name = "_chineseSectionButton", .Text = "第X节", .AutoSize = True}
        Me.中文_第X节CheckBox = New System.Windows.Forms.CheckBox With {.Name = "中文_第X节CheckBox", .AutoSize = True}
        Me._paragraphTableLayout.Controls.Add(Me._chineseSectionButton)
        Me._paragraphTableLayout.Controls.Add(Me.中文_第X节CheckBox)
        Me.正文文本Button = New System.Windows.Forms.Button With {.Name = "正文文本Button", .Text = "正文", .AutoSize = True}
        Me._paragraphTableLayout.Controls.Add(Me.正文文本Button)
        Me._secondTableLayout = New System.Windows.Forms.TableLayoutPanel With {.Name = "_secondTableLayout", .Dock = DockStyle.Right, .Width = 200, .ColumnCount = 1, .AutoScroll = True}
        Me._footnoteEndnoteButton = New System.Windows.Forms.Button With {.Name = "_footnoteEndnoteButton", .Text = "脚注尾注", .AutoSize = True}
        Me._secondTableLayout.Controls.Add(Me._footnoteEndnoteButton)
        Me.项目符号Button = New System.Windows.Forms.Button With {.Name = "项目符号Button", .Text = "项目符号", .AutoSize = True}
        Me._secondTableLayout.Controls.Add(Me.项目符号Button)
        Me._thesisModeButton = New System.Windows.Forms.Button With {.Name = "_thesisModeButton", .Text = "附注、图、页眉页脚等", .AutoSize = True}
        Me._secondTableLayout.Controls.Add(Me._thesisModeButton)
        Me._ambiguousNumberButton = New System.Windows.Forms.Button With {.Name = "_ambiguousNumberButton", .Text = "歧义编号", .AutoSize = True}
        Me._secondTableLayout.Controls.Add(Me._ambiguousNumberButton)
        Me.章节标识分隔符杂项Button = New System.Windows.Forms.Button With {.Name = "章节标识分隔符杂项Button", .Text = "章节标识、分隔符及杂项", .AutoSize = True}
        Me._secondTableLayout.Controls.Add(Me.章节标识分隔符杂项Button)
        Me._letterCircleButton = New System.Windows.Forms.Button With {.Name = "_letterCircleButton", .Text = "字母和圈字", .AutoSize = True}
        Me._secondTableLayout.Controls.Add(Me._letterCircleButton)
        Me._pageSetupButton = New System.Windows.Forms.Button With {.Name = "_pageSetupButton", .Text = "页面设置", .AutoSize = True}
        Me._secondTableLayout.Controls.Add(Me._pageSetupButton)
        Me._embeddedFigureButton = New System.Windows.Forms.Button With {.Name = "_embeddedFigureButton", .Text = "嵌入式图形", .AutoSize = True}
        Me._secondTableLayout.Controls.Add(Me._embeddedFigureButton)
        Me.浮动式图形Button = New System.Windows.Forms.Button With {.Name = "浮动式图形Button", .Text = "浮动式图形", .AutoSize = True}
        Me._secondTableLayout.Controls.Add(Me.浮动式图形Button)
        Me._customButton = New System.Windows.Forms.Button With {.Name = "_customButton", .Text = "自定义标题", .AutoSize = True}
        Me._secondTableLayout.Controls.Add(Me._customButton)
        Me._tocButton = New System.Windows.Forms.Button With {.Name = "_tocButton", .Text = "目录", .AutoSize = True}
        Me._secondTableLayout.Controls.Add(Me._tocButton)
        Me._figureTitleButton = New System.Windows.Forms.Button With {.Name = "_figureTitleButton", .Text = "图表标题", .AutoSize = True}
        Me._secondTableLayout.Controls.Add(Me._figureTitleButton)
        Me._tableSetupButton = New System.Windows.Forms.Button With {.Name = "_tableSetupButton", .Text = "表格", .AutoSize = True}
        Me._secondTableLayout.Controls.Add(Me._tableSetupButton)
        Me._currentParagraphTextBox = New System.Windows.Forms.TextBox With {.Name = "_currentParagraphTextBox", .Dock = DockStyle.Bottom, .ReadOnly = True}
        Me.限于选定区域段落内容TextBox = New System.Windows.Forms.TextBox With {.Name = "限于选定区域段落内容TextBox", .Dock = DockStyle.Bottom, .ReadOnly = True}
        Me.Controls.Add(Me._paragraphTableLayout)
        Me.Controls.Add(Me._currentParagraphTextBox)
        Me.Controls.Add(Me.限于选定区域段落内容TextBox)
        Me.Controls.Add(Me._secondTableLayout)
        Me.Controls.Add(Me._paragraphToolStrip)
        Me.ClientSize = New System.Drawing.Size(520, 600)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "段落排版参数"
    End Sub

End Class
End Namespace
