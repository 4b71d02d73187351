' Fills the style-settings form from the format record WFS.Public_当前使用的格式 and from the Word
' paragraph formatting object it carries. The work runs in a fixed order. Installed font families
' are bound to the two Western-font combo boxes, and stored flags, texts and numbers are copied
' into controls. Paragraph layout values are then turned into a number plus a unit label. A Select
' on Style_Index shows extra panels and overwrites some loaded values, and the enabled states are
' set last from the final checkbox values. Any exception ends filling at that point and shows one
' message box.
Imports Microsoft.Office.Interop.Word

Partial Public Class ClsStyle
    Inherits System.Windows.Forms.Form

#Region "窗体加载过程的省略处理"
    ''' <summary>
    ''' Reads state from WFS (the current format, the Word application object oWord and the C_章与节
    ''' keyword holder) and writes only to this form's controls. It returns nothing; a failure
    ''' leaves every control after the failing line at its earlier value.
    ''' </summary>
    Private Sub 设置加载界面()
        Try
            '加载字体列表
            Dim MyFamilies As FontFamily()
            Dim AllFamilies As FontFamily()
            Dim objFont As System.Drawing.Text.InstalledFontCollection

            ' Create an InstalledFontCollection object.
            objFont = New System.Drawing.Text.InstalledFontCollection
            ' Get an array of the system's font families.
            MyFamilies = objFont.Families
            AllFamilies = objFont.Families
            ' Lets the form process pending window messages after the installed fonts are
            ' enumerated and before the many control assignments below.
            System.Windows.Forms.Application.DoEvents()

            ' Inside this block a leading dot refers to WFS, so .Public_当前使用的格式 is the format
            ' record being shown.
            With WFS
                '格式设置界面
                '''''''''''''''''''''''''格式设置

                Me.设定格式RadioButton.Checked = .Public_当前使用的格式.Boolean_是否处理
                Me.正文处理RadioButton.Checked = Not (.Public_当前使用的格式.Boolean_是否处理)
                ' These two are set from their own flags after the pair above. If they share a
                ' container with that pair, WinForms clears the sibling radio buttons whenever one
                ' is checked, so the order of these four lines decides which one stays checked.
                Me.忽略处理RadioButton.Checked = .Public_当前使用的格式.Boolean_忽略处理
                Me.模糊处理RadioButton.Checked = .Public_当前使用的格式.Boolean_模糊处理
                Me.中文字体FontPicker.Value = .Public_当前使用的格式.Font_中文字体
                ' The picker's text colour previews the stored colour. The same colour is applied
                ' to the Western combo and to the colour picker below.
                Me.中文字体FontPicker.ForeColor = .Public_当前使用的格式.Color_颜色
                '西文部分
                Me.西文字体ComboBox.DataSource = MyFamilies
                ' Text is assigned after DataSource and DisplayMember, so the stored family name
                ' is matched against the bound family names.
                Me.西文字体ComboBox.DisplayMember = "Name"
                Me.西文字体ComboBox.Text = .Public_当前使用的格式.Str_Font_西文字体
                Me.西文字体ComboBox.ForeColor = .Public_当前使用的格式.Color_颜色
                '序号字体部分
                Me.序号中文字体FontPicker.Value = .Public_当前使用的格式.Font_序号中文字体
                ' The number-part Western font combo gets its own array variable, filled from the
                ' same installed collection.
                Me.序号西文字体ComboBox.DataSource = AllFamilies
                Me.序号西文字体ComboBox.DisplayMember = "Name"
                Me.序号西文字体ComboBox.Text = .Public_当前使用的格式.Str_Font_序号西文字体
                Me.颜色ColorPicker.Color = .Public_当前使用的格式.Color_颜色
                '判断条件设置
                Me.判断长度NumericUpDown.Value = .Public_当前使用的格式.Len_判断长度
                ' An enum's ToString gives the member name, so the combo item texts must equal the
                ' enum member names for the stored choice to show.
                Me.段落超过长度时处理格式ComboBox.Text = .Public_当前使用的格式.Style_段落超过长度时处理格式.ToString
                Me.段前前插入分节符号CheckBox.Checked = .Public_当前使用的格式.Boolean_是否分节
                Me.段落包含域时处理格式CheckBox.Checked = .Public_当前使用的格式.Boolean_段落包含域时处理格式
                Me.段落包含域时处理格式ComboBox.Text = .Public_当前使用的格式.Style_段落包含域时处理格式.ToString
                Me.与样式关联CheckBox.Checked = .Public_当前使用的格式.Boolean_与样式关联
                Me.自定义文本框TextBox.Text = .Public_当前使用的格式.Str_特征字符串
                Me.序号部份单独处理_CheckBox.Checked = .Public_当前使用的格式.Boolean_序号单独处理
                Me.自动修正序号后的空格CheckBox.Checked = .Public_当前使用的格式.Boolean_自动修正序号后空格
                Me.至少包含一个分割符号才自动修正序号后的符号CheckBox.Checked = .Public_当前使用的格式.Boolean_修正序号要求分隔符
                Me.序号连续出现时处理格式CheckBox.Checked = .Public_当前使用的格式.Boolean_序号连续出现时处理格式
                Me.序号连续出现时处理格式ComboBox.Text = .Public_当前使用的格式.Style_序号连续出现时处理格式.ToString
                Me.段尾有标点时处理格式CheckBox.Checked = .Public_当前使用的格式.Boolean_段尾有标点时处理格式
                Me.段尾标点TextBox.Text = .Public_当前使用的格式.Str_段尾标点
                Me.段尾有标点时处理格式ComboBox.Text = .Public_当前使用的格式.Style_段尾有标点时处理格式.ToString
                Me.保留斜体CheckBox.Checked = .Public_当前使用的格式.Boolean_保留斜体
                Me.保留下划线CheckBox.Checked = .Public_当前使用的格式.Boolean_保留下划线
                Me.保留加粗CheckBox.Checked = .Public_当前使用的格式.Boolean_保留加粗
                Me.保留删除线CheckBox.Checked = .Public_当前使用的格式.Boolean_保留删除线
                Me.首个编号前插入分节符号CheckBox.Checked = .Public_当前使用的格式.Boolean_首个编号分节
                Me.颜色不同CheckBox.Checked = .Public_当前使用的格式.Boolean_颜色不同
                Me.中文不同CheckBox.Checked = .Public_当前使用的格式.Boolean_中文不同
                Me.字号不同CheckBox.Checked = .Public_当前使用的格式.Boolean_字号不同
                Me.段落右对齐不处理CheckBox.Checked = .Public_当前使用的格式.Boolean_段落右对齐不处理
                Me.段落居中对齐不处理CheckBox.Checked = .Public_当前使用的格式.Boolean_段落居中对齐不处理
                Me.段落小于等于设定字号不处理CheckBox.Checked = .Public_当前使用的格式.Boolean_段落小于等于设定字号不处理
                Me.段落大于等于设定字号不处理CheckBox.Checked = .Public_当前使用的格式.Boolean_段落大于等于设定字号不处理
                Me.段落小于等于设定字号值NumericUpDown.Value = .Public_当前使用的格式.Sng_段落小于等于设定字号值
                Me.段落大于等于设定字号值NumericUpDown.Value = .Public_当前使用的格式.Sng_段落大于等于设定字号值
                Me.段落包含1至2级大纲不处理CheckBox.Checked = .Public_当前使用的格式.Boolean_段落包含1至2级大纲不处理


                ' The spacer count is the string's length, for example three repeated characters
                ' give 3. The type combo below then works out which single character is repeated.
                Me.序号后空格的数量NumericUpDown.Value = Len(.Public_当前使用的格式.Str_序号后空格)


                ' For an empty spacer string, the combo finally shows "不要任何符号" and the count is
                ' forced to 1 instead of the 0 set above.
                If Len(.Public_当前使用的格式.Str_序号后空格) = 0 Then
                    序号后空格类型ComboBox.Text = .Public_当前使用的格式.Str_序号后空格
                    序号后空格类型ComboBox.Text = "不要任何符号"
                    序号后空格的数量NumericUpDown.Value = 1
                Else
                    ' Each Case below follows the same pattern: it matches the first character and
                    ' checks that every character equals it. If all match, the fixed label is
                    ' shown. On the first mismatch the raw string is shown and Exit Select skips
                    ' the label. For example, a tab followed by a space shows the raw
                    ' two-character text, while three tabs show "制表符号" with a count of 3.
                    Select Case .Public_当前使用的格式.Str_序号后空格.Chars(0)
                        ' Chr with a negative argument gives a double-byte character that depends
                        ' on the current system ANSI code page, so what this Case matches depends
                        ' on that setting.
                        Case Chr(-24159)
                            For Each item As Char In .Public_当前使用的格式.Str_序号后空格
                                If item <> .Public_当前使用的格式.Str_序号后空格.Chars(0) Then
                                    序号后空格类型ComboBox.Text = .Public_当前使用的格式.Str_序号后空格
                                    Exit Select
                                End If
                            Next
                            序号后空格类型ComboBox.Text = "全角空格"
                        ' Same check for the tab character. The count from the length above stays
                        ' as computed.
                        Case ControlChars.Tab
                            For Each item As Char In .Public_当前使用的格式.Str_序号后空格
                                If item <> .Public_当前使用的格式.Str_序号后空格.Chars(0) Then
                                    序号后空格类型ComboBox.Text = .Public_当前使用的格式.Str_序号后空格
                                    Exit Select
                                End If
                            Next
                            序号后空格类型ComboBox.Text = "制表符号"
                        ' Half-width space case: a run of equal spaces gets the "半角空格" label.
                        Case " "c
                            For Each item As Char In .Public_当前使用的格式.Str_序号后空格
                                If item <> .Public_当前使用的格式.Str_序号后空格.Chars(0) Then
                                    序号后空格类型ComboBox.Text = .Public_当前使用的格式.Str_序号后空格
                                    Exit Select
                                End If
                            Next
                            序号后空格类型ComboBox.Text = "半角空格"
                        Case Chr(-23634)
                            For Each item As Char In .Public_当前使用的格式.Str_序号后空格
                                If item <> .Public_当前使用的格式.Str_序号后空格.Chars(0) Then
                                    序号后空格类型ComboBox.Text = .Public_当前使用的格式.Str_序号后空格
                                    Exit Select
                                End If
                            Next
                            序号后空格类型ComboBox.Text = "全角点．"
                        Case "."c
                            For Each item As Char In .Public_当前使用的格式.Str_序号后空格
                                If item <> .Public_当前使用的格式.Str_序号后空格.Chars(0) Then
                                    序号后空格类型ComboBox.Text = .Public_当前使用的格式.Str_序号后空格
                                    Exit Select
                                End If
                            Next
                            序号后空格类型ComboBox.Text = "半角点."
                        Case Chr(-23622)
                            For Each item As Char In .Public_当前使用的格式.Str_序号后空格
                                If item <> .Public_当前使用的格式.Str_序号后空格.Chars(0) Then
                                    序号后空格类型ComboBox.Text = .Public_当前使用的格式.Str_序号后空格
                                    Exit Select
                                End If
                            Next
                            序号后空格类型ComboBox.Text = "全角冒号："
                        Case ":"c
                            For Each item As Char In .Public_当前使用的格式.Str_序号后空格
                                If item <> .Public_当前使用的格式.Str_序号后空格.Chars(0) Then
                                    序号后空格类型ComboBox.Text = .Public_当前使用的格式.Str_序号后空格
                                    Exit Select
                                End If
                            Next
                            序号后空格类型ComboBox.Text = "半角冒号:"
                        Case Chr(-24158)
                            For Each item As Char In .Public_当前使用的格式.Str_序号后空格
                                If item <> .Public_当前使用的格式.Str_序号后空格.Chars(0) Then
                                    序号后空格类型ComboBox.Text = .Public_当前使用的格式.Str_序号后空格
                                    Exit Select
                                End If
                            Next
                            序号后空格类型ComboBox.Text = "顿号、"
                        ' Any other first character shows the raw string as the combo text, with
                        ' the count still equal to its length.
                        Case Else
                            序号后空格类型ComboBox.Text = .Public_当前使用的格式.Str_序号后空格
                    End Select
                End If


                示例_Label.Text = .Public_当前使用的格式.Str_特征字符串
                修改特征字符Label.Text = .Public_当前使用的格式.Str_特征字符串

                ' Nested With: inside it a leading dot means the paragraph format object, so WFS
                ' must be written out in full wherever it is needed, as in the centimetre
                ' conversions.
                With .Public_当前使用的格式.Word_Paragraphs
                    '////////////////////////
                    '//段落格式设置    
                    '///////////////////////
                    Dim i As Integer = .Alignment
                    ' Only the five listed alignments map to a label; any other value shows
                    ' "不处理对齐".
                    Select Case .Alignment
                        Case WdParagraphAlignment.wdAlignParagraphLeft
                            对齐方式ComboBox.Text = "左对齐"
                        Case WdParagraphAlignment.wdAlignParagraphCenter
                            对齐方式ComboBox.Text = "居中"
                        Case WdParagraphAlignment.wdAlignParagraphRight
                            对齐方式ComboBox.Text = "右对齐"
                        Case WdParagraphAlignment.wdAlignParagraphJustify
                            对齐方式ComboBox.Text = "两端对齐"
                        Case WdParagraphAlignment.wdAlignParagraphDistribute
                            对齐方式ComboBox.Text = "分散对齐"
                        Case Else
                            对齐方式ComboBox.Text = "不处理对齐"
                    End Select
                    ' There is no Case Else here, so an outline level outside these ten leaves the
                    ' combo's previous text in place.
                    Select Case .OutlineLevel
                        Case WdOutlineLevel.wdOutlineLevel1
                            大纲级别ComboBox.Text = "第1级"
                        Case WdOutlineLevel.wdOutlineLevel2
                            大纲级别ComboBox.Text = "第2级"
                        Case WdOutlineLevel.wdOutlineLevel3
                            大纲级别ComboBox.Text = "第3级"
                        Case WdOutlineLevel.wdOutlineLevel4
                            大纲级别ComboBox.Text = "第4级"
                        Case WdOutlineLevel.wdOutlineLevel5
                            大纲级别ComboBox.Text = "第5级"
                        Case WdOutlineLevel.wdOutlineLevel6
                            大纲级别ComboBox.Text = "第6级"
                        Case WdOutlineLevel.wdOutlineLevel7
                            大纲级别ComboBox.Text = "第7级"
                        Case WdOutlineLevel.wdOutlineLevel8
                            大纲级别ComboBox.Text = "第8级"
                        Case WdOutlineLevel.wdOutlineLevel9
                            大纲级别ComboBox.Text = "第9级"
                        Case WdOutlineLevel.wdOutlineLevelBodyText
                            大纲级别ComboBox.Text = "正文文本"
                    End Select
                    ' The numbers and the special-indent label are reset first, so that when none
                    ' of the unit branches below applies, the controls show zero and "无缩进". The
                    ' left and right unit combos are not reset here.
                    Me.左缩进NumericUpDown.Value = 0
                    Me.右缩进NumericUpDown.Value = 0
                    Me.特殊格式NumericUpDown.Value = 0
                    Me.段前距NumericUpDown.Value = 0
                    Me.特殊格式ComboBox.Text = "无缩进"
                    Me.段后距NumericUpDown.Value = 0
                    '缩进量的设置
                    If .CharacterUnitLeftIndent <> 0 And _
                        .CharacterUnitLeftIndent < 300 Then
                        ' Character units are preferred over points. The check skips zero and
                        ' anything of 300 or more, so for example a 2-character left indent shows
                        ' 2 with "左(字符)".
                        Me.左缩进NumericUpDown.Value = .CharacterUnitLeftIndent
                        Me.左缩进ComboBox.Text = "左(字符)"
                    Else
                        If .LeftIndent <> 0 And .LeftIndent < 300 Then
                            ' Used only when the character-unit indent is unusable. Points are
                            ' converted through Word; for example, 28.35 pt shows about 1 with
                            ' "左(厘米)".
                            Me.左缩进NumericUpDown.Value = WFS.oWord.PointsToCentimeters(.LeftIndent)
                            Me.左缩进ComboBox.Text = "左(厘米)"
                        End If
                    End If
                    If .CharacterUnitRightIndent <> 0 And _
                       .CharacterUnitRightIndent < 300 Then
                        ' Right indent follows the same rule as the left: character units first,
                        ' then points converted to centimetres, with 0 and values of 300 or more
                        ' skipped.
                        Me.右缩进NumericUpDown.Value = .CharacterUnitRightIndent
                        Me.右缩进ComboBox.Text = "右(字符)"
                    Else
                        If .RightIndent <> 0 And .RightIndent < 300 Then
                            Me.右缩进NumericUpDown.Value = WFS.oWord.PointsToCentimeters(.RightIndent)
                            Me.右缩进ComboBox.Text = "右(厘米)"
                        End If
                    End If
                    If .CharacterUnitFirstLineIndent <> 0 And
                        .CharacterUnitFirstLineIndent < 300 Then
                        ' 特殊格式度量值 keeps the signed value. The sign picks the label, and the number
                        ' box gets the magnitude; for example, -2 characters gives "悬挂缩进" with 2.
                        Me.特殊格式度量值 = .CharacterUnitFirstLineIndent
                        Me.特殊格式缩进单位ComboBox.Text = "缩进(字符)"
                        If .CharacterUnitFirstLineIndent > 0 Then
                            Me.特殊格式ComboBox.Text = "首行缩进"
                            Me.特殊格式NumericUpDown.Value = Me.特殊格式度量值
                        ElseIf .CharacterUnitFirstLineIndent < 0 Then
                            Me.特殊格式ComboBox.Text = "悬挂缩进"
                            Me.特殊格式NumericUpDown.Value = -Me.特殊格式度量值
                        Else
                            Me.特殊格式ComboBox.Text = "无缩进"
                            Me.特殊格式NumericUpDown.Value = 0
                        End If
                    Else
                        If .FirstLineIndent <> 0 And
                            .FirstLineIndent < 300 Then
                            ' Point first-line indents are converted to centimetres before the
                            ' sign test. For example, -21 pt becomes about -0.74 cm and shows
                            ' "悬挂缩进" with about 0.74.
                            Me.特殊格式度量值 = WFS.oWord.PointsToCentimeters(.FirstLineIndent)
                            Me.特殊格式缩进单位ComboBox.Text = "缩进(厘米)"
                            If .FirstLineIndent > 0 Then
                                Me.特殊格式ComboBox.Text = "首行缩进"
                                Me.特殊格式NumericUpDown.Value = Me.特殊格式度量值
                            ElseIf .FirstLineIndent < 0 Then
                                Me.特殊格式ComboBox.Text = "悬挂缩进"
                                Me.特殊格式NumericUpDown.Value = -Me.特殊格式度量值
                            Else
                                Me.特殊格式ComboBox.Text = "无缩进"
                                Me.特殊格式NumericUpDown.Value = 0
                            End If
                        End If
                    End If

                    '段落距离的设置
                    If .SpaceBeforeAuto = -1 Then
                        Me.段前距ComboBox.Text = "段前自动"
                    Else
                        ' Line units are preferred. Only when they are zero or 300 or more are the
                        ' points in SpaceBefore used.
                        If .LineUnitBefore <> 0 And _
                            .LineUnitBefore < 300 Then
                            Me.段前距NumericUpDown.Value = .LineUnitBefore
                            Me.段前距ComboBox.Text = "段前(行)"
                        Else
                            If .SpaceBefore <> 0 And _
                               .SpaceBefore < 300 Then
                                ' Point spacing is shown as is, with no unit conversion, unlike
                                ' the indents.
                                Me.段前距NumericUpDown.Value = .SpaceBefore
                                段前距ComboBox.Text = "段前(磅)"
                            End If
                        End If
                    End If
                    ' Space after follows the same order as space before: auto, then line units,
                    ' then points.
                    If .SpaceAfterAuto = -1 Then
                        Me.段后距ComboBox.Text = "段后自动"
                    Else
                        If .LineUnitAfter <> 0 And _
                            .LineUnitAfter < 300 Then
                            Me.段后距NumericUpDown.Value = .LineUnitAfter
                            Me.段后距ComboBox.Text = "段后(行)"
                        Else
                            If .SpaceAfter <> 0 And _
                               .SpaceAfter < 300 Then
                                Me.段后距NumericUpDown.Value = .SpaceAfter
                                Me.段后距ComboBox.Text = "段后(磅)"
                            End If
                        End If
                    End If
                    '行距的设置
                    Select Case .LineSpacingRule
                        ' For fixed and minimum spacing, LineSpacing is already in points and is
                        ' shown directly.
                        Case WdLineSpacing.wdLineSpaceExactly
                            Me.行距ComboBox.Text = "固定值"
                            Me.行距NumericUpDown.Value = .LineSpacing
                        Case WdLineSpacing.wdLineSpaceAtLeast
                            Me.行距ComboBox.Text = "最小值"
                            Me.行距NumericUpDown.Value = .LineSpacing
                        Case WdLineSpacing.wdLineSpaceSingle
                            Me.行距ComboBox.Text = "单倍行距"
                            ' For the multiple-based rules Word counts 12 points per line, so
                            ' dividing by 12 gives lines; for example, LineSpacing 18 shows 1.5.
                            Me.行距NumericUpDown.Value = .LineSpacing / 12
                        Case WdLineSpacing.wdLineSpace1pt5
                            Me.行距ComboBox.Text = "1.5倍行距"
                            Me.行距NumericUpDown.Value = .LineSpacing / 12
                        Case WdLineSpacing.wdLineSpaceDouble
                            Me.行距ComboBox.Text = "2倍行距"
                            Me.行距NumericUpDown.Value = .LineSpacing / 12
                        Case WdLineSpacing.wdLineSpaceMultiple
                            Me.行距ComboBox.Text = "多倍行距"
                            Me.行距NumericUpDown.Value = .LineSpacing / 12
                    End Select
                    '///////////////////////
                    '//选项设置
                    '///////////////////////
                    Me.自动调整右缩进CheckBox.Checked = .AutoAdjustRightIndent
                    ' Word returns these flags as integers. CBool followed by Not inverts
                    ' properties whose meaning is the opposite of the checkbox, so
                    ' DisableLineHeightGrid True leaves 对齐网格 unchecked.
                    Me.对齐网格CheckBox.Checked = Not CBool(.DisableLineHeightGrid)
                    Me.孤行控制CheckBox.Checked = .WidowControl
                    Me.与下段同页CheckBox.Checked = .KeepWithNext
                    Me.段中不分页CheckBox.Checked = .KeepTogether
                    Me.段前分页CheckBox.Checked = .PageBreakBefore
                    Me.取消行号CheckBox.Checked = (.NoLineNumber)
                    ' Hyphenation is inverted because the checkbox means turning hyphenation off.
                    Me.取消断字CheckBox.Checked = Not CBool(.Hyphenation)
                    Me.按中文习惯控制首尾字符CheckBox.Checked = .FarEastLineBreakControl
                    ' WordWrap is inverted because the checkbox allows breaking inside Western
                    ' words.
                    Me.允许西文在单词中间换行CheckBox.Checked = Not CBool(.WordWrap)
                    Me.允许标点溢出边界CheckBox.Checked = .HangingPunctuation
                    Me.允许行首标点压缩CheckBox.Checked = .HalfWidthPunctuationOnTopOfLine
                    Me.自动调整中文与西文间距CheckBox.Checked = .AddSpaceBetweenFarEastAndAlpha
                    Me.自动调整中文与数字间距CheckBox.Checked = .AddSpaceBetweenFarEastAndDigit
                    ' There is no Case Else, so an unlisted baseline alignment leaves the combo
                    ' text unchanged.
                    Select Case .BaseLineAlignment
                        Case WdBaselineAlignment.wdBaselineAlignAuto '自动
                            Me.文本对齐方式ComboBox.Text = "自动"
                        Case WdBaselineAlignment.wdBaselineAlignTop '顶端对齐
                            Me.文本对齐方式ComboBox.Text = "顶端对齐"
                        Case WdBaselineAlignment.wdBaselineAlignCenter '居中
                            Me.文本对齐方式ComboBox.Text = "居中"
                        Case WdBaselineAlignment.wdBaselineAlignBaseline '基线对齐
                            Me.文本对齐方式ComboBox.Text = "基线对齐"
                        Case WdBaselineAlignment.wdBaselineAlignFarEast50 '底部对齐 
                            Me.文本对齐方式ComboBox.Text = "底端对齐"
                    End Select
                End With
                '制表位设置
                Me.选择题调整段落制表位TextBox.Text = .Public_当前使用的格式.Str_段落制表位位置
                ' The tab-stop position and alignment texts are copied raw from the format record,
                ' without checking them against the combo items.
                Me.段落制表位对齐ComboBox.Text = .Public_当前使用的格式.Str_段落制表位对齐
                '选择题格式设置选项
                Me.段落添加制表位CheckBox.Checked = .Public_当前使用的格式.Boolean_段落添加制表位
                Me.段落为选择题类型CheckBox.Checked = .Public_当前使用的格式.Boolean_段落为选择题类型
                Me.选择题修正制表位CheckBox.Checked = .Public_当前使用的格式.Boolean_序号前修正制表位
                Me.选择题按长度自动排列CheckBox.Checked = .Public_当前使用的格式.Boolean_选择题按长度自动排列
                Me.选择题强制为一行排列CheckBox.Checked = .Public_当前使用的格式.Boolean_选择题强制为一行排列
                Me.选择题强制为一列排列CheckBox.Checked = .Public_当前使用的格式.Boolean_选择题强制为一列排列
                ' From here, Style_Index only shows panels or overwrites values loaded above. Its
                ' changes therefore win over the stored record on the form, and they feed into the
                ' enabled states set at the end.
                Select Case .Public_当前使用的格式.Style_Index
                    Case Is = E_StyleIndex.中文_第X篇, _
                              E_StyleIndex.中文_第X章, _
                              E_StyleIndex.中文_第X节
                        Me.章节识别关键字TableLayoutPanel.Visible = True
                        ' The keyword characters come from the shared WFS.C_章与节 object rather than
                        ' the format record, with a different pair for each of the three levels.
                        If .Public_当前使用的格式.Style_Index = E_StyleIndex.中文_第X篇 Then
                            Me.章节识别首字TextBox.Text = WFS.C_章与节.篇识别首字
                            Me.章节识别次字TextBox.Text = WFS.C_章与节.篇识别次字
                        ElseIf .Public_当前使用的格式.Style_Index = E_StyleIndex.中文_第X章 Then
                            Me.章节识别首字TextBox.Text = WFS.C_章与节.章识别首字
                            Me.章节识别次字TextBox.Text = WFS.C_章与节.章识别次字
                        ElseIf .Public_当前使用的格式.Style_Index = E_StyleIndex.中文_第X节 Then
                            Me.章节识别首字TextBox.Text = WFS.C_章与节.节识别首字
                            Me.章节识别次字TextBox.Text = WFS.C_章与节.节识别次字
                        End If
                        ' Chapter-type styles also show the two numbering checkboxes that the
                        ' plain numbered styles below show.
                        Me.首个编号前插入分节符号CheckBox.Visible = True
                        Me.至少包含一个分割符号才自动修正序号后的符号CheckBox.Visible = True
                    Case Is = E_StyleIndex.中文_一二三, _
                              E_StyleIndex.数字_123
                        Me.首个编号前插入分节符号CheckBox.Visible = True
                        Me.至少包含一个分割符号才自动修正序号后的符号CheckBox.Visible = True
                    Case Is = E_StyleIndex.英文_ABC, _
                            E_StyleIndex.英文_单圆括号ABC, _
                            E_StyleIndex.英文_双圆括号ABC, _
                            E_StyleIndex.英文_双方括号ABC '选择题排列选择
                        ' Only the letter-numbered styles show the multiple-choice checkbox and
                        ' options group.
                        Me.段落为选择题类型CheckBox.Visible = True
                        Me.选择题选项GroupBox.Visible = True
                    Case Is = E_StyleIndex.正文处理, _
                              E_StyleIndex.中文_页眉, _
                              E_StyleIndex.中文_页脚, _
                              E_StyleIndex.中文_脚注, _
                              E_StyleIndex.中文_尾注 '排除判断条件的设置
                        ' Body-like styles open tab 1, force body-text outline level, clear the
                        ' page-break and keep-with-next flags, and copy the main fonts into the
                        ' number-part fonts so both parts match.
                        Me.格式设置TabControl.SelectedIndex = 1
                        Me.大纲级别ComboBox.Text = "正文文本"
                        Me.段前分页CheckBox.Checked = False
                        Me.序号西文字体ComboBox.Text = Me.西文字体ComboBox.Text
                        Me.与下段同页CheckBox.Checked = False
                        Me.序号中文字体FontPicker.Value = Me.中文字体FontPicker.Value
                    Case Is = E_StyleIndex.嵌入式图形, _
                              E_StyleIndex.中文_公式
                        ' Inline graphics and formulas turn off spacer fixing and section breaks
                        ' and hide the section-break option. A "固定值" line spacing is relabelled
                        ' "多倍行距" while the number box keeps its loaded value.
                        Me.自动修正序号后的空格CheckBox.Checked = False
                        Me.大纲级别ComboBox.Text = "正文文本"
                        Me.段前前插入分节符号CheckBox.Checked = False
                        Me.段前分页CheckBox.Checked = False
                        If Me.行距ComboBox.Text = "固定值" Then
                            Me.行距ComboBox.Text = "多倍行距"
                        End If
                        Me.段前前插入分节符号CheckBox.Visible = False
                    ' Table styles open tab 1 and hide the judgement-condition panel.
                    Case Is = E_StyleIndex.表格_首行, E_StyleIndex.表格_内容
                        Me.格式设置TabControl.SelectedIndex = 1
                        Me.判断条件TableLayoutPanel.Visible = False
                    Case Is = E_StyleIndex.自定义1, _
                                  E_StyleIndex.自定义2, _
                                  E_StyleIndex.自定义3, _
                                  E_StyleIndex.自定义4, _
                                  E_StyleIndex.自定义5, _
                                  E_StyleIndex.自定义6, _
                                  E_StyleIndex.自定义7, _
                                  E_StyleIndex.自定义8, _
                                  E_StyleIndex.自定义9, _
                                  E_StyleIndex.自定义10, _
                                  E_StyleIndex.自定义11, _
                                  E_StyleIndex.自定义12, _
                                  E_StyleIndex.自定义13, _
                                  E_StyleIndex.自定义14, _
                                  E_StyleIndex.自定义15, _
                                  E_StyleIndex.自定义扩展1, _
                                  E_StyleIndex.自定义扩展2, _
                                  E_StyleIndex.自定义扩展3, _
                                  E_StyleIndex.自定义扩展4, _
                                  E_StyleIndex.自定义扩展5, _
                                  E_StyleIndex.自定义扩展6, _
                                  E_StyleIndex.自定义扩展7, _
                                  E_StyleIndex.自定义扩展8, _
                                  E_StyleIndex.自定义扩展9, _
                                  E_StyleIndex.自定义扩展10, _
                                  E_StyleIndex.自定义扩展11, _
                                  E_StyleIndex.自定义扩展12, _
                                  E_StyleIndex.自定义扩展13, _
                                  E_StyleIndex.自定义扩展14, _
                                  E_StyleIndex.自定义扩展15, _
                                  E_StyleIndex.自定义扩展16, _
                                  E_StyleIndex.自定义扩展17, _
                                  E_StyleIndex.自定义扩展18, _
                                  E_StyleIndex.自定义扩展19, _
                                  E_StyleIndex.自定义扩展20, _
                                  E_StyleIndex.自定义扩展21, _
                                  E_StyleIndex.自定义扩展22, _
                                  E_StyleIndex.自定义扩展23, _
                                  E_StyleIndex.自定义扩展24, _
                                  E_StyleIndex.自定义扩展25, _
                                  E_StyleIndex.自定义扩展26, _
                                  E_StyleIndex.自定义扩展27, _
                                  E_StyleIndex.自定义扩展28, _
                                  E_StyleIndex.自定义扩展29, _
                                  E_StyleIndex.自定义扩展30
                        ' Every custom and extended custom style shows the custom-character panel
                        ' with the stored text.
                        Me.自定义字符TableLayoutPanel.Visible = True
                    Case Is = E_StyleIndex.中文_无编号中文短段落
                        Me.自定义字符TableLayoutPanel.Visible = True
                        Me.自定义标签Label.Text = "首段排除字符"
                        ' For short unnumbered paragraphs the panel's label changes. A stored text
                        ' shorter than 12 characters is replaced by the built-in list of leading
                        ' characters to exclude.
                        If Me.自定义文本框TextBox.Text.Length < 12 Then
                            Me.自定义文本框TextBox.Text = "无编号短段落（【一二三四五六七八九十〇①②③④⑤⑥⑦⑧⑨⑩⑪⑫⑬⑭⑮⑯⑰⑱⑲⑳㈠㈡㈢㈣㈤㈥㈦㈧㈨㈩⑴⑵⑶⑷⑸⑹⑺⑻⑼⑽⑾⑿⒀⒁⒂⒃⒄⒅⒆⒇⒈⒉⒊⒋⒌⒍⒎⒏⒐⒑ⅠⅡⅢⅣⅤⅥⅦⅧⅨⅩⅪⅫ"
                        End If
                    Case Is = E_StyleIndex.项目符号1, _
                                E_StyleIndex.项目符号2, _
                                E_StyleIndex.项目符号3, _
                                E_StyleIndex.项目符号4, _
                                E_StyleIndex.项目符号5, _
                                E_StyleIndex.项目符号6, _
                                E_StyleIndex.项目符号7, _
                                E_StyleIndex.项目符号8, _
                                E_StyleIndex.项目符号9, _
                                E_StyleIndex.项目符号10, _
                                E_StyleIndex.项目符号11, _
                                E_StyleIndex.项目符号12
                        ' Bullet styles show the panel but lock the text box and turn off separate
                        ' number handling, which in turn disables the number fonts at the end.
                        Me.自定义字符TableLayoutPanel.Visible = True
                        Me.自定义文本框TextBox.Enabled = False
                        Me.序号部份单独处理_CheckBox.Checked = False
                End Select
                ' The text box font follows the first character's code. Mid on an empty string
                ' gives an empty string, on which AscW raises an error and ends filling in the
                ' Catch block. A code listed in two Cases takes the first match, so 61618 gets
                ' Wingdings. Codes not listed keep the current font.
                Select Case AscW(Mid(.Public_当前使用的格式.Str_特征字符串, 1, 1))
                    Case 61548, 61550, 61557, 61692, 61656, 61618
                        'wingdings
                        Dim Wingdings As System.ComponentModel.TypeConverter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(System.Drawing.Font))
                        ' The Font type converter parses "name,size" text into a Font, here at 9
                        ' points.
                        Me.自定义文本框TextBox.Font = DirectCast(Wingdings.ConvertFromString("Wingdings,9pt"), System.Drawing.Font)
                    Case 61616, 61602, 61618, 61623
                        'symbol
                        Dim Symbol As System.ComponentModel.TypeConverter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(System.Drawing.Font))
                        Me.自定义文本框TextBox.Font = DirectCast(Symbol.ConvertFromString("Symbol,9pt"), System.Drawing.Font)
                    Case 65517, 9322 To 9331
                        'MS Mincho
                        Dim MSMincho As System.ComponentModel.TypeConverter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(System.Drawing.Font))
                        Me.自定义文本框TextBox.Font = DirectCast(MSMincho.ConvertFromString("MS Mincho,9pt"), System.Drawing.Font)
                End Select
                ' This second pass on Style_Index runs after the first, so header, footer,
                ' footnote and endnote styles get both passes. Tab 1 is selected again, and the
                ' judgement panel is hidden.
                Select Case .Public_当前使用的格式.Style_Index
                    Case Is = E_StyleIndex.浮动式图形, _
                              E_StyleIndex.中文_页眉, _
                              E_StyleIndex.中文_页脚, _
                              E_StyleIndex.中文_脚注, _
                              E_StyleIndex.中文_尾注, _
                              E_StyleIndex.目录_英文1级, _
                              E_StyleIndex.目录_英文2级, _
                              E_StyleIndex.目录_英文3级, _
                              E_StyleIndex.目录_图表目录1级, _
                              E_StyleIndex.目录_主目录1级, _
                              E_StyleIndex.目录_主目录2级, _
                              E_StyleIndex.目录_主目录3级
                        Me.格式设置TabControl.SelectedIndex = 1
                        Me.判断条件TableLayoutPanel.Visible = False
                End Select
                ' Enabled states are taken from the final checkbox values, after the Style_Index
                ' overrides. For example, a bullet style always ends with both number-font
                ' controls disabled.
                Me.序号中文字体FontPicker.Enabled = Me.序号部份单独处理_CheckBox.Checked
                Me.序号西文字体ComboBox.Enabled = Me.序号部份单独处理_CheckBox.Checked
                ' The spacer type and count are editable only when spacer fixing is on, including
                ' when the formula or graphic branch has just turned it off.
                Me.序号后空格类型ComboBox.Enabled = Me.自动修正序号后的空格CheckBox.Checked
                Me.序号后空格的数量NumericUpDown.Enabled = Me.自动修正序号后的空格CheckBox.Checked

            End With
        Catch ex As Exception
            ' Any failure above, whether from Word, a value out of range or an empty feature
            ' string, ends up here. The message asks the user to open Word and lock the document
            ' or put the caret on text, and adds the error text.
            MsgBox("请打开Word并锁定文档，或者将当前光标位于文字上！" + vbCrLf + ex.Message, MsgBoxStyle.SystemModal, "提示")
        End Try
    End Sub
#End Region
End Class
