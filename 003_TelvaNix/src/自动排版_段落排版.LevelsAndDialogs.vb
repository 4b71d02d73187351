' Handles the buttons and menu items of the paragraph layout form. Each numbering-level button
' does three things in order. It picks one preset from the shared ClassSettings as the current
' format, runs WdFlySet.ClsStyle's font and paragraph dialog with the shared TextValue3, and then
' shows that format on the level's own check box, repeating inline the steps of 显示格式. The other
' buttons open a sub dialog modally and dispose of it, and the four parameter menu items end this
' form with Retry. The presets, the current format and the parameter mode all live in
' App.Workspace.SharedState.
Namespace TelvaNix
Partial Class 自动排版_段落排版
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes the 2Ji preset current, lets the user edit it, then shows it on its check box. The
    ''' later level handlers run the same steps, with only the preset field and the check box
    ''' changed.
    ''' </summary>
    Private Sub OnNumber2Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 数字_2JiButton.Click
        ' The preset is made current before 字体和段落格式 is called, because that call receives the
        ' whole ClassSettings and not the preset itself.
        App.Workspace.SharedState.ClassSettings.Public_当前使用的格式 = App.Workspace.SharedState.ClassSettings.数字_2Ji
        Dim a = New WdFlySet.ClsStyle
        a.字体和段落格式(App.Workspace.SharedState.ClassSettings, App.Workspace.SharedState.TextValue3)
        ' Font, color and state are read back from Public_当前使用的格式 rather than from 数字_2Ji, so the
        ' box shows the current-format slot as it stands after the dialog call returns.
        Dim TPh = 数字_2JiCheckBox
        TPh.Font = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
        TPh.ForeColor = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
        TPh.CheckState = CheckState.Unchecked
        TPh.Checked = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
        ' This test must come after Checked is assigned, because setting Checked moves CheckState
        ' to Checked or Unchecked and would undo Indeterminate. A preset with 忽略处理 or 模糊处理 set
        ' shows the third state whatever 是否处理 holds. For example, 是否处理 True with 模糊处理 True gives
        ' Checked first and then Indeterminate.
        If App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then TPh.CheckState = CheckState.Indeterminate
    End Sub
    ''' <summary>
    ''' Same sequence as the 2Ji handler, on the 3Ji preset and 数字_3JiCheckBox.
    ''' </summary>
    Private Sub OnNumber3Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 数字_3JiButton.Click
        App.Workspace.SharedState.ClassSettings.Public_当前使用的格式 = App.Workspace.SharedState.ClassSettings.数字_3Ji
        Dim a = New WdFlySet.ClsStyle
        a.字体和段落格式(App.Workspace.SharedState.ClassSettings, App.Workspace.SharedState.TextValue3)
        Dim TPh = 数字_3JiCheckBox
        TPh.Font = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
        TPh.ForeColor = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
        TPh.CheckState = CheckState.Unchecked
        TPh.Checked = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
        ' Indeterminate is applied last here too, for the same reason as in the 2Ji handler.
        If App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then TPh.CheckState = CheckState.Indeterminate
    End Sub
    ''' <summary>
    ''' Same sequence for the 4Ji preset. The button field name differs from the check box name, but
    ''' the pairing is fixed by the Handles clause and the TPh line.
    ''' </summary>
    Private Sub OnNumber4Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _fourLevelNumberButton.Click
        App.Workspace.SharedState.ClassSettings.Public_当前使用的格式 = App.Workspace.SharedState.ClassSettings.数字_4Ji
        Dim a = New WdFlySet.ClsStyle
        a.字体和段落格式(App.Workspace.SharedState.ClassSettings, App.Workspace.SharedState.TextValue3)
        Dim TPh = 数字_4JiCheckBox
        TPh.Font = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
        TPh.ForeColor = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
        TPh.CheckState = CheckState.Unchecked
        TPh.Checked = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
        If App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then TPh.CheckState = CheckState.Indeterminate
    End Sub
    ''' <summary>
    ''' Same sequence for the 数字_123 preset.
    ''' </summary>
    Private Sub OnNumber123Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _arabic123Button.Click
        App.Workspace.SharedState.ClassSettings.Public_当前使用的格式 = App.Workspace.SharedState.ClassSettings.数字_123
        Dim a = New WdFlySet.ClsStyle
        a.字体和段落格式(App.Workspace.SharedState.ClassSettings, App.Workspace.SharedState.TextValue3)
        Dim TPh = 数字_123CheckBox
        TPh.Font = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
        TPh.ForeColor = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
        TPh.CheckState = CheckState.Unchecked
        TPh.Checked = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
        If App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then TPh.CheckState = CheckState.Indeterminate
    End Sub
    ''' <summary>
    ''' Same sequence for the single-parenthesis number preset.
    ''' </summary>
    Private Sub OnSingleParenNumber123Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 数字_单圆括号123Button.Click
        App.Workspace.SharedState.ClassSettings.Public_当前使用的格式 = App.Workspace.SharedState.ClassSettings.数字_单圆括号123
        Dim a = New WdFlySet.ClsStyle
        a.字体和段落格式(App.Workspace.SharedState.ClassSettings, App.Workspace.SharedState.TextValue3)
        Dim TPh = 数字_单圆括号123CheckBox
        TPh.Font = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
        TPh.ForeColor = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
        TPh.CheckState = CheckState.Unchecked
        TPh.Checked = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
        If App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then TPh.CheckState = CheckState.Indeterminate
    End Sub
    ''' <summary>
    ''' Same sequence for the double-parenthesis number preset.
    ''' </summary>
    Private Sub OnDoubleParenNumber123Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _doubleParenNumberButton.Click
        App.Workspace.SharedState.ClassSettings.Public_当前使用的格式 = App.Workspace.SharedState.ClassSettings.数字_双圆括号123
        Dim a = New WdFlySet.ClsStyle
        a.字体和段落格式(App.Workspace.SharedState.ClassSettings, App.Workspace.SharedState.TextValue3)
        Dim TPh = 数字_双圆括号123CheckBox
        TPh.Font = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
        TPh.ForeColor = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
        TPh.CheckState = CheckState.Unchecked
        TPh.Checked = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
        If App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then TPh.CheckState = CheckState.Indeterminate
    End Sub
    ''' <summary>
    ''' Same sequence for the double-bracket number preset.
    ''' </summary>
    Private Sub OnDoubleBracketNumber123Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _doubleBracketNumberButton.Click
        App.Workspace.SharedState.ClassSettings.Public_当前使用的格式 = App.Workspace.SharedState.ClassSettings.数字_双方括号123
        Dim a = New WdFlySet.ClsStyle
        a.字体和段落格式(App.Workspace.SharedState.ClassSettings, App.Workspace.SharedState.TextValue3)
        Dim TPh = 数字_双方括号123CheckBox
        TPh.Font = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
        TPh.ForeColor = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
        TPh.CheckState = CheckState.Unchecked
        TPh.Checked = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
        If App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then TPh.CheckState = CheckState.Indeterminate
    End Sub
    ''' <summary>
    ''' Same sequence for the 中文_一二三 preset. Chinese numerals follow the same display rules as the
    ''' digit levels.
    ''' </summary>
    Private Sub OnChineseNumber123Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chineseOneTwoThreeButton.Click
        App.Workspace.SharedState.ClassSettings.Public_当前使用的格式 = App.Workspace.SharedState.ClassSettings.中文_一二三
        Dim a = New WdFlySet.ClsStyle
        a.字体和段落格式(App.Workspace.SharedState.ClassSettings, App.Workspace.SharedState.TextValue3)
        Dim TPh = 中文_一二三CheckBox
        TPh.Font = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
        TPh.ForeColor = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
        TPh.CheckState = CheckState.Unchecked
        TPh.Checked = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
        If App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then TPh.CheckState = CheckState.Indeterminate
    End Sub
    ''' <summary>
    ''' Same sequence for the single-parenthesis Chinese numeral preset.
    ''' </summary>
    Private Sub OnSingleParenChineseNumberClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chineseSingleParenButton.Click
        App.Workspace.SharedState.ClassSettings.Public_当前使用的格式 = App.Workspace.SharedState.ClassSettings.中文_单圆括号一二三
        Dim a = New WdFlySet.ClsStyle
        a.字体和段落格式(App.Workspace.SharedState.ClassSettings, App.Workspace.SharedState.TextValue3)
        Dim TPh = 中文_单圆括号一二三CheckBox
        TPh.Font = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
        TPh.ForeColor = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
        TPh.CheckState = CheckState.Unchecked
        TPh.Checked = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
        If App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then TPh.CheckState = CheckState.Indeterminate
    End Sub
    ''' <summary>
    ''' Same sequence for the double-parenthesis Chinese numeral preset.
    ''' </summary>
    Private Sub OnDoubleParenChineseNumberClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chineseDoubleParenButton.Click
        App.Workspace.SharedState.ClassSettings.Public_当前使用的格式 = App.Workspace.SharedState.ClassSettings.中文_双圆括号一二三
        Dim a = New WdFlySet.ClsStyle
        a.字体和段落格式(App.Workspace.SharedState.ClassSettings, App.Workspace.SharedState.TextValue3)
        Dim TPh = 中文_双圆括号一二三CheckBox
        TPh.Font = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
        TPh.ForeColor = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
        TPh.CheckState = CheckState.Unchecked
        TPh.Checked = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
        If App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then TPh.CheckState = CheckState.Indeterminate
    End Sub
    ''' <summary>
    ''' Same sequence for the double-bracket Chinese numeral preset.
    ''' </summary>
    Private Sub OnDoubleBracketChineseNumberClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 中文_双方括号一二三Button.Click
        App.Workspace.SharedState.ClassSettings.Public_当前使用的格式 = App.Workspace.SharedState.ClassSettings.中文_双方括号一二三
        Dim a = New WdFlySet.ClsStyle
        a.字体和段落格式(App.Workspace.SharedState.ClassSettings, App.Workspace.SharedState.TextValue3)
        Dim TPh = 中文_双方括号一二三CheckBox
        TPh.Font = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
        TPh.ForeColor = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
        TPh.CheckState = CheckState.Unchecked
        TPh.Checked = App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
        If App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or App.Workspace.SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then TPh.CheckState = CheckState.Indeterminate
    End Sub
    ''' <summary>
    ''' Opens the footnote and endnote dialog modally. A form shown with ShowDialog is not disposed
    ''' when it closes, so Dispose is called once ShowDialog returns; the other dialog handlers
    ''' below follow the same pattern.
    ''' </summary>
    Private Sub OnFootnoteEndnoteFormatClick(ByVal sender As Object, ByVal e As EventArgs) Handles _footnoteEndnoteButton.Click
        Dim 框 = New 格式_脚注尾注
        框.ShowDialog()
        框.Dispose()
    End Sub
    ''' <summary>
    ''' Bullet format dialog, opened and disposed the same way.
    ''' </summary>
    Private Sub OnBulletFormatClick(ByVal sender As Object, ByVal e As EventArgs) Handles 项目符号Button.Click
        Dim 框 = New 格式_项目符号
        框.ShowDialog()
        框.Dispose()
    End Sub
    ''' <summary>
    ''' Opens the notes, figures, header and footer style dialog, which is wired to the thesis mode
    ''' button.
    ''' </summary>
    Private Sub OnNoteFigureHeaderFooterFormatClick(ByVal sender As Object, ByVal e As EventArgs) Handles _thesisModeButton.Click
        Dim 框 = New 格式_附注图页眉页脚等样式
        框.ShowDialog()
        框.Dispose()
    End Sub
    ''' <summary>
    ''' Ambiguous numbering dialog, opened modally and then disposed.
    ''' </summary>
    Private Sub OnAmbiguousNumberFormatClick(ByVal sender As Object, ByVal e As EventArgs) Handles _ambiguousNumberButton.Click
        Dim 框 = New 格式_歧义编号
        框.ShowDialog()
        框.Dispose()
    End Sub

    ''' <summary>
    ''' After the dialog closes, the part, chapter and section check boxes take their captions from
    ''' each preset's Str_特征字符串. The captions therefore follow whatever those presets hold at that
    ''' point. Only the text is refreshed here; font, color and check state keep what 显示格式 last set.
    ''' </summary>
    Private Sub OnSectionIdSeparatorFormatClick(ByVal sender As Object, ByVal e As EventArgs) Handles 章节标识分隔符杂项Button.Click
        Dim 框 = New 格式_章节标识分隔符杂项
        框.ShowDialog()
        框.Dispose()
        中文_第X篇CheckBox.Text = App.Workspace.SharedState.ClassSettings.中文_第X篇.Str_特征字符串
        中文_第X章CheckBox.Text = App.Workspace.SharedState.ClassSettings.中文_第X章.Str_特征字符串
        中文_第X节CheckBox.Text = App.Workspace.SharedState.ClassSettings.中文_第X节.Str_特征字符串
    End Sub
    ''' <summary>
    ''' Letter and circled character dialog, opened modally and then disposed.
    ''' </summary>
    Private Sub OnLetterAndCircleFormatClick(ByVal sender As Object, ByVal e As EventArgs) Handles _letterCircleButton.Click
        Dim 框 = New 格式_字母和圈字
        框.ShowDialog()
        框.Dispose()
    End Sub

    ''' <summary>
    ''' On a form shown with ShowDialog, setting DialogResult closes it only after this handler
    ''' returns. So 清零 and the ParamSaveMode assignment still run, and the caller sees Retry with 保存
    ''' already stored. Of the four parameter items, only save clears the two paragraph text boxes
    ''' first.
    ''' </summary>
    Private Sub OnSaveParametersClick(ByVal sender As Object, ByVal e As EventArgs) Handles _saveParametersMenuItem.Click
        Me.DialogResult = DialogResult.Retry
        Call 清零()
        App.Workspace.SharedState.ParamSaveMode = WdFlySet.E_参数保存方式.保存
    End Sub
    ''' <summary>
    ''' Ends the form with Retry and stores 加载 as the parameter mode. The paragraph text boxes are
    ''' left as they are.
    ''' </summary>
    Private Sub OnLoadParametersClick(ByVal sender As Object, ByVal e As EventArgs) Handles _loadParametersMenuItem.Click
        Me.DialogResult = DialogResult.Retry
        App.Workspace.SharedState.ParamSaveMode = WdFlySet.E_参数保存方式.加载
    End Sub
    ''' <summary>
    ''' Same as load, but stores 提取.
    ''' </summary>
    Private Sub OnExtractParametersClick(ByVal sender As Object, ByVal e As EventArgs) Handles _extractTemplateMenuItem.Click
        Me.DialogResult = DialogResult.Retry
        App.Workspace.SharedState.ParamSaveMode = WdFlySet.E_参数保存方式.提取
    End Sub
    ''' <summary>
    ''' Same as load, but stores 输出.
    ''' </summary>
    Private Sub OnExportParametersClick(ByVal sender As Object, ByVal e As EventArgs) Handles _outputExampleMenuItem.Click
        Me.DialogResult = DialogResult.Retry
        App.Workspace.SharedState.ParamSaveMode = WdFlySet.E_参数保存方式.输出
    End Sub
    ''' <summary>
    ''' Page setup dialog, shown modally and disposed on return.
    ''' </summary>
    Private Sub OnPageSetupClick(ByVal sender As Object, ByVal e As EventArgs) Handles _pageSetupButton.Click
        Dim 框 = New 格式_页面设置
        框.ShowDialog()
        框.Dispose()
    End Sub
    ''' <summary>
    ''' Inline graphic layout form, opened and disposed like the format dialogs.
    ''' </summary>
    Private Sub OnInlineGraphicLayoutClick(ByVal sender As Object, ByVal e As EventArgs) Handles _embeddedFigureButton.Click
        Dim obj = New 自动排版_嵌入式图形排版
        obj.ShowDialog()
        obj.Dispose()
    End Sub
    ''' <summary>
    ''' Floating graphic layout form, same pattern.
    ''' </summary>
    Private Sub OnFloatingGraphicLayoutClick(ByVal sender As Object, ByVal e As EventArgs) Handles 浮动式图形Button.Click
        Dim obj = New 自动排版_浮动式图形排版
        obj.ShowDialog()
        obj.Dispose()
    End Sub
    ''' <summary>
    ''' Custom heading format dialog, same pattern.
    ''' </summary>
    Private Sub OnCustomHeadingFormatClick(ByVal sender As Object, ByVal e As EventArgs) Handles _customButton.Click
        Dim obj = New 格式_自定义标题
        obj.ShowDialog()
        obj.Dispose()
    End Sub
    ''' <summary>
    ''' Table of contents format dialog, same pattern.
    ''' </summary>
    Private Sub OnTableOfContentsFormatClick(ByVal sender As Object, ByVal e As EventArgs) Handles _tocButton.Click
        Dim obj = New 格式_目录
        obj.ShowDialog()
        obj.Dispose()
    End Sub
    ''' <summary>
    ''' Figure and table title dialog, same pattern.
    ''' </summary>
    Private Sub OnChartTitleFormatClick(ByVal sender As Object, ByVal e As EventArgs) Handles _figureTitleButton.Click
        Dim obj = New 格式_图表标题处理
        obj.ShowDialog()
        obj.Dispose()
    End Sub
    ''' <summary>
    ''' Table layout form, shown modally and then disposed.
    ''' </summary>
    Private Sub OnTableLayoutClick(ByVal sender As Object, ByVal e As EventArgs) Handles _tableSetupButton.Click
        Dim obj = New 自动排版_表格
        obj.ShowDialog()
        obj.Dispose()
    End Sub
End Class
End Namespace
