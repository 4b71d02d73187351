' Reads one named style record from a row of a DataTable and fills a Struct_自定义格式 with font
' settings, processing flags and a Word paragraph format. Every column is located by name through
' get_db3value, and a column it does not report with an index above zero gets a hard-coded
' default, so a table that lacks newer columns still loads. Font strings are parsed with the
' System.Drawing font TypeConverter and retried once under a substitute family name when the
' parsed font comes back with a different family. Progress goes to mController and the class-level
' counter Pri_BiLi, and the last step derives Boolean_触发安全模式 from several of the values just read.
Imports Word = Microsoft.Office.Interop.Word
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.SQLite

Partial Public Class ClsSet
    ''' <summary>
    ''' mytable must have a primary key for Rows.Find, with a row keyed by 格式.Name. Nearly every
    ''' field of 格式 is overwritten from that row or from a default, and the caller receives the
    ''' filled values through the return value.
    ''' </summary>
    Private Function DB3单个字体段落样式读取(ByVal mytable As DataTable, ByVal 格式 As Struct_自定义格式) As Struct_自定义格式
        Dim myIndex As Integer
        Dim k As Integer
        ' Find matches 格式.Name against the primary key, and IndexOf turns the found row into a
        ' position. Every read below uses that one position.
        myIndex = mytable.Rows.IndexOf(mytable.Rows.Find(格式.Name))
        ' The text shown is the Str_特征字符串 the caller passed in, because that field is only reread
        ' from the row further down.
        mController.Display("加载格式..." + 格式.Str_特征字符串)
        ' Pri_BiLi lives on the class and carries over between calls, growing by 2 each time while
        ' below 100. Starting from 96, one call shows 96 and the next shows 98; after that it is
        ' 100 and later calls stop updating the percentage.
        If Pri_BiLi < 100 Then
            mController.SetPercent(Pri_BiLi)
            Pri_BiLi = Pri_BiLi + 2
        End If
        Dim mTypeConverter As System.ComponentModel.TypeConverter
        ' The font converter turns strings of the form "family, size" into System.Drawing.Font
        ' objects; both Chinese font strings below go through it.
        mTypeConverter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(System.Drawing.Font))
        ' Unlike the columns below, the name column is read without checking k, so it must be
        ' present.
        k = get_db3value(mytable, "名称")
        格式.Name = mytable.Rows(myIndex)(k).ToString()
        ' Every column below follows the same rule: an index above zero means the column is read;
        ' zero or less means the default applies. The colour is stored as a single integer and
        ' rebuilt with Color.FromArgb(Int32).
        k = get_db3value(mytable, "Color_颜色")
        If k > 0 Then
            格式.Color_颜色 = System.Drawing.Color.FromArgb(CInt(mytable.Rows(myIndex)(k)))
        Else
            格式.Color_颜色 = System.Drawing.Color.FromArgb(-16777216)
        End If
        ' The Latin font names are kept as plain strings with no check that the family exists;
        ' they are passed on to 读取Word字体格式.
        k = get_db3value(mytable, "Str_Font_西文字体")
        If k > 0 Then
            格式.Str_Font_西文字体 = mytable.Rows(myIndex)(k).ToString()
        Else
            格式.Str_Font_西文字体 = "Times New Roman"
        End If
        k = get_db3value(mytable, "Str_Font_序号西文字体")
        If k > 0 Then
            格式.Str_Font_序号西文字体 = mytable.Rows(myIndex)(k).ToString()
        Else
            格式.Str_Font_序号西文字体 = "Times New Roman"
        End If
        Dim myStr_Font As String
        Dim myStr_Font_序号 As String
        ' A missing column falls back to 宋体 at 14 points, in the same "family, size" form the
        ' converter expects.
        k = get_db3value(mytable, "Font_中文字体")
        If k > 0 Then
            myStr_Font = mytable.Rows(myIndex)(k).ToString()
        Else
            myStr_Font = "宋体, 14pt"
        End If
        格式.Font_中文字体 = mTypeConverter.ConvertFromString(myStr_Font)
        ' fontName is the text before the first comma, so the stored string needs a comma after
        ' the family. For example, "楷体_GB2312, 16pt" gives "楷体_GB2312".
        Dim fontName As String = Mid(myStr_Font, 1, InStr(myStr_Font, ",") - 1)
        ' When the requested family is not installed, System.Drawing substitutes another family,
        ' so Font.Name no longer matches the text before the comma. Only in that case is the
        ' string rewritten and parsed again.
        If String.Compare(fontName, 格式.Font_中文字体.Name) <> 0 Then
            ' The GB2312 and plain names of 仿宋 and 楷体 are swapped in both directions, and any
            ' other family becomes 宋体. For example, "仿宋_GB2312, 16pt" becomes "仿宋, 16pt". There is
            ' only one retry, and the second parse is not compared again.
            Select Case fontName
                Case "仿宋_GB2312"
                    myStr_Font = myStr_Font.Replace("仿宋_GB2312", "仿宋")
                Case "楷体_GB2312"
                    myStr_Font = myStr_Font.Replace("楷体_GB2312", "楷体")
                Case "仿宋"
                    myStr_Font = myStr_Font.Replace("仿宋", "仿宋_GB2312")
                Case "楷体"
                    myStr_Font = myStr_Font.Replace("楷体", "楷体_GB2312")
                Case Else
                    myStr_Font = myStr_Font.Replace(fontName, "宋体")
            End Select
            格式.Font_中文字体 = mTypeConverter.ConvertFromString(myStr_Font)
            格式.Word_Font = 读取Word字体格式(格式.Font_中文字体, 格式.Color_颜色, 格式.Str_Font_西文字体, 格式)
        Else
            格式.Word_Font = 读取Word字体格式(格式.Font_中文字体, 格式.Color_颜色, 格式.Str_Font_西文字体, 格式)
        End If

        ' The number font is resolved with the same substitution. Its Word font, however, takes
        ' the colour C_章与节.颜色_特殊标识 instead of the colour read from the row.
        k = get_db3value(mytable, "Font_序号中文字体")
        If k > 0 Then
            myStr_Font_序号 = mytable.Rows(myIndex)(k).ToString()
        Else
            myStr_Font_序号 = "宋体, 14pt"
        End If
        格式.Font_序号中文字体 = mTypeConverter.ConvertFromString(myStr_Font_序号)
        Dim fontName_序号 As String = Mid(myStr_Font_序号, 1, InStr(myStr_Font_序号, ",") - 1)
        If String.Compare(fontName_序号, 格式.Font_序号中文字体.Name) <> 0 Then
            Select Case fontName_序号
                Case "仿宋_GB2312"
                    myStr_Font_序号 = myStr_Font_序号.Replace("仿宋_GB2312", "仿宋")
                Case "楷体_GB2312"
                    myStr_Font_序号 = myStr_Font_序号.Replace("楷体_GB2312", "楷体")
                Case "仿宋"
                    myStr_Font_序号 = myStr_Font_序号.Replace("仿宋", "仿宋_GB2312")
                Case "楷体"
                    myStr_Font_序号 = myStr_Font_序号.Replace("楷体", "楷体_GB2312")
                Case Else
                    myStr_Font_序号 = myStr_Font_序号.Replace(fontName_序号, "宋体")
            End Select
            格式.Font_序号中文字体 = mTypeConverter.ConvertFromString(myStr_Font_序号)
            格式.Word_序号Font = 读取Word字体格式(格式.Font_序号中文字体, C_章与节.颜色_特殊标识, 格式.Str_Font_序号西文字体, 格式)
        Else
            格式.Word_序号Font = 读取Word字体格式(格式.Font_序号中文字体, C_章与节.颜色_特殊标识, 格式.Str_Font_序号西文字体, 格式)
        End If

        ' Boolean_是否显示 defaults to True, while the other processing flags in this group default to
        ' False.
        k = get_db3value(mytable, "Boolean_是否显示")
        If k > 0 Then
            格式.Boolean_是否显示 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_是否显示 = True
        End If

        k = get_db3value(mytable, "Boolean_是否处理")
        If k > 0 Then
            格式.Boolean_是否处理 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_是否处理 = False
        End If

        k = get_db3value(mytable, "Boolean_忽略处理")
        If k > 0 Then
            格式.Boolean_忽略处理 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_忽略处理 = False
        End If

        k = get_db3value(mytable, "Boolean_模糊处理")
        If k > 0 Then
            格式.Boolean_模糊处理 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_模糊处理 = False
        End If

        k = get_db3value(mytable, "Boolean_序号单独处理")
        If k > 0 Then
            格式.Boolean_序号单独处理 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_序号单独处理 = False
        End If

        ' Len_判断长度 is converted with CInt and defaults to 0 when the column is absent.
        k = get_db3value(mytable, "Len_判断长度")
        If k > 0 Then
            格式.Len_判断长度 = CInt(mytable.Rows(myIndex)(k))
        Else
            格式.Len_判断长度 = 0
        End If

        k = get_db3value(mytable, "Boolean_是否分节")
        If k > 0 Then
            格式.Boolean_是否分节 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_是否分节 = False
        End If

        k = get_db3value(mytable, "Boolean_段落包含域时处理格式")
        If k > 0 Then
            格式.Boolean_段落包含域时处理格式 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_段落包含域时处理格式 = False
        End If

        k = get_db3value(mytable, "Boolean_与样式关联")
        If k > 0 Then
            格式.Boolean_与样式关联 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_与样式关联 = False
        End If

        ' The feature string defaults to the Name already read from this row, so this read has to
        ' stay after the name read.
        k = get_db3value(mytable, "Str_特征字符串")
        If k > 0 Then
            格式.Str_特征字符串 = mytable.Rows(myIndex)(k).ToString()
        Else
            格式.Str_特征字符串 = 格式.Name
        End If

        k = get_db3value(mytable, "Boolean_自动修正序号后空格")
        If k > 0 Then
            格式.Boolean_自动修正序号后空格 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_自动修正序号后空格 = False
        End If

        ' The default separator after a number is one space.
        k = get_db3value(mytable, "Str_序号后空格")
        If k > 0 Then
            格式.Str_序号后空格 = mytable.Rows(myIndex)(k).ToString()
        Else
            格式.Str_序号后空格 = " "
        End If

        k = get_db3value(mytable, "Boolean_修正序号要求分隔符")
        If k > 0 Then
            格式.Boolean_修正序号要求分隔符 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_修正序号要求分隔符 = False
        End If

        k = get_db3value(mytable, "Boolean_序号连续出现时处理格式")
        If k > 0 Then
            格式.Boolean_序号连续出现时处理格式 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_序号连续出现时处理格式 = False
        End If

        k = get_db3value(mytable, "Boolean_段尾有标点时处理格式")
        If k > 0 Then
            格式.Boolean_段尾有标点时处理格式 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_段尾有标点时处理格式 = False
        End If

        ' The default list of trailing punctuation mixes full-width and half-width marks; the
        ' whole string is kept as one value.
        k = get_db3value(mytable, "Str_段尾标点")
        If k > 0 Then
            格式.Str_段尾标点 = mytable.Rows(myIndex)(k).ToString()
        Else
            格式.Str_段尾标点 = "：:。．.、，,；;>》!！"
        End If

        ' Superscript, subscript and italic default to kept (True), and underline, bold and
        ' strike-through default to False. Of these, only the last three feed the safe-mode flag
        ' at the end.
        k = get_db3value(mytable, "Boolean_保留上标")
        If k > 0 Then
            格式.Boolean_保留上标 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_保留上标 = True
        End If

        k = get_db3value(mytable, "Boolean_保留下标")
        If k > 0 Then
            格式.Boolean_保留下标 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_保留下标 = True
        End If

        k = get_db3value(mytable, "Boolean_保留斜体")
        If k > 0 Then
            格式.Boolean_保留斜体 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_保留斜体 = True
        End If

        k = get_db3value(mytable, "Boolean_保留下划线")
        If k > 0 Then
            格式.Boolean_保留下划线 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_保留下划线 = False
        End If

        k = get_db3value(mytable, "Boolean_保留加粗")
        If k > 0 Then
            格式.Boolean_保留加粗 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_保留加粗 = False
        End If

        k = get_db3value(mytable, "Boolean_保留删除线")
        If k > 0 Then
            格式.Boolean_保留删除线 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_保留删除线 = False
        End If

        k = get_db3value(mytable, "Boolean_首个编号分节")
        If k > 0 Then
            格式.Boolean_首个编号分节 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_首个编号分节 = False
        End If

        k = get_db3value(mytable, "Boolean_颜色不同")
        If k > 0 Then
            格式.Boolean_颜色不同 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_颜色不同 = False
        End If

        k = get_db3value(mytable, "Boolean_字号不同")
        If k > 0 Then
            格式.Boolean_字号不同 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_字号不同 = False
        End If

        k = get_db3value(mytable, "Boolean_中文不同")
        If k > 0 Then
            格式.Boolean_中文不同 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_中文不同 = False
        End If

        k = get_db3value(mytable, "Boolean_段落右对齐不处理")
        If k > 0 Then
            格式.Boolean_段落右对齐不处理 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_段落右对齐不处理 = False
        End If

        k = get_db3value(mytable, "Boolean_段落居中对齐不处理")
        If k > 0 Then
            格式.Boolean_段落居中对齐不处理 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_段落居中对齐不处理 = False
        End If

        k = get_db3value(mytable, "Boolean_段落小于等于设定字号不处理")
        If k > 0 Then
            格式.Boolean_段落小于等于设定字号不处理 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_段落小于等于设定字号不处理 = False
        End If

        k = get_db3value(mytable, "Boolean_段落大于等于设定字号不处理")
        If k > 0 Then
            格式.Boolean_段落大于等于设定字号不处理 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_段落大于等于设定字号不处理 = False
        End If

        ' The two font-size thresholds default to 10 and 18. They are stored as Single through
        ' CSng.
        k = get_db3value(mytable, "Sng_段落小于等于设定字号值")
        If k > 0 Then
            格式.Sng_段落小于等于设定字号值 = CSng(mytable.Rows(myIndex)(k))
        Else
            格式.Sng_段落小于等于设定字号值 = 10
        End If

        k = get_db3value(mytable, "Sng_段落大于等于设定字号值")
        If k > 0 Then
            格式.Sng_段落大于等于设定字号值 = CSng(mytable.Rows(myIndex)(k))
        Else
            格式.Sng_段落大于等于设定字号值 = 18
        End If

        k = get_db3value(mytable, "Boolean_段落包含1至2级大纲不处理")
        If k > 0 Then
            格式.Boolean_段落包含1至2级大纲不处理 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_段落包含1至2级大纲不处理 = False
        End If

        ' The Style_ fields store E_StyleIndex values as integers. Three of them default to 正文处理.
        k = get_db3value(mytable, "Style_段落超过长度时处理格式")
        If k > 0 Then
            格式.Style_段落超过长度时处理格式 = CInt(mytable.Rows(myIndex)(k))
        Else
            格式.Style_段落超过长度时处理格式 = E_StyleIndex.正文处理
        End If

        k = get_db3value(mytable, "Style_段尾有标点时处理格式")
        If k > 0 Then
            格式.Style_段尾有标点时处理格式 = CInt(mytable.Rows(myIndex)(k))
        Else
            格式.Style_段尾有标点时处理格式 = E_StyleIndex.正文处理
        End If

        k = get_db3value(mytable, "Style_序号连续出现时处理格式")
        If k > 0 Then
            格式.Style_序号连续出现时处理格式 = CInt(mytable.Rows(myIndex)(k))
        Else
            格式.Style_序号连续出现时处理格式 = E_StyleIndex.正文处理
        End If

        ' This field alone defaults to 忽略处理.
        k = get_db3value(mytable, "Style_段落包含域时处理格式")
        If k > 0 Then
            格式.Style_段落包含域时处理格式 = CInt(mytable.Rows(myIndex)(k))
        Else
            格式.Style_段落包含域时处理格式 = E_StyleIndex.忽略处理
        End If

        ' The tab positions are comma-separated centimetre values with a default of "5.5,9.5".
        ' They are only used by the tab-stop block below, and only when Boolean_段落添加制表位 is True.
        k = get_db3value(mytable, "Str_段落制表位位置")
        If k > 0 Then
            格式.Str_段落制表位位置 = mytable.Rows(myIndex)(k).ToString()
        Else
            格式.Str_段落制表位位置 = "5.5,9.5"
        End If

        k = get_db3value(mytable, "Str_段落制表位对齐")
        If k > 0 Then
            格式.Str_段落制表位对齐 = mytable.Rows(myIndex)(k).ToString()
        Else
            格式.Str_段落制表位对齐 = "左对齐"
        End If

        k = get_db3value(mytable, "Boolean_段落添加制表位")
        If k > 0 Then
            格式.Boolean_段落添加制表位 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_段落添加制表位 = False
        End If

        k = get_db3value(mytable, "Boolean_段落为选择题类型")
        If k > 0 Then
            格式.Boolean_段落为选择题类型 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_段落为选择题类型 = False
        End If

        k = get_db3value(mytable, "Boolean_序号前修正制表位")
        If k > 0 Then
            格式.Boolean_序号前修正制表位 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_序号前修正制表位 = False
        End If

        k = get_db3value(mytable, "Boolean_选择题按长度自动排列")
        If k > 0 Then
            格式.Boolean_选择题按长度自动排列 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_选择题按长度自动排列 = False
        End If

        k = get_db3value(mytable, "Boolean_选择题强制为一行排列")
        If k > 0 Then
            格式.Boolean_选择题强制为一行排列 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_选择题强制为一行排列 = False
        End If

        k = get_db3value(mytable, "Boolean_选择题强制为一列排列")
        If k > 0 Then
            格式.Boolean_选择题强制为一列排列 = CBool(mytable.Rows(myIndex)(k))
        Else
            格式.Boolean_选择题强制为一列排列 = False
        End If

        ' A new ParagraphFormatClass is created outside any document. Each property below is set
        ' from the row or from its default, and the object is then stored in 格式.Word_Paragraphs.
        Dim myParagraphFormat As Word.ParagraphFormat
        myParagraphFormat = New Word.ParagraphFormatClass
        With myParagraphFormat
            '重新读取默认,以前db中没有新增的参数需要设置缺省值2008-10-23
            k = get_db3value(mytable, "对齐方式")
            If k > 0 Then
                .Alignment = CInt(mytable.Rows(myIndex)(k))
            Else
                ' With no alignment column, the paragraph is distributed
                ' (wdAlignParagraphDistribute).
                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphDistribute
            End If

            k = get_db3value(mytable, "大纲级别")
            If k > 0 Then
                .OutlineLevel = CInt(mytable.Rows(myIndex)(k))
            Else
                .OutlineLevel = Word.WdOutlineLevel.wdOutlineLevelBodyText
            End If

            k = get_db3value(mytable, "文本对齐方式")
            If k > 0 Then
                .BaseLineAlignment = CInt(mytable.Rows(myIndex)(k))
            Else
                .BaseLineAlignment = Word.WdBaselineAlignment.wdBaselineAlignAuto
            End If

            k = get_db3value(mytable, "左缩进磅")
            If k > 0 Then
                .LeftIndent = CSng(mytable.Rows(myIndex)(k))
            Else
                .LeftIndent = 0
            End If

            k = get_db3value(mytable, "右缩进磅")
            If k > 0 Then
                .RightIndent = CSng(mytable.Rows(myIndex)(k))
            Else
                .RightIndent = 0
            End If

            k = get_db3value(mytable, "字符左缩进")
            If k > 0 Then
                .CharacterUnitLeftIndent = CSng(mytable.Rows(myIndex)(k))
            Else
                .CharacterUnitLeftIndent = 0
            End If

            k = get_db3value(mytable, "字符右缩进")
            If k > 0 Then
                .CharacterUnitRightIndent = CSng(mytable.Rows(myIndex)(k))
            Else
                .CharacterUnitRightIndent = 0
            End If

            k = get_db3value(mytable, "首行缩进磅")
            If k > 0 Then
                .FirstLineIndent = CSng(mytable.Rows(myIndex)(k))
            Else
                .FirstLineIndent = 0
            End If

            k = get_db3value(mytable, "字符首行缩进")
            If k > 0 Then
                .CharacterUnitFirstLineIndent = CSng(mytable.Rows(myIndex)(k))
            Else
                .CharacterUnitFirstLineIndent = 0
            End If

            ' The before and after spacing here is in line units. A point value holding the auto
            ' sentinel, read next, resets these to 0.
            k = get_db3value(mytable, "段前间距")
            If k > 0 Then
                .LineUnitBefore = CSng(mytable.Rows(myIndex)(k))
            Else
                .LineUnitBefore = 0
            End If

            k = get_db3value(mytable, "段后间距")
            If k > 0 Then
                .LineUnitAfter = CSng(mytable.Rows(myIndex)(k))
            Else
                .LineUnitAfter = 0
            End If

            k = get_db3value(mytable, "段前间距磅")
            If k > 0 Then '当磅数为closepage时
                ' In the sentinel case, both the point spacing and the line-unit spacing read just
                ' above are zeroed, and Word's auto spacing is switched on instead.
                If CInt(mytable.Rows(myIndex)(k)) = 9999998 Then
                    .SpaceBefore = 0
                    .LineUnitBefore = 0
                    .SpaceBeforeAuto = True
                Else
                    .SpaceBefore = CSng(mytable.Rows(myIndex)(k))
                    .SpaceBeforeAuto = False
                End If
            Else
                .SpaceBefore = 0
                .SpaceBeforeAuto = False
            End If

            k = get_db3value(mytable, "段后间距磅")
            If k > 0 Then
                If CInt(mytable.Rows(myIndex)(k)) = 9999998 Then '9999998为closepage
                    .SpaceAfter = 0
                    .LineUnitAfter = 0
                    .SpaceAfterAuto = True
                Else
                    .SpaceAfter = CSng(mytable.Rows(myIndex)(k))
                    .SpaceAfterAuto = False
                End If
            Else
                .SpaceAfter = 0
                .SpaceAfterAuto = False
            End If

            ' The rule is read first because it decides how the stored spacing number is
            ' interpreted.
            k = get_db3value(mytable, "行距规则")
            If k > 0 Then
                .LineSpacingRule = CInt(mytable.Rows(myIndex)(k))
            Else
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceMultiple
            End If

            ' For "at least" and "exactly", the stored number is already in points and is used
            ' unchanged.
            If .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceAtLeast Or .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceExactly Then
                k = get_db3value(mytable, "行距")
                If k > 0 Then
                    .LineSpacing = CSng(mytable.Rows(myIndex)(k))
                Else
                    .LineSpacing = 1
                End If
            Else
                k = get_db3value(mytable, "行距")
                If k > 0 Then
                    ' For the other rules the stored number is a count of lines, and Word
                    ' expresses it in points at 12 per line. For example, 1.5 becomes 18. The
                    ' default of 1 is not multiplied.
                    .LineSpacing = CSng(mytable.Rows(myIndex)(k)) * 12
                Else
                    .LineSpacing = 1
                End If
            End If

            ' From here on, stored integers go straight to Word properties. The defaults are
            ' either 1 or False, depending on the property.
            k = get_db3value(mytable, "自动调整右缩进")
            If k > 0 Then
                .AutoAdjustRightIndent = CInt(mytable.Rows(myIndex)(k))
            Else
                .AutoAdjustRightIndent = 1
            End If

            k = get_db3value(mytable, "不对齐文档网格")
            If k > 0 Then
                .DisableLineHeightGrid = CInt(mytable.Rows(myIndex)(k))
            Else
                .DisableLineHeightGrid = 1
            End If

            k = get_db3value(mytable, "孤行控制")
            If k > 0 Then
                .WidowControl = CInt(mytable.Rows(myIndex)(k))
            Else
                .WidowControl = False
            End If

            k = get_db3value(mytable, "与下段同页")
            If k > 0 Then
                .KeepWithNext = CInt(mytable.Rows(myIndex)(k))
            Else
                .KeepWithNext = False
            End If

            k = get_db3value(mytable, "段中不分页")
            If k > 0 Then
                .KeepTogether = CInt(mytable.Rows(myIndex)(k))
            Else
                .KeepTogether = False
            End If

            k = get_db3value(mytable, "段前分页")
            If k > 0 Then
                .PageBreakBefore = CInt(mytable.Rows(myIndex)(k))
            Else
                .PageBreakBefore = False
            End If

            k = get_db3value(mytable, "取消行号")
            If k > 0 Then
                .NoLineNumber = CInt(mytable.Rows(myIndex)(k))
            Else
                .NoLineNumber = False
            End If

            k = get_db3value(mytable, "取消断字")
            If k > 0 Then
                .Hyphenation = CInt(mytable.Rows(myIndex)(k))
            Else
                .Hyphenation = 1
            End If

            k = get_db3value(mytable, "按中文习惯控制首尾字符")
            If k > 0 Then
                .FarEastLineBreakControl = CInt(mytable.Rows(myIndex)(k))
            Else
                .FarEastLineBreakControl = 1
            End If

            k = get_db3value(mytable, "允许西文在单词中间换行")
            If k > 0 Then
                .WordWrap = CInt(mytable.Rows(myIndex)(k))
            Else
                .WordWrap = False
            End If

            k = get_db3value(mytable, "允许标点将溢出边界")
            If k > 0 Then
                .HangingPunctuation = CInt(mytable.Rows(myIndex)(k))
            Else
                .HangingPunctuation = 1
            End If

            k = get_db3value(mytable, "允许行首标点压缩")
            If k > 0 Then
                .HalfWidthPunctuationOnTopOfLine = CInt(mytable.Rows(myIndex)(k))
            Else
                .HalfWidthPunctuationOnTopOfLine = False
            End If

            k = get_db3value(mytable, "自动调整中文与西文的间距")
            If k > 0 Then
                .AddSpaceBetweenFarEastAndAlpha = CInt(mytable.Rows(myIndex)(k))
            Else
                .AddSpaceBetweenFarEastAndAlpha = 1
            End If

            k = get_db3value(mytable, "自动调整中文与数字的间距")
            If k > 0 Then
                .AddSpaceBetweenFarEastAndDigit = CInt(mytable.Rows(myIndex)(k))
            Else
                .AddSpaceBetweenFarEastAndDigit = 1
            End If

            Dim myAlignment As Word.WdTabAlignment
            Dim myTabStops As String()
            Dim j As Integer, myValue As Single

            Try
                ' Tab stops are added only when the flag is set; otherwise any tab stops are
                ' cleared. The outer Try discards any error from either branch.
                If 格式.Boolean_段落添加制表位 Then
                    ' "竖线" and "条" both map to a bar tab, and any unrecognised text falls back to
                    ' a left tab.
                    Select Case 格式.Str_段落制表位对齐
                        Case "左对齐"
                            myAlignment = Word.WdTabAlignment.wdAlignTabLeft
                        Case "居中"
                            myAlignment = Word.WdTabAlignment.wdAlignTabCenter
                        Case "右对齐"
                            myAlignment = Word.WdTabAlignment.wdAlignTabRight
                        Case "小数点"
                            myAlignment = Word.WdTabAlignment.wdAlignTabDecimal
                        Case "竖线"
                            myAlignment = Word.WdTabAlignment.wdAlignTabBar
                        Case "条"
                            myAlignment = Word.WdTabAlignment.wdAlignTabBar
                        Case Else '"左对齐"
                            myAlignment = Word.WdTabAlignment.wdAlignTabLeft
                    End Select

                    ' The position string is split on commas, so "5.5,9.5" gives two entries.
                    ' Entries that are not numeric are skipped.
                    myTabStops = Split(格式.Str_段落制表位位置, ",")
                    With .TabStops
                        ' An exception inside the loop ends it silently, and the tab stops already
                        ' added are kept.
                        Try
                            For j = 0 To UBound(myTabStops)
                                If IsNumeric(myTabStops(j)) Then
                                    If j = 0 Then
                                        格式.Sng_段落制表位最大值 = CSng(myTabStops(j))
                                        ' Positions are stored in centimetres and converted to
                                        ' points with Word's CentimetersToPoints, so 5.5 becomes
                                        ' about 155.9 points. Sng_段落制表位最大值 keeps the last
                                        ' centimetre value that was added.
                                        myValue = .Application.CentimetersToPoints(格式.Sng_段落制表位最大值)
                                        .Add(myValue, myAlignment, Word.WdTabLeader.wdTabLeaderSpaces)
                                    Else
                                        ' Each later entry is compared with the previous raw
                                        ' entry, not with the last stop added. With "5.5,3,9.5", 3
                                        ' is skipped but 9.5 is added because it exceeds 3; with
                                        ' "9.5,5.5", only 9.5 is added.
                                        If CSng(myTabStops(j)) > CSng(myTabStops(j - 1)) Then
                                            格式.Sng_段落制表位最大值 = CSng(myTabStops(j))
                                            myValue = .Application.CentimetersToPoints(格式.Sng_段落制表位最大值)
                                            .Add(myValue, myAlignment, Word.WdTabLeader.wdTabLeaderSpaces)
                                        End If
                                    End If
                                End If
                            Next
                        Catch

                        End Try
                    End With
                Else
                    ' Without the flag, the format carries no tab stops, and Sng_段落制表位最大值 keeps
                    ' whatever value the caller passed in.
                    .TabStops.ClearAll()
                End If
            Catch

            End Try
        End With
        格式.Word_Paragraphs = myParagraphFormat

        ' Safe mode turns on when any of the underline, bold, strike-through, colour, size or
        ' Chinese-font flags is set, or when the alignment equals the sentinel 9999999. The
        ' superscript, subscript and italic flags play no part.
        If 格式.Boolean_保留下划线 = True _
            Or 格式.Boolean_保留加粗 = True _
            Or 格式.Boolean_保留删除线 = True _
            Or 格式.Boolean_颜色不同 = True _
            Or 格式.Boolean_字号不同 = True _
            Or 格式.Boolean_中文不同 _
            Or 格式.Word_Paragraphs.Alignment = 9999999 Then
            格式.Boolean_触发安全模式 = True
        Else
            格式.Boolean_触发安全模式 = False
        End If
        ' The returned value is the only result of the call; nothing else is written back except
        ' Pri_BiLi and the progress display.
        Return 格式
    End Function
End Class
