' Builds one custom paragraph format from a row of a style table, and uses a built-in default for
' each field whose column is not mapped. The row is found by the format's Name, and columns are
' addressed through Style_字段索引. Fields 30 to 79 fill members of the custom structure, and fields 1
' to 29 fill a Word ParagraphFormat and its tab stops. The Chinese and numbering fonts are parsed
' from "name, size" text, swapped for a near equivalent when the parsed font reports another name,
' and turned into Word font settings by 读取Word字体格式. A name with no row gets the body-text format
' instead, and each call advances the shared progress value Pri_BiLi.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports System.ComponentModel

Partial Public Class ClsSet

#Region "   未分类的通用函数"
    '''********************************************************************************
    '''说明：加快DDB3单个样式段落样式读取
    '''输入：数据表，自定义样式
    '''输出：自定义样式
    '''日期：2014-03-18
    '''********************************************************************************
    Private Function 加快DB3单个字体段落样式读取(ByVal mytable As DataTable, ByVal 格式 As Struct_自定义格式) As Struct_自定义格式
        ' The loaded format comes back as the return value, so the caller takes that value as the
        ' result. Rows.Find searches the table's primary key, so the table must be keyed on the
        ' format name. Without a key Find raises, and the Catch at the end reports the failure.
        Try
            '1、通过name找到对应的行
            Dim index As Integer = mytable.Rows.IndexOf(mytable.Rows.Find(格式.Name))
            ' The status line shows the feature string the format carries on entry, because column
            ' 44 is read and stored into it only further down.
            mController.Display("加载格式..." & 格式.Str_特征字符串)

            ' Pri_BiLi is a progress counter shared across calls. It is reported and then raised
            ' by 2, and it is no longer reported once it reaches 100. Starting from 0, the
            ' fiftieth call reports 98 and leaves 100, so later calls show no further progress.
            If Pri_BiLi < 100 Then
                mController.SetPercent(CInt(Pri_BiLi))
                Pri_BiLi += 2
            End If
            ' For an unknown name Rows.Find returns no row and IndexOf gives -1, which sends
            ' control to the body-text fallback at the end.
            If index >= 0 Then

                ' One converter for System.Drawing.Font parses both font strings below, reading
                ' text such as "宋体, 12pt" into a family name and a point size.
                Dim conv As TypeConverter = TypeDescriptor.GetConverter(GetType(Drawing.Font))

                '2、读取字体
                '（1）段落标题颜色
                If Style_字段索引(30) > 0 Then
                    格式.Color_颜色 = Color.FromArgb(CInt(mytable.Rows(index).Item(Style_字段索引(30))))
                Else : 格式.Color_颜色 = Color.FromArgb(-16777216)
                End If

                '（2）西文字体
                If Style_字段索引(31) > 0 Then
                    格式.Str_Font_西文字体 = mytable.Rows(index).Item(Style_字段索引(31)).ToString
                Else : 格式.Str_Font_西文字体 = "Times New Roman"
                End If

                ' In every block of this method only a positive Style_字段索引 entry is taken as a
                ' column to read, and zero or below keeps the default written beside it. The
                ' colour default -16777216 is opaque black, 0xFF000000.
                If Style_字段索引(32) > 0 Then
                    格式.Str_Font_序号西文字体 = mytable.Rows(index).Item(Style_字段索引(32)).ToString
                Else : 格式.Str_Font_序号西文字体 = "Times New Roman"
                End If

                '（3）中文字体格式
                Dim 中文字体串 As String
                ' The Chinese font text is kept in its raw stored form, because the converter
                ' parses it and the name part is cut from it below.
                If Style_字段索引(33) > 0 Then
                    中文字体串 = mytable.Rows(index).Item(Style_字段索引(33)).ToString
                Else : 中文字体串 = "宋体, 12pt"
                End If
                格式.Font_中文字体 = CType(conv.ConvertFromString(中文字体串), Drawing.Font) '字段用逗号分隔
                ' The name is the text before the first comma, so "仿宋_GB2312, 16pt" gives
                ' "仿宋_GB2312". A string with no comma makes InStr return 0 and Mid get a length of
                ' -1, which raises and ends the load in the Catch.
                Dim 中文字体名 As String = Mid(中文字体串, 1, InStr(中文字体串, ",") - 1)
                ' When the named family is not installed, the created Font reports a different
                ' Name, so an unequal, case-sensitive comparison marks a substitution. Both
                ' branches then pass the final Chinese font, the colour and the western font to
                ' 读取Word字体格式, so fields 30 to 33 must be read before this point.
                If String.Compare(中文字体名, 格式.Font_中文字体.Name) <> 0 Then
                    ' Each GB2312 name is traded for its plain counterpart and the other way
                    ' round, since either may be the one installed, and any other missing name
                    ' becomes 宋体. Replace changes every occurrence and keeps the size part, so
                    ' "楷体, 14pt" becomes "楷体_GB2312, 14pt". The swapped font is not compared
                    ' again.
                    Select Case 中文字体名
                        Case "仿宋_GB2312"
                            中文字体串 = 中文字体串.Replace("仿宋_GB2312", "仿宋")
                        Case "楷体_GB2312"
                            中文字体串 = 中文字体串.Replace("楷体_GB2312", "楷体")
                        Case "仿宋"
                            中文字体串 = 中文字体串.Replace("仿宋", "仿宋_GB2312")
                        Case "楷体"
                            中文字体串 = 中文字体串.Replace("楷体", "楷体_GB2312")
                        Case Else
                            中文字体串 = 中文字体串.Replace(中文字体名, "宋体")
                    End Select
                    格式.Font_中文字体 = CType(conv.ConvertFromString(中文字体串), Drawing.Font) '一定放在这里，要动态变化，不要放到上面一起了
                    格式.Word_Font = 读取Word字体格式(格式.Font_中文字体, 格式.Color_颜色, 格式.Str_Font_西文字体, 格式)
                Else
                    'ST变量赋值到WORD变量上
                    格式.Word_Font = 读取Word字体格式(格式.Font_中文字体, 格式.Color_颜色, 格式.Str_Font_西文字体, 格式)
                End If

                ' The numbering font repeats the Chinese-font steps on field 34. It is paired with
                ' the numbering western font from field 32 and shares the colour from field 30.
                Dim 序号字体串 As String
                If Style_字段索引(34) > 0 Then
                    序号字体串 = mytable.Rows(index).Item(Style_字段索引(34)).ToString
                Else : 序号字体串 = "宋体, 12pt"
                End If
                格式.Font_序号中文字体 = CType(conv.ConvertFromString(序号字体串), Drawing.Font)
                ' The name is cut the same way, so a numbering font string with no comma raises
                ' here as well.
                Dim 序号字体名 As String = Mid(序号字体串, 1, InStr(序号字体串, ",") - 1)
                ' The same substitution table applies as for the Chinese font, and the re-parsed
                ' font feeds Word_序号Font.
                If String.Compare(序号字体名, 格式.Font_序号中文字体.Name) <> 0 Then
                    Select Case 序号字体名
                        Case "仿宋_GB2312"
                            序号字体串 = 序号字体串.Replace("仿宋_GB2312", "仿宋")
                        Case "楷体_GB2312"
                            序号字体串 = 序号字体串.Replace("楷体_GB2312", "楷体")
                        Case "仿宋"
                            序号字体串 = 序号字体串.Replace("仿宋", "仿宋_GB2312")
                        Case "楷体"
                            序号字体串 = 序号字体串.Replace("楷体", "楷体_GB2312")
                        Case Else
                            序号字体串 = 序号字体串.Replace(序号字体名, "宋体")
                    End Select

                    格式.Font_序号中文字体 = CType(conv.ConvertFromString(序号字体串), Drawing.Font)

                    格式.Word_序号Font = 读取Word字体格式(格式.Font_序号中文字体, 格式.Color_颜色, 格式.Str_Font_序号西文字体, 格式)
                Else

                    格式.Word_序号Font = 读取Word字体格式(格式.Font_序号中文字体, 格式.Color_颜色, 格式.Str_Font_序号西文字体, 格式)
                End If

                ' Flags are read with CBool, so a DBNull cell raises and the whole load stops in
                ' the Catch. The display flag defaults to True, while most other flags default to
                ' False.
                If Style_字段索引(35) > 0 Then
                    格式.Boolean_是否显示 = CBool(mytable.Rows(index).Item(Style_字段索引(35)))
                Else : 格式.Boolean_是否显示 = True
                End If

                If Style_字段索引(36) > 0 Then
                    格式.Boolean_是否处理 = CBool(mytable.Rows(index).Item(Style_字段索引(36)))
                Else : 格式.Boolean_是否处理 = False
                End If
                If Style_字段索引(37) > 0 Then
                    格式.Boolean_忽略处理 = CBool(mytable.Rows(index).Item(Style_字段索引(37)))
                Else : 格式.Boolean_忽略处理 = False
                End If
                If Style_字段索引(38) > 0 Then
                    格式.Boolean_模糊处理 = CBool(mytable.Rows(index).Item(Style_字段索引(38)))
                Else : 格式.Boolean_模糊处理 = False
                End If
                If Style_字段索引(39) > 0 Then
                    格式.Boolean_序号单独处理 = CBool(mytable.Rows(index).Item(Style_字段索引(39)))
                Else : 格式.Boolean_序号单独处理 = False
                End If
                ' The judging length is read as an integer and stays 0 when its column is absent.
                If Style_字段索引(40) > 0 Then
                    格式.Len_判断长度 = CInt(mytable.Rows(index).Item(Style_字段索引(40)))
                Else : 格式.Len_判断长度 = 0
                End If
                If Style_字段索引(41) > 0 Then
                    格式.Boolean_是否分节 = CBool(mytable.Rows(index).Item(Style_字段索引(41)))
                Else : 格式.Boolean_是否分节 = False
                End If


                If Style_字段索引(42) > 0 Then
                    格式.Boolean_段落包含域时处理格式 = CBool(mytable.Rows(index).Item(Style_字段索引(42)))
                Else : 格式.Boolean_段落包含域时处理格式 = False
                End If

                If Style_字段索引(43) > 0 Then
                    格式.Boolean_与样式关联 = CBool(mytable.Rows(index).Item(Style_字段索引(43)))
                Else : 格式.Boolean_与样式关联 = False
                End If


                ' The feature string falls back to the format's own Name when column 44 is not
                ' mapped.
                If Style_字段索引(44) > 0 Then
                    格式.Str_特征字符串 = mytable.Rows(index).Item(Style_字段索引(44)).ToString
                Else : 格式.Str_特征字符串 = 格式.Name
                End If
                If Style_字段索引(45) > 0 Then
                    格式.Boolean_自动修正序号后空格 = CBool(mytable.Rows(index).Item(Style_字段索引(45)))
                Else : 格式.Boolean_自动修正序号后空格 = False
                End If
                ' The text placed after a number defaults to a single space.
                If Style_字段索引(46) > 0 Then
                    格式.Str_序号后空格 = mytable.Rows(index).Item(Style_字段索引(46)).ToString
                Else : 格式.Str_序号后空格 = " "
                End If
                If Style_字段索引(47) > 0 Then
                    格式.Boolean_修正序号要求分隔符 = CBool(mytable.Rows(index).Item(Style_字段索引(47)))
                Else : 格式.Boolean_修正序号要求分隔符 = False
                End If


                If Style_字段索引(48) > 0 Then
                    格式.Boolean_序号连续出现时处理格式 = CBool(mytable.Rows(index).Item(Style_字段索引(48)))
                Else : 格式.Boolean_序号连续出现时处理格式 = False
                End If

                If Style_字段索引(49) > 0 Then
                    格式.Boolean_段尾有标点时处理格式 = CBool(mytable.Rows(index).Item(Style_字段索引(49)))
                Else : 格式.Boolean_段尾有标点时处理格式 = False
                End If

                ' The default end-of-paragraph punctuation is a list of full-width and half-width
                ' marks. A mapped column replaces the whole list rather than adding to it.
                If Style_字段索引(50) > 0 Then
                    格式.Str_段尾标点 = mytable.Rows(index).Item(Style_字段索引(50)).ToString
                Else : 格式.Str_段尾标点 = "：:。．.、，,；;>》!！"
                End If

                ' The superscript, subscript and italic keep flags default to True, while the
                ' underline, bold and strikethrough keep flags that follow default to False.
                If Style_字段索引(51) > 0 Then
                    格式.Boolean_保留上标 = CBool(mytable.Rows(index).Item(Style_字段索引(51)))
                Else : 格式.Boolean_保留上标 = True
                End If
                If Style_字段索引(52) > 0 Then
                    格式.Boolean_保留下标 = CBool(mytable.Rows(index).Item(Style_字段索引(52)))
                Else : 格式.Boolean_保留下标 = True
                End If
                If Style_字段索引(53) > 0 Then
                    格式.Boolean_保留斜体 = CBool(mytable.Rows(index).Item(Style_字段索引(53)))
                Else : 格式.Boolean_保留斜体 = True
                End If

                If Style_字段索引(54) > 0 Then
                    格式.Boolean_保留下划线 = CBool(mytable.Rows(index).Item(Style_字段索引(54)))
                Else : 格式.Boolean_保留下划线 = False
                End If

                If Style_字段索引(55) > 0 Then
                    格式.Boolean_保留加粗 = CBool(mytable.Rows(index).Item(Style_字段索引(55)))
                Else : 格式.Boolean_保留加粗 = False
                End If

                If Style_字段索引(56) > 0 Then
                    格式.Boolean_保留删除线 = CBool(mytable.Rows(index).Item(Style_字段索引(56)))
                Else : 格式.Boolean_保留删除线 = False
                End If


                If Style_字段索引(57) > 0 Then
                    格式.Boolean_首个编号分节 = CBool(mytable.Rows(index).Item(Style_字段索引(57)))
                Else : 格式.Boolean_首个编号分节 = False
                End If


                If Style_字段索引(58) > 0 Then
                    格式.Boolean_颜色不同 = CBool(mytable.Rows(index).Item(Style_字段索引(58)))
                Else : 格式.Boolean_颜色不同 = False
                End If


                If Style_字段索引(59) > 0 Then
                    格式.Boolean_字号不同 = CBool(mytable.Rows(index).Item(Style_字段索引(59)))
                Else : 格式.Boolean_字号不同 = False
                End If


                If Style_字段索引(60) > 0 Then
                    格式.Boolean_中文不同 = CBool(mytable.Rows(index).Item(Style_字段索引(60)))
                Else : 格式.Boolean_中文不同 = False
                End If


                If Style_字段索引(61) > 0 Then
                    格式.Boolean_段落右对齐不处理 = CBool(mytable.Rows(index).Item(Style_字段索引(61)))
                Else : 格式.Boolean_段落右对齐不处理 = False
                End If

                If Style_字段索引(62) > 0 Then
                    格式.Boolean_段落居中对齐不处理 = CBool(mytable.Rows(index).Item(Style_字段索引(62)))
                Else : 格式.Boolean_段落居中对齐不处理 = False
                End If
                If Style_字段索引(63) > 0 Then
                    格式.Boolean_段落小于等于设定字号不处理 = CBool(mytable.Rows(index).Item(Style_字段索引(63)))
                Else : 格式.Boolean_段落小于等于设定字号不处理 = False
                End If
                If Style_字段索引(64) > 0 Then
                    格式.Boolean_段落大于等于设定字号不处理 = CBool(mytable.Rows(index).Item(Style_字段索引(64)))
                Else : 格式.Boolean_段落大于等于设定字号不处理 = False
                End If
                ' The two size thresholds are read as Single and default to 10 and 18.
                If Style_字段索引(65) > 0 Then
                    格式.Sng_段落小于等于设定字号值 = CSng(mytable.Rows(index).Item(Style_字段索引(65)))
                Else : 格式.Sng_段落小于等于设定字号值 = 10
                End If
                If Style_字段索引(66) > 0 Then
                    格式.Sng_段落大于等于设定字号值 = CSng(mytable.Rows(index).Item(Style_字段索引(66)))
                Else : 格式.Sng_段落大于等于设定字号值 = 18
                End If
                If Style_字段索引(67) > 0 Then
                    格式.Boolean_段落包含1至2级大纲不处理 = CBool(mytable.Rows(index).Item(Style_字段索引(67)))
                Else : 格式.Boolean_段落包含1至2级大纲不处理 = False
                End If

                ' The handling-style fields are integer cells cast straight to E_StyleIndex. Three
                ' of them default to body-text handling, while the field-code case read from field
                ' 71 defaults to ignoring.
                If Style_字段索引(68) > 0 Then
                    格式.Style_段落超过长度时处理格式 = CType(mytable.Rows(index).Item(Style_字段索引(68)), E_StyleIndex)
                Else : 格式.Style_段落超过长度时处理格式 = E_StyleIndex.正文处理
                End If

                If Style_字段索引(69) > 0 Then
                    格式.Style_段尾有标点时处理格式 = CType(mytable.Rows(index).Item(Style_字段索引(69)), E_StyleIndex)
                Else : 格式.Style_段尾有标点时处理格式 = E_StyleIndex.正文处理
                End If
                If Style_字段索引(70) > 0 Then
                    格式.Style_序号连续出现时处理格式 = CType(mytable.Rows(index).Item(Style_字段索引(70)), E_StyleIndex)
                Else : 格式.Style_序号连续出现时处理格式 = E_StyleIndex.正文处理
                End If


                If Style_字段索引(71) > 0 Then
                    格式.Style_段落包含域时处理格式 = CType(mytable.Rows(index).Item(Style_字段索引(71)), E_StyleIndex)
                Else : 格式.Style_段落包含域时处理格式 = E_StyleIndex.忽略处理
                End If

                ' Tab positions are a comma-separated list in centimetres, with default "5.5,9.5",
                ' and the alignment is Chinese text that is matched later.
                If Style_字段索引(72) > 0 Then
                    格式.Str_段落制表位位置 = mytable.Rows(index).Item(Style_字段索引(72)).ToString
                Else : 格式.Str_段落制表位位置 = "5.5,9.5"
                End If
                If Style_字段索引(73) > 0 Then
                    格式.Str_段落制表位对齐 = mytable.Rows(index).Item(Style_字段索引(73)).ToString
                Else : 格式.Str_段落制表位对齐 = "左对齐"
                End If
                If Style_字段索引(74) > 0 Then
                    格式.Boolean_段落添加制表位 = CBool(mytable.Rows(index).Item(Style_字段索引(74)))
                Else : 格式.Boolean_段落添加制表位 = False
                End If
                If Style_字段索引(75) > 0 Then
                    格式.Boolean_段落为选择题类型 = CBool(mytable.Rows(index).Item(Style_字段索引(75)))
                Else : 格式.Boolean_段落为选择题类型 = False
                End If

                If Style_字段索引(76) > 0 Then
                    格式.Boolean_序号前修正制表位 = CBool(mytable.Rows(index).Item(Style_字段索引(76)))
                Else : 格式.Boolean_序号前修正制表位 = False
                End If
                If Style_字段索引(77) > 0 Then
                    格式.Boolean_选择题按长度自动排列 = CBool(mytable.Rows(index).Item(Style_字段索引(77)))
                Else : 格式.Boolean_选择题按长度自动排列 = False
                End If
                If Style_字段索引(78) > 0 Then
                    格式.Boolean_选择题强制为一行排列 = CBool(mytable.Rows(index).Item(Style_字段索引(78)))
                Else : 格式.Boolean_选择题强制为一行排列 = False
                End If
                If Style_字段索引(79) > 0 Then
                    格式.Boolean_选择题强制为一列排列 = CBool(mytable.Rows(index).Item(Style_字段索引(79)))
                Else : 格式.Boolean_选择题强制为一列排列 = False
                End If

                ' The paragraph settings are gathered in a standalone ParagraphFormat and stored
                ' into 格式.Word_Paragraphs only after the tab stops are set.
                Dim Temp_Word_Format As New ParagraphFormat

                With Temp_Word_Format
                    '5、段落整体格式
                    If Style_字段索引(1) > 0 Then
                        ' Enumerated settings are read through CInt and cast to the Word
                        ' enumeration as the number stands, so a marker such as 9999999 reaches
                        ' the check at the end unchanged.
                        .Alignment = CType(CInt(mytable.Rows(index).Item(Style_字段索引(1))), WdParagraphAlignment)
                    Else : .Alignment = WdParagraphAlignment.wdAlignParagraphDistribute
                    End If

                    If Style_字段索引(2) > 0 Then
                        .OutlineLevel = CType(CInt(mytable.Rows(index).Item(Style_字段索引(2))), WdOutlineLevel)
                    Else : .OutlineLevel = WdOutlineLevel.wdOutlineLevelBodyText
                    End If
                    If Style_字段索引(3) > 0 Then
                        .BaseLineAlignment = CType(CInt(mytable.Rows(index).Item(Style_字段索引(3))), WdBaselineAlignment)
                    Else : .BaseLineAlignment = WdBaselineAlignment.wdBaselineAlignAuto
                    End If

                    ' Indents in points come from fields 4 and 5, and indents in character units
                    ' from fields 6 and 7. All four default to 0.
                    If Style_字段索引(4) > 0 Then
                        .LeftIndent = CSng(mytable.Rows(index).Item(Style_字段索引(4)))
                    Else : .LeftIndent = 0
                    End If

                    If Style_字段索引(5) > 0 Then
                        .RightIndent = CSng(mytable.Rows(index).Item(Style_字段索引(5)))
                    Else : .RightIndent = 0
                    End If


                    If Style_字段索引(6) > 0 Then
                        .CharacterUnitLeftIndent = CSng(mytable.Rows(index).Item(Style_字段索引(6)))
                    Else : .CharacterUnitLeftIndent = 0
                    End If


                    If Style_字段索引(7) > 0 Then
                        .CharacterUnitRightIndent = CSng(mytable.Rows(index).Item(Style_字段索引(7)))
                    Else : .CharacterUnitRightIndent = 0
                    End If

                    If Style_字段索引(8) > 0 Then
                        .FirstLineIndent = CSng(mytable.Rows(index).Item(Style_字段索引(8)))
                    Else : .FirstLineIndent = 0
                    End If

                    If Style_字段索引(9) > 0 Then
                        .CharacterUnitFirstLineIndent = CSng(mytable.Rows(index).Item(Style_字段索引(9)))
                    Else : .CharacterUnitFirstLineIndent = 0
                    End If

                    ' The value 9999998 selects automatic spacing before. Points and line units
                    ' are zeroed, and SpaceBeforeAuto is set to -1, Word's True.
                    If Style_字段索引(10) > 0 AndAlso CInt(mytable.Rows(index).Item(Style_字段索引(10))) = 9999998 Then
                        .SpaceBefore = 0
                        .LineUnitBefore = 0
                        .SpaceBeforeAuto = -1
                    Else
                        If Style_字段索引(10) > 0 Then
                            .SpaceBefore = CSng(mytable.Rows(index).Item(Style_字段索引(10)))
                        Else : .SpaceBefore = 0
                        End If

                        If Style_字段索引(12) > 0 Then
                            .LineUnitBefore = CSng(mytable.Rows(index).Item(Style_字段索引(12)))
                        Else : .LineUnitBefore = 0
                        End If
                        .SpaceBeforeAuto = 0
                    End If
                    ' Same rule for spacing after, on column index 11.
                    If Style_字段索引(11) > 0 AndAlso CInt(mytable.Rows(index).Item(Style_字段索引(11))) = 9999998 Then
                        .SpaceAfter = 0
                        .LineUnitAfter = 0
                        .SpaceAfterAuto = -1
                    Else
                        If Style_字段索引(11) > 0 Then
                            .SpaceAfter = CSng(mytable.Rows(index).Item(Style_字段索引(11)))
                        Else : .SpaceAfter = 0
                        End If
                        If Style_字段索引(13) > 0 Then
                            .LineUnitAfter = CSng(mytable.Rows(index).Item(Style_字段索引(13)))
                        Else : .LineUnitAfter = 0
                        End If
                        .SpaceAfterAuto = 0
                    End If

                    ' The rule chosen here decides, just below, how field 15 is scaled, so it must
                    ' be set before LineSpacing.
                    If Style_字段索引(14) > 0 Then
                        .LineSpacingRule = CType(CInt(mytable.Rows(index).Item(Style_字段索引(14))), WdLineSpacing)
                    Else : .LineSpacingRule = WdLineSpacing.wdLineSpaceMultiple
                    End If
                    ' Under the at-least and exactly rules the stored value is already in points.
                    ' Under the other rules it is a count of lines, multiplied by 12 points. A
                    ' stored 1.5 under the multiple rule becomes 18. An unmapped column gives 12,
                    ' one line, under the line-based rules, and 1 point under the fixed ones.
                    If .LineSpacingRule = WdLineSpacing.wdLineSpaceAtLeast Or .LineSpacingRule = WdLineSpacing.wdLineSpaceExactly Then
                        If Style_字段索引(15) > 0 Then
                            .LineSpacing = CSng(mytable.Rows(index).Item(Style_字段索引(15)))
                        Else : .LineSpacing = 1
                        End If
                    Else
                        If Style_字段索引(15) > 0 Then
                            .LineSpacing = CSng(mytable.Rows(index).Item(Style_字段索引(15))) * 12
                        Else : .LineSpacing = 12
                        End If
                    End If


                    ' These Word switches take integers, and the stored cell is passed on after
                    ' CInt. Unmapped ones take the 1 or 0 written beside each.
                    If Style_字段索引(16) > 0 Then
                        .AutoAdjustRightIndent = CInt(mytable.Rows(index).Item(Style_字段索引(16)))
                    Else : .AutoAdjustRightIndent = 1
                    End If

                    If Style_字段索引(17) > 0 Then
                        .DisableLineHeightGrid = CInt(mytable.Rows(index).Item(Style_字段索引(17)))
                    Else : .DisableLineHeightGrid = 1
                    End If
                    If Style_字段索引(18) > 0 Then
                        .WidowControl = CInt(mytable.Rows(index).Item(Style_字段索引(18)))
                    Else : .WidowControl = 0
                    End If
                    If Style_字段索引(19) > 0 Then
                        .KeepWithNext = CInt(mytable.Rows(index).Item(Style_字段索引(19)))
                    Else : .KeepWithNext = 0
                    End If
                    If Style_字段索引(20) > 0 Then
                        .KeepTogether = CInt(mytable.Rows(index).Item(Style_字段索引(20)))
                    Else : .KeepTogether = 0
                    End If
                    If Style_字段索引(21) > 0 Then
                        .PageBreakBefore = CInt(mytable.Rows(index).Item(Style_字段索引(21)))
                    Else : .PageBreakBefore = 0
                    End If
                    If Style_字段索引(22) > 0 Then
                        .NoLineNumber = CInt(mytable.Rows(index).Item(Style_字段索引(22)))
                    Else : .NoLineNumber = 0
                    End If
                    If Style_字段索引(23) > 0 Then
                        .Hyphenation = CInt(mytable.Rows(index).Item(Style_字段索引(23)))
                    Else : .Hyphenation = 1
                    End If
                    If Style_字段索引(24) > 0 Then
                        .FarEastLineBreakControl = CInt(mytable.Rows(index).Item(Style_字段索引(24)))
                    Else : .FarEastLineBreakControl = 1
                    End If
                    If Style_字段索引(25) > 0 Then
                        .WordWrap = CInt(mytable.Rows(index).Item(Style_字段索引(25)))
                    Else : .WordWrap = 0
                    End If

                    If Style_字段索引(26) > 0 Then
                        .HangingPunctuation = CInt(mytable.Rows(index).Item(Style_字段索引(26)))
                    Else : .HangingPunctuation = 1
                    End If

                    If Style_字段索引(27) > 0 Then
                        .HalfWidthPunctuationOnTopOfLine = CInt(mytable.Rows(index).Item(Style_字段索引(27)))
                    Else : .HalfWidthPunctuationOnTopOfLine = 0
                    End If

                    If Style_字段索引(28) > 0 Then
                        .AddSpaceBetweenFarEastAndAlpha = CInt(mytable.Rows(index).Item(Style_字段索引(28)))
                    Else : .AddSpaceBetweenFarEastAndAlpha = 1
                    End If

                    If Style_字段索引(29) > 0 Then
                        .AddSpaceBetweenFarEastAndDigit = CInt(mytable.Rows(index).Item(Style_字段索引(29)))
                    Else : .AddSpaceBetweenFarEastAndDigit = 1
                    End If

                    ' The tab-stop work has its own Try with an empty Catch. A failure here leaves
                    ' the tabs as far as they got, and the format is still stored.
                    Try
                        If 格式.Boolean_段落添加制表位 Then
                            Dim tbps As TabStops
                            Dim tstr() As String  '分离数组
                            Dim xcount As Integer
                            Dim st As WdTabAlignment
                            ' The alignment text maps to a Word tab alignment. Both 竖线 and 条 give
                            ' a bar tab, and unrecognised text falls back to left.
                            Select Case 格式.Str_段落制表位对齐
                                Case Is = "左对齐"
                                    st = WdTabAlignment.wdAlignTabLeft
                                Case Is = "居中"
                                    st = WdTabAlignment.wdAlignTabCenter
                                Case Is = "右对齐"
                                    st = WdTabAlignment.wdAlignTabRight
                                Case Is = "小数点"
                                    st = WdTabAlignment.wdAlignTabDecimal
                                Case Is = "竖线"
                                    st = WdTabAlignment.wdAlignTabBar
                                Case Is = "条"
                                    st = WdTabAlignment.wdAlignTabBar
                                Case Else
                                    st = WdTabAlignment.wdAlignTabLeft
                            End Select
                            ' Split keeps empty and non-numeric pieces, and the IsNumeric test
                            ' below skips them.
                            tstr = Split(格式.Str_段落制表位位置, ",")

                            tbps = .TabStops

                            ' Existing stops are cleared first, so the list read here becomes the
                            ' whole set of tabs.
                            tbps.ClearAll()

                            Try
                                ' The first numeric entry is always added, and each later one only
                                ' when it is larger than the piece just before it in the text,
                                ' whether or not that piece was added. "3,8,6,7" yields stops at
                                ' 3, 8 and 7 cm, and Sng_段落制表位最大值 ends at 7, the last one added.
                                ' If the piece before is not numeric, CSng raises and the inner
                                ' Catch ends the loop.
                                For xcount = 0 To UBound(tstr)
                                    If IsNumeric(tstr(xcount)) Then
                                        If xcount = 0 Then
                                            格式.Sng_段落制表位最大值 = CSng(tstr(xcount))
                                            ' Centimetres go through CentimetersToPoints of the
                                            ' stops' own Application, so 5.5 cm becomes about
                                            ' 155.9 points, with a space leader.
                                            tbps.Add(tbps.Application.CentimetersToPoints(格式.Sng_段落制表位最大值), st, WdTabLeader.wdTabLeaderSpaces) '转换单位公式
                                        Else
                                            If CSng(tstr(xcount)) > CSng(tstr(xcount - 1)) Then
                                                格式.Sng_段落制表位最大值 = CSng(tstr(xcount))
                                                tbps.Add(tbps.Application.CentimetersToPoints(格式.Sng_段落制表位最大值), st, WdTabLeader.wdTabLeaderSpaces) '转换单位公式
                                            End If
                                        End If

                                    End If
                                Next
                            Catch
                            End Try

                            ' Only the local reference is released, and the stops stay on
                            ' Temp_Word_Format.
                            tbps = Nothing
                        Else
                            ' With tab adding switched off, any existing stops on the new format
                            ' are cleared.
                            .TabStops.ClearAll()
                        End If
                    Catch
                    End Try

                End With

                ' Safe mode is switched on when any of these is set: the keep-underline, keep-bold
                ' or keep-strikethrough flag, or the colour, size or Chinese-font difference flag.
                ' It is also switched on when the alignment just read holds 9999999.
                格式.Word_Paragraphs = Temp_Word_Format
                If 格式.Boolean_保留下划线 Or 格式.Boolean_保留加粗 Or 格式.Boolean_保留删除线 Or 格式.Boolean_颜色不同 Or 格式.Boolean_字号不同 Or 格式.Boolean_中文不同 Or CInt(格式.Word_Paragraphs.Alignment) = 9999999 Then
                    格式.Boolean_触发安全模式 = True
                Else : 格式.Boolean_触发安全模式 = False
                End If
            Else
                ' An unknown name keeps only its Name. Everything else comes from the body-text
                ' format 正文处理, it is marked as not processed, and its feature string is the name
                ' itself.
                Dim Name As String = 格式.Name
                格式 = 正文处理
                格式.Name = Name
                格式.Str_特征字符串 = Name
                格式.Boolean_是否处理 = False
                ' Six bullet names get a fixed single character as the feature string in place of
                ' the name.
                If Name = "项目符号1" Then
                    格式.Str_特征字符串 = ChrW(&HF06C)
                ElseIf Name = "项目符号2" Then
                    格式.Str_特征字符串 = ChrW(&HF06E)
                ElseIf Name = "项目符号3" Then
                    格式.Str_特征字符串 = ChrW(&HF075)
                ElseIf Name = "项目符号4" Then
                    格式.Str_特征字符串 = ChrW(&HF0FC)
                ElseIf Name = "项目符号5" Then
                    格式.Str_特征字符串 = ChrW(&HF0D8)
                ElseIf Name = "项目符号6" Then
                    格式.Str_特征字符串 = ChrW(&HF0B2)
                End If
            End If

        Catch ex As Exception
            ' On any failure the user sees the format name and the exception text. The function
            ' still returns 格式 as filled up to the failing step.
            MsgBox(格式.Name & "，单个格式加快加载失败，确保已经用Word打开要处理的文档（不支持WPS打开），并锁定文档，问题持续请联系www.wordtool.example！" & vbCrLf & ex.Message, MsgBoxStyle.Information)
        End Try
        加快DB3单个字体段落样式读取 = 格式
    End Function
#End Region


End Class
