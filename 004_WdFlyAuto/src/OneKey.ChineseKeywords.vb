' Classifies a Word paragraph by its first character or characters and applies the matching WFS
' format. It covers contents lines, figure and table captions, notes, examples, appendices,
' forewords, abstracts, keywords, explanations, references, author notes and data sources.
' PRO_中文图表编号摘要目录关键字等 picks a branch from where First_Str sits in a keyword string and measures how
' many leading characters form the label. It then passes the range and that length to
' Auto_段落样式_设置, PRO_注附例段落 or PRO_表或图标题段落. PRO_表或图标题段落 checks the caption's length and the
' characters after the keyword, then styles it or marks it pink and logs it through
' WFS.mController.排版ListView for manual checking. Both methods read switches, thresholds and
' character sets from the shared WFS object, and the caption routine also reads WFS.PreviousObj to
' keep a figure with its caption and to center captions.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word


Partial Public Class OneKey

#Region "文档首行首字特征符的检查处理，即根据设置和分析进行相应处理"


    ''' <summary>
    ''' ****文档首行首字：中文标点符号以及附录、附件、示例、说明、前言、摘要、关键词、参考文献、作者简介等关键字的判断和处理
    ''' </summary>
    ''' <param name="lsRange">待处理段落的Range</param>
    ''' <param name="First_Str">段落的开头字符串（可以多个字符）</param>
    ''' <param name="Len_段落长度">段落长度值</param>
    ''' <remarks></remarks>
    Private Sub PRO_中文图表编号摘要目录关键字等(ByVal lsRange As Word.Range, ByVal First_Str As String, ByVal Len_段落长度 As Integer)

        '章节属于特例，与其他不一致，所以单独处理
        If WFS.Chk_主要标题排版 Then
            ' With the main-heading layout switch on, the paragraph is left untouched here and
            ' also by the custom-character fallback at the end.
            Exit Sub
        End If

        Dim lsNotWork As Boolean = False

        '开始任务区：中文编号符号
        With lsRange
            ' Label lengths found by the scans below; each is the count of leading characters
            ' handed to Auto_段落样式_设置 as the label part of the paragraph.
            Dim i As Integer, lsStr前言引言序言Len As Integer = 0
            Dim lsStr摘要Len As Integer = 0, lsStr关键词字Len As Integer = 0, lsStr参考文献Len As Integer = 0
            Dim lsStr作者Len As Integer = 0, lsStr数据来源Len As Integer = 0


            lsNotWork = False

            '20131110增加
            If InStr(.Text, "目") > 0 And (InStr(.Text, "录") > 0 Or InStr(.Text, "次") > 0) _
                And (.Characters.Count - 1 <= WFS.中文_目录.Len_判断长度) Then


                ' Reached only for short paragraphs that contain 目 together with 录 or 次 anywhere
                ' in their text. A leading 图 or 表 selects the figure/table list format, anything
                ' else the main contents format, always with label length 0.
                Select Case First_Str
                    Case WFS.C_R3.Str_图

                        Auto_段落样式_设置(lsRange, 0, WFS.目录_图表标题)

                    Case WFS.C_R3.Str_表

                        Auto_段落样式_设置(lsRange, 0, WFS.目录_图表标题)

                    Case Else
                        Auto_段落样式_设置(lsRange, 0, WFS.中文_目录)

                End Select
                ' Returning here skips both the keyword dispatch and the custom-character
                ' fallback, so a contents line is never also treated as a caption.
                Exit Sub
            End If

            lsNotWork = True

            ' The case value is the 1-based position of First_Str in the keyword string, and 0
            ' (not found) goes to Case Else. A multi-character First_Str must occur there as a
            ' whole substring. Position 8 has no branch of its own and also lands in Case Else.
            Select Case InStr(WFS.C_R3.Str_图表备注例示附录前序引摘关说目参作资数, First_Str)

                    '图、表、注、、,，注释
                    '不检查段落长度，因为标题后面可能有很多。
                Case 1
                    ' Keyword position 1 tells the caption routine that the keyword is the first
                    ' character of the range.
                    Call PRO_表或图标题段落(WFS.C_R3.Str_图, 1, lsRange, WFS.中文_图标题)

                Case 2
                    Call PRO_表或图标题段落(WFS.C_R3.Str_表, 1, lsRange, WFS.中文_表标题)
                Case 3, 4
                    '注、四——例如，“注1：”、“④——”等样式错误，手工检查
                    If WFS.中文_注注释.Boolean_是否处理 Then
                        ' Duplicate gives the note routine its own Range object, so moving its
                        ' start or end there does not move lsRange.
                        Call PRO_注附例段落("注", lsRange.Duplicate, WFS.中文_注注释)
                    Else
                        lsNotWork = True
                    End If

                Case 5, 6
                    '例、示、例示——例：例示：，四字特征暂时不处理
                    If WFS.中文_例示例.Boolean_是否处理 Then
                        Call PRO_注附例段落("例", lsRange.Duplicate, WFS.中文_例示例)
                    Else
                        lsNotWork = True

                    End If
                Case 7
                    '附录、附件——附录A，附件1、
                    '先进行以录结尾的处理，再进行以“件”结尾的处理，最后进行图表标题的处理，后续方便添加。
                    '附录、附件，需要处理 附录A
                    If 子函数_有次关键字时返回编号位置(.Text, 1, "录") > 1 Then

                        ' The sub-keywords are tried in the fixed order 录, 件, 图, 表, and the first
                        ' one whose returned position exceeds 1 decides. A paragraph that matches
                        ' both 录 and 图 is therefore styled as an appendix, not as a figure
                        ' caption.
                        Call PRO_注附例段落("附", lsRange.Duplicate, WFS.中文_附录)

                    ElseIf 子函数_有次关键字时返回编号位置(.Text, 1, "件") > 1 Then
                        Call PRO_注附例段落("附", lsRange.Duplicate, WFS.中文_附件)

                    ElseIf 子函数_有次关键字时返回编号位置(.Text, 1, "图") > 1 Then

                        ' The paragraph starts with 附 rather than 图, so in PRO_表或图标题段落 it misses
                        ' the keyword case and goes to the general branch that checks the
                        ' preceding character against the exclusion set.
                        Call PRO_表或图标题段落(WFS.C_R3.Str_图, 1, lsRange, WFS.中文_图标题)
                    ElseIf 子函数_有次关键字时返回编号位置(.Text, 1, "表") > 1 Then

                        Call PRO_表或图标题段落(WFS.C_R3.Str_表, 1, lsRange, WFS.中文_表标题)
                    Else
                        lsNotWork = True
                    End If

                Case 9, 10, 11


                    If WFS.中文_前言序言引言.Boolean_是否处理 Then
                        ' Scan from the second character and continue while characters belong to
                        ' the label letters or the separator sets. A separator ends the label and
                        ' is counted in it, while any other character ends the label before
                        ' itself. The loop also stops at Len_段落长度, so i never exceeds it.
                        i = 2
                        Do While i < Len_段落长度
                            If InStr("前序引言" & WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, .Characters(i).Text) = 0 Then

                                Exit Do
                            ElseIf InStr(WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, .Characters(i).Text) > 0 Then
                                i = i + 1
                                Exit Do

                            End If
                            i = i + 1
                        Loop

                        If i > 2 Then

                            ' i points just past the label, so i - 1 is its length; i > 2 requires
                            ' at least the second character to have matched. Example: a label
                            ' letter at position 2 and a separator at 3 leave i = 4 and a length
                            ' of 3 that includes the separator.
                            lsStr前言引言序言Len = i - 1

                            Call Auto_段落样式_设置(lsRange, lsStr前言引言序言Len, WFS.中文_前言序言引言)

                        Else
                            lsNotWork = True

                        End If
                    Else
                        lsNotWork = True

                    End If


                Case 12
                    '摘要
                    If WFS.中文_摘要.Boolean_是否处理 Then

                        ' Same scan as the foreword branch, with 摘 and 要 as the accepted label
                        ' letters.
                        i = 2
                        Do While i < Len_段落长度
                            If InStr("摘要" & WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, .Characters(i).Text) = 0 Then

                                Exit Do
                            ElseIf InStr(WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, .Characters(i).Text) > 0 Then
                                i = i + 1
                                Exit Do

                            End If
                            i = i + 1
                        Loop

                        If i > 2 Then

                            lsStr摘要Len = i - 1
                            Call Auto_段落样式_设置(lsRange, lsStr摘要Len, WFS.中文_摘要)


                        Else

                            lsNotWork = True
                        End If

                    Else
                        lsNotWork = True
                    End If

                Case 13

                    If WFS.中文_关键字.Boolean_是否处理 Then
                        ' Same scan, accepting the letters of 关键词 and 关键字.
                        i = 2
                        Do While i < Len_段落长度
                            If InStr("关键词字" & WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, .Characters(i).Text) = 0 Then

                                Exit Do
                            ElseIf InStr(WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, .Characters(i).Text) > 0 Then
                                i = i + 1
                                Exit Do

                            End If
                            i = i + 1
                        Loop

                        ' i > 3 needs two matches after the first character. 关键词 with a separator
                        ' at position 4 gives i = 5 and length 4, while 关键 followed by ordinary
                        ' text stops at i = 3 and is not styled.
                        If i > 3 Then


                            lsStr关键词字Len = i - 1
                            Call Auto_段落样式_设置(lsRange, lsStr关键词字Len, WFS.中文_关键字)


                        Else
                            lsNotWork = True
                        End If
                    Else
                        lsNotWork = True
                    End If


                Case 14
                    '。说明、说明——说明：， （说明）
                    If WFS.中文_注注释.Boolean_是否处理 Then
                        ' Only 明 is accepted after the first character, so the only label measured
                        ' is 说明.
                        i = 2
                        Do While i < Len_段落长度
                            If InStr("明" & WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, .Characters(i).Text) = 0 Then

                                Exit Do
                            ElseIf InStr(WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, .Characters(i).Text) > 0 Then
                                i = i + 1
                                Exit Do

                            End If
                            i = i + 1
                        Loop

                        ' A separator after 说明 is required: 说明 plus a separator gives i = 4, while
                        ' 说明 followed directly by text stops at i = 3. Explanations are styled
                        ' with the note settings 中文_注注释, which also decide at the branch entry
                        ' whether they are handled.
                        If i > 3 Then


                            Call PRO_注附例段落("说", lsRange.Duplicate, WFS.中文_注注释)


                        Else

                            lsNotWork = True
                        End If
                    Else
                        lsNotWork = True
                    End If
                ' Contents lines were already caught by the test at the top, so a paragraph
                ' starting with 目 that failed it is not styled here.
                Case 15
                    '目录
                    lsNotWork = True


                Case 16
                    '参考文献、
                    If WFS.中文_参考文献.Boolean_是否处理 Then
                        ' The accepted letters cover both 参考文献 and 参考资料. Example: 参考文献 plus a
                        ' separator at position 5 gives i = 6 and a label length of 5.
                        i = 2
                        Do While i < Len_段落长度
                            If InStr("参考文献资料" & WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, .Characters(i).Text) = 0 Then

                                Exit Do
                            ElseIf InStr(WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, .Characters(i).Text) > 0 Then
                                i = i + 1
                                Exit Do

                            End If
                            i = i + 1
                        Loop

                        If i > 3 Then

                            lsStr参考文献Len = i - 1
                            Call Auto_段落样式_设置(lsRange, lsStr参考文献Len, WFS.中文_参考文献)


                        Else

                            lsNotWork = True
                        End If
                    Else
                        lsNotWork = True
                    End If
                    '。作者简介
                Case 17
                    '作者简历、作者简介
                    If WFS.中文_作者.Boolean_是否处理 Then
                        ' Accepts the letters of both 作者简介 and 作者简历 after the first character.
                        i = 2
                        Do While i < Len_段落长度
                            If InStr("作者简介简历" & WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, .Characters(i).Text) = 0 Then

                                Exit Do
                            ElseIf InStr(WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, .Characters(i).Text) > 0 Then
                                i = i + 1
                                Exit Do

                            End If
                            i = i + 1
                        Loop

                        If i > 3 Then


                            lsStr作者Len = i - 1
                            Call Auto_段落样式_设置(lsRange, lsStr作者Len, WFS.中文_作者)


                        Else
                            lsNotWork = True
                        End If
                    Else
                        lsNotWork = True
                    End If

                    '。资料来源、数据来源
                Case 18, 19
                    ' Positions 18 and 19 share this branch, and the accepted letters cover both
                    ' 资料来源 and 数据来源.
                    If WFS.中文_资料数据.Boolean_是否处理 Then
                        i = 2
                        Do While i < Len_段落长度
                            If InStr("资料数据来源" & WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, .Characters(i).Text) = 0 Then

                                Exit Do
                            ElseIf InStr(WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, .Characters(i).Text) > 0 Then
                                i = i + 1
                                Exit Do

                            End If
                            i = i + 1
                        Loop

                        If i > 3 Then


                            lsStr数据来源Len = i - 1
                            Call Auto_段落样式_设置(lsRange, lsStr数据来源Len, WFS.中文_资料数据)

                        Else
                            lsNotWork = True

                        End If
                    Else
                        lsNotWork = True
                    End If

                Case Else
                    ' Position 8 and first characters missing from the keyword string end here.
                    lsNotWork = True


            End Select

            '如果不处理，则继续后续检查
            If lsNotWork Then

                ' First_Str is matched against the string of first characters of all custom
                ' feature strings; on a hit the custom handler gets the same range and paragraph
                ' length.
                If InStr(WFS.Str_全部自定义特征字符串首字, First_Str) > 0 Then
                    Call PRO_自定义字符集中处理1到42(lsRange, First_Str, Len_段落长度)

                End If
            End If

        End With

    End Sub




    ''' <summary>
    ''' 处理特定的段落编号排版
    ''' </summary>
    ''' <param name="表或图">图或表，赋值依据，取值范围（字符串）：图或表</param>
    ''' <param name="关键字位置">该段落所在位置，通常是在第X个关键字处</param>
    ''' <param name="lsRange">表或图的段落范围</param>
    ''' <param name="使用格式">具体的段落样式（格式）</param>
    ''' <remarks></remarks>
    Private Sub PRO_表或图标题段落(ByVal 表或图 As String, _
                                           ByVal 关键字位置 As Integer, _
                                           ByVal lsRange As Word.Range, _
                                           ByVal 使用格式 As WdFlySet.Struct_自定义格式)


        ' Any exception in the checks below is caught and logged as an unknown error with the page
        ' number and paragraph text instead of stopping the run.
        Try
            '赋值，减少代码量
            Dim lsrngPR1 As Microsoft.Office.Interop.Word.Range = lsRange
            '开始任务区：处理图表对象，根据样式进行判断
            With lsrngPR1
                '开始有判断长度时，所有这个数值就要大于0
                If WFS.Chk_主要标题排版 Then
                    ' Repeats the caller's main-heading check because this routine is also reached
                    ' from other branches with its own format argument.
                    Exit Sub
                End If
                ' A Len_判断长度 of 0 turns the length limit off. Otherwise a paragraph whose
                ' character count less one exceeds the limit goes to the Else branch and is logged
                ' as too long.
                If (.Characters.Count - 1) <= 使用格式.Len_判断长度 Or 使用格式.Len_判断长度 = 0 Then

                    '排除空字符串，表格相关的内容
                    Dim lsStr As String, lsASC As Integer
                    Dim s0 As Integer, is_循环条件 As Integer

                    ' Only the first character decides the branch below.
                    lsStr = .Characters.First.Text
                    lsASC = Asc(lsStr)

                    '20140921增加，处理以AutoCAD的a开头的编号情况
                    If lsASC = 12 Or lsASC = 14 Then
                        ' lsrngPR1 and lsRange are the same Range object, so moving the start past
                        ' a first character with code 12 or 14 also shifts the range that every
                        ' later style call receives.
                        .SetRange(.Start + 1, .End)
                        lsStr = .Characters.First.Text
                        lsASC = Asc(lsStr)
                    End If

                    Select Case lsStr
                        '开始检查是否包含分隔符
                        '图 表1 ：例如（第1页 共5页 ）
                        Case 表或图
                            '输入的数值可能为  .Characters.Count - 1
                            If WFS.C_章与节.分隔符间隔长度_4j > .Characters.Count Then
                                ' The scan limit is 分隔符间隔长度_4j, cut to the character count less
                                ' one for paragraphs shorter than that setting.
                                is_循环条件 = .Characters.Count - 1
                            Else
                                is_循环条件 = WFS.C_章与节.分隔符间隔长度_4j
                            End If
                            ' Characters after the keyword are walked in order. A whitespace
                            ' character, a colon or a closing parenthesis ends the number and is
                            ' kept in the label, because s0 is moved past it. A character outside
                            ' the numbering, letter-and-digit and punctuation sets ends the label
                            ' before itself. If neither happens, s0 ends one past the limit.
                            For s0 = 2 To is_循环条件
                                '将之前的向后+1，即从第2个字符串开始
                                If InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(s0).Text) > 0 _
                                    Or (InStr(WFS.KeyWords.Str_空格和制表符 & ")）", .Characters(s0).Text) > 0 _
                                            And InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(s0).Text) = 0) Then

                                    s0 = s0 + 1

                                    Exit For
                                ElseIf InStr(WFS.KeyWords.Str_中文后编号特征 & WFS.KeyWords.Str_字母数字和中文符号 & WFS.C_章与节.标点_序号检查, .Characters(s0).Text) = 0 Then
                                    '继续，不处理，跳出

                                    Exit For

                                End If
                            Next

                            '---------20140920---------------
                            '为了处理 首行+复杂样式问题，添加 以下：
                            If lsStr = WFS.C_R3.Str_图 Then
                                ' When the paragraph just before this figure caption was recorded
                                ' as an inline graphic, KeepWithNext on that graphic's range keeps
                                ' the picture on the same page as its caption.
                                If (WFS.PreviousObj.intStart = lsrngPR1.Paragraphs(1).Previous.Range.Start) And (WFS.PreviousObj.Style使用格式.Name = "嵌入式图形") Then
                                    WFS.PreviousObj.Rng歧义编号范围.ParagraphFormat.KeepWithNext = True
                                End If
                            End If
                            ' s0 - 1 is the label length: 图 followed by one numbering character
                            ' and a separator leaves s0 = 4, so the first 3 characters are styled
                            ' as the label.
                            Call Auto_段落样式_设置(lsRange, s0 - 1, 使用格式)

                        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                            '开始排除无关字符串开头的段落

                            If WFS.C_章与节.分隔符间隔长度_4j > .Characters.Count Then
                                is_循环条件 = .Characters.Count - 1
                            Else
                                is_循环条件 = WFS.C_章与节.分隔符间隔长度_4j
                            End If
                            ' A caption starting with a digit is styled only when it does not look
                            ' like a numbered heading. Reaching position 4 with digits only styles
                            ' it, and other characters decide at once. Example: 10 followed by a
                            ' space hits code 32 at position 3 and is marked and logged. If the
                            ' limit is below 2 the loop never runs and nothing is styled.
                            For s0 = 2 To is_循环条件
                                If s0 > 3 Then
                                    Call Auto_段落样式_设置(lsRange, 0, 使用格式)
                                    Exit For
                                End If

                                Select Case Asc(.Characters(s0).Text)

                                    Case 48 To 57
                                        '数字，继续检查下一个字符

                                    Case 41, -23639, 9, 32, 63, 255, -24159 To -24156
                                        '小括号，Tab；空格 ；? （看字体）
                                        Call Title_标识提示(lsRange, 1, 0, WdColorIndex.wdPink)
                                        '记录添加
                                        WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串, (.Information(WdInformation.wdActiveEndPageNumber)).ToString, _
                                    Left(.Text, 15), _
                                     "未处理，可能为数字标题，可以：①手工检查，②关闭{ " & WFS.中文_表标题.Str_特征字符串 & " }智能识别！", "", 4, WFS.Col_未处理颜色)

                                        Exit For

                                    ' Dash separators after the digits get the same pink mark and
                                    ' log row as the listed punctuation, since such text may be a
                                    ' numbered heading.
                                    Case WFS.C_章与节.ASC_分隔符1, WFS.C_章与节.ASC_分隔符2 '-（标准输入） 或者 –（联通输入，红色）
                                        Call Title_标识提示(lsRange, 1, 0, WdColorIndex.wdPink)
                                        '记录添加
                                        WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串, (.Information(WdInformation.wdActiveEndPageNumber)).ToString, _
                                                Left(.Text, 15), _
                                            "未处理，可能为数字标题，可以：①手工检查，②关闭{ " & WFS.中文_表标题.Str_特征字符串 & " }智能识别！", "", 4, WFS.Col_未处理颜色)

                                        Exit For

                                    ' Any other character after the digits, such as a full stop,
                                    ' lets the paragraph pass as a caption with label length 0.
                                    Case Else
                                        '初步符合表标题段落条件
                                        Call Auto_段落样式_设置(lsRange, 0, 使用格式)

                                        Exit For
                                End Select
                            Next s0

                        Case "(", "（"
                            ' A leading parenthesis is only marked pink for manual checking, not
                            ' styled.
                            Call Title_标识提示(lsRange, 1, 0, WdColorIndex.wdPink)


                        Case WFS.C_章与节.篇识别首字, WFS.C_章与节.章识别首字, WFS.C_章与节.节识别首字
                            ' The first characters of part, chapter and section headings are
                            ' likewise only marked, so headings are not turned into captions.
                            Call Title_标识提示(lsRange, 1, 0, WdColorIndex.wdPink)

                        Case Else
                            '数字和中文符号
                            If InStr(WFS.KeyWords.Str_圈和罗马数字, lsStr) > 0 Then
                                ' Circled or Roman numerals, and numeric characters followed by a
                                ' separator, are marked as possible headings.
                                Call Title_标识提示(lsRange, 1, 0, WdColorIndex.wdPink)
                            ElseIf InStr(WFS.KeyWords.Str_数字和中文符号, lsStr) > 0 _
                                And InStr(WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, .Characters(2).Text) > 0 Then
                                Call Title_标识提示(lsRange, 1, 0, WdColorIndex.wdPink)

                                '最后判断 续上表
                            ElseIf .Characters.Count <= 8 And (.Characters.First.Text = WFS.表格_续上表.Str_特征字符串(0) Or .Characters.First.Text = "续") Then
                                ' Short paragraphs of at most 8 characters that start with the
                                ' first character of the continued-table feature string, or with
                                ' 续, get the continued-table format instead.
                                Call Auto_段落样式_设置(lsRange, 0, WFS.表格_续上表)
                            Else
                                '开始缩小范围，排除不含有的关键字
                                '中间文字区域包含“如图3所示”之类关键字的段落，主要是图中文字的处理
                                If 表或图 = WFS.C_R3.Str_表 Then
                                    ' The range tested is the single character just before the
                                    ' keyword. With 关键字位置 = 1 it spans Start - 1 to Start, the
                                    ' character before this range. When that character is in the
                                    ' exclusion set, the paragraph is logged as a warning and
                                    ' marked pink instead of styled.
                                    If InStr(WFS.KeyWords.Str_表名排除字符, WFS.W0.Range(.Start + 关键字位置 - 2, .Start + 关键字位置 - 1).Text) = 0 Then
                                        Call Auto_段落样式_设置(lsRange, 0, 使用格式)

                                    Else
                                        '记录添加
                                        WFS.mController.排版ListView(WFS.Cout_PB, "{异常}", (.Information(WdInformation.wdActiveEndPageNumber)).ToString, _
                                                .Text, _
                                            "未处理，该编号包含排除词组，可能不是标题，可以：①手工检查，②取消该段落中的敏感字，如，见下表", "", 4, WFS.Col_警告颜色)
                                        Call Title_标识提示(lsRange, 0, 3, WdColorIndex.wdPink)
                                    End If
                                Else
                                    ' Same test for figures, using the figure exclusion set.
                                    If InStr(WFS.KeyWords.Str_图名排除字符, WFS.W0.Range(.Start + 关键字位置 - 2, .Start + 关键字位置 - 1).Text) = 0 Then
                                        Call Auto_段落样式_设置(lsRange, 0, 使用格式)

                                    Else
                                        '记录添加
                                        WFS.mController.排版ListView(WFS.Cout_PB, "{异常}", (.Information(WdInformation.wdActiveEndPageNumber)).ToString, _
                                                .Text, _
                                            "未处理，该编号包含排除词组，可能不是标题，可以：①手工检查，②取消该段落中的敏感字，如，见下表", "", 4, WFS.Col_警告颜色)
                                        Call Title_标识提示(lsRange, 0, 3, WdColorIndex.wdPink)
                                    End If
                                End If
                            End If
                    End Select


                    ' Centering is considered only when WFS.PreviousObj was recorded at this same
                    ' start position. For tables, both the recorded and the current format must be
                    ' one of the three table-caption formats; for figures only the recorded format
                    ' is checked.
                    If WFS.PreviousObj.intStart = lsrngPR1.Start Then

                        If WFS.PreviousObj.Style使用格式.Name = "中文_表标题" Or WFS.PreviousObj.Style使用格式.Name = "表格_副标题栏2" Or WFS.PreviousObj.Style使用格式.Name = "表格_副标题栏1" Then

                            If 使用格式.Name = "中文_表标题" Or 使用格式.Name = "表格_副标题栏2" Or 使用格式.Name = "表格_副标题栏1" Then
                                ' Characters(Count - 1) is the character before the last one, so a
                                ' table caption whose text ends in 表 there is centered when the
                                ' option is on.
                                If lsrngPR1.Characters(.Characters.Count - 1).Text = "表" And WFS.C_表格与图形处理.主标题以表结尾时强制居中 Then
                                    lsrngPR1.ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphCenter
                                End If
                            End If

                        ElseIf WFS.PreviousObj.Style使用格式.Name = "中文_图标题" Then
                            ' The same rule for figure captions ending in 图, under its own
                            ' centering option.
                            If lsrngPR1.Characters(.Characters.Count - 1).Text = "图" And WFS.C_表格与图形处理.主标题以图结尾时强制居中 Then
                                lsrngPR1.ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphCenter
                            End If
                        End If

                    End If

                Else

                    '记录添加
                    WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{过长}", (lsrngPR1.Information(WdInformation.wdActiveEndPageNumber)).ToString, lsrngPR1.Text, _
                              "未处理，因为段落长度{" & .Characters.Count - 1 & "}≥{" & 使用格式.Len_判断长度 & "}，可以：①手工检查，②关闭{ " & 使用格式.Str_特征字符串 & " }识别，③参数中修改判断长度！", "", _
                                4, WFS.Col_未处理颜色)

                End If

            End With

        Catch ex As Exception
            ' Error rows carry code 7 and the warning colour, while the rows logged above use 4.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", (lsRange.Information(WdInformation.wdActiveEndPageNumber)).ToString, _
                lsRange.Text, _
              "Pro_表或图标题段落 中出现错误：" & ex.Message, "", 7, WFS.Col_警告颜色)

        End Try


    End Sub

#End Region '文档首行首字：中文标点符号等的检查处理


End Class
