Imports App.Workspace
Imports WdFlySet

Namespace TelvaNix
''' <summary>
''' The main window's command controls: each menu item the designer declares for a command of the worker
''' is made here in its drop-down and runs that command through the controller (Background.Controller)
''' on the worker the window owns; the one-click item runs the one-click processing, the stop controls
''' cancel the running command, the batch tab's 选择文件 fills the batch commands' file queue. ExtractFormats and RunSectionHeaders run the extraction and the section
''' header job for the dialogs that ask for them (Main.Dialogs.vb).
''' </summary>
Partial Public Class Main

    ''' <summary>The worker whose commands the controller runs.</summary>
    Friend ReadOnly _worker As New Worker

    Private Sub InitializeCommands()
        ' the tools menu and its sub-menus
        子菜单(_specialToolsMenu, NameOf(_specialToolsMenu), "特殊工具", _toolsDropDown)
        子菜单(_tableToolsMenu, NameOf(_tableToolsMenu), "表格工具", _toolsDropDown)
        子菜单(_equationToolsMenu, NameOf(_equationToolsMenu), "公式工具", _toolsDropDown)
        子菜单(_proofToolsMenu, NameOf(_proofToolsMenu), "纠错工具", _toolsDropDown)
        子菜单(_paragraphToolsMenu, NameOf(_paragraphToolsMenu), "段落工具", _toolsDropDown)
        子菜单(_garbledCleanMenu, NameOf(_garbledCleanMenu), "乱文清理", _toolsDropDown)
        子菜单(_customToolsMenu, NameOf(_customToolsMenu), "定制工具", _toolsDropDown)
        子菜单(_colorToolsMenu, NameOf(_colorToolsMenu), "颜色工具", _toolsDropDown)
        子菜单(_shapeToolsMenu, NameOf(_shapeToolsMenu), "图形工具", _toolsDropDown)

        ' command controls: control, text, container, command
        命令项(_anySequenceMenu, NameOf(_anySequenceMenu), "任意序号处理", _toolsDropDown, Sub(w) w.Tools_任意序号处理())
        命令项(_testFeatureMenu, NameOf(_testFeatureMenu), "测试功能", _toolsDropDown, Sub(w) w.Tools_批量处理引用_批量操作())
        命令项(_batchReplaceMenu, NameOf(_batchReplaceMenu), "字符批量替换", _specialToolsMenu, Sub(w) w.Tools_专用工具_单字符批量替换())
        命令项(_superSubscriptMenu, NameOf(_superSubscriptMenu), "上下标处理", _specialToolsMenu, Sub(w) w.Tools_专用工具_上下标处理())
        命令项(_fixCircledCharMenu, NameOf(_fixCircledCharMenu), "圈字修复", _specialToolsMenu, Sub(w) w.Tools_专用工具_圈字修复())
        命令项(_splitDocumentMenu, NameOf(_splitDocumentMenu), "文档拆分", _specialToolsMenu, Sub(w) w.Tools_特殊工具_文档拆分())
        命令项(_standardCheckMenu, NameOf(_standardCheckMenu), "标准库比对", _specialToolsMenu, Sub(w) w.Tools_特殊工具_标准库比对())
        命令项(_rotateTableMenu, NameOf(_rotateTableMenu), "旋转当前表格", _tableToolsMenu, Sub(w) w.Tools_表格工具_旋转当前表格())
        命令项(_tableRowColSwapMenu, NameOf(_tableRowColSwapMenu), "行列转换当前表格", _tableToolsMenu, Sub(w) w.Tools_表格工具_行列转换当前表格())
        命令项(_selectTableOrParasMenu, NameOf(_selectTableOrParasMenu), "选中表格或周边段落", _tableToolsMenu, Sub(w) w.Tools_表格工具_选中表格或周边段落())
        命令项(_cleanDashedBorderMenu, NameOf(_cleanDashedBorderMenu), "清理表格中多余的虚线边框", _tableToolsMenu, Sub(w) w.Tools_表格工具_清理表格中多余的虚线边框())
        命令项(_tableExportMenu, NameOf(_tableExportMenu), "表格导出", _tableToolsMenu, Sub(w) w.Tools_表格工具_表格导出())
        命令项(表格修复ToolStripMenuItem, NameOf(表格修复ToolStripMenuItem), "表格修复", _tableToolsMenu, Sub(w) w.Tools_表格工具_表格修复())
        命令项(_tableBlankRowToggleMenu, NameOf(_tableBlankRowToggleMenu), "表格前后增删空行", _tableToolsMenu, Sub(w) w.Tools_表格工具_表格前后增删空行())
        命令项(_tableClearBlankMenu, NameOf(_tableClearBlankMenu), "表格内空格空段空行清除", _tableToolsMenu, Sub(w) w.Tools_表格工具_表格内空格空段空行清除())
        命令项(_selectEquationMenu, NameOf(_selectEquationMenu), "选中公式", _equationToolsMenu, Sub(w) w.Tools_公式工具_选中公式())
        命令项(_omathFontRepairMenu, NameOf(_omathFontRepairMenu), "OMaths公式字体修复", _equationToolsMenu, Sub(w) w.Tools_公式工具_OMaths公式字体修复())
        命令项(_equationAlignMenu, NameOf(_equationAlignMenu), "修复公式段落文本对齐方式", _equationToolsMenu, Sub(w) w.Tools_公式工具_修复公式段落文本对齐方式())
        命令项(_checkAllNumberOrderMenu, NameOf(_checkAllNumberOrderMenu), "检查所有编号顺序", _proofToolsMenu, Sub(w) w.Tools_纠错工具_检查所有编号顺序())
        命令项(_checkTableNumberOrderMenu, NameOf(_checkTableNumberOrderMenu), "检查表格内编号顺序", _proofToolsMenu, Sub(w) w.Tools_纠错工具_检查表格内编号顺序())
        命令项(_checkOutlineNumberOrderMenu, NameOf(_checkOutlineNumberOrderMenu), "检查大纲编号顺序", _proofToolsMenu, Sub(w) w.Tools_纠错工具_检查大纲编号顺序())
        命令项(_checkRepeatCharsMenu, NameOf(_checkRepeatCharsMenu), "检查重复段落或字符", _proofToolsMenu, Sub(w) w.Tools_纠错工具_检查重复段落或字符())
        命令项(_fixHalfFullSymbolMenu, NameOf(_fixHalfFullSymbolMenu), "修正半角全角符号", _proofToolsMenu, Sub(w) w.Tools_纠错工具_修正半角全角符号())
        命令项(_floatCheckMenu1, NameOf(_floatCheckMenu1), "浮动式图形检查", _proofToolsMenu, Sub(w) w.Tools_纠错工具_浮动式图形检查())
        命令项(修复特定字体的符号ToolStripMenuItem, NameOf(修复特定字体的符号ToolStripMenuItem), "修复特定字体的符号", _paragraphToolsMenu, Sub(w) w.Tools_段落工具_修复特定字体的符号())
        命令项(_browseFieldMenu, NameOf(_browseFieldMenu), "浏览域", _paragraphToolsMenu, Sub(w) w.Tools_段落工具_浏览域())
        命令项(浏览有自动编号的段落ToolStripMenuItem, NameOf(浏览有自动编号的段落ToolStripMenuItem), "浏览有自动编号的段落", _paragraphToolsMenu, Sub(w) w.Tools_段落工具_浏览项目符号和编号())
        命令项(_selectVariousParasMenu, NameOf(_selectVariousParasMenu), "选中各种段落", _paragraphToolsMenu, Sub(w) w.Tools_段落工具_选中各种段落())
        命令项(_autoFormatPainterMenu, NameOf(_autoFormatPainterMenu), "自动格式刷", _paragraphToolsMenu, Sub(w) w.Tools_段落工具_自动格式刷())
        命令项(_numberProcessMenu, NameOf(_numberProcessMenu), "编号处理", _paragraphToolsMenu, Sub(w) w.Tools_段落工具_编号处理())
        命令项(_numberShiftMenu, NameOf(_numberShiftMenu), "编号平移", _paragraphToolsMenu, Sub(w) w.Tools_段落工具_编号平移())
        命令项(_numberFillMenu, NameOf(_numberFillMenu), "编号填充", _paragraphToolsMenu, Sub(w) w.Tools_段落工具_编号填充())
        命令项(_invertSelectMenu, NameOf(_invertSelectMenu), "反向选择", _paragraphToolsMenu, Sub(w) w.Tools_段落工具_反向选择())
        命令项(_garbledContentCleanMenu, NameOf(_garbledContentCleanMenu), "内容清理", _garbledCleanMenu, Sub(w) w.Tools_乱文清理_内容清理())
        命令项(_garbledFormatCleanMenu, NameOf(_garbledFormatCleanMenu), "格式清理", _garbledCleanMenu, Sub(w) w.Tools_乱文清理_格式清理())
        命令项(_dbRuleAddMenu, NameOf(_dbRuleAddMenu), "数据库规则添加", _customToolsMenu, Sub(w) w.Tools_定制工具_数据库规则添加())
        命令项(_dbRuleCheckMenu, NameOf(_dbRuleCheckMenu), "数据库规则检查", _customToolsMenu, Sub(w) w.Tools_定制工具_数据库规则检查())
        命令项(_colorReplaceMenu, NameOf(_colorReplaceMenu), "颜色替换", _colorToolsMenu, Sub(w) w.Tools_颜色工具_颜色替换())
        命令项(_shadingMenu, NameOf(_shadingMenu), "底纹处理", _colorToolsMenu, Sub(w) w.Tools_颜色工具_底纹处理())
        命令项(突出显示与对象ToolStripMenuItem, NameOf(突出显示与对象ToolStripMenuItem), "颜色与对象", _colorToolsMenu, Sub(w) w.Tools_颜色工具_颜色与对象())
        命令项(_clearAllColorsMenu, NameOf(_clearAllColorsMenu), "清除各种颜色", _colorToolsMenu, Sub(w) w.Tools_颜色工具_清除各种颜色())
        命令项(_selectVariousColorsMenu, NameOf(_selectVariousColorsMenu), "选中各种颜色", _colorToolsMenu, Sub(w) w.Tools_颜色工具_选中各种颜色())
        命令项(_resizeOrUnifyMenu, NameOf(_resizeOrUnifyMenu), "图形统一修正", _shapeToolsMenu, Sub(w) w.Tools_图形工具_图形统一修正())
        命令项(_brightnessContrastMenu, NameOf(_brightnessContrastMenu), "亮度或对比度", _shapeToolsMenu, Sub(w) w.Tools_图形工具_亮度或对比度())
        命令项(_graphicExportMenu, NameOf(_graphicExportMenu), "图形导出", _shapeToolsMenu, Sub(w) w.Tools_图形工具_图形导出())
        命令项(嵌入式图形前后增删空行ToolStripMenuItem, NameOf(嵌入式图形前后增删空行ToolStripMenuItem), "嵌入式图形前后增删空行", _shapeToolsMenu, Sub(w) w.Tools_图形工具_嵌入式图形前后增删空行())
        命令项(_textBoxToTextMenu, NameOf(_textBoxToTextMenu), "文本框转文本", _shapeToolsMenu, Sub(w) w.Tools_图形工具_文本框转文本())
        命令项(_selectShapeOrParasMenu, NameOf(_selectShapeOrParasMenu), "选中嵌入式图形或周边段落", _shapeToolsMenu, Sub(w) w.Tools_图形工具_选中嵌入式图形或周边段落())
        命令项(_selectionPerPageToPictureMenu, NameOf(_selectionPerPageToPictureMenu), "选中区域每页转化为图片", _shapeToolsMenu, Sub(w) w.Tools_图形工具_选中区域每页转化为图片())
        命令项(_systemImageCompressMenu, NameOf(_systemImageCompressMenu), "系统图片压缩", _shapeToolsMenu, Sub(w) w.Tools_图形工具_系统图片压缩())
        命令项(_floatingToInlineMenu1, NameOf(_floatingToInlineMenu1), "浮动式图形转嵌入式图形", _graphicToolsDropDown, Sub(w) w.Tools_图形工具_浮动式图形转嵌入式图形())
        命令项(_inlineToFloatingMenu, NameOf(_inlineToFloatingMenu), "嵌入式图形转浮动式图形", _graphicToolsDropDown, Sub(w) w.Tools_图形工具_嵌入式图形转浮动式图形())
        命令项(_browseAllTablesMenu, NameOf(_browseAllTablesMenu), "浏览所有表格", _tableBrowseDropDown, Sub(w) w.Tools_表格浏览器())
        命令项(批量存为PDFToolStripMenuItem, NameOf(批量存为PDFToolStripMenuItem), "批量存为PDF", _batchOperationDropDown, Sub(w) w.Tools_批量处理_批量存为PDF())
        命令项(_mergeDocumentMenu, NameOf(_mergeDocumentMenu), "合并多个文档", _batchOperationDropDown, Sub(w) w.Tools_批量处理_合并多个文档())
        命令项(_wordModeMenu, NameOf(_wordModeMenu), "Word模式替换多个文档", _batchOperationDropDown, Sub(w) w.Tools_批量处理_Word模式替换多个文档())
        命令项(_textModeMenu, NameOf(_textModeMenu), "文本模式替换多个文档", _batchOperationDropDown, Sub(w) w.Tools_批量处理_文本模式替换多个文档())
        命令项(_printMenu, NameOf(_printMenu), "打印", _batchOperationDropDown, Sub(w) w.Tools_批量处理_打印())
        命令项(_signatureMenu, NameOf(_signatureMenu), "签名", _batchOperationDropDown, Sub(w) w.Tools_批量处理_签名())
        命令项(_encryptMenu, NameOf(_encryptMenu), "加密", _batchOperationDropDown, Sub(w) w.Tools_批量处理_加密())
        ' the batch tab's 选择文件: the files the batch commands run over
        _selectFileDropDown = New System.Windows.Forms.ToolStripButton With {.Name = NameOf(_selectFileDropDown), .Text = "选择文件"}
        _batchToolStrip.Items.Insert(0, _selectFileDropDown)
        _openFileDialog = New System.Windows.Forms.OpenFileDialog With {.Multiselect = True, .Filter = "Word 文档|*.doc;*.docx|所有文件|*.*"}

        ' the object browser: each item browses the objects of its kind (SharedState.AnyObjectType)
        For Each 项 In {浏览项(_sectionMenu, NameOf(_sectionMenu), "节", E_任意对象.节Section),
                        浏览项(_tableMenu, NameOf(_tableMenu), "表格", E_任意对象.表格Table),
                        浏览项(_equationMenu1, NameOf(_equationMenu1), "公式", E_任意对象.公式Equation),
                        浏览项(_fieldMenu, NameOf(_fieldMenu), "域", E_任意对象.域Field),
                        浏览项(_browseGraphicMenu, NameOf(_browseGraphicMenu), "图形", E_任意对象.图形BrowseGraphic),
                        浏览项(嵌入图形InlineShapeToolStripMenuItem, NameOf(嵌入图形InlineShapeToolStripMenuItem), "嵌入图形", E_任意对象.嵌入图形InlineShape),
                        浏览项(_floatShapeMenu, NameOf(_floatShapeMenu), "浮动式图形", E_任意对象.浮动式图形Shape),
                        浏览项(_autoNumberListMenu, NameOf(_autoNumberListMenu), "自动编号", E_任意对象.自动编号List),
                        浏览项(_browseEndnoteMenu, NameOf(_browseEndnoteMenu), "尾注", E_任意对象.尾注BrowseEndnote),
                        浏览项(_browseFootnoteMenu, NameOf(_browseFootnoteMenu), "脚注", E_任意对象.脚注BrowseFootnote),
                        浏览项(_browseCommentMenu, NameOf(_browseCommentMenu), "批注", E_任意对象.批注BrowseComment),
                        浏览项(_browseHeadingMenu, NameOf(_browseHeadingMenu), "标题", E_任意对象.标题BrowseHeading),
                        浏览项(_browseEditMenu, NameOf(_browseEditMenu), "编辑位置", E_任意对象.编辑位置BrowseEdit),
                        浏览项(_pageBrowseMenu, NameOf(_pageBrowseMenu), "页", E_任意对象.页BrowsePage),
                        浏览项(_objectMenu, NameOf(_objectMenu), "对象", E_任意对象.对象Object),
                        浏览项(_bookmarkMenu, NameOf(_bookmarkMenu), "书签", E_任意对象.书签Bookmark),
                        浏览项(_revisionMarkMenu, NameOf(_revisionMarkMenu), "修订标记", E_任意对象.修订标记Revision),
                        浏览项(控件ContentControlToolStripMenuItem, NameOf(控件ContentControlToolStripMenuItem), "控件", E_任意对象.控件ContentControl),
                        浏览项(_grammarErrorMenu, NameOf(_grammarErrorMenu), "语法错误", E_任意对象.语法错误GrammaticalError),
                        浏览项(_proofreadErrorMenu1, NameOf(_proofreadErrorMenu1), "校对错误", E_任意对象.校对错误ProofreadingError),
                        浏览项(_spellingErrorMenu, NameOf(_spellingErrorMenu), "拼写错误", E_任意对象.拼写错误SpellingError),
                        浏览项(_lineMenu, NameOf(_lineMenu), "行", E_任意对象.行Line),
                        浏览项(_paragraphMenu, NameOf(_paragraphMenu), "段落", E_任意对象.段落Paragraph)}
            _browseObjectDropDown.DropDownItems.Add(项)
        Next
        For Each 项 In {浏览项(_browseInlineShapeMenu, NameOf(_browseInlineShapeMenu), "浏览嵌入式图形", E_任意对象.嵌入图形InlineShape),
                        浏览项(浏览浮动式图形ToolStripMenuItem, NameOf(浏览浮动式图形ToolStripMenuItem), "浏览浮动式图形", E_任意对象.浮动式图形Shape)}
            _browseGraphicDropDown.DropDownItems.Add(项)
        Next

        ' the one-click processing, and the controls that stop the running command
        _docOneClickMenu = New System.Windows.Forms.ToolStripMenuItem With {.Name = NameOf(_docOneClickMenu), .Text = "文档一键处理"}
        _oneClickDropDown.DropDownItems.Add(_docOneClickMenu)
        AddHandler _docOneClickMenu.Click, AddressOf 一键处理
        _stopProcessMenu = New System.Windows.Forms.ToolStripMenuItem With {.Name = NameOf(_stopProcessMenu), .Text = "中止处理"}
        _oneClickDropDown.DropDownItems.Add(_stopProcessMenu)
        _stopProcessButton = New System.Windows.Forms.Button With {.Name = NameOf(_stopProcessButton), .Text = "中止", .AutoSize = True}
        _docListLayout.Controls.Add(_stopProcessButton)
        AddHandler _stopProcessMenu.Click, AddressOf 中止
        AddHandler _stopProcessButton.Click, AddressOf 中止
    End Sub

    ''' <summary>选择文件: the documents chosen, in order, become the file queue (Str_文件队列) listed in the batch tab.</summary>
    Private Sub _selectFileDropDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _selectFileDropDown.Click
        If _openFileDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        SharedState.ClassSettings.Str_文件队列 = _openFileDialog.FileNames
        _batchDocListView.Items.Clear()
        _batchDocListView.Items.AddRange(_openFileDialog.FileNames.Select(Function(f) New ListViewItem(f)).ToArray())
    End Sub

    ''' <summary>Makes a sub-menu in its drop-down (once: the other Initialize parts may use it too).</summary>
    Private Sub 子菜单(ByRef 菜单 As System.Windows.Forms.ToolStripMenuItem, ByVal 名称 As String, ByVal 文本 As String, ByVal 上级 As System.Windows.Forms.ToolStripDropDownItem)
        If 菜单 IsNot Nothing Then Exit Sub
        菜单 = New System.Windows.Forms.ToolStripMenuItem With {.Name = 名称, .Text = 文本}
        上级.DropDownItems.Add(菜单)
    End Sub

    ''' <summary>Makes a command's menu item in its menu; a click runs the command through the controller.</summary>
    Private Sub 命令项(ByRef 项 As System.Windows.Forms.ToolStripMenuItem, ByVal 名称 As String, ByVal 文本 As String, ByVal 上级 As System.Windows.Forms.ToolStripDropDownItem, ByVal 命令 As Action(Of Background.IWorker))
        项 = New System.Windows.Forms.ToolStripMenuItem With {.Name = 名称, .Text = 文本}
        上级.DropDownItems.Add(项)
        AddHandler 项.Click, Sub(sender, e) 运行命令(命令)
    End Sub

    ''' <summary>Makes an item of the object browser: a click browses the objects of its kind.</summary>
    Private Function 浏览项(ByRef 项 As System.Windows.Forms.ToolStripMenuItem, ByVal 名称 As String, ByVal 文本 As String, ByVal 对象类型 As E_任意对象) As System.Windows.Forms.ToolStripMenuItem
        项 = New System.Windows.Forms.ToolStripMenuItem With {.Name = 名称, .Text = 文本}
        AddHandler 项.Click, Sub(sender, e)
                                 SharedState.AnyObjectType = 对象类型
                                 运行命令(Sub(w) w.Tools_任意对象浏览器())
                             End Sub
        Return 项
    End Function

    ''' <summary>Runs a command of the worker through the controller, on the document the window is attached to.</summary>
    Private Sub 运行命令(ByVal 命令 As Action(Of Background.IWorker))
        SharedState.ClassSettings.ActiveDocument2 = SharedState.ClassSettings.W0
        _backgroundController.Worker = _worker
        _backgroundController.Run(命令)
    End Sub

    ''' <summary>The one-click processing on its region, timed from now.</summary>
    Private Sub 一键处理(ByVal sender As Object, ByVal e As EventArgs)
        SharedState.ClassSettings.设置选择区域()
        _worker.BeginTime = Now
        运行命令(Sub(w) w.RunOneClickProcessing())
    End Sub

    ''' <summary>Stops the running command: the worker's steps see Running turn False.</summary>
    Private Sub 中止(ByVal sender As Object, ByVal e As EventArgs)
        _backgroundController.Cancel()
    End Sub

    ''' <summary>The formats of the document taken into the settings (the paragraph layout dialog's 提取).</summary>
    Private Sub ExtractFormats()
        运行命令(Sub(w) w.ApplyFormattingPasses())
    End Sub

    ''' <summary>The section header/footer job on the settings of the 论文通用页眉页脚处理 dialog.</summary>
    Private Sub RunSectionHeaders()
        运行命令(Sub(w) w.ProcessSectionHeaders())
    End Sub

End Class
End Namespace
