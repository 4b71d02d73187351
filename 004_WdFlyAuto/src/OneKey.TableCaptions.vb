' Formats the caption paragraphs around each bordered table in the working range of a Word
' document. The paragraph directly above a table, and the one above that, are tested as a main
' title or subtitle, and the paragraph directly below is tested as a "制表" line. Auto_表格工具_表格标题和制表
' hands each table to 子程序_单表格标题和制表处理, which calls 指定段落表格标题处理 once for each candidate paragraph and
' caption kind. That function applies the style and then, depending on the chosen alignment, calls
' one of the two space-padding routines. WFS.PreviousObj carries the start of the last below-table
' paragraph from one table to the next, and whether it was styled, so that paragraph is not taken
' again as the next table's title.
Imports WdFlySet.Struct_自定义格式
Imports WdFlySet.Struct_符号格式
Imports WdFlySet.Struct_段落判断处理设置
Imports Microsoft.Office.Core
Imports System.Drawing
Imports WdFlyAuto.WD_ListObjects
Imports Microsoft.Office.Interop
Imports WPrint = Microsoft.Office.Interop.Word
Imports WdFlySet.ClsFunc

Partial Public Class OneKey

#Region "自动表格标题和制表"

    Private Sub Auto_表格工具_表格标题和制表()
        Dim I As Integer
        Dim tCount_表格 As Integer

        Dim mTables As Word.Tables

        ' Clears the carried-over state so the first table is never compared with a paragraph
        ' recorded in an earlier run.
        WFS.PreviousObj.BolTableLastRow_IsDo = False
        WFS.PreviousObj.intTableLastRow_Title = 0
        '判断选择区域，设置处理范围
        mTables = WFS.C_选择区域.Rng_选择范围.Tables
        If (WFS.Chk_限于选定区域 Or WFS.Chk_一键处理) Then '选择区域处理（含整篇处理）
            I = WFS.C_选择区域.Rng_前部范围.Tables.Count
            tCount_表格 = WFS.C_选择区域.Rng_前部范围.Tables.Count + WFS.C_选择区域.Rng_选择范围.Tables.Count
            '注意数量修正
            If tCount_表格 > Me.WFS.W0.Range.Tables.Count Then
                tCount_表格 = Me.WFS.W0.Range.Tables.Count
                I -= 1 '不含被分割的第一个表格或末尾的文本框
            End If
        Else
            ' Whole-document mode numbers tables from 1, but the loop below still walks the tables
            ' of Rng_选择范围.
            I = 0
            tCount_表格 = Me.WFS.W0.Range.Tables.Count
        End If
        WFS.mController.SetPercent(0)
        WFS.mController.Display("表格标题和制表...共{" & tCount_表格 - I & "}表格")
        For Each mT1 As Word.Table In mTables
            I += 1
            Try
                If WFS.mController.Running = True Then
                    WFS.mController.SetPercent(CInt(I / tCount_表格 * 100))
                Else
                    ' A stopped controller ends the whole pass at once, and the tables not yet
                    ' reached are left untouched.
                    WFS.mController.Completed(True)
                    Exit Sub
                End If

                子程序_单表格标题和制表处理(mT1, I)

            Catch ex As Exception
                ' The table index is written with the error message, so the failing table can be
                ' found in the report.
                WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", I.ToString, "发生在表格标题和制表行", ex.Message & "", "", 7, WFS.Col_警告颜色)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Styles the caption paragraphs of one table. It may add an empty paragraph after the table,
    ''' or before the paragraph above it, so that the lookups below always find a neighbour. It then
    ''' reads two paragraphs above the table and one below, and leaves the result of the below
    ''' lookup in WFS.PreviousObj.
    ''' </summary>
    Private Sub 子程序_单表格标题和制表处理(ByVal 表格 As Word.Table, ByVal Cout_表格计数 As Integer)
        Dim rng_表格标题前部, rng_表格标题后部 As Word.Range

        Dim Fc_Tab, Fc_Hz As Integer
        Dim Rng_上一行首段落, Rng_上一行尾段落, Rng_下一行首段落 As Word.Range

        With 表格
            ' A table with no top border is treated as a borderless layout table; it is logged and
            ' left alone.
            If .Borders(Word.WdBorderType.wdBorderTop).LineStyle = Word.WdLineStyle.wdLineStyleNone Then
                WFS.mController.排版ListView(WFS.Cout_PB, "表格", Cout_表格计数.ToString, "行{" & .Rows.Count & "}×列{" & .Columns.Count & "}", "未处理，因为是虛边框表格", "", 5, WFS.Col_未处理颜色)
                Exit Sub
            End If

            ' Collapsed ranges at the first and last positions of the table. They serve only as
            ' starting points for Previous and Next.
            rng_表格标题前部 = Me.WFS.W0.Range(.Range.Start, .Range.Start)
            rng_表格标题后部 = Me.WFS.W0.Range(.Range.End - 1, .Range.End - 1)

            ' A table that starts the document has no paragraph above it, so only the references
            ' are cleared.
            If rng_表格标题前部.Start > Me.WFS.W0.Range.Start Then
                ' When the table ends within two characters of the document end, a paragraph mark
                ' is added after it so that Next has a paragraph to return. The end range is then
                ' built again.
                If rng_表格标题后部.End + 2 >= Me.WFS.W0.Range.End Then
                    Me.WFS.W0.Range(.Range.End, .Range.End).InsertAfter(vbCr)
                    rng_表格标题后部 = Me.WFS.W0.Range(.Range.End - 1, .Range.End - 1)
                End If
                '获取一行内容
                Rng_上一行首段落 = rng_表格标题前部.Previous.Paragraphs(1).Range

                ' If the paragraph above is the first one in the document, there is nothing before
                ' it for the second lookup. An empty paragraph is therefore inserted in front, and
                ' both ranges are read again.
                If Rng_上一行首段落.Start = Me.WFS.W0.Range.Start Then
                    Rng_上一行首段落.InsertBefore(vbCr)
                    rng_表格标题前部 = Me.WFS.W0.Range(.Range.Start, .Range.Start)
                    Rng_上一行首段落 = rng_表格标题前部.Previous.Paragraphs(1).Range
                End If

                ' Fc_Tab and Fc_Hz are the start positions of the two paragraphs above. They are
                ' compared with the recorded start of the previous table's below paragraph.
                Rng_上一行尾段落 = Rng_上一行首段落.Previous.Paragraphs(1).Range
                Rng_下一行首段落 = rng_表格标题后部.Next.Paragraphs(1).Range
                Fc_Tab = Rng_上一行首段落.Start
                Fc_Hz = Rng_上一行尾段落.Start

                With Me.WFS
                    ' The paragraphs above are tried only when the nearer one starts after the
                    ' recorded paragraph, or when that paragraph was not styled. This keeps the
                    ' previous table's "制表" line from being styled again as this table's title
                    ' when the two tables are close together.
                    If Fc_Tab > .PreviousObj.intTableLastRow_Title Or (Not .PreviousObj.BolTableLastRow_IsDo) Then
                        ' More than one character means the paragraph holds text besides its
                        ' paragraph mark.
                        If Rng_上一行首段落.Characters.Count > 1 Then '段落中存在判断标识文字
                            ' The table keyword at the first character, or at the last one before
                            ' the paragraph mark, marks a main title, and only that style is
                            ' tried.
                            If Rng_上一行首段落.Characters.First.Text = Me.WFS.C_R3.Str_表 Or Rng_上一行首段落.Characters(Rng_上一行首段落.Characters.Count - 1).Text = Me.WFS.C_R3.Str_表 Then
                                If 指定段落表格标题处理(.C_表格与图形处理.Bol_表格主标题处理, Rng_上一行首段落, Split(WFS.C_R3.Str_表, ","), Me.WFS.中文_表标题, .C_表格与图形处理.表格主标题对齐方式, Split(Me.WFS.表格_单位.Str_特征字符串, ","), False) Then
                                End If
                            Else '副标题1 副标题2
                                ' Otherwise subtitle 1, then main title, then subtitle 2 are tried
                                ' in that order. The ElseIf chain stops at the first call that
                                ' returns True.
                                If 指定段落表格标题处理(.C_表格与图形处理.Bol_表格副标题1处理, Rng_上一行首段落, Split(WFS.表格_副标题栏1.Str_特征字符串, ","), Me.WFS.表格_副标题栏1, Me.WFS.C_表格与图形处理.表格副标题1对齐方式, Split(Me.WFS.表格_单位.Str_特征字符串, ","), False) Then
                                ElseIf 指定段落表格标题处理(.C_表格与图形处理.Bol_表格主标题处理, Rng_上一行首段落, Split(WFS.C_R3.Str_表, ","), Me.WFS.中文_表标题, .C_表格与图形处理.表格主标题对齐方式, Split(Me.WFS.表格_单位.Str_特征字符串, ","), False) Then

                                ElseIf 指定段落表格标题处理(.C_表格与图形处理.Bol_表格副标题2处理, Rng_上一行首段落, Split(WFS.表格_副标题栏2.Str_特征字符串, ","), Me.WFS.表格_副标题栏2, Me.WFS.C_表格与图形处理.表格副标题2对齐方式, Split(Me.WFS.表格_单位.Str_特征字符串, ","), False) Then
                                End If
                            End If
                        End If
                        '----处理上一行尾段 副标题2或主标题
                        If Rng_上一行尾段落.Characters.Count > 1 And .C_表格与图形处理.Bol_表格副标题2处理 Then
                            ' The second paragraph above is tried only when its last character is
                            ' not in the subtitle 2 end-punctuation list. It must also start after
                            ' the recorded paragraph, start the document, or follow an unstyled
                            ' recorded paragraph.
                            If InStr(WFS.表格_副标题栏2.Str_段尾标点, Rng_上一行尾段落.Characters(Rng_上一行尾段落.Characters.Count - 1).Text) = 0 And (Fc_Hz > .PreviousObj.intTableLastRow_Title Or Fc_Hz = 0 Or (Not .PreviousObj.BolTableLastRow_IsDo)) Then '非段尾标点并且要求行列号递进
                                ' A keyword at either end tries the main title only. Otherwise
                                ' subtitle 2 is tried, and the main title is the last attempt.
                                If Rng_上一行尾段落.Characters.First.Text = Me.WFS.C_R3.Str_表 Or Rng_上一行尾段落.Characters(Rng_上一行尾段落.Characters.Count - 1).Text = Me.WFS.C_R3.Str_表 Then '段落中存在判断标识文字
                                    If 指定段落表格标题处理(.C_表格与图形处理.Bol_表格主标题处理, Rng_上一行尾段落, Split(WFS.C_R3.Str_表, ","), Me.WFS.中文_表标题, .C_表格与图形处理.表格主标题对齐方式, Split(Me.WFS.表格_单位.Str_特征字符串, ","), False) Then
                                    End If
                                ElseIf 指定段落表格标题处理(.C_表格与图形处理.Bol_表格副标题2处理, Rng_上一行尾段落, Split(WFS.表格_副标题栏2.Str_特征字符串, ","), Me.WFS.表格_副标题栏2, Me.WFS.C_表格与图形处理.表格副标题2对齐方式, Split(Me.WFS.表格_单位.Str_特征字符串, ","), False) Then
                                Else
                                    指定段落表格标题处理(.C_表格与图形处理.Bol_表格主标题处理, Rng_上一行尾段落, Split(WFS.C_R3.Str_表, ","), Me.WFS.中文_表标题, .C_表格与图形处理.表格主标题对齐方式, Split(Me.WFS.表格_单位.Str_特征字符串, ","), False)
                                End If
                            End If
                        End If
                    End If

                    '-----制表-----制表前空对象段落等 '-----完成对下一行表格标题解析，避免首行的"表1"制表
                    If 指定段落表格标题处理(.C_表格与图形处理.Bol_表格制表处理, Rng_下一行首段落, Split(WFS.表格_制表栏.Str_特征字符串, ","), Me.WFS.表格_制表栏, .C_表格与图形处理.表格制表对齐方式, Split(Me.WFS.表格_单位.Str_特征字符串, ","), False) Then
                        ' When the line below is styled as a "制表" line, the table's last row is
                        ' selected and KeepWithNext is set on it. Word then keeps that row and the
                        ' line on the same page. Shrinking the range by one character leaves the
                        ' end-of-row mark out of the format change.
                        rng_表格标题后部.Select()
                        With Me.WFS.oWORD.Selection
                            .SelectRow()
                            With .Range
                                .SetRange(.Start, .End - 1)
                                .ParagraphFormat.KeepWithNext = True
                            End With
                        End With
                        ' This flag tells the next table whether the recorded position may block
                        ' its title lookup.
                        .PreviousObj.BolTableLastRow_IsDo = True
                    Else
                        .PreviousObj.BolTableLastRow_IsDo = False
                    End If
                    ' Recorded even when nothing was styled. The next table honours it only while
                    ' BolTableLastRow_IsDo is True.
                    .PreviousObj.intTableLastRow_Title = Rng_下一行首段落.Start '记录本行序号
                End With
            End If
            rng_表格标题前部 = Nothing
            rng_表格标题后部 = Nothing
            Rng_上一行首段落 = Nothing
            Rng_上一行尾段落 = Nothing
            Rng_下一行首段落 = Nothing
        End With
    End Sub

    ''' <summary>
    ''' Tries to style one paragraph as a caption of the given kind. It returns False when
    ''' processing is off, when the paragraph is over the length limit, or when no usable keyword is
    ''' found. It returns True once a caption or unit style has been applied. Leading blanks are
    ''' deleted before the search, so they are gone even when it fails.
    ''' </summary>
    Private Function 指定段落表格标题处理(ByVal 允许处理 As Boolean, ByVal 待处理段落 As Word.Range, ByVal 标题关键字() As String, ByVal 标题格式 As WdFlySet.Struct_自定义格式, ByVal 标题对齐方式 As String, ByVal 单位关键字() As String, ByVal 公式处理 As Boolean) As Boolean
        If Not 允许处理 Then Return False

        Dim Fc_标题, Fc_单位 As Integer

        Dim Rng_待处理段落 As Word.Range

        Rng_待处理段落 = 待处理段落

        With Me.WFS
            ' The length check counts characters without the paragraph mark, and a limit of 0
            ' turns the check off. Example: with a limit of 20, a paragraph of 25 characters plus
            ' its mark is reported and left as it is. The page number comes from the current
            ' Selection, not from the paragraph.
            If 标题格式.Len_判断长度 <= 待处理段落.Characters.Count - 1 And 标题格式.Len_判断长度 > 0 Then
                .mController.排版ListView(.Cout_PB, 标题格式.Str_特征字符串, Me.WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, 待处理段落.Text, "未处理，因为段落长度{" & Rng_待处理段落.Characters.Count - 1 & "}≥{" & 标题格式.Len_判断长度 & "}，可以：①手工检查，②关闭{ " & 标题格式.Str_特征字符串 & " }识别，③参数中修改判断长度！", "", 4, Me.WFS.Col_未处理颜色)
                Return False
            End If
            ' Deletes up to 100 leading spaces or tabs one at a time. Any error ends the loop
            ' silently.
            Try
                Fc_标题 = 0
                '预先删除空格
                While (InStr(Me.WFS.KeyWords.Str_空格和制表符, Rng_待处理段落.Characters.First.Text)) > 0 And Fc_标题 < 100
                    Rng_待处理段落.Characters.First.Delete()
                    Fc_标题 += 1
                End While
            Catch
            End Try

            Fc_单位 = 0
            Fc_标题 = 0

            ' The search that allows spaces is tried first, and the plain search runs only when it
            ' returns 0. The result is used as a character index in the paragraph, with 0 meaning
            ' not found.
            Fc_标题 = 段落关键字判断_带空格(待处理段落, 标题关键字, True)
            If Fc_标题 = 0 Then
                Fc_标题 = 段落关键字判断(待处理段落, 标题关键字, True)
            End If

            指定段落表格标题处理 = False
            ' The caption style is applied as soon as the keyword is found. If the keyword sits in
            ' the last three characters, nothing after it needs alignment, so the function returns
            ' here. Example: in a 10-character paragraph, position 8 is greater than 10 - 3.
            If Fc_标题 > 0 And Not 公式处理 Then
                If Fc_标题 > Rng_待处理段落.Characters.Count - 3 Then '段落标题后无内容不间隔取消标题里层的标点符号
                    PRO_表或图标题段落(WFS.C_R3.Str_表, Fc_标题, 待处理段落, 标题格式)
                    指定段落表格标题处理 = True
                    Exit Function
                Else
                    PRO_表或图标题段落(WFS.C_R3.Str_表, Fc_标题, 待处理段落, 标题格式)
                    指定段落表格标题处理 = True
                End If
            End If

            ' Unit keywords are looked up only when unit handling is on; otherwise Fc_单位 stays 0.
            If .C_表格与图形处理.Bol_表格单位处理 And Not 公式处理 Then

                Fc_单位 = 段落关键字判断_带空格(待处理段落, 单位关键字, True)
                If Fc_单位 = 0 Then
                    Fc_单位 = 段落关键字判断(待处理段落, 单位关键字, True)
                End If

            End If

            If Fc_标题 > 0 Then

                ' A unit found after the second character gets the unit font from its keyword to
                ' the paragraph end. The unit alignment setting then decides how the gap before
                ' the unit is padded.
                If Fc_单位 > 2 Then
                    Dim wdRng As Word.Range
                    wdRng = Me.WFS.W0.Range(Rng_待处理段落.Start + Fc_单位 - 1, Rng_待处理段落.End)
                    wdRng.Font = Me.WFS.表格_单位.Word_Font
                    Me.WFS.mController.排版ListView(Me.WFS.Cout_PB, Me.WFS.表格_单位.Str_特征字符串, Me.WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, wdRng.Text, "√，段落后部的单位独立处理", "", 111, Me.WFS.表格_单位.Color_颜色)

                    If Me.WFS.C_表格与图形处理.表格单位对齐方式 = "整行对齐" Then
                        段落中间插入空格整行居中(待处理段落, Fc_单位)
                    ElseIf Me.WFS.C_表格与图形处理.表格单位对齐方式 = "标题居中" Then
                        段落中间插入空格使前部标题居中(待处理段落, Fc_单位)
                    End If
                    wdRng = Nothing
                ElseIf Fc_标题 > 2 Then
                    If 标题对齐方式 = "整行对齐" Then
                        段落中间插入空格整行居中(待处理段落, Fc_标题)
                    ElseIf 标题对齐方式 = "标题居中" Then
                        If Fc_标题 > 1 And Fc_标题 < Rng_待处理段落.Characters.Count - 1 Then
                            段落中间插入空格使前部标题居中(待处理段落, Fc_标题)
                        End If
                    End If
                ElseIf Fc_单位 = 1 Then
                    If Rng_待处理段落.Characters.Count <= Me.WFS.表格_单位.Len_判断长度 Then
                        Auto_段落样式_设置(待处理段落, 0, Me.WFS.表格_单位) '--加段落格式设置
                    End If
                End If

                指定段落表格标题处理 = True
            Else
                ' With no title keyword, a unit paragraph is styled only when the unit starts the
                ' paragraph and the paragraph fits the limit. Any other case is reported as
                ' untouched, and False is returned.
                If Fc_单位 > 0 Then
                    If Rng_待处理段落.Characters.Count <= Me.WFS.表格_单位.Len_判断长度 And Fc_单位 = 1 Then
                        Auto_段落样式_设置(待处理段落, 0, Me.WFS.表格_单位)
                        指定段落表格标题处理 = True
                        Exit Function
                    Else
                        .mController.排版ListView(.Cout_PB, Me.WFS.表格_单位.Str_特征字符串, Me.WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, 待处理段落.Text, "未处理，因为段落长度{" & Rng_待处理段落.Characters.Count - 1 & "}<={" & Me.WFS.表格_单位.Len_判断长度 & "}（且不含标题关键字的独立单位必须位于段首），可以：①手工检查，②关闭{ " & 标题格式.Str_特征字符串 & " }识别，③参数中修改判断长度！", "", 4, Me.WFS.Col_未处理颜色)
                    End If
                End If

                Return 指定段落表格标题处理
            End If

        End With
    End Function


    ''' <summary>
    ''' Makes the paragraph fill exactly one line. Right alignment is set, then blanks are added
    ''' inside the blank run before the keyword until the line would wrap, and one blank is taken
    ''' back. This leaves the front text at the left and the rest at the right margin. If the
    ''' paragraph already wraps, blanks are removed instead. It acts only when a space or tab comes
    ''' before the keyword and the keyword is neither the first nor the last character.
    ''' </summary>
    Private Sub 段落中间插入空格整行居中(ByVal 待处理段落 As Word.Range, ByVal 关键字位置 As Integer)
        Dim A As String

        Dim Word_Range As Word.Range

        Dim Space_Before, I, P, P2, Temp1 As Integer

        Dim RC As Boolean

        Dim Rng_待处理段落 As Word.Range

        Rng_待处理段落 = 待处理段落

        With Rng_待处理段落
            If 关键字位置 > 1 And 关键字位置 < .Characters.Count - 1 Then
                A = .Characters(关键字位置 - 1).Text
                If InStr(Me.WFS.KeyWords.Str_空格和制表符, .Characters(关键字位置 - 1).Text) > 0 Then
                    .ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphRight
                    .ParagraphFormat.WordWrap = 0
                    Word_Range = Me.WFS.W0.Range(.Start + 关键字位置 - 1, .End - 1) '选择标题后所有文本

                    ' Space_Before ends at one more than the length of the blank run before the
                    ' keyword. Example: a keyword at 10 with blanks at 8 and 9 gives 3, so index
                    ' 关键字位置 - Space_Before + 1 = 8 is the first blank of the run.
                    Space_Before = 1
                    While InStr(Me.WFS.KeyWords.Str_空格和制表符, .Characters(关键字位置 - Space_Before).Text) > 0
                        Space_Before += 1
                    End While '计算标题之前的空格数

                    ' P and P2 are the line numbers of the first character and the paragraph mark,
                    ' and they differ once the paragraph wraps. The selection is left on the
                    ' paragraph mark, so later reads of P2 follow that mark.
                    .Characters.First.Select()

                    P = CInt(Me.WFS.oWORD.Selection.Information(Word.WdInformation.wdFirstCharacterLineNumber))

                    .Characters.Last.Select()
                    P2 = CInt(Me.WFS.oWORD.Selection.Information(Word.WdInformation.wdFirstCharacterLineNumber))

                    I = 0
                    RC = False
                    ' Each pass inserts one blank after the first blank of the run. The loop stops
                    ' on a wrap or after 100 passes.
                    While P2 = P And .ComputeStatistics(Word.WdStatistic.wdStatisticLines) = 1 And I < 100
                        .Characters(关键字位置 - Space_Before + 1).InsertAfter(Space(1))
                        P2 = CInt(Me.WFS.oWORD.Selection.Information(Word.WdInformation.wdFirstCharacterLineNumber))
                        RC = True
                        I += 1
                    End While

                    ' The last inserted blank caused the wrap, so one blank is deleted to bring
                    ' the paragraph back to a single line.
                    If RC Then
                        .Characters(关键字位置 - Space_Before + 2).Text = ""
                    ElseIf P2 <> P And InStr(Me.WFS.KeyWords.Str_空格和制表符, .Characters(关键字位置 - 1).Text) > 0 Then
                        While (P2 <> P) And (.ComputeStatistics(Word.WdStatistic.wdStatisticLines)) > 1
                            If InStr(Me.WFS.KeyWords.Str_空格和制表符, .Characters(关键字位置 - 2).Text) > 0 Then
                                .Characters(关键字位置 - 1).Select()
                                .Characters(关键字位置 - 1).Text = ""
                                关键字位置 -= 1
                            Else
                                If P2 <> P Then
                                    ' When only one blank is left before the keyword, doubled
                                    ' blanks in the text before it are removed instead. The scan
                                    ' runs from the end backwards so that lower indexes stay
                                    ' valid, and it stops once the paragraph is one line again.
                                    Word_Range.SetRange(.Start, .Start + 关键字位置 - 2)
                                    For Temp1 = Word_Range.Characters.Count To 2 Step -1
                                        If InStr(Me.WFS.KeyWords.Str_空格和制表符, .Characters(Temp1).Text) > 0 And InStr(Me.WFS.KeyWords.Str_空格和制表符, .Characters(Temp1 - 1).Text) > 0 Then
                                            .Characters(Temp1).Text = ""
                                            P2 = CInt(Me.WFS.oWORD.Selection.Information(Word.WdInformation.wdFirstCharacterLineNumber))
                                            If P2 = P Or .ComputeStatistics(Word.WdStatistic.wdStatisticLines) = 1 Then
                                                Exit For
                                            End If
                                        End If
                                    Next
                                End If
                                Exit While
                            End If
                            P2 = CInt(Me.WFS.oWORD.Selection.Information(Word.WdInformation.wdFirstCharacterLineNumber))
                        End While
                    End If

                    Word_Range = Nothing
                End If
            End If
        End With
        待处理段落 = Nothing
    End Sub


    ''' <summary>
    ''' Centres the text before the keyword while the paragraph stays right aligned. Inserting
    ''' blanks in the gap moves that text left, and deleting them moves it right. It acts under the
    ''' same conditions as the full-line routine. With more than two text columns, only the
    ''' alignment and wrap settings change.
    ''' </summary>
    Private Sub 段落中间插入空格使前部标题居中(ByVal 待处理段落 As Word.Range, ByVal 关键字位置 As Integer)
        Dim Space_Before, I, P, P2 As Integer

        Dim RC As Boolean
        Dim 原空格数 As Single
        Dim Word_Range As Word.Range
        Dim Rng_待处理段落 As Word.Range

        Rng_待处理段落 = 待处理段落

        With Rng_待处理段落
            If (关键字位置 > 1 And 关键字位置 < .Characters.Count - 1) AndAlso (InStr(Me.WFS.KeyWords.Str_空格和制表符, .Characters(关键字位置 - 1).Text) > 0) Then
                .ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphRight
                .ParagraphFormat.WordWrap = 0
                Word_Range = Me.WFS.W0.Range(.Start + 关键字位置 - 1, .End - 1) '选择标题后所有文本

                .Characters.First.Select()
                ' P is the left edge of the paragraph and P2 the left edge of the first blank
                ' after the front text, so 计数 = P2 - P is the width of that text. 原空格数 holds the
                ' page width.
                P = CInt(Me.WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))

                Space_Before = 1
                While InStr(Me.WFS.KeyWords.Str_空格和制表符, .Characters(关键字位置 - Space_Before).Text) > 0
                    Space_Before += 1
                End While '计算标题之前的空格数

                .Characters(关键字位置 - Space_Before + 1).Select()
                P2 = CInt(Me.WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))

                I = 0
                RC = False
                原空格数 = Me.WFS.oWORD.Selection.Sections(1).PageSetup.PageWidth
                Dim 计数 As Single = P2 - P
                '计算节的左右边距
                If Me.WFS.oWORD.Selection.Sections(1).PageSetup.TextColumns.Count = 1 Then '未分栏
                    Dim 左 As Single = Me.WFS.oWORD.Selection.Sections(1).PageSetup.LeftMargin
                    Dim 右 As Single = Me.WFS.oWORD.Selection.Sections(1).PageSetup.RightMargin
                    ' With one column, the target end of the title is page width / 2 + 计数 / 2 +
                    ' (left - right) / 2. Example: a page width of 595 with margins of 90 and 72
                    ' gives 边 = 9 and a centre of 306.5. A title 100 points wide should then end
                    ' at 356.5, so blanks are added while P2 lies right of that point.
                    Dim 边 As Single = (左 - 右) / 2
                    While P2 > 原空格数 / 2 + (计数) / 2 + 边 And I < 100
                        .Characters(关键字位置 - Space_Before + 1).InsertAfter(Space(1))
                        P2 = CInt(Me.WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                        RC = True
                        I += 1
                    End While
                    ' When no blank was added and the title ends left of the target, blanks are
                    ' deleted one at a time while another blank follows. The loop stops when the
                    ' title reaches the target or when only one blank would remain.
                    If Not RC And InStr(Me.WFS.KeyWords.Str_空格和制表符, .Characters(关键字位置 - Space_Before + 1).Text) > 0 Then
                        While P2 < 原空格数 / 2 + (计数) / 2 + 边
                            If InStr(Me.WFS.KeyWords.Str_空格和制表符, .Characters(关键字位置 - Space_Before + 2).Text) > 0 Then
                                .Characters(关键字位置 - Space_Before + 1).Text = ""
                                P2 = CInt(Me.WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                            Else
                                Exit While
                            End If
                        End While
                    End If
                ElseIf Me.WFS.oWORD.Selection.Sections(1).PageSetup.TextColumns.Count = 2 Then '分栏

                    ' For two columns, the paragraph's column is chosen by whether P lies past
                    ' half the page width. The target is then a quarter or three quarters of the
                    ' page width plus half the title width, shifted by half the nearer margin less
                    ' a quarter of the column spacing.
                    Dim 左 As Single = Me.WFS.oWORD.Selection.Sections(1).PageSetup.LeftMargin / 2 - Me.WFS.oWORD.Selection.Sections(1).PageSetup.TextColumns.Spacing / 4
                    Dim 右 As Single = Me.WFS.oWORD.Selection.Sections(1).PageSetup.RightMargin / 2 - Me.WFS.oWORD.Selection.Sections(1).PageSetup.TextColumns.Spacing / 4

                    If P > 原空格数 / 2 Then
                        While P2 > 原空格数 * 3 / 4 + (计数) / 2 - 右
                            .Characters(关键字位置 - Space_Before + 1).InsertAfter(Space(1))
                            P2 = CInt(Me.WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                            RC = True
                            I += 1
                            ' The two-column insert loops stop after just over 100 passes. The
                            ' matching delete loops have no count limit but end once no second
                            ' blank follows.
                            If I > 100 Then
                                Exit While
                            End If
                        End While
                        If Not RC And InStr(Me.WFS.KeyWords.Str_空格和制表符, .Characters(关键字位置 - Space_Before + 1).Text) > 0 Then
                            While P2 < 原空格数 * 3 / 4 + (计数) / 2 - 右
                                If InStr(Me.WFS.KeyWords.Str_空格和制表符, .Characters(关键字位置 - Space_Before + 2).Text) > 0 Then
                                    .Characters(关键字位置 - Space_Before + 1).Text = ""
                                    P2 = CInt(Me.WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                                Else
                                    Exit While
                                End If
                            End While
                        End If
                    Else
                        While P2 > 原空格数 * 1 / 4 + (计数) / 2 + 左
                            .Characters(关键字位置 - Space_Before + 1).InsertAfter(Space(1))
                            P2 = CInt(Me.WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                            RC = True
                            I += 1
                            If I > 100 Then
                                Exit While
                            End If
                        End While
                        If Not RC And InStr(Me.WFS.KeyWords.Str_空格和制表符, .Characters(关键字位置 - Space_Before + 1).Text) > 0 Then
                            While P2 < 原空格数 * 1 / 4 + (计数) / 2 + 左
                                If InStr(Me.WFS.KeyWords.Str_空格和制表符, .Characters(关键字位置 - Space_Before + 2).Text) > 0 Then
                                    .Characters(关键字位置 - Space_Before + 1).Text = ""
                                    P2 = CInt(Me.WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                                Else
                                    Exit While
                                End If
                            End While
                        End If
                    End If
                End If

                Word_Range = Nothing
            End If
        End With
        待处理段落 = Nothing
    End Sub

#End Region

End Class
