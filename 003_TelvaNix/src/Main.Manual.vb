Imports App.Workspace

Namespace TelvaNix
''' <summary>
''' The manual tab's preset pages (长文档, 公文): each button shows the ClsSet preset it stands for and puts
''' that preset's format on the selected paragraphs through SharedState.ManualTools, in the mode chosen in
''' _formatManualModeCombo (on the tab's tool strip).
''' </summary>
Partial Public Class Main

    Private Sub InitializeManualPresets()
        _formatManualModeCombo = New System.Windows.Forms.ComboBox With {.Name = NameOf(_formatManualModeCombo), .DropDownStyle = ComboBoxStyle.DropDownList}
        For Each 模式 In [Enum].GetValues(GetType(WdFlySet.E_快速设置模式))
            _formatManualModeCombo.Items.Add(模式)
        Next
        _formatManualModeCombo.SelectedItem = WdFlySet.E_快速设置模式.自动模式
        _manualDocToolStrip.Items.Add(New ToolStripControlHost(_formatManualModeCombo) With {.Name = "_formatManualModeHost"})

        ' preset buttons: control, name, ClsSet preset, page
        预设按钮(_chineseChapterXButton, NameOf(_chineseChapterXButton), "中文_第X章", _manualLongDocLayout)
        预设按钮(_chineseSectionXButton, NameOf(_chineseSectionXButton), "中文_第X节", _manualLongDocLayout)
        预设按钮(_number2ButtonJi, NameOf(_number2ButtonJi), "数字_2Ji", _manualLongDocLayout)
        预设按钮(_number3ButtonJi, NameOf(_number3ButtonJi), "数字_3Ji", _manualLongDocLayout)
        预设按钮(_number4ButtonJi, NameOf(_number4ButtonJi), "数字_4Ji", _manualLongDocLayout)
        预设按钮(_chineseOneTwoThreeButton, NameOf(_chineseOneTwoThreeButton), "中文_一二三", _manualLongDocLayout)
        预设按钮(_chineseDoubleParenButton, NameOf(_chineseDoubleParenButton), "中文_双圆括号一二三", _manualLongDocLayout)
        预设按钮(_number123Button, NameOf(_number123Button), "数字_123", _manualLongDocLayout)
        预设按钮(_numberDoubleParen123Button, NameOf(_numberDoubleParen123Button), "数字_双圆括号123", _manualLongDocLayout)
        预设按钮(_numberDoubleBracket123Button, NameOf(_numberDoubleBracket123Button), "数字_双方括号123", _manualLongDocLayout)
        预设按钮(_specialCircled123Button, NameOf(_specialCircled123Button), "特殊字符_圈123", _manualLongDocLayout)
        预设按钮(_bodyTextButton, NameOf(_bodyTextButton), "正文处理", _manualLongDocLayout)
        预设按钮(_chineseTocButton, NameOf(_chineseTocButton), "中文_目录", _manualLongDocLayout)
        预设按钮(_chineseTableTitleButton, NameOf(_chineseTableTitleButton), "中文_表标题", _manualLongDocLayout)
        预设按钮(_tableHeaderRowButton, NameOf(_tableHeaderRowButton), "表格_首行", _manualLongDocLayout)
        预设按钮(_tableContentButton, NameOf(_tableContentButton), "表格_内容", _manualLongDocLayout)
        预设按钮(_chineseFigureTitleButton, NameOf(_chineseFigureTitleButton), "中文_图标题", _manualLongDocLayout)
        预设按钮(_inlineShapeButton, NameOf(_inlineShapeButton), "嵌入式图形", _manualLongDocLayout)
        预设按钮(_chineseNoteButton, NameOf(_chineseNoteButton), "中文_注注释", _manualLongDocLayout)
        预设按钮(_chineseAttachmentButton, NameOf(_chineseAttachmentButton), "中文_附件", _manualLongDocLayout)
        预设按钮(_custom13Button, NameOf(_custom13Button), "自定义13", _manualLongDocLayout)
        预设按钮(_custom14Button, NameOf(_custom14Button), "自定义14", _manualLongDocLayout)
        预设按钮(_custom15Button, NameOf(_custom15Button), "自定义15", _manualLongDocLayout)
        预设按钮(_officeSecurityLevelButton, NameOf(_officeSecurityLevelButton), "公文_密级", _manualOfficeLayout)
        预设按钮(_officeIssuingAuthorityButton, NameOf(_officeIssuingAuthorityButton), "公文_发文机关", _manualOfficeLayout)
        预设按钮(_officeIssueNumberButton, NameOf(_officeIssueNumberButton), "公文_发文号", _manualOfficeLayout)
        预设按钮(_officeFileTitleButton, NameOf(_officeFileTitleButton), "公文_文件标题", _manualOfficeLayout)
        预设按钮(_officeAddresseeButton, NameOf(_officeAddresseeButton), "公文_主送单位", _manualOfficeLayout)
        预设按钮(_officeSummaryButton, NameOf(_officeSummaryButton), "公文_摘要", _manualOfficeLayout)
        预设按钮(_officeTocButton, NameOf(_officeTocButton), "公文_目录", _manualOfficeLayout)
        预设按钮(_officeChineseOneTwoThreeButton, NameOf(_officeChineseOneTwoThreeButton), "公文_中文一二三", _manualOfficeLayout)
        预设按钮(_officeChineseParenButton, NameOf(_officeChineseParenButton), "公文_中文括号一二三", _manualOfficeLayout)
        预设按钮(_office123Button, NameOf(_office123Button), "公文_数字123", _manualOfficeLayout)
        预设按钮(_officeNumberParenButton, NameOf(_officeNumberParenButton), "公文_数字括号123", _manualOfficeLayout)
        预设按钮(_officeBodyTextButton, NameOf(_officeBodyTextButton), "公文_正文文本", _manualOfficeLayout)
        预设按钮(_officeTableTitleButton, NameOf(_officeTableTitleButton), "公文_表标题", _manualOfficeLayout)
        预设按钮(_officeTableContentButton, NameOf(_officeTableContentButton), "公文_表内容", _manualOfficeLayout)
        预设按钮(_officeFigureTitleButton, NameOf(_officeFigureTitleButton), "公文_图标题", _manualOfficeLayout)
        预设按钮(_officeRemarkButton, NameOf(_officeRemarkButton), "公文_备注", _manualOfficeLayout)
        预设按钮(_officeAttachmentTocButton, NameOf(_officeAttachmentTocButton), "公文_附件目录", _manualOfficeLayout)
        预设按钮(_officeAttachmentTitleButton, NameOf(_officeAttachmentTitleButton), "公文_附件标题", _manualOfficeLayout)
        预设按钮(_officeAttachmentButton, NameOf(_officeAttachmentButton), "公文_附件", _manualOfficeLayout)
        预设按钮(_officeIssueDateButton, NameOf(_officeIssueDateButton), "公文_发文日期", _manualOfficeLayout)
        预设按钮(_officeSubjectWordsButton, NameOf(_officeSubjectWordsButton), "公文_主题词", _manualOfficeLayout)
        预设按钮(_officeCopyToButton, NameOf(_officeCopyToButton), "公文_抄送及发文机关", _manualOfficeLayout)
    End Sub

    ''' <summary>Makes a preset's button on its page; its Tag names the preset.</summary>
    Private Sub 预设按钮(ByRef 按钮 As System.Windows.Forms.Button, ByVal 名称 As String, ByVal 预设 As String, ByVal 页 As System.Windows.Forms.TableLayoutPanel)
        按钮 = New System.Windows.Forms.Button With {.Name = 名称, .Text = 预设, .Tag = 预设, .AutoSize = True}
        页.Controls.Add(按钮)
        AddHandler 按钮.Click, AddressOf 预设按钮_Click
    End Sub

    ''' <summary>Puts the button's preset on the selected paragraphs in the chosen mode.</summary>
    Private Sub 预设按钮_Click(ByVal sender As Object, ByVal e As EventArgs)
        With SharedState.ClassSettings
            SharedState.ManualTools.Manual_格式快速设置(SharedState.ClassSettings, _formatManualModeCombo.SelectedItem,
                GetType(WdFlySet.ClsSet).GetField(CStr(CType(sender, Button).Tag)).GetValue(SharedState.ClassSettings),
                .oWORD.Selection.Information(Microsoft.Office.Interop.Word.WdInformation.wdWithInTable))
        End With
    End Sub

End Class
End Namespace
