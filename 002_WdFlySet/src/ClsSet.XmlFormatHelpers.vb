' Converts a custom format record to and from a settings string made of "|name:value" pairs. 保存结构
' flattens the Word paragraph format and the record's own option fields into one such string and
' stores it under the record's Name. 单个_读取参数_格式 pulls one value back out by its "|name:" key, and
' supplies a fixed default when the key is absent or its value is empty. OLD提取结构 reads an older
' positional layout kept under two separate keys, and swaps in another font family when a stored
' family does not resolve. BAKFontExists reports whether a family name resolves to itself.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports System.Text.RegularExpressions   '使用正则表达式



Partial Public Class ClsSet
#Region "自定义格式应用程序参数"
#End Region
    ''' <summary>
    ''' Returns the text between the given key and the next "|". For example, with 参数字符串
    ''' "|对齐方式:居中|大纲级别:第1级|" and key "|大纲级别:", the key is found at 9, the value starts at 15, the
    ''' closing "|" is at 18, and Mid(s, 15, 3) gives "第1级". When no value can be taken, the Select
    ''' below supplies a per-key default.
    ''' </summary>
    Private Function 单个_读取参数_格式(ByVal 参数字符串 As String, ByVal 参数名称 As String, ByVal 格式 As Struct_自定义格式) As String   '读取自定义格式是否显示.是否处理.特征字符串.段落序号最大长度
        Dim Index参数名称起始 As Integer
        Dim Index参数名称截止 As Integer
        Dim S_里层内容 As String = String.Empty

        ' InStr is 1-based and returns 0 when the key is absent. Each key carries a leading "|"
        ' and a trailing ":", so "|行距:" cannot match inside "|行距规则:", and "|Font_中文字体:" cannot
        ' match inside "|Font_序号中文字体:".
        Index参数名称起始 = InStr(参数字符串, 参数名称, CompareMethod.Binary)   '找到参数名称起始索引

        If Index参数名称起始 > 0 Then
            Index参数名称起始 = Index参数名称起始 + 参数名称.Length   '取值字符起始位置
            ' The search starts at the first value character, so it finds the separator that
            ' closes this value. It returns 0 if no "|" follows.
            Index参数名称截止 = InStr(Index参数名称起始, 参数字符串, "|", CompareMethod.Binary) '找到竖号位置
            If Index参数名称截止 > Index参数名称起始 Then S_里层内容 = Mid(参数字符串, Index参数名称起始, Index参数名称截止 - Index参数名称起始) '限定竖号
        End If
        ' Defaults apply in three cases: the key is absent (both indexes stay 0), the value is
        ' empty (the closing "|" sits right at the start), or no "|" closes the value (截止 is 0). A
        ' name not listed below leaves the result as an empty string.
        If Index参数名称起始 = 0 Or Index参数名称截止 <= Index参数名称起始 Then
            Select Case 参数名称
                Case "|Boolean_是否显示:"
                    S_里层内容 = "-1"
                Case "|Boolean_是否处理:"
                    S_里层内容 = "0"
                Case "|Font_中文字体:"
                    S_里层内容 = "宋体, 14pt"
                Case "|Font_序号中文字体:"
                    S_里层内容 = "宋体, 14pt"
                Case "|Color_颜色:"
                    ' The default colour is written in the same signed ToArgb integer form that
                    ' 保存结构 stores.
                    S_里层内容 = "-16777216"
                Case "|Boolean_序号单独处理:"
                    S_里层内容 = "0"
                Case "|Len_判断长度:"
                    S_里层内容 = "0"
                Case "|Boolean_是否分节:"
                    S_里层内容 = "0"
                Case "|Boolean_段落包含域时处理格式:"
                    S_里层内容 = "0"
                Case "|Boolean_与样式关联:"
                    S_里层内容 = "-1"
                Case "|Str_特征字符串:"
                    ' When no feature string is stored, the record's own Name is used.
                    S_里层内容 = 格式.Name
                Case "|Str_Font_西文字体:"
                    S_里层内容 = "Times New Roman"
                Case "|Str_Font_序号西文字体:"
                    S_里层内容 = "Times New Roman"
                Case "|Boolean_自动修正序号后空格:"
                    S_里层内容 = "0"
                Case "|Str_序号后空格:"
                    ' An absent key and an empty value both reach this branch with equal indexes
                    ' and yield no space. Only a key whose value has no closing "|" yields a
                    ' single space.
                    If Index参数名称截止 = Index参数名称起始 Then
                        S_里层内容 = ""
                    Else
                        S_里层内容 = " "
                    End If
                Case "|Boolean_修正序号要求分隔符:"
                    S_里层内容 = "0"
                Case "|Boolean_序号连续出现时处理格式:"
                    S_里层内容 = "0"
                Case "|Boolean_段尾有标点时处理格式:"
                    S_里层内容 = "0"
                Case "|Str_段尾标点:"
                    S_里层内容 = "：:。．.、，,；;>》!！"
                Case "|Boolean_保留上标:"
                    S_里层内容 = "-1"
                Case "|Boolean_保留下标:"
                    S_里层内容 = "-1"
                Case "|Boolean_保留斜体:"
                    S_里层内容 = "-1"
                Case "|Boolean_保留下划线:"
                    S_里层内容 = "0"
                Case "|Boolean_保留加粗:"
                    S_里层内容 = "0"
                Case "|Boolean_保留删除线:"
                    S_里层内容 = "0"
                Case "|对齐方式:"
                    S_里层内容 = "两端对齐"
                Case "|大纲级别:"
                    S_里层内容 = "正文文本"
                Case "|字符左缩进:"
                    S_里层内容 = "0"
                Case "|字符右缩进:"
                    S_里层内容 = "0"
                Case "|左缩进(磅):"
                    S_里层内容 = "0"
                Case "|右缩进(磅):"
                    S_里层内容 = "0"
                Case "|字符首行缩进:"
                    S_里层内容 = "2"
                Case "|首行缩进(磅):"
                    S_里层内容 = "0"
                Case "|段前间距:"
                    S_里层内容 = "0"
                Case "|段后间距:"
                    S_里层内容 = "0"
                Case "|段前间距(磅):"
                    S_里层内容 = "0"
                Case "|段后间距(磅):"
                    S_里层内容 = "0"
                Case "|行距规则:"
                    S_里层内容 = "1"
                Case "|行距:"
                    S_里层内容 = "1"
                ' Defaults for the Word paragraph switches follow Word's integer convention, where
                ' -1 means true and 0 means false. 保存结构 writes those same properties through CStr.
                Case "|自动调整右缩进:"
                    S_里层内容 = "-1"
                Case "|不对齐文档网格:"
                    S_里层内容 = "-1"
                Case "|孤行控制:"
                    S_里层内容 = "0"
                Case "|与下段同页:"
                    S_里层内容 = "0"
                Case "|段中不分页:"
                    S_里层内容 = "0"
                Case "|段前分页:"
                    S_里层内容 = "0"
                Case "|取消行号:"
                    S_里层内容 = "0"
                Case "|取消断字:"
                    S_里层内容 = "-1"
                Case "|按中文习惯控制首尾字符:"
                    S_里层内容 = "-1"
                Case "|允许西文在单词中间换行:"
                    S_里层内容 = "0"
                Case "|允许标点将溢出边界:"
                    S_里层内容 = "-1"
                Case "|允许行首标点压缩:"
                    S_里层内容 = "0"
                Case "|自动调整中文与西文的间距:"
                    S_里层内容 = "-1"
                Case "|自动调整中文与数字的间距:"
                    S_里层内容 = "-1"
                Case "|文本对齐方式:"
                    S_里层内容 = "自动"
            End Select
        End If
        单个_读取参数_格式 = S_里层内容
    End Function
    ''' <summary>
    ''' Builds the whole settings string in one pass and saves it under 格式.Name through a
    ''' ClassAppSettings instance opened on dir. The keys written here are the ones 单个_读取参数_格式 looks
    ''' up.
    ''' </summary>
    Private Sub 保存结构(ByVal dir As String, ByVal 格式 As Struct_自定义格式)
        Dim ini As New ClassAppSettings(dir)
        Dim S_段落格式 As String = String.Empty
        Dim XX_段落格式 As Word.ParagraphFormat
        Dim font_converter As System.ComponentModel.TypeConverter

        XX_段落格式 = 格式.Word_Paragraphs

        With XX_段落格式
            ' Any alignment outside the five listed, such as the undefined value Word reports for
            ' mixed paragraphs, is recorded as "不处理对齐".
            Select Case .Alignment
                Case Word.WdParagraphAlignment.wdAlignParagraphLeft
                    S_段落格式 = "|对齐方式:左对齐"
                Case Word.WdParagraphAlignment.wdAlignParagraphCenter
                    S_段落格式 = "|对齐方式:居中"
                Case Word.WdParagraphAlignment.wdAlignParagraphRight
                    S_段落格式 = "|对齐方式:右对齐"
                Case Word.WdParagraphAlignment.wdAlignParagraphJustify
                    S_段落格式 = "|对齐方式:两端对齐"
                Case Word.WdParagraphAlignment.wdAlignParagraphDistribute
                    S_段落格式 = "|对齐方式:分散对齐"
                Case Else
                    S_段落格式 = "|对齐方式:不处理对齐"
            End Select
            ' This Select has no Case Else. An unmatched level writes no 大纲级别 key at all, and the
            ' reader then falls back to "正文文本".
            Select Case .OutlineLevel
                Case Word.WdOutlineLevel.wdOutlineLevel1
                    S_段落格式 = S_段落格式 & "|大纲级别:第1级"
                Case Word.WdOutlineLevel.wdOutlineLevel2
                    S_段落格式 = S_段落格式 & "|大纲级别:第2级"
                Case Word.WdOutlineLevel.wdOutlineLevel3
                    S_段落格式 = S_段落格式 & "|大纲级别:第3级"
                Case Word.WdOutlineLevel.wdOutlineLevel4
                    S_段落格式 = S_段落格式 & "|大纲级别:第4级"
                Case Word.WdOutlineLevel.wdOutlineLevel5
                    S_段落格式 = S_段落格式 & "|大纲级别:第5级"
                Case Word.WdOutlineLevel.wdOutlineLevel6
                    S_段落格式 = S_段落格式 & "|大纲级别:第6级"
                Case Word.WdOutlineLevel.wdOutlineLevel7
                    S_段落格式 = S_段落格式 & "|大纲级别:第7级"
                Case Word.WdOutlineLevel.wdOutlineLevel8
                    S_段落格式 = S_段落格式 & "|大纲级别:第8级"
                Case Word.WdOutlineLevel.wdOutlineLevel9
                    S_段落格式 = S_段落格式 & "|大纲级别:第9级"
                Case Word.WdOutlineLevel.wdOutlineLevelBodyText
                    S_段落格式 = S_段落格式 & "|大纲级别:正文文本"
            End Select
            ' Both the point-based indents and spacing and the character-unit and line-unit values
            ' are stored. This lets the reader use either form.
            S_段落格式 = S_段落格式 & "|左缩进(磅):" & CStr(.LeftIndent)                                    '左缩进（磅）
            S_段落格式 = S_段落格式 & "|右缩进(磅):" & CStr(.RightIndent)
            S_段落格式 = S_段落格式 & "|字符左缩进:" & CStr(.CharacterUnitLeftIndent)       '字符左缩进
            S_段落格式 = S_段落格式 & "|字符右缩进:" & CStr(.CharacterUnitRightIndent)
            S_段落格式 = S_段落格式 & "|首行缩进(磅):" & CStr(.FirstLineIndent)
            S_段落格式 = S_段落格式 & "|字符首行缩进:" & CStr(.CharacterUnitFirstLineIndent)
            S_段落格式 = S_段落格式 & "|段前间距(磅):" & CStr(.SpaceBefore)
            S_段落格式 = S_段落格式 & "|段后间距(磅):" & CStr(.SpaceAfter)
            S_段落格式 = S_段落格式 & "|段前间距:" & CStr(.LineUnitBefore)
            S_段落格式 = S_段落格式 & "|段后间距:" & CStr(.LineUnitAfter)
            S_段落格式 = S_段落格式 & "|行距规则:" & CStr(.LineSpacingRule)
            ' For "at least" and "exactly" rules, LineSpacing is an absolute point value and is
            ' stored as is.
            If .LineSpacingRule = WdLineSpacing.wdLineSpaceAtLeast Or
                .LineSpacingRule = WdLineSpacing.wdLineSpaceExactly Then
                S_段落格式 = S_段落格式 & "|行距:" & CStr(.LineSpacing)
            Else
                ' For the other rules, Word reports LineSpacing in points where 12 equals one
                ' line, so the value is stored as a line count. For example, a LineSpacing of 18
                ' is saved as "1.5".
                S_段落格式 = S_段落格式 & "|行距:" & CStr(.LineSpacing / 12)
            End If

            S_段落格式 = S_段落格式 & "|自动调整右缩进:" & CStr(.AutoAdjustRightIndent)
            S_段落格式 = S_段落格式 & "|不对齐文档网格:" & CStr(.DisableLineHeightGrid)
            S_段落格式 = S_段落格式 & "|孤行控制:" & CStr(.WidowControl)
            S_段落格式 = S_段落格式 & "|与下段同页:" & CStr(.KeepWithNext)
            S_段落格式 = S_段落格式 & "|段中不分页:" & CStr(.KeepTogether)
            S_段落格式 = S_段落格式 & "|段前分页:" & CStr(.PageBreakBefore)
            S_段落格式 = S_段落格式 & "|取消行号:" & CStr(.NoLineNumber)
            S_段落格式 = S_段落格式 & "|取消断字:" & CStr(.Hyphenation)
            S_段落格式 = S_段落格式 & "|按中文习惯控制首尾字符:" & CStr(.FarEastLineBreakControl)
            S_段落格式 = S_段落格式 & "|允许西文在单词中间换行:" & CStr(.WordWrap)
            S_段落格式 = S_段落格式 & "|允许标点将溢出边界:" & CStr(.HangingPunctuation)
            S_段落格式 = S_段落格式 & "|允许行首标点压缩:" & CStr(.HalfWidthPunctuationOnTopOfLine)
            S_段落格式 = S_段落格式 & "|自动调整中文与西文的间距:" & CStr(.AddSpaceBetweenFarEastAndAlpha)
            S_段落格式 = S_段落格式 & "|自动调整中文与数字的间距:" & CStr(.AddSpaceBetweenFarEastAndDigit)
            ' An unmatched baseline alignment writes no key, so the reader's default "自动" applies.
            Select Case .BaseLineAlignment
                Case Word.WdBaselineAlignment.wdBaselineAlignAuto
                    S_段落格式 = S_段落格式 & "|文本对齐方式:自动"
                Case Word.WdBaselineAlignment.wdBaselineAlignTop
                    S_段落格式 = S_段落格式 & "|文本对齐方式:顶端对齐"
                Case Word.WdBaselineAlignment.wdBaselineAlignCenter
                    S_段落格式 = S_段落格式 & "|文本对齐方式:居中"
                Case Word.WdBaselineAlignment.wdBaselineAlignBaseline
                    S_段落格式 = S_段落格式 & "|文本对齐方式:基线对齐"
                Case Word.WdBaselineAlignment.wdBaselineAlignFarEast50
                    S_段落格式 = S_段落格式 & "|文本对齐方式:底端对齐"
            End Select
        End With
        XX_段落格式 = Nothing
        ' The Font TypeConverter renders fonts in invariant text such as "宋体, 14pt". This is the
        ' same shape as the reader's default, so the stored text can be converted back.
        font_converter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(System.Drawing.Font))
        ' Every value is bounded by the "|" of the next key, and the final "|" closes the last
        ' one. A value that itself contains "|" would be cut short on reading, which matters for
        ' free-text fields such as 特征字符串 and 段尾标点.
        S_段落格式 = S_段落格式 & "|Boolean_是否显示:" & CStr(格式.Boolean_是否显示) & _
                             "|Boolean_是否处理:" & CStr(格式.Boolean_是否处理) & _
                             "|Font_中文字体:" & font_converter.ConvertToInvariantString(格式.Font_中文字体) & _
                             "|Font_序号中文字体:" & font_converter.ConvertToInvariantString(格式.Font_序号中文字体) & _
                             "|Color_颜色:" & CStr(格式.Color_颜色.ToArgb) & _
                             "|Boolean_序号单独处理:" & CStr(格式.Boolean_序号单独处理) & _
                             "|Len_判断长度:" & CStr(格式.Len_判断长度) & _
                             "|Boolean_是否分节:" & CStr(格式.Boolean_是否分节) & _
                             "|Boolean_段落包含域时处理格式:" & CStr(格式.Boolean_段落包含域时处理格式) & _
                             "|Boolean_与样式关联:" & CStr(格式.Boolean_与样式关联) & _
                             "|Str_特征字符串:" & 格式.Str_特征字符串 & _
                             "|Str_Font_西文字体:" & 格式.Str_Font_西文字体 & _
                             "|Str_Font_序号西文字体:" & 格式.Str_Font_序号西文字体 & _
                             "|Boolean_自动修正序号后空格:" & CStr(格式.Boolean_自动修正序号后空格) & _
                             "|Str_序号后空格:" & 格式.Str_序号后空格 & _
                             "|Boolean_修正序号要求分隔符:" & CStr(格式.Boolean_修正序号要求分隔符) & _
                             "|Boolean_序号连续出现时处理格式:" & CStr(格式.Boolean_序号连续出现时处理格式) & _
                             "|Boolean_段尾有标点时处理格式:" & CStr(格式.Boolean_段尾有标点时处理格式) & _
                             "|Str_段尾标点:" & 格式.Str_段尾标点 & _
                             "|Boolean_保留上标:" & CStr(格式.Boolean_保留上标) & _
                             "|Boolean_保留下标:" & CStr(格式.Boolean_保留下标) & _
                             "|Boolean_保留斜体:" & CStr(格式.Boolean_保留斜体) & _
                             "|Boolean_保留下划线:" & CStr(格式.Boolean_保留下划线) & _
                             "|Boolean_保留加粗:" & CStr(格式.Boolean_保留加粗) & _
                             "|Boolean_保留删除线:" & CStr(格式.Boolean_保留删除线) & _
                             "|"
        ' Saving under the record's Name replaces whatever was stored under that key before.
        ini.SaveSetting(格式.Name, S_段落格式)
    End Sub
    ''' <summary>
    ''' Reads the older layout. Plain values come by position from the "Name_杂项" setting. Each
    ''' stored font is rebuilt and, if its family does not resolve, swapped for another family. The
    ''' paragraph format comes from the "Name_Word_Paragraphs" setting. The filled record is
    ''' returned.
    ''' </summary>
    Private Function OLD提取结构(ByVal dir As String, ByVal 格式 As Struct_自定义格式) As Struct_自定义格式
        Dim ini As New ClassAppSettings(dir)
        Dim S_段落格式字符串() As String
        Dim font_converter As System.ComponentModel.TypeConverter
        Dim S_旧格式 As String
        Dim S_旧格式_序号 As String
        Dim Str_字体 As String
        Dim Str_序号字体 As String

        S_段落格式字符串 = New String(15) {}
        font_converter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(System.Drawing.Font))
        ' The split must yield at least 16 parts (indexes 0 to 15), or the reads below throw
        ' IndexOutOfRangeException. Indexes 2 and 3 hold the two fonts in converter string form
        ' and are handled after the plain fields.
        S_段落格式字符串 = Split(ini.GetSetting(格式.Name & "_杂项"), "|")
        格式.Boolean_是否显示 = CBool(S_段落格式字符串(0))
        格式.Boolean_是否处理 = CBool(S_段落格式字符串(1))
        格式.Color_颜色 = Color.FromArgb(CInt(S_段落格式字符串(4)))
        格式.Boolean_序号单独处理 = CBool(S_段落格式字符串(5))
        格式.Len_判断长度 = CInt(S_段落格式字符串(6))
        格式.Boolean_是否分节 = CBool(S_段落格式字符串(7))
        格式.Boolean_段落包含域时处理格式 = CBool(S_段落格式字符串(8))
        格式.Boolean_与样式关联 = CBool(S_段落格式字符串(9))
        格式.Str_特征字符串 = S_段落格式字符串(10)
        格式.Str_Font_西文字体 = S_段落格式字符串(11)
        格式.Str_Font_序号西文字体 = S_段落格式字符串(12)
        格式.Boolean_自动修正序号后空格 = CBool(S_段落格式字符串(13))
        格式.Str_序号后空格 = S_段落格式字符串(14)
        格式.Boolean_序号连续出现时处理格式 = CBool(S_段落格式字符串(15))

        ' The raw font strings are kept, because their family names are compared with the families
        ' the converter actually produced.
        S_旧格式 = S_段落格式字符串(2)
        S_旧格式_序号 = S_段落格式字符串(3)
        格式.Font_中文字体 = CType(font_converter.ConvertFromString(S_旧格式), System.Drawing.Font)
        格式.Font_序号中文字体 = CType(font_converter.ConvertFromString(S_旧格式_序号), System.Drawing.Font)
        '------------------------------------------------------------------------
        '读取Word_Font
        Str_字体 = Mid(S_旧格式, 1, InStr(S_旧格式, ",") - 1)
        ' The family is the text before the first comma, so the stored font string must contain a
        ' comma, or Mid is given a length of -1 and throws. A different Name on the created font
        ' means the requested family did not resolve.
        If String.Compare(Str_字体, 格式.Font_中文字体.Name) <> 0 Then
            Select Case Str_字体
                ' A family that does not resolve is swapped with its GB2312 counterpart, in either
                ' direction, and any other family is replaced by 宋体. The replacement is not
                ' checked again before it is used.
                Case "仿宋_GB2312"
                    S_旧格式 = S_旧格式.Replace("仿宋_GB2312", "仿宋")
                Case "楷体_GB2312"
                    S_旧格式 = S_旧格式.Replace("楷体_GB2312", "楷体")
                Case "仿宋"
                    S_旧格式 = S_旧格式.Replace("仿宋", "仿宋_GB2312")
                Case "楷体"
                    S_旧格式 = S_旧格式.Replace("楷体", "楷体_GB2312")
                Case Else
                    S_旧格式 = S_旧格式.Replace(Str_字体, "宋体")
            End Select
            格式.Font_中文字体 = CType(font_converter.ConvertFromString(S_旧格式), System.Drawing.Font)
            格式.Word_Font = 读取Word字体格式(格式.Font_中文字体, 格式.Color_颜色, 格式.Str_Font_西文字体, 格式)
        Else
            格式.Word_Font = 读取Word字体格式(格式.Font_中文字体, 格式.Color_颜色, 格式.Str_Font_西文字体, 格式)
        End If
        '读取Word序号Font
        Str_序号字体 = Mid(S_旧格式_序号, 1, InStr(S_旧格式_序号, ",") - 1)
        ' Same substitution for the number font. Its Word font takes the colour C_章与节.颜色_特殊标识
        ' rather than the record's own 颜色.
        If String.Compare(Str_序号字体, 格式.Font_序号中文字体.Name) <> 0 Then
            Select Case Str_序号字体
                Case "仿宋_GB2312"
                    S_旧格式_序号 = S_旧格式_序号.Replace("仿宋_GB2312", "仿宋")
                Case "楷体_GB2312"
                    S_旧格式_序号 = S_旧格式_序号.Replace("楷体_GB2312", "楷体")
                Case "仿宋"
                    S_旧格式_序号 = S_旧格式_序号.Replace("仿宋", "仿宋_GB2312")
                Case "楷体"
                    S_旧格式_序号 = S_旧格式_序号.Replace("楷体", "楷体_GB2312")
                Case Else
                    S_旧格式_序号 = S_旧格式_序号.Replace(Str_序号字体, "宋体")
            End Select
            格式.Font_序号中文字体 = CType(font_converter.ConvertFromString(S_旧格式_序号), System.Drawing.Font)
            格式.Word_序号Font = 读取Word字体格式(格式.Font_序号中文字体, C_章与节.颜色_特殊标识, 格式.Str_Font_序号西文字体, 格式)
        Else
            格式.Word_序号Font = 读取Word字体格式(格式.Font_序号中文字体, C_章与节.颜色_特殊标识, 格式.Str_Font_序号西文字体, 格式)
        End If
        '读取 Word_Paragraphs
        格式.Word_Paragraphs = 读取段落格式2(ini.GetSetting(格式.Name & "_Word_Paragraphs"))

        OLD提取结构 = 格式
    End Function
    ''' <summary>
    ''' Creates a 9pt font from the name and compares the resulting family name, ignoring case. When
    ''' a family is not installed, GDI+ falls back to another one, so the names differ. The Using
    ''' block disposes the probe font.
    ''' </summary>
    Public Function BAKFontExists(ByVal FontName As String) As Boolean '检测字体是否存在
        Using font As New System.Drawing.Font(FontName, 9)
            BAKFontExists = StrComp(FontName, font.Name, CompareMethod.Text) = 0
        End Using
    End Function
End Class
