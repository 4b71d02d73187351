' Controls how Word tables break across pages by setting or clearing the keep-with-next paragraph
' format on up to three paragraphs before a table, on its leading rows and on its last row, then
' writing one log row per table through WFS.mController.排版ListView. The field VS_表格分页_设置与下段同页
' picks the mode: True sets keep-with-next on caption-like paragraphs and header rows, False
' clears it on the table and the paragraphs before it. 子程序_单表格自动分页 calls 表格自动分页标题行设置 once per
' preceding paragraph and chains the calls by the length of the text each one returns.
' WFS.PreviousObj.intTableLastRow_Page is shared state: each call stores the start of the
' paragraph after the current table, and the next call skips paragraphs before that position, so
' tables are meant to be visited in document order.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic
Imports WdFlySet
Imports WdFlyAuto.Pub

Partial Public Class OneKey

    ''' <summary>
    ''' Mode switch read by both methods: True sets keep-with-next on captions, header rows and
    ''' possibly the last row; False clears it.
    ''' </summary>
    Private VS_表格分页_设置与下段同页 As Boolean
    '====================================================================
    Private Sub 子程序_单表格自动分页(ByVal 表格 As Word.Table, ByVal Cout_表格计数 As Integer)
        Dim MyP_start As Word.Range
        Dim MyP_end As Word.Range
        Dim i_Page_star As Integer
        Dim i_Page_end As Integer
        Dim MyKeyW() As String
        Dim MyP1 As Word.Range
        Dim MyP2 As Word.Range
        Dim MyP3 As Word.Range
        Dim MyP4 As Word.Range
        Dim str_标题行 As String
        Dim i_标题后正文_标题行 As Integer
        Dim i_行号 As Integer
        Dim 每页行数 As Integer
        Dim MyP5 As Word.Range

        With 表格
            ' Tables with no top border are not touched and are only logged as unprocessed.
            If .Borders(Word.WdBorderType.wdBorderTop).LineStyle = Word.WdLineStyle.wdLineStyleNone Then
                WFS.mController.排版ListView(WFS.Cout_PB, "表格", Cout_表格计数.ToString, "行{" & .Rows.Count & "}×列{" & .Columns.Count & "}", "未处理，因为是虛边框表格", "", 5, WFS.Col_未处理颜色)
            Else
                MyKeyW = Split(WFS.C_表格与图形处理.Str_表格自动分页标题关键字内容, ",") 'Str型替代Dic
                MyP_start = WFS.W0.Range(.Range.Start, .Range.Start)
                MyP_end = WFS.W0.Range(.Range.End - 1, .Range.End - 1)

                ' A table that begins at the very start of WFS.W0.Range has no paragraph before
                ' it, so nothing is changed and no log row is written.
                If MyP_start.Start = WFS.W0.Range.Start Then
                Else
                    ' When the table ends within two characters of the end, a paragraph mark is
                    ' added after it so that MyP_end.Next gives a paragraph for MyP4 and for the
                    ' last-row check. MyP_end is then rebuilt from the table's range.
                    If MyP_end.End + 2 >= WFS.W0.Range.End Then
                        MyP_end.InsertAfter(vbCr)
                        MyP_end = WFS.W0.Range(.Range.End - 1, .Range.End - 1)
                    End If
                    ' Walks back up to three paragraphs. At the start of the range the walk stops,
                    ' so MyP2 and MyP3 can be the same paragraph as MyP1.
                    MyP1 = MyP_start.Previous.Paragraphs(1).Range
                    If MyP1.Start = WFS.W0.Range.Start Then
                        MyP2 = MyP1
                        MyP3 = MyP1
                    Else
                        MyP2 = MyP1.Previous.Paragraphs(1).Range
                        If MyP2.Start = WFS.W0.Range.Start Then
                            MyP3 = MyP2
                        Else
                            MyP3 = MyP2.Previous.Paragraphs(1).Range
                        End If
                    End If
                    MyP4 = MyP_end.Next.Paragraphs(1).Range
                    str_标题行 = String.Empty

                    ' Paragraphs before the position stored for the previous table are skipped.
                    ' The chain goes on only while each call returned exactly 4 characters, such
                    ' as "前1段;" or "×1段;". Two such results joined give 8 characters, so length 8
                    ' lets the third paragraph be examined. An empty result or any longer message
                    ' stops the chain.
                    If MyP1.Start >= WFS.PreviousObj.intTableLastRow_Page And WFS.C_表格与图形处理.Int_表格自动分页标题最大段落数 > 0 Then
                        str_标题行 = 表格自动分页标题行设置(MyP1, MyKeyW, 1)
                        If MyP2.Start >= WFS.PreviousObj.intTableLastRow_Page And str_标题行.Length = 4 And WFS.C_表格与图形处理.Int_表格自动分页标题最大段落数 > 1 Then
                            str_标题行 = str_标题行 & 表格自动分页标题行设置(MyP2, MyKeyW, 2)
                            If MyP3.Start >= WFS.PreviousObj.intTableLastRow_Page And str_标题行.Length = 8 And WFS.C_表格与图形处理.Int_表格自动分页标题最大段落数 > 2 Then
                                str_标题行 = str_标题行 & 表格自动分页标题行设置(MyP3, MyKeyW, 3)
                            End If
                        End If
                    End If

                    ' Stored before this table's rows are changed, so the next table will not
                    ' re-examine paragraphs at or before this table's end.
                    WFS.PreviousObj.intTableLastRow_Page = MyP4.Start

                    If VS_表格分页_设置与下段同页 = True Then
                        If WFS.C_表格与图形处理.Int_表格自动分页表格内设置行数 > 0 Then
                            ' The selection must be inside the table for
                            ' Information(wdMaximumNumberOfRows) to give the row count used as the
                            ' loop bound.
                            .Range.Characters(1).Select()

                            每页行数 = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdMaximumNumberOfRows))
                            i_标题后正文_标题行 = 1
                            For i_行号 = 1 To 每页行数
                                Try

                                    ' The first Int_表格自动分页表格内设置行数 rows get keep-with-next. The row
                                    ' is selected and the range is shortened by one character so
                                    ' the end-of-row mark is left out. Later rows that still carry
                                    ' keep-with-next are cleared, and the loop stops at the first
                                    ' row that is already False.
                                    If i_标题后正文_标题行 <= WFS.C_表格与图形处理.Int_表格自动分页表格内设置行数 Then
                                        表格.Cell(i_行号, 1).Select()
                                        With WFS.oWORD.Selection
                                            .SelectRow()
                                            MyP5 = .Range
                                            MyP5.SetRange(.Start, .End - 1)
                                            MyP5.ParagraphFormat.KeepWithNext = True
                                        End With
                                        str_标题行 = str_标题行 & i_行号 & "行;"
                                        i_标题后正文_标题行 = i_标题后正文_标题行 + 1
                                    Else
                                        If .Cell(i_行号, 1).Range.ParagraphFormat.KeepWithNext = False Then
                                            Exit For
                                        Else
                                            .Cell(i_行号, 1).Range.ParagraphFormat.KeepWithNext = False
                                            str_标题行 = str_标题行 & "×" & i_行号 & "行;"
                                            i_标题后正文_标题行 = i_标题后正文_标题行 + 1
                                        End If
                                    End If
                                Catch
                                End Try
                            Next
                            ' The page of the table end is read after the row changes, because
                            ' those changes can move the table.
                            i_Page_end = MyP_end.Information(Word.WdInformation.wdActiveEndPageNumber)
                            With WFS.oWORD.Selection
                                ' The last row is cleared first. It is then set again only when
                                ' the paragraph after the table looks like a note attached to the
                                ' table.
                                MyP_end.Select()
                                .SelectRow()
                                MyP5 = .Range
                                MyP5.SetRange(.Start, .End - 1)
                                MyP5.ParagraphFormat.KeepWithNext = False
                                With MyP5
                                    ' A following paragraph qualifies only if its first character
                                    ' appears in Str_图表前后注释特征 and it has fewer than 160
                                    ' characters.
                                    If InStr(WFS.KeyWords.Str_图表前后注释特征, MyP_end.Next.Paragraphs(1).Range.Characters(1).Text, CompareMethod.Text) > 0 And MyP_end.Next.Paragraphs(1).Range.Characters.Count < 160 Then
                                        Select Case MyP_end.Next.Paragraphs(1).Range.Characters(1).Text
                                            Case "资" : If InStr(MyP_end.Next.Paragraphs(1).Range.Text, "资料", CompareMethod.Text) = 1 Then .ParagraphFormat.KeepWithNext = True
                                            Case "数" : If InStr(MyP_end.Next.Paragraphs(1).Range.Text, "数据", CompareMethod.Text) = 1 Then .ParagraphFormat.KeepWithNext = True
                                            Case "说" : If InStr(MyP_end.Next.Paragraphs(1).Range.Text, "说明", CompareMethod.Text) = 1 Then .ParagraphFormat.KeepWithNext = True
                                            Case "上" : If InStr(MyP_end.Next.Paragraphs(1).Range.Text, "上表", CompareMethod.Text) = 1 Then .ParagraphFormat.KeepWithNext = True
                                            Case "制" : If InStr(MyP_end.Next.Paragraphs(1).Range.Text, "制表", CompareMethod.Text) = 1 Then .ParagraphFormat.KeepWithNext = True
                                            Case "填" : If InStr(MyP_end.Next.Paragraphs(1).Range.Text, "填表", CompareMethod.Text) = 1 Then .ParagraphFormat.KeepWithNext = True

                                            Case "N", "n" : If InStr(MyP_end.Next.Paragraphs(1).Range.Text, "Note", CompareMethod.Text) = 1 Then .ParagraphFormat.KeepWithNext = True
                                            ' For 注, 附 and 例, the last row is kept with the note
                                            ' unless the second character is in the matching
                                            ' exclusion list. For brackets the test uses
                                            ' Str_字母数字和中文符号.
                                            Case "注" : If InStr(WFS.KeyWords.Str_注后排除字符, MyP_end.Next.Paragraphs(1).Range.Characters(2).Text, CompareMethod.Text) = 0 Then .ParagraphFormat.KeepWithNext = True
                                            Case "附" : If InStr(WFS.KeyWords.Str_附后排除字符, MyP_end.Next.Paragraphs(1).Range.Characters(2).Text, CompareMethod.Text) = 0 Then .ParagraphFormat.KeepWithNext = True
                                            Case "例" : If InStr(WFS.KeyWords.Str_例后排除字符, MyP_end.Next.Paragraphs(1).Range.Characters(2).Text, CompareMethod.Text) = 0 Then .ParagraphFormat.KeepWithNext = True
                                            Case "（", "("
                                                If InStr(WFS.KeyWords.Str_字母数字和中文符号, MyP_end.Next.Paragraphs(1).Range.Characters(2).Text, CompareMethod.Text) = 0 Then .ParagraphFormat.KeepWithNext = True
                                            ' Any other qualifying first character keeps the last
                                            ' row with the next paragraph only if that paragraph
                                            ' is not itself keep-with-next.
                                            Case Else
                                                If MyP_end.Next.Paragraphs(1).Range.ParagraphFormat.KeepWithNext = False Then .ParagraphFormat.KeepWithNext = True
                                        End Select
                                    End If
                                End With
                            End With
                            i_Page_star = MyP_start.Information(Word.WdInformation.wdActiveEndPageNumber)
                            ' Each successful row moves the counter one step with i_行号. For
                            ' example, with a setting of 2, rows 1 and 2 succeed (counter 3) and
                            ' row 3 is already False, so the loop exits with both at 3. If a row
                            ' threw an error, the counter lags behind i_行号, and the log asks for a
                            ' manual check of merged cells.
                            If i_行号 > i_标题后正文_标题行 Then
                                ' The log goes under "表格" when start and end pages match and under
                                ' "跨页表格" when they differ, each with its own code and colour.
                                If i_Page_end = i_Page_star Then
                                    WFS.mController.排版ListView(WFS.Cout_PB, "表格", Cout_表格计数.ToString, "页{" & i_Page_end & "}有合并单元，请人工确认", str_标题行, "", 24, WFS.Col_表格颜色)
                                Else
                                    WFS.mController.排版ListView(WFS.Cout_PB, "跨页表格", Cout_表格计数.ToString, "页{" & i_Page_star & "-" & i_Page_end & "}有合并单元，请人工确认", str_标题行, "", 4, WFS.Col_警告颜色)
                                End If
                            Else
                                If i_Page_end = i_Page_star Then
                                    WFS.mController.排版ListView(WFS.Cout_PB, "表格", Cout_表格计数.ToString, "页{" & i_Page_end & "}表格自动分页", str_标题行, "", 24, WFS.Col_表格颜色)
                                Else
                                    WFS.mController.排版ListView(WFS.Cout_PB, "跨页表格", Cout_表格计数.ToString, "页{" & i_Page_star & "-" & i_Page_end & "}表格自动分页", str_标题行, "", 4, WFS.Col_警告颜色)
                                End If
                            End If
                        Else
                            ' With an in-table row setting of 0, every paragraph of the table,
                            ' including its last row, is kept with the next one.
                            .Range.ParagraphFormat.KeepWithNext = True
                            i_Page_end = MyP_end.Information(Word.WdInformation.wdActiveEndPageNumber)
                            i_Page_star = MyP_start.Information(Word.WdInformation.wdActiveEndPageNumber)
                            If i_Page_end = i_Page_star Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "表格", Cout_表格计数.ToString, "页{" & i_Page_end & "}全表格自动分页", str_标题行 & "全表", "", 24, WFS.Col_表格颜色)
                            Else
                                WFS.mController.排版ListView(WFS.Cout_PB, "跨页表格", Cout_表格计数.ToString, "页{" & i_Page_star & "-" & i_Page_end & "}全表格自动分页", str_标题行 & "全表", "", 4, WFS.Col_警告颜色)

                            End If
                        End If
                    Else
                        ' Clearing mode: the whole table loses keep-with-next. The preceding
                        ' paragraphs were already cleared by 表格自动分页标题行设置.
                        .Range.ParagraphFormat.KeepWithNext = False
                        With WFS.oWORD.Selection
                            i_Page_end = MyP_end.Information(Word.WdInformation.wdActiveEndPageNumber)
                            i_Page_star = MyP_start.Information(Word.WdInformation.wdActiveEndPageNumber)
                        End With

                        If i_Page_end = i_Page_star Then
                            WFS.mController.排版ListView(WFS.Cout_PB, "表格", Cout_表格计数.ToString, "页{" & i_Page_end & "}清除 与下段同页（包括表前" & WFS.C_表格与图形处理.Int_表格自动分页标题最大段落数 & "段落及表格）", str_标题行 & "×表", "", 24, WFS.Col_未处理颜色)
                        Else
                            WFS.mController.排版ListView(WFS.Cout_PB, "跨页表格", Cout_表格计数.ToString, "页{" & i_Page_star & "-" & i_Page_end & "}清除 与下段同页（包括表前" & WFS.C_表格与图形处理.Int_表格自动分页标题最大段落数 & "段落及表格）", str_标题行 & "×表", "", 4, WFS.Col_警告颜色)

                        End If

                    End If
                End If
            End If
        End With
    End Sub
    '=======================================================================
    Private Function 表格自动分页标题行设置(ByVal 待处理段落 As Word.Range, ByVal 标题关键字() As String, ByVal 段落序号 As Integer) As String
        ' Examines one paragraph before a table and returns a short status fragment that the
        ' caller appends to its log text and also uses to decide whether to look further back.
        Dim Chr_First As String
        Dim Lng_AscW_EN_First As Integer
        Dim MyRtn As String
        Dim Int_标题行所包含的关键字的个数 As Integer

        With 待处理段落
            Chr_First = .Characters.First.Text
            ' Asc uses the ANSI code page, so double-byte characters give the negative values used
            ' in the Case lists below.
            Lng_AscW_EN_First = Asc(Chr_First)
            ' Cleared first, so the paragraph ends up keep-with-next only when the checks further
            ' down set it again.
            .ParagraphFormat.KeepWithNext = False
            Select Case VS_表格分页_设置与下段同页
                Case False
                    ' In clearing mode the result is always "×n段;", 4 characters for 段落序号 1 to 3,
                    ' so the caller keeps clearing up to its maximum paragraph count.
                    MyRtn = "×" & 段落序号.ToString & "段;"
                    Return MyRtn
                Case Is = True
                    Select Case Lng_AscW_EN_First
                        '常规
                        Case 13 '空白行
                            MyRtn = "前" & 段落序号.ToString & "段为空;"
                            Return MyRtn
                        Case 12, 14 '段前分页符
                            MyRtn = "前" & 段落序号.ToString & "段含分隔符;"
                            Return MyRtn
                            '插入对象
                        Case 1, 47, 21 '前一段包含图形   21为人工添加的空格改样式
                            MyRtn = "前" & 段落序号.ToString & "段含图形;"
                            Return MyRtn
                        Case 63 '项目符号
                            MyRtn = "前" & 段落序号.ToString & "段含项目符号;"
                            Return MyRtn
                        Case 16 To 32, 255, -24156, -24159 '特殊
                            MyRtn = "前" & 段落序号.ToString & "段含特殊字符;"
                            Return MyRtn
                        Case -10334 : MyRtn = "前" & 段落序号.ToString & "段含 注;"
                            Return MyRtn
                            '表格
                        Case -13074, -10554
                            ' When the second character does not match, no other Case is tried,
                            ' and the paragraph falls through to the length and keyword checks
                            ' below.
                            If .Characters(2).Text = WFS.C_R3.Str_表 Then  '填表、制表
                                MyRtn = "前" & 段落序号.ToString & "段含 填(制)表;"
                                Return MyRtn
                            End If
                        ' The value also appears in the list further down, but only this first
                        ' matching Case runs. A paragraph whose second character is not 料 falls
                        ' through.
                        Case -10294
                            If .Characters(2).Text = "料" Then  '资料表
                                MyRtn = "前" & 段落序号.ToString & "段含 资料;"
                                Return MyRtn
                            End If
                        Case 42, -23638, 35, -23645, 95, -23585, 45, 30, -24150, -22460, -22108, -22107, -23635, -23554, 126, -24149, -10294, -15921, -16204, -11084
                            MyRtn = "前" & 段落序号.ToString & "段含特殊符号;"
                            Return MyRtn
                    End Select
                    ' Only paragraphs with fewer than 160 characters are candidates, so longer
                    ' paragraphs return an empty string. Those with fields or inline shapes return
                    ' the 含图形或域 message.
                    If .Characters.Count < 160 Then
                        If .Fields.Count = 0 And .InlineShapes.Count = 0 Then
                            ' The character just before the paragraph mark must not appear in
                            ' WFS.C_章与节.标点_序号检查.
                            If InStr(WFS.C_章与节.标点_序号检查, .Characters(.Characters.Count - 1).Text) = 0 Then
                                .Select()
                                ' The paragraph is selected so Word can report whether it lies
                                ' inside a table; paragraphs inside a table return an empty
                                ' string.
                                If CType(WFS.oWORD.Selection.Information(Word.WdInformation.wdWithInTable), Boolean) = False Then '表内不处理
                                    If WFS.C_表格与图形处理.Bol_表格自动分页标题包含关键字 = True Then

                                        ' When keyword matching is on, keep-with-next is set only
                                        ' if 段落关键字判断 counts at least one of the keywords split
                                        ' from Str_表格自动分页标题关键字内容.
                                        Int_标题行所包含的关键字的个数 = 段落关键字判断(待处理段落, 标题关键字, True)
                                        If Int_标题行所包含的关键字的个数 > 0 Then
                                            .ParagraphFormat.KeepWithNext = True
                                            ' "前n段;" is the only 4-character result in setting
                                            ' mode, and it is the one that lets the caller move on
                                            ' to the paragraph before this one.
                                            MyRtn = "前" & 段落序号.ToString & "段;"
                                            Return MyRtn
                                        Else
                                            MyRtn = "前" & 段落序号.ToString & "段无关键字;"
                                            Return MyRtn
                                        End If
                                    Else
                                        .ParagraphFormat.KeepWithNext = True
                                        MyRtn = "前" & 段落序号.ToString & "段;"
                                        Return MyRtn
                                    End If
                                End If
                            End If
                        Else
                            MyRtn = "前" & 段落序号.ToString & "段含图形或域;"
                            Return MyRtn
                        End If
                    End If
            End Select
        End With
        ' Reached when no rule applied. The empty result has length 0, which ends the caller's
        ' chain of preceding paragraphs.
        MyRtn = String.Empty
        Return MyRtn
    End Function

End Class  'OneKey
