' Clears leading spaces and special characters from paragraphs at the end of tables and from the
' paragraph right after each table. It works from the start of the chosen region up to the
' paragraph after the last table in that region. It runs a wildcard Find through the live Word
' Selection and jumps between tables with the Browser. Each hit is passed to 子程序_单个段落的处理, and a
' progress bar shows the page position while the user can cancel.
Imports Word = Microsoft.Office.Interop.Word
Partial Public Class Getready
    ''' <summary>
    ''' Holds the Word Selection during the routine and is set to Nothing at the end.
    ''' </summary>
    Dim Pri_SelectRange As Object '选择范围的RANGE
    Dim WFS As WdFlySet.ClsSet
#Region "段首空格－清除"
    ''' <summary>
    ''' 段首空格－⑤
    ''' </summary>
    Private Sub 子程序_清空表格及尾段段首空格(ByVal 空格和特殊字符 As String, ByVal 特殊字符 As String)
        Dim Rng_单独段落, Rng_表格结尾, end_Rng As Word.Range
        Dim Lng_单独段落开始_Start, Num_表格最后一个Index As Integer
        Dim Var_结尾 As Object

        WFS.mController.Display("清段首特殊字符3/3...")

        Pri_SelectRange = WFS.oWORD.Selection
        ' Collapses the selection to the region start so the first table browse and Find begin
        ' there.
        WFS.C_选择区域.Rng_开始点.Select()

        ' The last table's document index is the tables before the region plus those inside it;
        ' for example, 2 before and 3 inside gives 5.
        Num_表格最后一个Index = WFS.C_选择区域.Rng_前部范围.Tables.Count + WFS.C_选择区域.Rng_选择范围.Tables.Count '新的表格里面得到
        If WFS.C_选择区域.Rng_选择范围.Tables.Count = 0 Then Exit Sub '这个就是默认整片的所有表头
        ' Clamps the index to the document's table count; for example, 5 with only 4 tables
        ' becomes 4.
        If Num_表格最后一个Index > WFS.W0.Range.Tables.Count Then
            Num_表格最后一个Index = WFS.W0.Range.Tables.Count
        End If

        ' If the table is not at the document end, the limit is the paragraph after it; otherwise
        ' it is the table's own last paragraph, since no next paragraph exists.
        If WFS.W0.Tables(Num_表格最后一个Index).Range.Paragraphs.Last.Range.End < WFS.W0.Range.End Then
            end_Rng = WFS.W0.Tables(Num_表格最后一个Index).Range.Paragraphs.Last.Next.Range
        Else
            end_Rng = WFS.W0.Tables(Num_表格最后一个Index).Range.Paragraphs.Last.Range
        End If
        '—————————————————特殊段落单独处理的过程——————————————–
        Var_结尾 = Pri_SelectRange
        WFS.oWORD.Application.Browser.Target = Word.WdBrowseTarget.wdBrowseTable
        ' Moves the selection held by Var_结尾 into the next table, so Rng_表格结尾 is the paragraph
        ' following that table.
        WFS.oWORD.Application.Browser.Next()

        Rng_表格结尾 = Var_结尾.Tables(1).Range.Paragraphs.Last.Next.Range '找到表格结尾的一段
        Var_结尾.Find.ClearFormatting()
        With Var_结尾.Find
            ' Matches one character from the given set followed by any two characters.
            .Text = "[" & 空格和特殊字符 & "]??" '特殊
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindStop
            .Format = False
            .MatchCase = False
            .MatchWholeWord = False
            .MatchAllWordForms = False
            .MatchSoundsLike = False
            .MatchWildcards = True
        End With
        ' Stops at the first failed search or at a hit ending past end_Rng.
        While Var_结尾.Find.Execute And Var_结尾.end <= end_Rng.End
            Try
                If WFS.mController.Running Then
                    ' The percentage is the current page over the total pages; for example, page 3
                    ' of 12 gives 25.
                    WFS.mController.SetPercent(CInt(Var_结尾.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(Var_结尾.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100)
                Else
                    ' The user cancelled, so the Find text is cleared before reporting completion.
                    Var_结尾.Find.ClearFormatting()
                    Var_结尾.Find.text = ""
                    WFS.mController.Completed(True)
                    Exit Sub
                End If

                If WFS.Chk_限于选定区域 Then
                    If Var_结尾.InRange(WFS.C_选择区域.Rng_选择范围) = False Then Exit While '选择不能被选择区域全包括
                End If

                ' The hit lies at or before the current table's tail, so its paragraph is
                ' processed and the selection steps down one paragraph.
                If Var_结尾.end <= Rng_表格结尾.End Then
                    Rng_单独段落 = Var_结尾.Paragraphs(1).Range
                    子程序_单个段落的处理(Rng_单独段落, 特殊字符, WFS.Col_表格颜色)
                    Lng_单独段落开始_Start = Var_结尾.Start
                    Var_结尾.MoveDown(Unit:=Word.WdUnits.wdParagraph, Count:=1, Extend:=Word.WdMovementType.wdMove)
                    ' Ends the loop if moving down made no progress, which prevents an endless
                    ' loop at the document end.
                    If Var_结尾.Start <= Lng_单独段落开始_Start Then '位置没有变化的时候
                        Exit While
                    End If '向下直到位置没有变化
                Else
                    If Var_结尾.Information(Word.WdInformation.wdWithInTable) Then
                        ' The hit is inside a later table, so the tail limit moves to the
                        ' paragraph after that table.
                        Rng_表格结尾 = WFS.oWORD.Selection.Tables(1).Range.Paragraphs.Last.Next.Range
                        Rng_单独段落 = Var_结尾.Paragraphs(1).Range
                        子程序_单个段落的处理(Rng_单独段落, 特殊字符, WFS.Col_表格颜色)
                        Lng_单独段落开始_Start = Var_结尾.Start
                        Var_结尾.MoveDown(Unit:=Word.WdUnits.wdParagraph, Count:=1, Extend:=Word.WdMovementType.wdMove)
                        If Var_结尾.Start <= Lng_单独段落开始_Start Then
                            Exit While
                        End If '向下直到位置没有变化
                    Else
                        Rng_单独段落 = Var_结尾.Paragraphs(1).Range
                        子程序_单个段落的处理(Rng_单独段落, 特殊字符, WFS.Col_表格颜色)
                        Lng_单独段落开始_Start = Var_结尾.Start
                        ' The hit is outside any table, so the selection jumps to the next table;
                        ' if it did not advance, no table follows.
                        WFS.oWORD.Application.Browser.Target = Word.WdBrowseTarget.wdBrowseTable

                        WFS.oWORD.Application.Browser.Next()
                        '中间可能多了一个表格
                        If Var_结尾.Start <= Lng_单独段落开始_Start Then
                            Exit While
                        Else
                            Rng_表格结尾 = WFS.oWORD.Selection.Tables(1).Range.Paragraphs.Last.Next.Range
                        End If
                    End If
                End If
            Catch ex As Exception
                ' Any COM or Find error ends the loop quietly.
                Exit While
            End Try

        End While '不断寻找还有那些符合换的地方：先在第一个结尾处理同事缩小表格的范围
        ' Clears the Find settings so later searches do not reuse this wildcard text.
        Var_结尾.Find.ClearFormatting()
        Var_结尾.Find.text = ""
        Var_结尾 = Nothing
        Pri_SelectRange = Nothing
        Rng_单独段落 = Nothing
    End Sub
#End Region
End Class
