' Saves the font and paragraph settings of every named format structure to the settings store at a
' given path, and rebuilds one such structure from that store. Saving hands each structure in turn
' to 保存结构 inside a single Try block. Reading fetches the whole stored record by the structure's
' Name through ClassAppSettings, then fills the fields with repeated calls to 单个_读取参数_格式 that all
' take the same arguments, so the order of those reads decides which stored value lands in which
' field. Fonts are rebuilt with the .NET Font converter and turned into Word font settings, and
' paragraph settings go into a new Word ParagraphFormat kept on the structure.
Imports Word = Microsoft.Office.Interop.Word
Imports System.Drawing.Drawing2D
Imports System
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.SQLite


Partial Public Class ClsSet


#Region "保存设置"
    ''' <summary>
    ''' Saves each structure to dir in the fixed sequence below. All calls share one Try, so the
    ''' first failure skips every later save and shows only the single message in the Catch.
    ''' </summary>
    Public Sub XML所有字体段落格式保存(ByVal dir As String)
        Try
            保存结构(dir, 中文_段落)
            保存结构(dir, 中文_第X篇)
            保存结构(dir, 中文_第X章)
            保存结构(dir, 中文_第X节)
            保存结构(dir, 数字_2Ji)
            保存结构(dir, 数字_3Ji)
            保存结构(dir, 数字_4Ji)
            保存结构(dir, 正文处理)
            保存结构(dir, 数字_2AJi)
            保存结构(dir, 数字_3AJi)
            保存结构(dir, 数字_4AJi)
            保存结构(dir, 中文_一二三)
            保存结构(dir, 中文_单圆括号一二三)
            保存结构(dir, 中文_双圆括号一二三)
            保存结构(dir, 中文_双方括号一二三)
            保存结构(dir, 数字_123)
            保存结构(dir, 数字_单圆括号123)
            保存结构(dir, 数字_双圆括号123)
            保存结构(dir, 数字_双方括号123)
            保存结构(dir, 英文_ABC)
            保存结构(dir, 英文_单圆括号ABC)
            保存结构(dir, 英文_双圆括号ABC)
            保存结构(dir, 英文_双方括号ABC)
            保存结构(dir, 特殊字符_圈123)
            保存结构(dir, 特殊字符_罗马123)
            保存结构(dir, 中文_关键字)
            保存结构(dir, 英文_KeyWords)
            保存结构(dir, 中文_前言序言引言)
            保存结构(dir, 中文_附件)
            保存结构(dir, 中文_注注释)
            保存结构(dir, 中文_例示例)
            保存结构(dir, 中文_摘要)
            保存结构(dir, 英文_Abstract)
            保存结构(dir, 中文_目录)
            保存结构(dir, 目录_图表标题)
            保存结构(dir, 英文_Contents)
            保存结构(dir, 目录_主目录1级)
            保存结构(dir, 目录_主目录2级)
            保存结构(dir, 目录_主目录3级)
            保存结构(dir, 目录_图表目录1级)
            保存结构(dir, 目录_英文1级)
            保存结构(dir, 目录_英文2级)
            保存结构(dir, 目录_英文3级)
            保存结构(dir, 中文_图标题)
            保存结构(dir, 中文_表标题)
            保存结构(dir, 英文_Tab)
            保存结构(dir, 英文_Fig)
            保存结构(dir, 表格_首行)
            保存结构(dir, 表格_内容)
            保存结构(dir, 浮动式图形)
            保存结构(dir, 嵌入式图形)
            保存结构(dir, 中文_公式)
            保存结构(dir, 中文_无编号中文短段落)
            保存结构(dir, 中文_参考文献)
            保存结构(dir, 中文_作者)
            保存结构(dir, 中文_资料数据)
            保存结构(dir, 中文_页眉)
            保存结构(dir, 中文_页脚)
            保存结构(dir, 中文_脚注)
            保存结构(dir, 中文_尾注)
            保存结构(dir, 自定义1)
            保存结构(dir, 自定义2)
            保存结构(dir, 自定义3)
            保存结构(dir, 自定义4)
            保存结构(dir, 自定义5)
            保存结构(dir, 自定义6)
            保存结构(dir, 自定义7)
            保存结构(dir, 自定义8)
            保存结构(dir, 自定义9)
            保存结构(dir, 自定义10)
            保存结构(dir, 自定义11)
            保存结构(dir, 自定义12)
            保存结构(dir, 自定义13)
            保存结构(dir, 自定义14)
            保存结构(dir, 自定义15)
            保存结构(dir, 表格_副标题栏2)
            保存结构(dir, 表格_副标题栏1)
            保存结构(dir, 表格_单位)
            保存结构(dir, 表格_制表栏)
            保存结构(dir, 表格_续上表)
            保存结构(dir, 项目符号1)
            保存结构(dir, 项目符号2)
            保存结构(dir, 项目符号3)
            保存结构(dir, 项目符号4)
            保存结构(dir, 项目符号5)
            保存结构(dir, 项目符号6)
            保存结构(dir, 项目符号7)
            保存结构(dir, 项目符号8)
            保存结构(dir, 项目符号9)
            保存结构(dir, 项目符号10)
            保存结构(dir, 项目符号11)
            保存结构(dir, 项目符号12)
            保存结构(dir, 公文_正文文本)
            保存结构(dir, 公文_密级)
            保存结构(dir, 公文_发文机关)
            保存结构(dir, 公文_发文号)
            保存结构(dir, 公文_文件标题)
            保存结构(dir, 公文_主送单位)
            保存结构(dir, 公文_摘要)
            保存结构(dir, 公文_目录)
            保存结构(dir, 公文_附件目录)
            保存结构(dir, 公文_附件标题)
            保存结构(dir, 公文_附件)
            保存结构(dir, 公文_发文日期)
            保存结构(dir, 公文_主题词)
            保存结构(dir, 公文_抄送及发文机关)
            保存结构(dir, 公文_中文一二三)
            保存结构(dir, 公文_中文括号一二三)
            保存结构(dir, 公文_数字123)
            保存结构(dir, 公文_数字括号123)
            保存结构(dir, 公文_表标题)
            保存结构(dir, 公文_图标题)
            保存结构(dir, 公文_表首行)
            保存结构(dir, 公文_表内容)
            保存结构(dir, 公文_备注)
        Catch
            MsgBox("保存参数失败，请重新打开并锁定文档，然后恢复默认参数！（如果问题持续，请重新安装程序）", MsgBoxStyle.SystemModal, "提示")
        End Try

    End Sub


#End Region

#Region "读取xml数据"
    ''' <summary>
    ''' Rebuilds 格式 from the record stored under 格式.Name in dir and returns it. Every field is read
    ''' with identical arguments, so adding, removing or reordering one read shifts every later
    ''' value into the wrong field. A conversion such as CBool or CSng on the shifted text would
    ''' then throw into the Catch.
    ''' </summary>
    Private Function 提取结构(ByVal dir As String, ByVal 格式 As Struct_自定义格式) As Struct_自定义格式
        Try
            Dim str_格式 As New ClassAppSettings(dir)
            Dim st As ComponentModel.TypeConverter

            ' The Font converter parses strings of the form name, size (for example 宋体, 12pt) back
            ' into a Font. It is used for both Chinese fonts below.
            st = ComponentModel.TypeDescriptor.GetConverter(GetType(Drawing.Font))

            ' The whole record for this structure; every read below is given this same string.
            Dim arr_格式 As String = str_格式.GetSetting(格式.Name)
            格式.Boolean_是否显示 = CBool(单个_读取参数_格式(arr_格式, "", 格式))

            格式.Boolean_是否处理 = CBool(单个_读取参数_格式(arr_格式, "", 格式))
            格式.Color_颜色 = Color.FromArgb(CInt(单个_读取参数_格式(arr_格式, "", 格式)))

            格式.Boolean_序号单独处理 = CBool(单个_读取参数_格式(arr_格式, "", 格式))
            格式.Len_判断长度 = CInt(单个_读取参数_格式(arr_格式, "", 格式))

            格式.Boolean_是否分节 = CBool(单个_读取参数_格式(arr_格式, "", 格式))


            格式.Boolean_段落包含域时处理格式 = CBool(单个_读取参数_格式(arr_格式, "", 格式))

            格式.Boolean_与样式关联 = CBool(单个_读取参数_格式(arr_格式, "", 格式))


            格式.Str_特征字符串 = 单个_读取参数_格式(arr_格式, "", 格式)

            格式.Str_Font_西文字体 = 单个_读取参数_格式(arr_格式, "", 格式)
            格式.Str_Font_序号西文字体 = 单个_读取参数_格式(arr_格式, "", 格式)


            '修正序号要求自动修改。
            格式.Boolean_自动修正序号后空格 = CBool(单个_读取参数_格式(arr_格式, "", 格式))
            格式.Boolean_修正序号要求分隔符 = CBool(单个_读取参数_格式(arr_格式, "", 格式))
            格式.Str_序号后空格 = 单个_读取参数_格式(arr_格式, "", 格式)

            格式.Boolean_序号连续出现时处理格式 = CBool(单个_读取参数_格式(arr_格式, "", 格式))

            格式.Boolean_段尾有标点时处理格式 = CBool(单个_读取参数_格式(arr_格式, "", 格式))


            Dim str_zhong As String '读出的中文字体，包含大小。
            Dim str_序号zhong As String '读出的序号字体，包含大小。
            Dim z As String  '中文字体字符串。
            Dim XM As String '序号中文字体。

            格式.Str_段尾标点 = 单个_读取参数_格式(arr_格式, "", 格式)

            '是否保留作用。
            格式.Boolean_保留上标 = CBool(单个_读取参数_格式(arr_格式, "", 格式))
            格式.Boolean_保留下标 = CBool(单个_读取参数_格式(arr_格式, "", 格式))
            格式.Boolean_保留斜体 = CBool(单个_读取参数_格式(arr_格式, "", 格式))
            格式.Boolean_保留下划线 = CBool(单个_读取参数_格式(arr_格式, "", 格式))
            格式.Boolean_保留加粗 = CBool(单个_读取参数_格式(arr_格式, "", 格式))
            格式.Boolean_保留删除线 = CBool(单个_读取参数_格式(arr_格式, "", 格式))

            ' Both font strings are read back to back and converted at once, so each Font exists
            ' before its Name is compared with the requested name.
            str_zhong = 单个_读取参数_格式(arr_格式, "", 格式)
            str_序号zhong = 单个_读取参数_格式(arr_格式, "", 格式)
            格式.Font_中文字体 = CType(st.ConvertFromString(str_zhong), Font)
            格式.Font_序号中文字体 = CType(st.ConvertFromString(str_序号zhong), Font)


            ' z is the font name before the first comma, for example 仿宋_GB2312 from "仿宋_GB2312,
            ' 16pt". A string without a comma makes InStr return 0, so Mid gets a length of -1 and
            ' throws, ending the read in the Catch.
            z = Mid(str_zhong, 1, InStr(str_zhong, ",") - 1)
            ' If the created Font reports a different Name, the font was not available as asked.
            ' The name is then swapped for its GB2312 or plain counterpart, or for 宋体 if it is
            ' neither, and the Font is rebuilt. For example, "楷体, 14pt" becomes "楷体_GB2312, 14pt".
            ' The Word font is built from the final Font in both branches.
            If String.Compare(z, 格式.Font_中文字体.Name) <> 0 Then
                Select Case z
                    Case "仿宋_GB2312"
                        str_zhong = str_zhong.Replace("仿宋_GB2312", "仿宋")
                    Case "楷体_GB2312"
                        str_zhong = str_zhong.Replace("楷体_GB2312", "楷体")
                    Case "仿宋"
                        str_zhong = str_zhong.Replace("仿宋", "仿宋_GB2312")
                    Case "楷体"
                        str_zhong = str_zhong.Replace("楷体", "楷体_GB2312")
                    Case Else
                        ' Replace swaps every occurrence of z in the string, not only the leading
                        ' name.
                        str_zhong = str_zhong.Replace(z, "宋体")
                End Select
                格式.Font_中文字体 = CType(st.ConvertFromString(str_zhong), Font)
                格式.Word_Font = 读取Word字体格式(格式.Font_中文字体, 格式.Color_颜色, 格式.Str_Font_西文字体, 格式)
            Else
                格式.Word_Font = 读取Word字体格式(格式.Font_中文字体, 格式.Color_颜色, 格式.Str_Font_西文字体, 格式)
            End If

            ' Same fallback for the serial-number font, except that its Word font takes the colour
            ' C_章与节.颜色_特殊标识 rather than 格式.Color_颜色, and its western font comes from
            ' Str_Font_序号西文字体.
            XM = Mid(str_序号zhong, 1, InStr(str_序号zhong, ",") - 1)
            If String.Compare(XM, 格式.Font_序号中文字体.Name) <> 0 Then

                Select Case XM
                    Case "仿宋_GB2312"
                        str_序号zhong = str_序号zhong.Replace("仿宋_GB2312", "仿宋")
                    Case "楷体_GB2312"
                        str_序号zhong = str_序号zhong.Replace("楷体_GB2312", "楷体")
                    Case "仿宋"
                        str_序号zhong = str_序号zhong.Replace("仿宋", "仿宋_GB2312")
                    Case "楷体"
                        str_序号zhong = str_序号zhong.Replace("楷体", "楷体_GB2312")
                    Case Else
                        str_序号zhong = str_序号zhong.Replace(XM, "宋体")
                End Select
                格式.Font_序号中文字体 = CType(st.ConvertFromString(str_序号zhong), Font)
                格式.Word_序号Font = 读取Word字体格式(格式.Font_序号中文字体, C_章与节.颜色_特殊标识, 格式.Str_Font_序号西文字体, 格式)
            Else
                格式.Word_序号Font = 读取Word字体格式(格式.Font_序号中文字体, C_章与节.颜色_特殊标识, 格式.Str_Font_序号西文字体, 格式)
            End If

            '定义段落格式。
            Dim Para As New Word.ParagraphFormat '定义段落格式。
            ' Each Select Case below consumes one stored value. Text that matches no Case leaves
            ' that property as the new ParagraphFormat holds it, but later reads stay in step
            ' because the value was still consumed.
            With Para
                Select Case 单个_读取参数_格式(arr_格式, "", 格式)
                    Case "左对齐"
                        Para.Alignment = Word.WdParagraphAlignment.wdAlignParagraphLeft '字符左对齐。
                    Case "居中"
                        Para.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter '字符居中。
                    Case "右对齐"
                        Para.Alignment = Word.WdParagraphAlignment.wdAlignParagraphRight
                    Case "两端对齐"
                        Para.Alignment = Word.WdParagraphAlignment.wdAlignParagraphJustify '两端对齐。
                    Case "分散对齐"
                        Para.Alignment = Word.WdParagraphAlignment.wdAlignParagraphDistribute
                    Case "不处理对齐"
                        Para.Alignment = 9999999
                End Select



                ' Outline text maps to levels 1 through 9, and 正文文本 maps to 10, Word's body-text
                ' level.
                Select Case 单个_读取参数_格式(arr_格式, "", 格式)
                    Case "第1级"
                        .OutlineLevel = 1
                    Case "第2级"
                        .OutlineLevel = 2
                    Case "第3级"
                        .OutlineLevel = 3
                    Case "第4级"
                        .OutlineLevel = 4
                    Case "第5级"
                        .OutlineLevel = 5
                    Case "第6级"
                        .OutlineLevel = 6
                    Case "第7级"
                        .OutlineLevel = 7
                    Case "第8级"
                        .OutlineLevel = 8
                    Case "第9级"
                        .OutlineLevel = 9
                    Case "正文文本"
                        .OutlineLevel = 10
                End Select



                ' Seven numeric values in fixed order: three character-unit indents, then three
                ' point indents, then the spacing before in points.
                .CharacterUnitLeftIndent = CSng(单个_读取参数_格式(arr_格式, "", 格式)) '(文字)
                .CharacterUnitRightIndent = CSng(单个_读取参数_格式(arr_格式, "", 格式))
                .CharacterUnitFirstLineIndent = CSng(单个_读取参数_格式(arr_格式, "", 格式))
                .LeftIndent = CSng(单个_读取参数_格式(arr_格式, "", 格式)) '(磅)
                .RightIndent = CSng(单个_读取参数_格式(arr_格式, "", 格式))
                .FirstLineIndent = CSng(单个_读取参数_格式(arr_格式, "", 格式))
                .SpaceBefore = CSng(单个_读取参数_格式(arr_格式, "", 格式)) '(磅)

                ' Turns off automatic spacing so the explicit SpaceBefore value is used.
                ' SpaceAfterAuto below does the same for SpaceAfter.
                .SpaceBeforeAuto = 0

                .SpaceAfter = CSng(单个_读取参数_格式(arr_格式, "", 格式)) '(磅)

                .SpaceAfterAuto = 0

                ' The rule is set to multiple before the line-unit spacing is assigned, and is
                ' then replaced by the stored rule two reads later.
                .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceMultiple

                .LineUnitBefore = CSng(单个_读取参数_格式(arr_格式, "", 格式))
                .LineUnitAfter = CSng(单个_读取参数_格式(arr_格式, "", 格式))
                ' The stored rule is an integer in Word's WdLineSpacing values. It is read before
                ' the spacing value because the branch below depends on it.
                .LineSpacingRule = CInt(单个_读取参数_格式(arr_格式, "", 格式)) '整型 "1.5倍, 2倍, X倍"固定全角行距，整型
                ' For the at-least and exactly rules, the stored spacing is already in points.
                ' Otherwise it is a multiple of one line. Word expresses multiple spacing in
                ' points, with 12 per single line, so a stored 1.5 becomes 18.
                If .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceAtLeast Or .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceExactly Then
                    .LineSpacing = CSng(单个_读取参数_格式(arr_格式, "", 格式))
                Else
                    .LineSpacing = CSng(单个_读取参数_格式(arr_格式, "", 格式)) * 12
                End If

                ' These fourteen on/off settings are stored as integers and passed through CInt to
                ' Word's integer properties, in this fixed order.
                .AutoAdjustRightIndent = CInt(单个_读取参数_格式(arr_格式, "", 格式)) '整型
                .DisableLineHeightGrid = CInt(单个_读取参数_格式(arr_格式, "", 格式)) '整型
                .WidowControl = CInt(单个_读取参数_格式(arr_格式, "", 格式)) '整型
                .KeepWithNext = CInt(单个_读取参数_格式(arr_格式, "", 格式)) '整型
                .KeepTogether = CInt(单个_读取参数_格式(arr_格式, "", 格式)) '整型
                .PageBreakBefore = CInt(单个_读取参数_格式(arr_格式, "", 格式)) '整型
                .NoLineNumber = CInt(单个_读取参数_格式(arr_格式, "", 格式)) '整型
                .Hyphenation = CInt(单个_读取参数_格式(arr_格式, "", 格式)) '整型
                .FarEastLineBreakControl = CInt(单个_读取参数_格式(arr_格式, "", 格式)) '整型
                .WordWrap = CInt(单个_读取参数_格式(arr_格式, "", 格式)) '整型
                .HangingPunctuation = CInt(单个_读取参数_格式(arr_格式, "", 格式)) '整型
                .HalfWidthPunctuationOnTopOfLine = CInt(单个_读取参数_格式(arr_格式, "", 格式)) '整型
                .AddSpaceBetweenFarEastAndAlpha = CInt(单个_读取参数_格式(arr_格式, "", 格式)) '整型
                .AddSpaceBetweenFarEastAndDigit = CInt(单个_读取参数_格式(arr_格式, "", 格式)) '整型

                ' Baseline alignment is the last stored value read. Text that matches no Case
                ' leaves the default.
                Select Case 单个_读取参数_格式(arr_格式, "", 格式)
                    Case "自动"
                        .BaseLineAlignment = Word.WdBaselineAlignment.wdBaselineAlignAuto '."自动"
                    Case "顶端对齐"
                        .BaseLineAlignment = Word.WdBaselineAlignment.wdBaselineAlignTop '."顶端对齐"
                    Case "居中"
                        .BaseLineAlignment = Word.WdBaselineAlignment.wdBaselineAlignCenter '."居中"
                    Case "基线对齐"
                        .BaseLineAlignment = Word.WdBaselineAlignment.wdBaselineAlignBaseline '."基线对齐"
                    Case "底端对齐"
                        .BaseLineAlignment = Word.WdBaselineAlignment.wdBaselineAlignFarEast50 '."底端对齐"
                End Select

            End With

            格式.Word_Paragraphs = Para
        Catch ex As Exception
            ' The message adds the structure's Name to the exception text. Word_Paragraphs is
            ' assigned only when every read succeeds, so after a failure it keeps its incoming
            ' value.
            MsgBox(ex.Message + vbLf + 格式.Name, MsgBoxStyle.SystemModal, "提示")
        End Try


        ' Returned even after a failure, holding whatever fields were set before the exception.
        Return 格式

    End Function
#End Region

End Class
