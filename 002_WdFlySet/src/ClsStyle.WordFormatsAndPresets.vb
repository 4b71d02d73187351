' Builds Word paragraph and font format objects from the style form's controls, and handles the
' form events that copy the current format into three custom slots or load a slot back into it.
' 保存界面段落格式 reads the alignment, outline, indent, spacing, line-spacing, checkbox and tab-stop
' controls into a new ParagraphFormat. 保存界面字体格式 does the same for a System.Drawing font and
' colour. The current format lives in WFS.Public_当前使用的格式; the copy handlers read it, and the
' import handlers overwrite it before calling 设置加载界面 to refresh the controls.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word

Partial Public Class ClsStyle
    Inherits System.Windows.Forms.Form

    Private Function 保存界面段落格式() As Word.ParagraphFormat
        ' With On Error Resume Next, any property assignment that fails is skipped and the
        ' remaining settings still run, so the returned format can be partly filled.
        On Error Resume Next

        Dim MutiLevelStr() As String
        Dim Alignment As Word.WdTabAlignment
        Dim i As Integer

        保存界面段落格式 = New Microsoft.Office.Interop.Word.ParagraphFormat

        With 保存界面段落格式
            ' Combo texts outside these cases leave Alignment as the new object holds it; the
            ' outline-level and baseline selects below behave the same way.
            Select Case 对齐方式ComboBox.Text
                Case "左对齐" : .Alignment = WdParagraphAlignment.wdAlignParagraphLeft
                Case "居中" : .Alignment = WdParagraphAlignment.wdAlignParagraphCenter
                Case "右对齐" : .Alignment = WdParagraphAlignment.wdAlignParagraphRight
                Case "两端对齐" : .Alignment = WdParagraphAlignment.wdAlignParagraphJustify
                Case "分散对齐" : .Alignment = WdParagraphAlignment.wdAlignParagraphDistribute
                Case "不处理对齐" : .Alignment = 9999999
            End Select
            Select Case 大纲级别ComboBox.Text
                Case "第1级" : .OutlineLevel = WdOutlineLevel.wdOutlineLevel1
                Case "第2级" : .OutlineLevel = WdOutlineLevel.wdOutlineLevel2
                Case "第3级" : .OutlineLevel = WdOutlineLevel.wdOutlineLevel3
                Case "第4级" : .OutlineLevel = WdOutlineLevel.wdOutlineLevel4
                Case "第5级" : .OutlineLevel = WdOutlineLevel.wdOutlineLevel5
                Case "第6级" : .OutlineLevel = WdOutlineLevel.wdOutlineLevel6
                Case "第7级" : .OutlineLevel = WdOutlineLevel.wdOutlineLevel7
                Case "第8级" : .OutlineLevel = WdOutlineLevel.wdOutlineLevel8
                Case "第9级" : .OutlineLevel = WdOutlineLevel.wdOutlineLevel9
                Case "正文文本" : .OutlineLevel = WdOutlineLevel.wdOutlineLevelBodyText

            End Select
            ' Each indent is kept in one unit only. If the unit text contains 字符, the value goes
            ' into the character-unit property and the point property is zeroed. Otherwise
            ' centimetres are converted to points and the character-unit property is zeroed.
            ' Example: 2 with a centimetre unit gives LeftIndent = CentimetersToPoints(2), about
            ' 56.7 points.
            If InStr(左缩进ComboBox.Text, "字符") > 0 Then
                .CharacterUnitLeftIndent = 左缩进NumericUpDown.Value
                .LeftIndent = 0
            Else
                .LeftIndent = WFS.oWORD.CentimetersToPoints(左缩进NumericUpDown.Value)
                .CharacterUnitLeftIndent = 0
            End If
            If InStr(右缩进ComboBox.Text, "字符") > 0 Then
                .CharacterUnitRightIndent = 右缩进NumericUpDown.Value
                .RightIndent = 0
            Else
                .RightIndent = WFS.oWORD.CentimetersToPoints(右缩进NumericUpDown.Value)
                .CharacterUnitRightIndent = 0
            End If
            ' A hanging indent is stored as a negative first-line indent, so 悬挂缩进 with 2
            ' characters gives CharacterUnitFirstLineIndent = -2. The result, in whichever unit
            ' applies, is also copied into the form field 特殊格式度量值.
            If InStr(特殊格式缩进单位ComboBox.Text, "字符") > 0 Then
                If 特殊格式ComboBox.Text = "首行缩进" Then
                    .CharacterUnitFirstLineIndent = 特殊格式NumericUpDown.Value
                ElseIf 特殊格式ComboBox.Text = "悬挂缩进" Then
                    .CharacterUnitFirstLineIndent = -特殊格式NumericUpDown.Value
                Else
                    .CharacterUnitFirstLineIndent = 0
                End If
                特殊格式度量值 = .CharacterUnitFirstLineIndent
                .FirstLineIndent = 0
            Else
                If 特殊格式ComboBox.Text = "首行缩进" Then
                    .FirstLineIndent = WFS.oWORD.CentimetersToPoints(特殊格式NumericUpDown.Value)
                ElseIf 特殊格式ComboBox.Text = "悬挂缩进" Then
                    .FirstLineIndent = -WFS.oWORD.CentimetersToPoints(特殊格式NumericUpDown.Value)
                Else
                    .FirstLineIndent = 0
                End If
                特殊格式度量值 = .FirstLineIndent
            End If


            ' Spacing before uses one of three exclusive modes, chosen by substring. 自动 sets
            ' SpaceBeforeAuto, 行 puts the number into LineUnitBefore, and any other text is taken
            ' as points in SpaceBefore. The other two settings are cleared each time. Because 自动
            ' is tested first, a text containing both words counts as automatic.
            If InStr(段前距ComboBox.Text, "自动") > 0 Then
                .SpaceBefore = 0
                .LineUnitBefore = 0
                .SpaceBeforeAuto = True
            ElseIf InStr(段前距ComboBox.Text, "行") > 0 Then
                .LineUnitBefore = 段前距NumericUpDown.Value
                .SpaceBefore = 0
                .SpaceBeforeAuto = False
            Else
                .SpaceBefore = 段前距NumericUpDown.Value
                .LineUnitBefore = 0
                .SpaceBeforeAuto = False
            End If
            ' Spacing after follows the same three-way rule as spacing before.
            If InStr(段后距ComboBox.Text, "自动") > 0 Then
                .SpaceAfter = 0
                .LineUnitAfter = 0
                .SpaceAfterAuto = True
            ElseIf InStr(段后距ComboBox.Text, "行") > 0 Then
                .LineUnitAfter = 段后距NumericUpDown.Value
                .SpaceAfter = 0
                .SpaceAfterAuto = False
            Else
                .SpaceAfter = 段后距NumericUpDown.Value
                .LineUnitAfter = 0
                .SpaceAfterAuto = False
            End If

            ' For the format named 嵌入式图形, exact line spacing is forced to 12 points whatever the
            ' number box holds.
            If 行距ComboBox.Text = "固定值" Then
                If WFS.Public_当前使用的格式.Name = "嵌入式图形" Then
                    .LineSpacingRule = WdLineSpacing.wdLineSpaceExactly
                    .LineSpacing = 12
                Else
                    .LineSpacingRule = WdLineSpacing.wdLineSpaceExactly
                    .LineSpacing = 行距NumericUpDown.Value
                End If

            ElseIf 行距ComboBox.Text = "最小值" Then
                .LineSpacingRule = WdLineSpacing.wdLineSpaceAtLeast
                .LineSpacing = 行距NumericUpDown.Value
            Else
                ' Any other line-spacing text is treated as multiple spacing, which Word measures
                ' in units of 12 points, so 1.5 in the box becomes LineSpacing 18.
                .LineSpacingRule = WdLineSpacing.wdLineSpaceMultiple
                .LineSpacing = 行距NumericUpDown.Value * 12
            End If

            .AutoAdjustRightIndent = 自动调整右缩进CheckBox.Checked
            ' Some checkboxes are worded as the opposite of the Word property, so their values are
            ' inverted: 对齐网格 against DisableLineHeightGrid, 取消断字 against Hyphenation, and
            ' 允许西文在单词中间换行 against WordWrap.
            .DisableLineHeightGrid = Not 对齐网格CheckBox.Checked
            .WidowControl = 孤行控制CheckBox.Checked
            .KeepWithNext = 与下段同页CheckBox.Checked
            .KeepTogether = 段中不分页CheckBox.Checked
            .PageBreakBefore = 段前分页CheckBox.Checked
            .NoLineNumber = 取消行号CheckBox.Checked
            .Hyphenation = Not 取消断字CheckBox.Checked
            .FarEastLineBreakControl = 按中文习惯控制首尾字符CheckBox.Checked
            .WordWrap = Not 允许西文在单词中间换行CheckBox.Checked
            .HangingPunctuation = 允许标点溢出边界CheckBox.Checked
            .HalfWidthPunctuationOnTopOfLine = 允许行首标点压缩CheckBox.Checked
            .AddSpaceBetweenFarEastAndAlpha = 自动调整中文与西文间距CheckBox.Checked
            .AddSpaceBetweenFarEastAndDigit = 自动调整中文与数字间距CheckBox.Checked
            Select Case 文本对齐方式ComboBox.Text
                Case "自动" : .BaseLineAlignment = WdBaselineAlignment.wdBaselineAlignAuto
                Case "顶端对齐" : .BaseLineAlignment = WdBaselineAlignment.wdBaselineAlignTop
                Case "居中" : .BaseLineAlignment = WdBaselineAlignment.wdBaselineAlignCenter
                Case "基线对齐" : .BaseLineAlignment = WdBaselineAlignment.wdBaselineAlignBaseline
                Case "底端对齐" : .BaseLineAlignment = WdBaselineAlignment.wdBaselineAlignFarEast50
            End Select

            ' Several spellings map to each tab alignment, and unrecognised text falls back to
            ' left. The 竖线 and 条 variants both give wdAlignTabBar.
            Select Case 段落制表位对齐ComboBox.Text
                Case "制表位左对齐", "左对齐"
                    Alignment = WdTabAlignment.wdAlignTabLeft
                Case "制表位居中", "居中"
                    Alignment = WdTabAlignment.wdAlignTabCenter
                Case "制表位右对齐", "右对齐"
                    Alignment = WdTabAlignment.wdAlignTabRight
                Case "制表位小数点对齐", "小数点", "小数点对齐"
                    Alignment = WdTabAlignment.wdAlignTabDecimal
                Case "制表位竖线对齐", "竖线", "竖线对齐"
                    Alignment = WdTabAlignment.wdAlignTabBar
                Case "制表位条对齐", "条", "条对齐"
                    Alignment = WdTabAlignment.wdAlignTabBar
                Case Else
                    Alignment = WdTabAlignment.wdAlignTabLeft
            End Select

            ' Tab-stop positions come from a comma-separated list in centimetres. Existing tab
            ' stops are always cleared, even when the checkbox is off, and entries that IsNumeric
            ' rejects are skipped. Example: "1.5,abc,3" with the box ticked adds stops at 1.5 cm
            ' and 3 cm, converted to points, all with the chosen alignment.
            MutiLevelStr = Split(Me.选择题调整段落制表位TextBox.Text, ",", -1, CompareMethod.Binary)
            With .TabStops

                .ClearAll()
                If Me.段落添加制表位CheckBox.Checked Then
                    For i = 0 To UBound(MutiLevelStr)
                        If IsNumeric(MutiLevelStr(i)) Then .Add(WFS.oWORD.CentimetersToPoints(MutiLevelStr(i)), Alignment)
                    Next i
                End If
            End With
        End With
    End Function
    ''' <summary>
    ''' Entering the tab decides whether per-run formatting can be kept. For outline levels 1 to 3,
    ''' the group is disabled and the underline, bold and strikethrough boxes are shown as
    ''' indeterminate. For any other level, all six boxes are loaded from the current format's
    ''' Boolean_保留 flags.
    ''' </summary>
    Private Sub 特殊格式TabPage_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 特殊格式TabPage.Enter
        Select Case 大纲级别ComboBox.Text
            Case "第1级", "第2级", "第3级"
                需要整段保留的局部特殊格式GroupBox.Enabled = False
                保留下划线CheckBox.CheckState = CheckState.Indeterminate
                保留加粗CheckBox.CheckState = CheckState.Indeterminate
                保留删除线CheckBox.CheckState = CheckState.Indeterminate
            Case Else
                需要整段保留的局部特殊格式GroupBox.Enabled = True
                保留上标CheckBox.Checked = WFS.Public_当前使用的格式.Boolean_保留上标
                保留下标CheckBox.Checked = WFS.Public_当前使用的格式.Boolean_保留下标
                保留斜体CheckBox.Checked = WFS.Public_当前使用的格式.Boolean_保留斜体
                保留下划线CheckBox.Checked = WFS.Public_当前使用的格式.Boolean_保留下划线
                保留加粗CheckBox.Checked = WFS.Public_当前使用的格式.Boolean_保留加粗
                保留删除线CheckBox.Checked = WFS.Public_当前使用的格式.Boolean_保留删除线

        End Select
    End Sub

    ''' <summary>
    ''' The count box is enabled only when some separator symbol is chosen. For the numbering
    ''' formats named in the list, the separator is forced to 半角空格 and locked. The three AJi formats
    ''' also lock the count.
    ''' </summary>
    Private Sub 序号后空格类型ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 序号后空格类型ComboBox.SelectedIndexChanged

        If 序号后空格类型ComboBox.Text = "不要任何符号" Then
            序号后空格的数量NumericUpDown.Enabled = False
        Else
            序号后空格的数量NumericUpDown.Enabled = True
        End If

        If InStr(",数字_2Ji,数字_3Ji,数字_4Ji,数字_2AJi,数字_3AJi,数字_4AJi", WFS.Public_当前使用的格式.Name) > 0 Then
            序号后空格类型ComboBox.Text = "半角空格"
            序号后空格类型ComboBox.Enabled = False

            If InStr(",数字_2AJi,数字_3AJi,数字_4AJi", WFS.Public_当前使用的格式.Name) > 0 Then
                序号后空格的数量NumericUpDown.Enabled = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Converts a System.Drawing font and colour to a Word font. The Chinese face goes to Name and
    ''' NameFarEast, and the Western face string goes to NameAscii and NameOther. Underline becomes
    ''' single or none, and Color.Black maps to wdColorBlack while other colours are packed with
    ''' RGB.
    ''' </summary>
    Private Function 保存界面字体格式(ByVal lsfont As System.Drawing.Font, ByVal 西文字体 As String, ByVal scolor As System.Drawing.Color, ByVal 格式 As Struct_自定义格式) As Word.Font
        On Error Resume Next

        保存界面字体格式 = New Microsoft.Office.Interop.Word.Font
        With 保存界面字体格式
            .Name = lsfont.Name
            .NameAscii = 西文字体
            .NameOther = 西文字体
            .NameFarEast = lsfont.Name
            .Size = lsfont.Size
            .Bold = lsfont.Bold
            .Italic = lsfont.Italic
            .StrikeThrough = lsfont.Strikeout

            If lsfont.Underline Then
                .Underline = WdUnderline.wdUnderlineSingle
            Else
                .Underline = WdUnderline.wdUnderlineNone
            End If
            If scolor = Color.Black Then
                .Color = WdColor.wdColorBlack
            Else
                .Color = RGB(scolor.R, scolor.G, scolor.B)
            End If
        End With
    End Function

    ''' <summary>
    ''' Builds a Word font with the given faces, size, colour and strikethrough, and resets the
    ''' other listed effects to plain: no outline, emboss, shadow, caps, hidden text, animation or
    ''' emphasis mark, 100% scaling and kerning from 1 point. Bold and Italic are not set.
    ''' </summary>
    Private Function BAK数字_5Ji不加粗_字体格式(ByVal 中文字体 As System.Drawing.Font, ByVal 字体颜色 As System.Drawing.Color, ByVal 西文字体 As String) As Word.Font

        Dim fontTmp As New Microsoft.Office.Interop.Word.Font
        With fontTmp
            .Name = 中文字体.Name
            .NameAscii = 西文字体
            .NameOther = 西文字体
            .Size = 中文字体.Size
            .Color = RGB(字体颜色.R, 字体颜色.G, 字体颜色.B)
            .StrikeThrough = 中文字体.Strikeout
            .UnderlineColor = WdColor.wdColorAutomatic
            .DoubleStrikeThrough = False
            .Outline = False
            .Emboss = False
            .Shadow = False
            .Hidden = False
            .SmallCaps = False
            .AllCaps = False
            .Engrave = False
            .Scaling = 100
            .Kerning = 1
            .Animation = WdAnimation.wdAnimationNone
            .DisableCharacterSpaceGrid = False
            .EmphasisMark = WdEmphasisMark.wdEmphasisMarkNone
        End With

        BAK数字_5Ji不加粗_字体格式 = fontTmp

    End Function

    ''' <summary>
    ''' Assigns the current format to slot 自定义13, then renames it and sets its index so the slot
    ''' identifies as itself. The flag marks the custom slots as changed, and the button previews
    ''' the slot's font and colour.
    ''' </summary>
    Private Sub 复制到自定义1Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制到自定义1Button.Click
        WFS.自定义13 = WFS.Public_当前使用的格式
        WFS.自定义13.Name = "自定义13"

        WFS.自定义13.Style_Index = E_StyleIndex.自定义13

        WFS.Bol_自定义123被修改 = True
        自定义13Button.Font = WFS.自定义13.Font_中文字体
        自定义13Button.ForeColor = WFS.自定义13.Color_颜色

    End Sub

    ''' <summary>
    ''' Same as the first copy button, for slot 自定义14.
    ''' </summary>
    Private Sub 复制到自定义2Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制到自定义2Button.Click
        WFS.自定义14 = WFS.Public_当前使用的格式
        WFS.自定义14.Name = "自定义14"
        WFS.自定义14.Style_Index = E_StyleIndex.自定义14

        WFS.Bol_自定义123被修改 = True
        自定义14Button.Font = WFS.自定义14.Font_中文字体
        自定义14Button.ForeColor = WFS.自定义14.Color_颜色
    End Sub

    ''' <summary>
    ''' Same as the first copy button, for slot 自定义15.
    ''' </summary>
    Private Sub 复制到自定义3Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制到自定义3Button.Click
        WFS.自定义15 = WFS.Public_当前使用的格式
        WFS.自定义15.Name = "自定义15"
        WFS.自定义15.Style_Index = E_StyleIndex.自定义15

        WFS.Bol_自定义123被修改 = True
        自定义15Button.Font = WFS.自定义15.Font_中文字体
        自定义15Button.ForeColor = WFS.自定义15.Color_颜色
    End Sub

    ''' <summary>
    ''' Loads slot 自定义13 into the current format but keeps the current Name, Str_特征字符串 and
    ''' Style_Index. These are saved first and written back, so the edited format keeps its identity
    ''' and takes over only the slot's settings. 设置加载界面 then refreshes the controls.
    ''' </summary>
    Private Sub 从自定义1提取Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从自定义1导入Button.Click
        Dim 格式名 As String, 标号字符 As String, 序号 As E_StyleIndex
        With WFS
            格式名 = .Public_当前使用的格式.Name
            标号字符 = .Public_当前使用的格式.Str_特征字符串
            序号 = .Public_当前使用的格式.Style_Index

            WFS.Public_当前使用的格式 = WFS.自定义13
            With .Public_当前使用的格式
                .Name = 格式名
                .Str_特征字符串 = 标号字符
                .Style_Index = 序号

            End With
            设置加载界面()
        End With
    End Sub

    ''' <summary>
    ''' Same as importing from the first slot, using 自定义14.
    ''' </summary>
    Private Sub 从自定义2提取Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从自定义2导入Button.Click
        Dim 格式名 As String, 标号字符 As String, 序号 As E_StyleIndex
        With WFS
            格式名 = .Public_当前使用的格式.Name
            标号字符 = .Public_当前使用的格式.Str_特征字符串
            序号 = .Public_当前使用的格式.Style_Index

            WFS.Public_当前使用的格式 = WFS.自定义14
            With .Public_当前使用的格式
                .Name = 格式名
                .Str_特征字符串 = 标号字符
                .Style_Index = 序号

            End With
            设置加载界面()
        End With

    End Sub

End Class
