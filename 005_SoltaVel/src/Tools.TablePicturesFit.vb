' Three variants of one Word routine go through the tables that hold inline pictures, either in
' the whole document or only in the selection. When such a table breaks across exactly two pages,
' the routine shrinks its pictures and logs each outcome to the controller's list view. All three
' variants follow the same path: read the text-area height from the page setup, loop over the
' tables with progress and cancel checks, set keep-with-next on the table except its last row,
' leave tables with no outer border alone, then compare the start and end page numbers. They
' differ in how they decide and how they shrink. Page geometry is cached per section and is read
' again only when a table's end falls in a different section.
Imports Microsoft.Office.Interop
Imports VB = Microsoft.VisualBasic
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Microsoft.Office.Interop.Word
Imports WdFlySet.ClsSet
Imports ss = System.Collections.Specialized.StringCollection
Imports System.Runtime.InteropServices
Partial Public Class Tools
#Region "Word"


    ''' <summary>
    ''' First variant, which repeats a configurable scale step until the table fits on one page. On
    ''' Error Resume Next lets execution go past any failing Word call, so a failed step leaves its
    ''' variables as they were and no error is logged.
    ''' </summary>
    Private Sub Tools_图形裁剪_自动调整表格内的图片()
        On Error Resume Next
        Dim CI As Integer
        Dim RCount As Integer, RTC As Integer
        Dim A_Table As Table
        Dim rTables As Tables
        Dim Rng As Range, R1 As Range
        Dim rowStartPosition As Single
        Dim rowEndPosition As Single
        Dim TotalCount As Integer

        ' Start of the section whose page setup is cached; later tables are compared against it so
        ' the margins are read again only on a section change.
        Dim m_sectionStart As Long = WFS.W0.Sections.Item(1).Range.Start
        Dim ActivePageHeight As Single, ActivePageWidth As Single
        With WFS.W0.Sections.Item(1).PageSetup
            ' Text-area height is the page height minus the top and bottom margins, e.g. 842 − (72
            ' + 72) = 698; this value drives the two-page test below.
            ActivePageHeight = .PageHeight - (.TopMargin + .BottomMargin)
            ActivePageWidth = .PageWidth - (.LeftMargin + .RightMargin)
        End With

        '当前选择的文字和段落
        If WFS.Chk_限于选定区域 = False Then
            ' With the checkbox off, every table in the document is processed; otherwise only the
            ' tables inside the current selection.
            rTables = WFS.W0.Tables
        Else
            Rng = WFS.oWORD.Selection.Range
            rTables = Rng.Tables
        End If
        ' Counted once before the loop; with zero tables the loop body never runs, so the percent
        ' division is never reached.
        TotalCount = rTables.Count
        WFS.mController.SetPercent(0)
        WFS.mController.设置总完成量("请最小化Word以提高速度")

        For Each A_Table In rTables
            CI = CI + 1
            ' Percent is the table index over the total, e.g. table 3 of 12 gives 25. When the
            ' controller is no longer running, the run is marked completed and the method returns,
            ' and tables already handled stay changed.
            If WFS.mController.Running Then WFS.mController.SetPercent(CI / TotalCount * 100) Else WFS.mController.Completed(True) : Exit Sub
            WFS.mController.Display("自动调整表格内的图片...共{" & TotalCount & "}表格")

            With A_Table
                ' Text of the paragraph just before the table, checked as a possible caption.
                Dim strBefore As String = .Range.Paragraphs.First.Previous.Range.Text
                ' The caption test needs text shorter than the configured length (any length when
                ' that setting is 0) that contains the configured table word or one of three fixed
                ' characters. A match gets KeepWithNext so a page break cannot separate the
                ' caption from its table.
                If strBefore.Length < WFS.中文_表标题.Len_判断长度 Or WFS.中文_表标题.Len_判断长度 = 0 Then
                    If InStr(strBefore, WFS.C_R3.Str_表) > 0 Or InStr(strBefore, "证") > 0 Or InStr(strBefore, "资") > 0 Or InStr(strBefore, "同") > 0 Then
                        .Range.Paragraphs.First.Previous.Range.ParagraphFormat.KeepWithNext = True
                    End If
                End If

                '表格内有图片才进行处理
                If .Range.InlineShapes.Count > 0 Then
                    ' KeepWithNext on every table paragraph makes Word move the table as one
                    ' block; the last row is cleared next so the chain does not pull in the text
                    ' after the table.
                    .Range.ParagraphFormat.KeepWithNext = True
                    ' Collapsed range one position before the table end lies in the last row;
                    ' selecting it and calling SelectRow selects that whole row.
                    R1 = WFS.W0.Range(.Range.End - 1, .Range.End - 1)
                    R1.Select()
                    With WFS.oWORD.Selection
                        .SelectRow()
                        .Range.ParagraphFormat.KeepWithNext = False '取消选定行内所有的行前分页
                    End With

                    ' When all four outer borders are none, this branch is empty and the table is
                    ' left without a log entry. Plain And evaluates all four border reads.
                    If _
                        .Borders(Word.WdBorderType.wdBorderLeft).LineStyle = Word.WdLineStyle.wdLineStyleNone And
                        .Borders(Word.WdBorderType.wdBorderRight).LineStyle = Word.WdLineStyle.wdLineStyleNone And
                        .Borders(Word.WdBorderType.wdBorderTop).LineStyle = Word.WdLineStyle.wdLineStyleNone And
                        .Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleNone _
                        Then
                    ElseIf .Range.InlineShapes.Count > 0 Then

                        ' Collapsed ranges at the table's first position and just inside its end.
                        ' Selecting each one and reading wdActiveEndPageNumber gives the start
                        ' page (RTC) and the end page (RCount).
                        Dim Range1 As Range = WFS.W0.Range(.Range.Start, .Range.Start)
                        Dim Range2 As Range = WFS.W0.Range(.Range.End - 1, .Range.End - 1)

                        Range1.Select()
                        RTC = WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber)
                        Range2.Select()
                        RCount = WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber)
                        ' Only the exact two-page case is adjusted, e.g. start page 5 and end page
                        ' 6.
                        If RCount = RTC + 1 Then '此规则是：表格跨2页
                            ' The selection is at the table end here, so the check uses the
                            ' section holding the table's end.
                            If m_sectionStart <> WFS.oWORD.Selection.Range.Sections(1).Range.Start Then
                                m_sectionStart = WFS.oWORD.Selection.Range.Sections(1).Range.Start
                                With WFS.oWORD.Selection.Range.Sections(1).PageSetup
                                    ActivePageHeight = .PageHeight - (.TopMargin + .BottomMargin)
                                    ActivePageWidth = .PageWidth - (.LeftMargin + .RightMargin)
                                End With
                            End If

                            ' Offsets from the page top: the first row on its start page and the
                            ' last row on its end page.
                            rowStartPosition = .Rows.Item(1).Range.Information(WdInformation.wdVerticalPositionRelativeToPage)
                            rowEndPosition = .Rows(.Rows.Count).Range.Information(WdInformation.wdVerticalPositionRelativeToPage)

                            ' Adjusted only when the two offsets add up to less than the text-area
                            ' height. For example, 150 + 250 = 400 against 698 is shrunk, while
                            ' 500 + 300 = 800 is logged for manual work.
                            If rowStartPosition + rowEndPosition < ActivePageHeight Then '1页或2页内都不够放

                                Dim I As Integer = 0
                                ' Configured percentage turned into a multiplier, e.g. a setting
                                ' of 95 gives 0.95 per pass.
                                Dim sizeinpoints As Single = My.Settings.VS_图形裁剪_表格内图片修整比例 / 100
                                ' The loop is entered with RCount = RTC + 1, so at least one pass
                                ' runs. Each pass shrinks every picture once and reads both page
                                ' numbers again.
                                Do While RCount <> RTC
                                    Dim Rng2 As InlineShape
                                    For Each Rng2 In .Range.InlineShapes
                                        Dim Tmp3 As Single, Tmp4 As Single
                                        ' Aspect ratio is locked so that setting Width also scales
                                        ' Height. If Height is still unchanged after that, it is
                                        ' scaled directly, so a picture always shrinks in both
                                        ' dimensions.
                                        Rng2.LockAspectRatio = Microsoft.Office.Core.MsoTriState.msoTrue
                                        Tmp3 = Rng2.Width
                                        Tmp4 = Rng2.Height
                                        Rng2.Width = Rng2.Width * sizeinpoints
                                        If Rng2.Height = Tmp4 Then
                                            Rng2.Height = Tmp4 * sizeinpoints
                                        End If
                                    Next
                                    ' Selects the same collapsed ranges again to see whether the
                                    ' start and the end now fall on the same page.
                                    Range1.Select()
                                    RTC = WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber)
                                    Range2.Select()
                                    RCount = WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber)
                                    I += 1
                                    If I > 16 Then Exit Do
                                Loop
                                ' Logs the per-pass factor and, in brackets, the number of passes;
                                ' ×0.95（3） means about 0.857 overall.
                                WFS.mController.排版ListView(WFS.Cout_PB, "表格", CI.ToString, "调整表格内图片", "√，调整比例：×" & sizeinpoints.ToString & "（" & I.ToString & "）", "",
                                                          24, WFS.Col_警告颜色)
                            Else
                                ' Tables that fail the sum test are only logged, with the
                                ' text-area height and both offsets.
                                WFS.mController.排版ListView(WFS.Cout_PB, "表格", CI.ToString,
                                                          "版心{" & ActivePageHeight & "}>表格开始位置{" & rowStartPosition & "}+表格结束位置{" & rowEndPosition & "}",
                                                          "未处理，表格第一页和最后一页幅度过大，请手工调整", "", 4, WFS.Col_表格颜色)
                            End If
                        ElseIf RCount = RTC Then
                        ElseIf RCount > RTC + 1 Then
                            ' Tables over three or more pages are only logged; single-page tables
                            ' take the empty branch above.
                            WFS.mController.排版ListView(WFS.Cout_PB, "表格", CI.ToString, "", "未处理，表格跨多页，请手工调整", "", 4, WFS.Col_重要颜色)
                        End If
                    Else
                        WFS.mController.排版ListView(WFS.Cout_PB, "表格", CI.ToString, "", "未处理，虛边框表格", "", 27, WFS.Col_未处理颜色)
                    End If
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Second variant: one fixed 95% shrink, applied only when the table starts high on its first
    ''' page. Structured error handling replaces Resume Next.
    ''' </summary>
    Private Sub bak1图形裁剪_自动调整表格内的图片()
        Dim CI As Integer
        Dim RCount As Integer, RTC As Integer
        Dim A_Table As Table
        Dim Rng As Tables
        Dim TotalCount As Integer

        Dim m_sectionStart As Long
        Dim ActivePageHeight As Single, ActivePageWidth As Single
        Try
            ' If the page setup cannot be read, the error is swallowed and the height stays 0, so
            ' every two-page table then fails the quarter test and is logged.
            Try
                m_sectionStart = WFS.W0.Sections.Item(1).Range.Start
                With WFS.W0.Sections.Item(1).PageSetup
                    ActivePageHeight = .PageHeight - (.TopMargin + .BottomMargin)
                    ActivePageWidth = .PageWidth - (.LeftMargin + .RightMargin)
                End With
            Catch
            End Try

            '当前选择的文字和段落
            If WFS.Chk_限于选定区域 = False Then
                Rng = WFS.W0.Tables
            Else
                Dim R1 As Range
                R1 = WFS.oWORD.Selection.Range
                Rng = R1.Tables
            End If
            TotalCount = Rng.Count
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("自动调整表格内的图片...共{" & TotalCount & "}表格")
            For Each A_Table In Rng
                CI += 1
                If WFS.mController.Running Then WFS.mController.SetPercent(CI / TotalCount * 100) Else WFS.mController.Completed(True) : Exit Sub
                With A_Table
                    '表格内有图片才进行处理
                    If .Range.InlineShapes.Count > 0 Then
                        .Range.ParagraphFormat.KeepWithNext = True
                        ' Selects the last row as a Row object and clears its KeepWithNext, so the
                        ' table is held together but not tied to the text after it.
                        .Rows.Last.Select()
                        WFS.oWORD.Selection.Range.ParagraphFormat.KeepWithNext = False '取消选定行内所有的行前分页

                        If _
                            .Borders(Word.WdBorderType.wdBorderLeft).LineStyle = Word.WdLineStyle.wdLineStyleNone And
                            .Borders(Word.WdBorderType.wdBorderRight).LineStyle = Word.WdLineStyle.wdLineStyleNone And
                            .Borders(Word.WdBorderType.wdBorderTop).LineStyle = Word.WdLineStyle.wdLineStyleNone And
                            .Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleNone _
                            Then
                        ElseIf .Range.InlineShapes.Count > 0 Then
                            ' Selecting the first row and then the last row and reading the page
                            ' of the active end gives the start and end pages.
                            .Rows.First.Select()
                            RTC = WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber)

                            .Rows.Last.Select()
                            RCount = WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber)
                            If RCount = RTC + 1 Then '此规则是：表格跨2页
                                ' Section refresh errors are swallowed, keeping the height from
                                ' the earlier section.
                                Try
                                    If m_sectionStart <> WFS.oWORD.Selection.Range.Sections(1).Range.Start Then
                                        m_sectionStart = WFS.oWORD.Selection.Range.Sections(1).Range.Start
                                        With WFS.oWORD.Selection.Range.Sections(1).PageSetup
                                            ActivePageHeight = .PageHeight - (.TopMargin + .BottomMargin)
                                            ActivePageWidth = .PageWidth - (.LeftMargin + .RightMargin)
                                        End With
                                    End If
                                Catch
                                End Try

                                Dim rowStartPosition0 As Single
                                rowStartPosition0 = .Rows.Item(1).Range.Information(WdInformation.wdVerticalPositionRelativeToPage)
                                ' Shrinks only when the first row starts within the top quarter of
                                ' the text area, e.g. with 698 the limit is 174.5, so a start at
                                ' 120 is shrunk and a start at 300 is logged.
                                If rowStartPosition0 < ActivePageHeight * 0.25 Then '如果表格在页的最上面或最下面，少于1/4，则不用缩小太多
                                    Dim sizeinpoints As Single
                                    ' A single pass with no second page check, so the table may
                                    ' still span two pages afterwards.
                                    sizeinpoints = 0.95

                                    Dim Rng2 As InlineShape
                                    ' Width and height are each multiplied by the same factor,
                                    ' which keeps the proportions without an aspect lock.
                                    For Each Rng2 In .Range.InlineShapes
                                        Dim Tmp3 As Single, Tmp4 As Single
                                        Tmp3 = Rng2.Width
                                        Tmp4 = Rng2.Height
                                        Rng2.Width = Tmp3 * sizeinpoints
                                        Rng2.Height = Tmp4 * sizeinpoints
                                    Next
                                    ' CInt(0.95 * 100) / 100 = 0.95: the factor is rounded to two
                                    ' decimals for the log.
                                    WFS.mController.排版ListView(WFS.Cout_PB, "表格", CI.ToString, "调整表格内图片",
                                                               "√，调整比例：×" & CInt(sizeinpoints * 100) / 100, "", 24, WFS.Col_警告颜色)
                                Else
                                    WFS.mController.排版ListView(WFS.Cout_PB, "表格", CI.ToString,
                                                               "版心高度{" & ActivePageHeight & "}，表格开始{" & rowStartPosition0 & "}", "未处理，表格高度超过版心过多，请手工调整",
                                                               "", 4, WFS.Col_未处理颜色)
                                End If
                            ElseIf RCount = RTC Then
                                ' Tables on one page jump to the end of the With block and the
                                ' next table is taken.
                                GoTo LEXIT0 '1页上，不用管
                            ElseIf RCount > RTC + 1 Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "表格", CI.ToString, "", "未处理，表格跨多页，请手工调整", "", 4, WFS.Col_未处理颜色)
                            End If
                        End If
                    End If
LEXIT0:
                End With
            Next
        Catch ex As Exception
            ' This Catch sits outside the For loop, so one exception stops all remaining tables
            ' and is logged once with its message.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误，请重启Word", "", "发生在自动调整表格内的图片中",
                                       ex.Message & "", "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>
    ''' Third variant: measures the table's height from row positions and scales all pictures by one
    ''' computed ratio.
    ''' </summary>
    Private Sub bak2图形裁剪_自动调整表格内的图片()
        Dim CI As Integer
        Dim RCount As Integer, RTC As Integer
        Dim A_Table As Table
        Dim Rng As Tables, Rng2 As Range
        Dim TotalCount As Integer
        Dim CurrentRowHeight As Single, NextRowHeight As Single, TotalRowHeight As Single
        Dim r As Integer

        Dim m_sectionStart As Long
        Dim ActivePageHeight As Single, ActivePageWidth As Single
        Try
            Try
                m_sectionStart = WFS.W0.Sections.Item(1).Range.Start
                With WFS.W0.Sections.Item(1).PageSetup
                    ActivePageHeight = .PageHeight - (.TopMargin + .BottomMargin)
                    ActivePageWidth = .PageWidth - (.LeftMargin + .RightMargin)
                End With
            Catch
            End Try

            '当前选择的文字和段落
            If WFS.Chk_限于选定区域 = False Then
                Rng = WFS.W0.Tables
            Else
                Dim R1 As Range
                R1 = WFS.oWORD.Selection.Range
                Rng = R1.Tables
            End If
            TotalCount = Rng.Count
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("自动调整表格内的图片...共{" & TotalCount & "}表格")
            For Each A_Table In Rng
                CI += 1
                If WFS.mController.Running Then WFS.mController.SetPercent(CI / TotalCount * 100) Else WFS.mController.Completed(True) : Exit Sub
                With A_Table
                    '表格内有图片才进行处理
                    If .Range.InlineShapes.Count > 0 Then
                        .Range.ParagraphFormat.KeepWithNext = True
                        .Rows.Last.Select()
                        WFS.oWORD.Selection.Range.ParagraphFormat.KeepWithNext = False '取消选定行内所有的行前分页

                        If _
                            .Borders(Word.WdBorderType.wdBorderLeft).LineStyle = Word.WdLineStyle.wdLineStyleNone And
                            .Borders(Word.WdBorderType.wdBorderRight).LineStyle = Word.WdLineStyle.wdLineStyleNone And
                            .Borders(Word.WdBorderType.wdBorderTop).LineStyle = Word.WdLineStyle.wdLineStyleNone And
                            .Borders(Word.WdBorderType.wdBorderBottom).LineStyle = Word.WdLineStyle.wdLineStyleNone _
                            Then
                        ElseIf .Range.InlineShapes.Count > 0 Then
                            .Rows.First.Select()
                            RTC = WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber)

                            .Rows.Last.Select()
                            RCount = WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber)
                            If RCount = RTC + 1 Then '此规则是：表格跨2页
                                Try
                                    If m_sectionStart <> WFS.oWORD.Selection.Range.Sections(1).Range.Start Then
                                        m_sectionStart = WFS.oWORD.Selection.Range.Sections(1).Range.Start
                                        With WFS.oWORD.Selection.Range.Sections(1).PageSetup
                                            ActivePageHeight = .PageHeight - (.TopMargin + .BottomMargin)
                                            ActivePageWidth = .PageWidth - (.LeftMargin + .RightMargin)
                                        End With
                                    End If
                                Catch
                                End Try

                                ' Each row's height is the top of the next row minus the top of
                                ' this row; for the last row, the position just after the table is
                                ' used instead.
                                TotalRowHeight = 0
                                For r = 1 To .Rows.Count '第一遍计算所有行高之和
                                    CurrentRowHeight = A_Table.Rows(r).Range.Information(WdInformation.wdVerticalPositionRelativeToPage)
                                    If r = A_Table.Rows.Count Then
                                        ' The table range collapsed to its end gives the position
                                        ' right after the last row.
                                        Rng2 = A_Table.Range
                                        Rng2.Collapse(WdCollapseDirection.wdCollapseEnd)
                                        NextRowHeight = Rng2.Information(WdInformation.wdVerticalPositionRelativeToPage)
                                    Else
                                        NextRowHeight = A_Table.Rows(r + 1).Range.Information(WdInformation.wdVerticalPositionRelativeToPage)
                                    End If
                                    ' A positive difference is the row height. A zero or negative
                                    ' one means the next row begins on the following page, where
                                    ' offsets restart near the top, or the row measured as zero
                                    ' high.
                                    If NextRowHeight > CurrentRowHeight Then
                                        TotalRowHeight += NextRowHeight - CurrentRowHeight '实际测试发现几乎是空行的时候，行高是0，比如都是虚边框的时候，or大图占满版心一行的时候
                                    Else
                                        ' Fallback: insert a temporary row below row r, read its
                                        ' top, add the difference, then delete that row. The For
                                        ' bound was fixed when the loop started, and the deletion
                                        ' restores the row count before the next r.
                                        A_Table.Rows(r).Range.Select()
                                        WFS.oWORD.Selection.InsertRowsBelow(1)
                                        Rng2 = A_Table.Rows(r + 1).Range
                                        NextRowHeight = Rng2.Information(WdInformation.wdVerticalPositionRelativeToPage)
                                        TotalRowHeight += NextRowHeight - CurrentRowHeight
                                        A_Table.Rows(r + 1).Delete()
                                    End If
                                Next


                                ' Three outcomes. A table up to 1× the text area should fit and is
                                ' only logged; above 1× and below 1.25× it is shrunk; at 1.25× or
                                ' more it is logged as too tall. With 698 the upper limit is
                                ' 872.5.
                                If TotalRowHeight < ActivePageHeight * 1.25 Then
                                    If TotalRowHeight > ActivePageHeight Then
                                        Dim sizeinpoints As Single
                                        ' Ratio of the text-area height to the table height, e.g.
                                        ' 698 / 800 = 0.8725, applied to the width and height of
                                        ' every picture in the table.
                                        sizeinpoints = ActivePageHeight / TotalRowHeight
                                        Dim Rng3 As InlineShape
                                        For Each Rng3 In .Range.InlineShapes
                                            Dim Tmp3 As Single, Tmp4 As Single
                                            Tmp3 = Rng3.Width
                                            Tmp4 = Rng3.Height
                                            Rng3.Width = Tmp3 * sizeinpoints
                                            Rng3.Height = Tmp4 * sizeinpoints
                                        Next
                                        ' For the log, CInt(87.25) / 100 gives 0.87.
                                        WFS.mController.排版ListView(WFS.Cout_PB, "表格", CI.ToString, "调整表格内图片",
                                                                   "√，调整比例：×" & CInt(sizeinpoints * 100) / 100,
                                                                   "",
                                                                   24, WFS.Col_警告颜色)
                                    Else
                                        ' The table height is at most the text-area height (e.g.
                                        ' 600 of 698) yet the table spans two pages, so it is left
                                        ' for manual work.
                                        WFS.mController.排版ListView(WFS.Cout_PB, "表格", CI.ToString,
                                                                   "版心高度{" & ActivePageHeight & "}，表格高度{" & TotalRowHeight & "}",
                                                                   "未处理，表格高度能够在一页放下，请手工调整",
                                                                   "", 1, WFS.Col_重要颜色)
                                    End If
                                Else
                                    WFS.mController.排版ListView(WFS.Cout_PB, "表格", CI.ToString,
                                                               "版心高度{" & ActivePageHeight & "}，表格高度{" & TotalRowHeight & "}", "未处理，表格高度超过版心过多，请手工调整",
                                                               "", 4, WFS.Col_未处理颜色)
                                End If
                            ElseIf RCount = RTC Then
                                ' Tables on one page skip straight to the next table.
                                GoTo LEXIT0 '1页上，不用管
                            ElseIf RCount > RTC + 1 Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "表格", CI.ToString, "", "未处理，表格跨多页，请手工调整", "", 4, WFS.Col_未处理颜色)
                            End If
                        End If
                    End If
LEXIT0:
                End With
            Next
        Catch ex As Exception
            ' Outer Catch: the first unhandled exception ends the run for all remaining tables and
            ' logs its message.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误，请重启Word", "", "发生在自动调整表格内的图片中",
                                       ex.Message & "", "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

#End Region
End Class
