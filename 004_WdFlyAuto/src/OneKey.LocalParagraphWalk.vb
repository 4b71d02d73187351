' Walks a Word document paragraph by paragraph through the Selection, starting at a set point and
' stopping when the cursor leaves the configured range, the controller stops, or the cursor stops
' advancing. Each paragraph is sent to a formatting routine chosen by the ANSI code of its first
' character. Paragraphs with hyperlink, page-reference or TOC fields are checked for a contents
' heading and then skipped past, and each table is handled as one unit. WFS.PreviousObj carries
' the start, style and range of the last graphic or leading-space paragraph from one pass to the
' next, and all progress and log rows go through WFS.mController.
Imports Background
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports WdFlySet

Partial Public Class OneKey
#Region "定义公共参数"

    ''' <summary>
    ''' Note text for the current paragraph. It is cleared at the start of every pass and set to a
    ''' warning when a leading break character is stripped.
    ''' </summary>
    Private Pri_备注 As String

#End Region
#Region "主程序"
    ''' <summary>
    ''' Reads the first-character codes that select branches, resets the PreviousObj markers and
    ''' places the cursor at Rng_开始点. Each loop pass then classifies the paragraph under the
    ''' Selection, formats it and moves down one paragraph.
    ''' </summary>
    Private Sub 自动排版_母本()   '遍历段落范围的主程序
        Try
            ' Asc returns the ANSI code, and double-byte characters give negative values, which
            ' the Case lists below rely on. Str_第 and each custom feature string must be
            ' non-empty, because Asc of an empty string raises and the outer Catch then ends the
            ' whole walk.
            Dim 关键字第, Asc_1, Asc_2, Asc_3, Asc_4, Asc_5, Asc_6 As Integer
            With WFS
                关键字第 = Asc(.C_R3.Str_第)
                Asc_1 = Asc(Left(.自定义1.Str_特征字符串, 1))
                Asc_2 = Asc(Left(.自定义2.Str_特征字符串, 1))
                Asc_3 = Asc(Left(.自定义3.Str_特征字符串, 1))
                Asc_4 = Asc(Left(.自定义4.Str_特征字符串, 1))
                Asc_5 = Asc(Left(.自定义5.Str_特征字符串, 1))
                Asc_6 = Asc(Left(.自定义6.Str_特征字符串, 1))
            End With
            ' Holds the start of the previously handled paragraph. Starting at -1 lets a first
            ' paragraph at position 0 pass the no-progress check.
            Dim PreRng As Integer = -1
            Dim TableIndex As Integer
            ' When the walk is limited to a selection, table numbering continues after the tables
            ' counted in Rng_前部范围, so the first table handled is reported as that count plus one.
            If WFS.Chk_限于选定区域 Then
                TableIndex = WFS.C_选择区域.Rng_前部范围.Tables.Count
            Else
                TableIndex = 0
            End If
            With WFS  '重置上个歧义段落的范围，让它可以复用
                ' An intStart of -1 lies below every paragraph start, so the body-style step after
                ' the Select Case applies until a graphic or leading-space paragraph moves it.
                .PreviousObj.intStart = -1
                .PreviousObj.Bol歧义编号数字_123 = False
                .PreviousObj.Bol歧义编号中文_一二三 = False
                .PreviousObj.Bol歧义编号中文_双圆括号一二三 = False
            End With
            WFS.C_选择区域.Rng_开始点.Select() '定位光标
            WFS.mController.SetPercent(0)  '初始化按钮进度条
            WFS.mController.设置总完成量("请最小化Word以提高速度") '单个ListView项从开始到完成计数
            With WFS.oWORD.Selection
                ' The condition is tested before each pass, so a Selection that starts outside
                ' Rng_选择范围 formats nothing and goes straight to the final log row.
                Do While WFS.oWORD.Selection.InRange(WFS.C_选择区域.Rng_选择范围)
                    Try    '有些段落排版时会出现错误
                        If WFS.mController.Running Then
                            ' The percentage is the Selection start divided by the range end: a
                            ' start of 5000 in a range ending at 20000 shows 25.
                            WFS.mController.SetPercent(.Start / WFS.C_选择区域.Rng_选择范围.End * 100)
                            WFS.mController.Display("段落排版...")
                        Else
                            ' A cleared Running flag is the stop request. Completed(True) is
                            ' reported and the loop exits without the closing MoveDown.
                            WFS.mController.Completed(True)
                            Exit Do
                        End If
                        Pri_备注 = String.Empty
                        myRange = .Paragraphs(1).Range '段落范围  

                        ' No-progress guard. If this paragraph does not start after the previous
                        ' one, the cursor jumps two paragraphs; if it is still stuck, a row is
                        ' logged and the loop ends instead of repeating the same paragraph
                        ' forever.
                        If myRange.Start <= PreRng Then
                            .MoveDown(Unit:=WdUnits.wdParagraph, Count:=2, Extend:=WdMovementType.wdMove)
                            myRange = .Paragraphs(1).Range
                            If myRange.Start <= PreRng Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "段落排版结束", .Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "==============文档尾部退出，范围起点位置：" & myRange.Start, "", 1, WFS.Col_警告颜色)
                                Exit Do  '文档尾部可能有不再更新的域代码导致死循环，此时跳出
                            End If
                        End If
                        PreRng = myRange.Start
                        ' Paragraphs inside a table go to the Else branch, which treats the whole
                        ' table as one unit.
                        If Not CBool(.Information(WdInformation.wdWithInTable)) Then    '不在表格内段落处理，第一部分其实已经知道是否在表里了
                            Dim 段落字符数, First_ASC As Integer
                            Dim First_Str As String
                            段落字符数 = myRange.Characters.Count
                            ' Characters.Count includes the paragraph mark, so more than 2 means
                            ' at least two visible characters. Shorter paragraphs only get the
                            ' body style.
                            If 段落字符数 > 2 Then
                                First_Str = myRange.Characters.First.Text
                                First_ASC = Asc(First_Str)
                                If myRange.Fields.Count > 0 Then '说明本段有域，需要判断
                                    ' Only the first field's code is inspected. It is upper-cased
                                    ' so the keyword tests ignore letter case.
                                    Dim My_Code As String = UCase(myRange.Fields.Item(1).Code.Text)
                                    If InStr(My_Code, "HYPERLINK") > 0 Or InStr(My_Code, "PAGEREF") > 0 _
                                             Or (InStr(My_Code, "TOC") > 0 And InStr(My_Code, "AUTOCAD") = 0) Then
                                        ' Contents-heading test: at most 8 characters including
                                        ' the mark, a first character from the given set,
                                        ' containing 目, and a last visible character from the set
                                        ' 录次. Example: 目录 plus the mark is 3 characters and
                                        ' character 2 is 录, so it gets 中文_目录.
                                        If InStr("图表目主", First_Str) > 0 And InStr(myRange.Text, "目") > 0 _
                                             And InStr("录次", myRange.Characters(段落字符数 - 1).Text) > 0 _
                                             And 段落字符数 <= 8 Then '是在目录内部
                                            If InStr("目主", First_Str) > 0 Then '只有两个汉字，谨慎修改
                                                Auto_段落样式_设置(myRange, 1, WFS.中文_目录)
                                            Else
                                                Auto_段落样式_设置(myRange, 1, WFS.目录_图表标题)
                                            End If
                                        Else
                                            '但除此之外还可能存在域代码
                                            WFS.mController.排版ListView(WFS.Cout_PB, "目录", .Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "未处理，该区域可能包含目录，代码{" & My_Code & "}", "", 6, WFS.Col_未处理颜色)
                                        End If
                                        ' Moves down past every following paragraph that still
                                        ' holds a field. A MoveDown result of 0 means the cursor
                                        ' could not move, which ends the skip at the document end.
                                        While .Paragraphs(1).Range.Fields.Count > 0       '段落里面有域代码的需要消除，否则出现错误
                                            '但是感觉这个情况的段落肯定没什么用，更直接的考虑是删除它得了
                                            If .MoveDown(Unit:=WdUnits.wdParagraph, Count:=1, Extend:=WdMovementType.wdMove) = 0 Then Exit While
                                        End While
                                        ' The variables are reloaded from the first field-free
                                        ' paragraph, and that paragraph is classified below in
                                        ' this same pass. PreRng still holds the earlier start.
                                        myRange = .Paragraphs(1).Range  '回到新的段落处
                                        First_Str = myRange.Characters.First.Text
                                        First_ASC = Asc(First_Str)
                                        段落字符数 = myRange.Characters.Count
                                    ElseIf myRange.Characters.First.Fields.Count > 0 AndAlso InStr(My_Code, "\O\") > 0 Then
                                        '这里处理圈123
                                        Style_设置字体和段落格式(myRange, WFS.数字_5Ji)
                                        Auto_段落样式_设置(myRange, 1, WFS.特殊字符_圈123)
                                        ' Setting First_ASC to 0 makes the Select Case take its
                                        ' empty branch, so the circled-number style set here is
                                        ' not overridden.
                                        First_ASC = 0
                                    End If
                                End If

                                ' Only one leading character is dropped. If the next character is
                                ' again 12 or 14, the Select Case ignores the paragraph, and 段落字符数
                                ' still counts the dropped character.
                                If First_ASC = 12 Or First_ASC = 14 Then '去除开头的分页符、分节符等，保证序号正常
                                    With myRange
                                        If .Characters.Count > 1 Then
                                            .SetRange(.Start + 1, .End)
                                            First_Str = .Characters(1).Text    '可能一次还是不够，因为里面还包含分页符，分节符
                                            First_ASC = Asc(First_Str)
                                        End If
                                    End With
                                    Pri_备注 = ("警告:段首可能为分页分栏符号")
                                End If

                                ' The first matching Case wins, so a custom or 第 code equal to an
                                ' earlier value takes that earlier branch instead.
                                Select Case First_ASC  '段落的第一个字符
                                    ' Codes 0, 12, 13 and 14 get no formatting from this select;
                                    ' 13 is the paragraph mark.
                                    Case 0, 12, 13, 14
                                    Case 1, 47, 21  '图形、图片、嵌入式公式、域
                                        PRO_图形修正(myRange, 段落字符数, First_Str)
                                    Case 16 To 32, 255, -24156, -24159  '段前空格
                                        ' Moving intStart to this paragraph's start makes the
                                        ' body-style step after the select skip it, so this
                                        ' paragraph is only reported.
                                        WFS.PreviousObj.intStart = .Range.Paragraphs(1).Range.Start
                                        WFS.mController.排版ListView(WFS.Cout_PB, "段前空格", .Information(WdInformation.wdActiveEndPageNumber).ToString, Left(myRange.Text, 15), "未处理，Asc={" & First_ASC & "},请检查该段落（预处理工具清除段首尾空格）", "", 4, WFS.Col_未处理颜色)
                                    Case 48 To 57 '以数字123开始的可能情况
                                        ' Digits continue the number and the first non-digit
                                        ' decides its form. Example "12 text" with 分隔符间隔长度 at
                                        ' least 1: i=2 is a digit and i=3 is a space, so PRO_123
                                        ' receives 2, the position of the last number character.
                                        For i As Integer = 2 To 段落字符数 - 1
                                            Dim Char_ASC As Integer = Asc(myRange.Characters(i).Text)
                                            If Char_ASC >= 48 And Char_ASC <= 57 Then
                                                ' A digit beyond 分隔符间隔长度 + 1 means no separator came
                                                ' early enough. Only paragraphs under 12 visible
                                                ' characters are then marked: as a date if they
                                                ' contain 年, 月 or 日, otherwise flagged pink.
                                                If i > WFS.C_章与节.分隔符间隔长度 + 1 Then '比如前方发现序号经过第一个空格都没找到，那么不可能有了
                                                    If 段落字符数 - 1 < 12 Then  '如果是短段落，那么还有可能是章节
                                                        If InStr(myRange.Text, "年") > 0 Or (InStr(myRange.Text, "月") > 0 Or InStr(myRange.Text, "日") > 0) Then
                                                            Auto_段落样式_设置(myRange, 0, WFS.中文_日期)
                                                        Else   '单纯的数字标题，和正文内小短段落
                                                            Title_标识提示(myRange, i, 0, WdColorIndex.wdPink)
                                                        End If

                                                    End If
                                                    Exit For '是数字123开头的短段落
                                                End If
                                            ElseIf Char_ASC = WFS.C_章与节.ASC_分隔符1 Or Char_ASC = WFS.C_章与节.ASC_分隔符2 Then
                                                ' A digit right after the separator means a
                                                ' multi-level number (digit, separator, digit), so
                                                ' PRO_X111 gets that digit's position. Otherwise the
                                                ' number ends just before the separator. At i =
                                                ' count - 1, character i+1 is the paragraph mark,
                                                ' which is not numeric.
                                                If IsNumeric(myRange.Characters(i + 1).Text) Then
                                                    PRO_X111(myRange, i + 1, 段落字符数, True, WFS.数字_123, WFS.数字_2Ji)
                                                Else
                                                    PRO_123(myRange, i - 1, 段落字符数, WFS.数字_123)
                                                End If
                                                Exit For
                                            ElseIf Char_ASC = 41 Or Char_ASC = -23639 Then '相当于从0中退出
                                                Auto_段落样式_设置(myRange, i, WFS.数字_单圆括号123)
                                                Exit For
                                            ElseIf (Char_ASC = 9 Or Char_ASC = 32 Or Char_ASC = 63 Or Char_ASC = 255 Or Char_ASC >= -24159 And Char_ASC <= -24156) Then
                                                '相当于从2中退出
                                                PRO_123(myRange, i - 1, 段落字符数, WFS.数字_123)
                                                Exit For
                                            ElseIf (Char_ASC >= 65 AndAlso Char_ASC <= 90 Or Char_ASC >= 97 AndAlso Char_ASC <= 122) Then
                                                '相当于从9中退出
                                                PRO_123(myRange, i - 1, 段落字符数, WFS.数字_123)
                                                Exit For
                                            Else
                                                ' Any other character also ends the number at i-1.
                                                ' Every exit except the parenthesis and
                                                ' separator-plus-digit cases reaches PRO_123 with
                                                ' the same arguments.
                                                PRO_123(myRange, i - 1, 段落字符数, WFS.数字_123)
                                                Exit For
                                            End If
                                        Next
                                    ' Letter starts and the six custom feature characters share
                                    ' this branch. It does nothing when Chk_主要标题排版 is on.
                                    Case 65 To 90, 97 To 122, Asc_1, Asc_2, Asc_3, Asc_4, Asc_5, Asc_6 '英文开头的段落，一般是作为章节序号的一部分
                                        If Not WFS.Chk_主要标题排版 Then
                                            For i As Integer = 2 To 段落字符数 - 1
                                                Dim Char_ASC As Integer = Asc(myRange.Characters(i).Text)
                                                If Char_ASC >= 48 And Char_ASC <= 57 Then
                                                    ' Unlike the digit branch, no +1 is added here. A
                                                    ' letter beyond the same limit also ends the scan
                                                    ' without calling any formatter.
                                                    If i > WFS.C_章与节.分隔符间隔长度 Then '比如前方发现序号
                                                        Exit For
                                                    End If
                                                ElseIf Char_ASC = WFS.C_章与节.ASC_分隔符1 Or Char_ASC = WFS.C_章与节.ASC_分隔符2 Then
                                                    If IsNumeric(myRange.Characters(i + 1).Text) Then
                                                        PRO_X111(myRange, i + 1, 段落字符数, False, WFS.英文_ABC, WFS.数字_2AJi)
                                                    Else
                                                        PRO_ABC(myRange, i - 1, WFS.英文_ABC)
                                                    End If
                                                    Exit For
                                                ElseIf Char_ASC = 41 Or Char_ASC = -23639 Then '相当于从0中退出
                                                    Auto_段落样式_设置(myRange, i, WFS.英文_单圆括号ABC)
                                                    Exit For
                                                ElseIf (Char_ASC = 9 Or Char_ASC = 32 Or Char_ASC = 63 Or Char_ASC = 255 Or Char_ASC >= -24159 And Char_ASC <= -24156) Then
                                                    '相当于从2中退出
                                                    PRO_ABC(myRange, i - 1, WFS.英文_ABC)
                                                    Exit For
                                                ElseIf (Char_ASC >= 65 AndAlso Char_ASC <= 90 Or Char_ASC >= 97 AndAlso Char_ASC <= 122) Then
                                                    '相当于从9中退出
                                                    If i > WFS.C_章与节.分隔符间隔长度 Then '比如前方发现序号
                                                        Exit For
                                                    End If
                                                Else
                                                    PRO_ABC(myRange, i - 1, WFS.英文_ABC)
                                                    Exit For
                                                End If
                                            Next
                                            '否则序号短参数按钮没有实际意义
                                            PRO_自定义字符集中处理1到42(myRange, First_Str, 段落字符数)
                                            ' PRO_自定义字符集中处理1到42 has already run for every
                                            ' paragraph in this branch, whatever the scan did.
                                            ' CompareMethod.Text makes this membership test ignore
                                            ' letter case.
                                            If InStr(WFS.C_R3.Str_TFAKNC, First_Str, CompareMethod.Text) > 0 Then   '也就是俩大写
                                                PRO_英文图表编号摘要目录关键字等(myRange, First_Str, 段落字符数)
                                            End If
                                        End If
                                    Case -23640, 40 '以圆括弧开头的段落
                                        PRO_双圆括弧处理(myRange, First_Str, 段落字符数)
                                    Case 91 '以方括号开头的段落，编号正文章节
                                        PRO_双方括弧处理(myRange, First_Str, 段落字符数)
                                    Case -11589, -18690, -14083, -13372, -12571, -15879, -14625, -20277, -16699, -13650 ' 仅以第、笔、营……开头的以及汉字条只能作为序号长段落一部分
                                        PRO_中文一二三(myRange, 段落字符数, WFS.中文_单圆括号一二三, WFS.中文_一二三)
                                    Case -23887 To -23826 '特殊符号当作短段落处理，一般是图注，图表附注等
                                        PRO_数字圈字及符号处理(myRange, First_ASC)
                                    Case 63
                                        PRO_特殊字符63处理(myRange, First_Str, 段落字符数)
                                    Case 关键字第 ' 是以一个字开头的，但是最复杂的需要特殊处理的是“第”
                                        PRO_第字处理(myRange, First_Str, 段落字符数)
                                    Case -12868, -19987, -20040, -10334, -16131, -13634, -15684, -14416, -18243, _
                                         -12046, -11523, -10838, -17960, -13387, -15169, -19762, -10249, -10294, -13571 ' 这我感觉还是序号，所以单独处理一下  
                                        PRO_中文图表编号摘要目录关键字等(myRange, First_Str, 段落字符数)
                                    Case Else    '本分支之下大都为正文标题无序号的情况，应当重点考虑，另外注意上一个分支
                                        ' Receives every code not listed above, including all
                                        ' remaining double-byte first characters.
                                        PRO_中文无编号短段落(myRange, First_Str, First_ASC, WFS.中文_无编号中文短段落)
                                End Select

                                '最后判断一下之前是否有图片或公式,没有才设置为普通正文  
                                If WFS.PreviousObj.intStart < .Range.Paragraphs(1).Range.Start AndAlso Not WFS.Chk_主要标题排版 Then
                                    ' Runs after the branch routine, so with Chk_主要标题排版 off it
                                    ' applies 数字_5Ji after whatever that routine set, unless
                                    ' intStart was moved to this paragraph.
                                    Style_设置字体和段落格式(myRange, WFS.数字_5Ji)
                                End If

                            Else '如果是空段落，设置为正文
                                If Not WFS.Chk_主要标题排版 Then
                                    Style_设置字体和段落格式(myRange, WFS.数字_5Ji)
                                End If
                            End If
                        Else  '在表格内段落，第一部分其实已经知道是否在表里了
                            ' Tables(1) of the Selection is the table that holds the cursor.
                            With .Tables(1) '这里设定为基于选定范围，每选定一个表格都要跳入，整个表格视作一个整体
                                '如果这个表格未处理过，读取它的所有段落
                                If (WFS.Chk_一键处理 And WFS.C_企业化设置.一键处理_表格排版) And (Not WFS.Chk_大纲修复) And Not WFS.Chk_主要标题排版 Then
                                    ' TableIndex only counts tables that reach one of the two
                                    ' processing branches. It does not advance in outline-repair
                                    ' or main-title mode.
                                    TableIndex = TableIndex + 1  '表格序号加1,并进行处理
                                    ' A missing top border alone decides the borderless path,
                                    ' which is processed only when 处理虚边框表格自动调整 is enabled and is
                                    ' otherwise only logged.
                                    If .Borders(WdBorderType.wdBorderTop).LineStyle = WdLineStyle.wdLineStyleNone Then
                                        If WFS.C_表格与图形处理.处理虚边框表格自动调整 Then
                                            单个虚边框表格处理(WFS.oWORD.Selection.Tables(1), TableIndex, WFS.表格_首行, WFS.表格_内容)
                                        Else
                                            WFS.mController.排版ListView(WFS.Cout_PB, "表格", TableIndex.ToString, "虛边框表格，行{" & .Rows.Count & "}×列{" & .Columns.Count & "}", "未处理，可以忽略，如果需要在表格参数内开启", "", 5, WFS.Col_忽略颜色)
                                        End If
                                    Else
                                        单个普通表格处理(WFS.oWORD.Selection.Tables(1), TableIndex, WFS.表格_首行, WFS.表格_内容)
                                    End If
                                ElseIf Not WFS.Chk_大纲修复 And Not WFS.Chk_主要标题排版 Then '就算不处理表格范围内容，只要是峰值排版和章节排版，有表格就要处理
                                    TableIndex = TableIndex + 1  '表格序号加1,并进行处理
                                    If WFS.C_表格与图形处理.表格标题智能识别 Then
                                        子程序_单表格标题和制表处理(WFS.oWORD.Selection.Tables(1), TableIndex)
                                    End If
                                End If  '另外表格自动排版问题比较大，建议单独执行表格排版，本分支只保留一行-内容-表格设置操作
                                ' Parking the Selection on the table's last character lets the
                                ' MoveDown at the end of the pass continue after the table, so its
                                ' other paragraphs are not visited one by one.
                                .Range.Characters.Last.Select()  '定位到表格尾部
                            End With
                        End If

                    Catch ex As Exception
                        ' An error inside one paragraph is logged and swallowed. The MoveDown
                        ' below still runs, so the walk continues with the next paragraph.
                        WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", .Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "段落排版内循环中遇到未知错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
                    End Try
                    ' This single MoveDown advances every pass. The PreRng guard catches passes
                    ' where it fails to move the cursor forward.
                    .MoveDown(Unit:=WdUnits.wdParagraph, Count:=1, Extend:=WdMovementType.wdMove) '不管是什么情况处理下一段(无论是正常下移还是从段落下移到表立内)
                Loop
                ' Reached after a range exit, a stop request or the no-progress guard. The guard
                ' has already logged its own row, so that case produces two rows.
                WFS.mController.排版ListView(WFS.Cout_PB, "段落排版结束", .Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "==========超出设定范围或终止退出，位置：" & .Start, "", 1, WFS.Col_警告颜色)
            End With
        Catch ex As Exception
            ' myRange here is the last paragraph assigned, which may be from an earlier pass.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "段落排版主程序出现错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub
    ''' <summary>
    ''' Scans 段落字符串 with zero-based Chars from 起点 up to 分隔符间隔长度_4j and returns i + 1, the one-based
    ''' position of the first character found in 次关键字, or 0. Example: "AB.1" with 起点 1, 次关键字 "." and
    ''' a limit of 3 checks B, finds "." at index 2 and returns 3. A string that ends before the
    ''' limit without a match raises, and the Catch also returns 0.
    ''' </summary>
    Private Function 子函数_有次关键字时返回编号位置(ByVal 段落字符串 As String, ByVal 起点 As Integer, ByVal 次关键字 As String) As Integer
        Try
            Dim k As Integer = 0
            For i As Integer = 起点 To WFS.C_章与节.分隔符间隔长度_4j '这是小于等于5是因为,基础字符索引号是1，而字母"."在索引号是5，也就是等于前面其他分支
                If InStr(次关键字, 段落字符串.Chars(i)) > 0 Then '字符串右侧前4位的字符集，这主要是为开头无序号部分设置断点
                    k = i + 1  '分隔符后方不远有编号，到此为止，支持以下所有其他分隔符的快速赋值，到这里肯定有编号，只是编号有序无序，标题长短，段落长短的区别
                    Exit For
                End If
            Next
            Return k
        Catch ex As Exception
            Return 0
        End Try
    End Function

#End Region
#Region "第一个字符单独处理的情况"
    ''' <summary>
    ''' Runs only when Chk_主要标题排版 is off. It applies the body style first; outside outline-repair
    ''' mode it then puts WFS.嵌入式图形 paragraph format on short paragraphs or those with several
    ''' inline shapes, and splits a tall single inline shape into its own paragraph. The range is
    ''' then recorded in PreviousObj so the main loop skips its body-style step.
    ''' </summary>
    Private Sub PRO_图形修正(ByVal lsRange As Word.Range, ByVal Len_段落长度 As Integer, ByVal First_Str As String)
        If Not WFS.Chk_主要标题排版 Then '如果只排版序号章节范围，理论上不需要执行这个函数，直接跳过

            Style_设置字体和段落格式(lsRange, WFS.数字_5Ji)
            With lsRange
                If Not WFS.Chk_大纲修复 Then
                    If lsRange.InlineShapes.Count > 0 Then '这里判断可能是嵌入式图形，而不是浮动式图形，这之后的内容很复杂，可以另外考虑
                        With .InlineShapes.Item(1)
                            ' Len_段落长度 is the caller's character count including the paragraph
                            ' mark. Short paragraphs are tested first, then several shapes; only
                            ' the first shape's size is reported.
                            If Len_段落长度 < WFS.嵌入式图形.Len_判断长度 Then '同时又属于孤段，一般只是说明文字很少，但是也有可能是图片公式之间的短分隔
                                lsRange.ParagraphFormat = WFS.嵌入式图形.Word_Paragraphs
                                WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形修正", lsRange.Information(WdInformation.wdActiveEndPageNumber).ToString, lsRange.Text, "√，宽{" & .Width & "}×高{" & .Height & "},{" & .Type.ToString & "}", "", 27, WFS.嵌入式图形.Color_颜色)
                            ElseIf lsRange.InlineShapes.Count > 1 Then '并列多图，不应当单独排版
                                lsRange.ParagraphFormat = WFS.嵌入式图形.Word_Paragraphs
                                WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形修正", lsRange.Information(WdInformation.wdActiveEndPageNumber).ToString, lsRange.Text, "√，多图并列，宽{" & .Width & "}×高{" & .Height & "},{" & .Type.ToString & "}", "", 27, WFS.嵌入式图形.Color_颜色)
                            Else '其他情况，如果图片高度超过1倍行间距高,或者宽度超过一定值，都要
                                ' Only the first inline shape's height is tested. A lower shape in
                                ' a longer paragraph only gets the equation check below.
                                If .Height > 42 Then '只要达到一行的大小，就可以考虑独立成为一个段落
                                    '将图形独立出一个段落来，作为浮动式图形处理,也可以不独立，转换成文本框  
                                    lsRange.ParagraphFormat = WFS.嵌入式图形.Word_Paragraphs
                                    ' A paragraph mark inserted before character 2 leaves
                                    ' character 1 in its own paragraph and moves the rest of the
                                    ' text into the next paragraph.
                                    lsRange.Characters(2).InsertParagraphBefore() '必要的话，要将图片前分段，分开文字和图片
                                    '下面是之后的一段，也就是之前的文字段
                                    Dim NextRng As Word.Range
                                    NextRng = lsRange.Paragraphs(1).Next.Range
                                    First_Str = NextRng.Characters.First.Text

                                    ' Leading spaces and tabs of the split-off text are removed
                                    ' one at a time until its first character is no longer in
                                    ' Str_空格和制表符. First_Str ends as that first remaining
                                    ' character.
                                    If InStr(WFS.KeyWords.Str_空格和制表符, First_Str, CompareMethod.Binary) > 0 Then
                                        NextRng.Characters(1).Text = String.Empty
                                        Do
                                            First_Str = NextRng.Characters.First.Text
                                            If InStr(WFS.KeyWords.Str_空格和制表符, First_Str, CompareMethod.Binary) > 0 Then
                                                NextRng.Characters(1).Text = String.Empty
                                            Else
                                                Exit Do
                                            End If
                                        Loop
                                    End If

                                    WFS.mController.排版ListView(WFS.Cout_PB, "警告！", lsRange.Information(WdInformation.wdActiveEndPageNumber).ToString, lsRange.Text, "√,段首有较大图片,已将图片独立成段,宽{" & .Width & "}×高{" & .Height & "},{" & .Type.ToString & "}", "", 1, WFS.Col_警告颜色)
                                    '如果下一段是目录，图表目录行，则按目录处理
                                    If InStr(WFS.C_R3.Str_图, First_Str) > 0 Then
                                        ' Len_段落长度 passed here is the count taken before the
                                        ' split, not the length of NextRng.
                                        PRO_中文图表编号摘要目录关键字等(NextRng, First_Str, Len_段落长度)
                                    End If
                                Else '不过看看后面是不是跟着未编号公式的点点 可能是被点点带到段首了
                                    ' Right(...,2) covers a closing parenthesis just before the
                                    ' paragraph mark. Either the half-width or the full-width form
                                    ' triggers the equation check.
                                    If InStr(Right(lsRange.Text, 2), ")") > 0 Or InStr(Right(lsRange.Text, 2), "）") > 0 Then
                                        公式形式判断子函数(lsRange, False)
                                    End If
                                End If
                            End If
                        End With
                    Else
                        ' Without inline shapes only short paragraphs are touched; longer ones
                        ' keep the body style set at the start.
                        If Len_段落长度 < WFS.嵌入式图形.Len_判断长度 Then '同时又属于孤短段，一般只是说明文字很少，但是用浮动式也可能没内容，或者只有题注
                            .ParagraphFormat = WFS.嵌入式图形.Word_Paragraphs
                            WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形修正", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "√，已处理所在段落格式", "", 28, WFS.浮动式图形.Color_颜色)
                        End If  '其他情况不予处理，比如大段的浮动式图形
                    End If
                End If
                ' These records are written whenever Chk_主要标题排版 is off, outline-repair mode
                ' included. The main loop then skips the body-style step, and later numbering
                ' checks can compare against the duplicated range.
                WFS.PreviousObj.intStart = .Start  '非标题羡慕冲突问题的图片位置才会转变为基准点
                WFS.PreviousObj.Style使用格式 = WFS.嵌入式图形  '记录最新格式作为后段序号冲突判断基础
                WFS.PreviousObj.Rng歧义编号范围 = lsRange.Duplicate '记录最新位置，用于二步处理
            End With
        End If
    End Sub

#End Region
End Class
