Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop.Word.WdBorderType
Imports Microsoft.Office.Interop.Word.WdLineStyle
Imports Microsoft.Office.Interop.Word.WdColorIndex
Imports Microsoft.Office.Interop.Word.WdUnits

Partial Public Class OneKey
    Private Sub 单个表格边框处理(ByVal table0 As Table, ByVal 表格计数 As Integer)
        ' Any failing border assignment is skipped and the next one runs, so a table can end up
        ' with only some of its borders changed and no error reaches the caller.
        On Error Resume Next
        With table0
            ' With the consistency option off, borders are set straight from the settings and no
            ' table is ever reported.
            If WFS.C_表格与图形处理.边框线型不一致时不做处理 = False Then
                Select Case WFS.C_表格与图形处理.表格边框处理方式
                    Case "标准边框"
                        '   =============标准外边框处理
                        With table0
                            .Borders(wdBorderLeft).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型
                            .Borders(wdBorderRight).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型
                            .Borders(wdBorderTop).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型
                            .Borders(wdBorderBottom).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型

                            .Borders(wdBorderHorizontal).LineStyle = WFS.C_表格与图形处理.Word_表格内边框线型
                            .Borders(wdBorderVertical).LineStyle = WFS.C_表格与图形处理.Word_表格内边框线型
                            .Borders(wdBorderLeft).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                            .Borders(wdBorderRight).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                            .Borders(wdBorderTop).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                            .Borders(wdBorderBottom).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细

                            .Borders(wdBorderHorizontal).LineWidth = WFS.C_表格与图形处理.Word_表格内边框粗细
                            .Borders(wdBorderVertical).LineWidth = WFS.C_表格与图形处理.Word_表格内边框粗细
                        End With
                    ' Left and right are cleared; the inner horizontal and vertical lines still
                    ' take the configured inner style rather than being removed.
                    Case "三线边框"
                        With table0
                            .Borders(wdBorderLeft).LineStyle = wdLineStyleNone
                            .Borders(wdBorderRight).LineStyle = wdLineStyleNone
                            .Borders(wdBorderTop).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型
                            .Borders(wdBorderBottom).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型

                            .Borders(wdBorderHorizontal).LineStyle = WFS.C_表格与图形处理.Word_表格内边框线型
                            .Borders(wdBorderVertical).LineStyle = WFS.C_表格与图形处理.Word_表格内边框线型

                            .Borders(wdBorderTop).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                            .Borders(wdBorderBottom).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细

                            .Borders(wdBorderHorizontal).LineWidth = WFS.C_表格与图形处理.Word_表格内边框粗细
                            .Borders(wdBorderVertical).LineWidth = WFS.C_表格与图形处理.Word_表格内边框粗细
                        End With
                    Case "只处理外边框"
                        With table0
                            .Borders(wdBorderLeft).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型
                            .Borders(wdBorderRight).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型
                            .Borders(wdBorderTop).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型
                            .Borders(wdBorderBottom).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型

                            .Borders(wdBorderLeft).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                            .Borders(wdBorderRight).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                            .Borders(wdBorderTop).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                            .Borders(wdBorderBottom).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                        End With
                    Case "只处理内边框"
                        With table0
                            .Borders(wdBorderHorizontal).LineStyle = WFS.C_表格与图形处理.Word_表格内边框线型
                            .Borders(wdBorderVertical).LineStyle = WFS.C_表格与图形处理.Word_表格内边框线型

                            .Borders(wdBorderHorizontal).LineWidth = WFS.C_表格与图形处理.Word_表格内边框粗细
                            .Borders(wdBorderVertical).LineWidth = WFS.C_表格与图形处理.Word_表格内边框粗细
                        End With
                    Case Else
                End Select
            Else
                '表格边框类型分析，
                Select Case WFS.C_表格与图形处理.表格边框处理方式
                    Case "标准边框"
                        ' A True result means at least one outer side has no line, so the table is
                        ' highlighted and logged instead of changed.
                        If 表格外边框类型分析(table0) = False Then
                            With table0
                                .Borders(wdBorderLeft).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型
                                .Borders(wdBorderRight).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型
                                .Borders(wdBorderTop).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型
                                .Borders(wdBorderBottom).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型

                                .Borders(wdBorderLeft).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                                .Borders(wdBorderRight).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                                .Borders(wdBorderTop).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                                .Borders(wdBorderBottom).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                            End With
                            表格内边框处理(table0, 表格计数)
                        Else
                            ' Only the first character is highlighted, as a marker to find the
                            ' table; the log row carries its number and rows×columns.
                            table0.Range.Characters.First.HighlightColorIndex = wdPink
                            WFS.mController.排版ListView(WFS.Cout_PB, "表格", 表格计数.ToString, "行{" & table0.Rows.Count & "}×列{" & table0.Columns.Count & "}", "表格边框未处理，因为：表格边框类型不一致。可以：①手工调整；②关闭表格中：边框线型不一致时不做处理选项", "", 4, WFS.Col_警告颜色)
                        End If
                    Case "三线边框"
                        ' Only top and bottom are checked because left and right are cleared
                        ' regardless of their current state.
                        If 表格上下边框类型分析(table0) = False Then
                            With table0
                                .Borders(wdBorderLeft).LineStyle = wdLineStyleNone
                                .Borders(wdBorderRight).LineStyle = wdLineStyleNone
                                .Borders(wdBorderTop).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型
                                .Borders(wdBorderBottom).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型

                                .Borders(wdBorderTop).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                                .Borders(wdBorderBottom).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                            End With
                            表格内边框处理(table0, 表格计数)
                        Else
                            table0.Range.Characters.First.HighlightColorIndex = wdPink
                            WFS.mController.排版ListView(WFS.Cout_PB, "表格", 表格计数.ToString, "行{" & table0.Rows.Count & "}×列{" & table0.Columns.Count & "}", "表格边框未处理，因为：表格边框类型不一致。可以：①手工调整；②关闭表格中：边框线型不一致时不做处理选项", "", 4, WFS.Col_警告颜色)
                        End If
                    Case "只处理外边框"
                        If 表格外边框类型分析(table0) = False Then
                            With table0
                                .Borders(wdBorderLeft).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型
                                .Borders(wdBorderRight).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型
                                .Borders(wdBorderTop).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型
                                .Borders(wdBorderBottom).LineStyle = WFS.C_表格与图形处理.Word_表格外边框线型

                                .Borders(wdBorderLeft).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                                .Borders(wdBorderRight).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                                .Borders(wdBorderTop).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                                .Borders(wdBorderBottom).LineWidth = WFS.C_表格与图形处理.Word_表格外边框粗细
                            End With
                        Else
                            table0.Range.Characters.First.HighlightColorIndex = wdPink
                            WFS.mController.排版ListView(WFS.Cout_PB, "表格", 表格计数.ToString, "行{" & table0.Rows.Count & "}×列{" & table0.Columns.Count & "}", "表格外边框未处理，因为：表格外边框类型不一致。可以：①手工调整；②关闭表格中：边框线型不一致时不做处理选项", "", 4, WFS.Col_警告颜色)
                        End If
                    ' No outer check is done here; inner borders are checked only when setting
                    ' them fails.
                    Case "只处理内边框"
                        '动 态 处 理 内 边 框
                        表格内边框处理(table0, 表格计数)
                    Case Else
                End Select
            End If
        End With

    End Sub
    ''' <summary>
    ''' True when the left side is uniformly none, or when a mixed side has a cell with no line on
    ''' that edge. Four uniform sides with a line on the left give False.
    ''' </summary>
    Private Function BAK表格外边框类型分析(ByVal table0 As Table) As Boolean
        Dim yy_本函数有效性, yy1_本函数有效性, yy2_本函数有效性, yyb_本函数有效性 As WdLineStyle
        Dim y_本函数有效性, X1_本函数有效性, xl_本函数有效性, _
            Xy_本函数有效性, Yn_本函数有效性, _
            xyr_本函数有效性, xyt_本函数有效性, xyb_本函数有效性 As Integer

        With table0
            yy_本函数有效性 = .Borders(wdBorderLeft).LineStyle
            yy1_本函数有效性 = .Borders(wdBorderRight).LineStyle
            yy2_本函数有效性 = .Borders(wdBorderTop).LineStyle
            yyb_本函数有效性 = .Borders(wdBorderBottom).LineStyle

            ' A reading above 10000 is taken as styles that differ across cells; Word reports such
            ' a mixed value as wdUndefined.
            If yy_本函数有效性 < 10000 And yy1_本函数有效性 < 10000 And _
            yy2_本函数有效性 < 10000 And yyb_本函数有效性 < 10000 AndAlso _
                    yy_本函数有效性 = wdLineStyleNone Then
                BAK表格外边框类型分析 = True
            Else
                If yy_本函数有效性 > 10000 Then
                    X1_本函数有效性 = .Columns.Count
                    y_本函数有效性 = .Rows.Count
                    For xl_本函数有效性 = 1 To y_本函数有效性
                        If table0.Cell(xl_本函数有效性, 1).Borders(wdBorderLeft).LineStyle = wdLineStyleNone Then
                            BAK表格外边框类型分析 = True
                            Exit Function
                        End If
                    Next
                End If
                If yyb_本函数有效性 > 10000 Then
                    Xy_本函数有效性 = .Columns.Count
                    Yn_本函数有效性 = .Rows.Count
                    For xyb_本函数有效性 = 1 To Xy_本函数有效性
                        If table0.Cell(Yn_本函数有效性, xyb_本函数有效性).Borders(wdBorderBottom).LineStyle = wdLineStyleNone Then
                            BAK表格外边框类型分析 = True
                            Exit Function
                        End If
                    Next
                End If
                If yy1_本函数有效性 > 10000 Then
                    Xy_本函数有效性 = .Columns.Count
                    Yn_本函数有效性 = .Rows.Count
                    For xyr_本函数有效性 = 1 To Yn_本函数有效性
                        If table0.Cell(xyr_本函数有效性, Xy_本函数有效性).Borders(wdBorderRight).LineStyle = wdLineStyleNone Then
                            BAK表格外边框类型分析 = True
                            Exit Function
                        End If
                    Next
                End If
                If yy2_本函数有效性 > 10000 Then
                    X1_本函数有效性 = .Columns.Count
                    y_本函数有效性 = .Rows.Count
                    For xyt_本函数有效性 = 1 To X1_本函数有效性
                        If table0.Cell(1, xyt_本函数有效性).Borders(wdBorderTop).LineStyle = wdLineStyleNone Then
                            BAK表格外边框类型分析 = True
                            Exit Function
                        End If
                    Next
                End If
                BAK表格外边框类型分析 = False
            End If
        End With
    End Function
    ''' <summary>
    ''' True means at least one outer side reads as none; a mixed side does not count.
    ''' </summary>
    Private Function 表格外边框类型分析(ByVal table0 As Table) As Boolean
        With table0
            If (.Borders(wdBorderLeft).LineStyle = wdLineStyleNone Or _
            .Borders(wdBorderRight).LineStyle = wdLineStyleNone Or _
        .Borders(wdBorderTop).LineStyle = wdLineStyleNone Or _
                    .Borders(wdBorderBottom).LineStyle = wdLineStyleNone) Then
                表格外边框类型分析 = True
            Else
                表格外边框类型分析 = False
            End If
        End With
    End Function
    ''' <summary>
    ''' Widths are set before styles here. If any of these throws, the interior is analysed, and a
    ''' consistent table gets styles first, then widths.
    ''' </summary>
    Private Sub 表格内边框处理(ByVal table0 As Table, ByVal 表格计数 As Integer)
        With table0
            Try
                .Borders(wdBorderHorizontal).LineWidth = WFS.C_表格与图形处理.Word_表格内边框粗细
                .Borders(wdBorderVertical).LineWidth = WFS.C_表格与图形处理.Word_表格内边框粗细
                .Borders(wdBorderHorizontal).LineStyle = WFS.C_表格与图形处理.Word_表格内边框线型
                .Borders(wdBorderVertical).LineStyle = WFS.C_表格与图形处理.Word_表格内边框线型
            Catch
                ' False from the analysis means no real gap was found, so the settings are applied
                ' again.
                If 表格内边框类型分析(table0) = False Then
                    .Borders(wdBorderHorizontal).LineStyle = WFS.C_表格与图形处理.Word_表格内边框线型
                    .Borders(wdBorderVertical).LineStyle = WFS.C_表格与图形处理.Word_表格内边框线型

                    .Borders(wdBorderHorizontal).LineWidth = WFS.C_表格与图形处理.Word_表格内边框粗细
                    .Borders(wdBorderVertical).LineWidth = WFS.C_表格与图形处理.Word_表格内边框粗细

                Else
                    .Range.Characters.First.HighlightColorIndex = wdPink
                    WFS.mController.排版ListView(WFS.Cout_PB, "表格", 表格计数.ToString, "行{" & table0.Rows.Count & "}×列{" & table0.Columns.Count & "}", "表格内边框未处理，因为：表格内边框类型不一致。可以：①手工调整；②关闭表格中：边框线型不一致时不做处理选项", "", 4, WFS.Col_警告颜色)
                End If
            End Try
        End With
    End Sub
    ''' <summary>
    ''' True means the interior is treated as inconsistent and is left alone; the result starts as
    ''' False.
    ''' </summary>
    Private Function 表格内边框类型分析(ByVal table0 As Table) As Boolean
        Dim xa_本函数有效性, xb_本函数有效性 As WdLineStyle
        Dim t_Cells As Cells
        Dim t_Cell_Count, t_Cell_Cout As Integer
        Dim t_Cell As Cell
        With table0
            表格内边框类型分析 = False
            xa_本函数有效性 = .Borders(wdBorderHorizontal).LineStyle
            xb_本函数有效性 = .Borders(wdBorderVertical).LineStyle
            ' A uniform horizontal style of none counts as inconsistent. Two uniform styles with
            ' lines fall through every branch below and give False.
            If xa_本函数有效性 < 10000 And xb_本函数有效性 < 10000 AndAlso _
                    xa_本函数有效性 = wdLineStyleNone Then
                表格内边框类型分析 = True
            Else
                t_Cells = .Range.Cells
                t_Cell_Count = t_Cells.Count
                t_Cell_Cout = 0
                ' This runs before the mixed-style test, so any table over 600 cells reaching here
                ' is reported without a per-cell scan. Each scanned cell may move the Word
                ' selection.
                If t_Cell_Count > 600 Then
                    表格内边框类型分析 = True
                    Exit Function
                End If
                '判断单元格数目是否 过多，
                If xa_本函数有效性 > 10000 And xb_本函数有效性 > 10000 Then
                    For Each t_Cell In t_Cells
                        With t_Cell
                            If (.Borders(wdBorderTop).LineStyle = wdLineStyleNone Or _
                        .Borders(wdBorderBottom).LineStyle = wdLineStyleNone Or _
                        .Borders(wdBorderLeft).LineStyle = wdLineStyleNone Or _
                    .Borders(wdBorderRight).LineStyle = wdLineStyleNone) Then
                                ' A cell edge without a line counts only when the neighbour across
                                ' that edge also has none, so a line drawn on one side of the
                                ' shared edge is enough.
                                If 临近单元格边框确认(t_Cell) = True Then
                                    表格内边框类型分析 = True
                                    Exit Function
                                End If
                                ' When a stop is requested, completion is signalled and the scan
                                ' ends with the result still False.
                                If WFS.mController.Running = False Then
                                    WFS.mController.Completed(True)
                                    Exit Function
                                End If
                            End If
                        End With
                    Next
                ElseIf xa_本函数有效性 > 10000 Then
                    For Each t_Cell In t_Cells
                        With t_Cell
                            If .Borders(wdBorderBottom).LineStyle = wdLineStyleNone Or _
                                .Borders(wdBorderTop).LineStyle = wdLineStyleNone Then
                                If 临近单元格边框确认(t_Cell) = True Then
                                    表格内边框类型分析 = True
                                    Exit Function
                                End If
                                If WFS.mController.Running = False Then
                                    WFS.mController.Completed(True)
                                    Exit Function
                                End If
                            End If
                        End With
                    Next
                ElseIf xb_本函数有效性 > 10000 Then
                    For Each t_Cell In t_Cells
                        With t_Cell
                            If (.Borders(wdBorderLeft).LineStyle = wdLineStyleNone Or _
                        .Borders(wdBorderRight).LineStyle = wdLineStyleNone) Then
                                If 临近单元格边框确认(t_Cell) = True Then
                                    表格内边框类型分析 = True
                                    Exit Function
                                End If
                                If WFS.mController.Running = False Then
                                    WFS.mController.Completed(True)
                                    Exit Function
                                End If
                            End If
                        End With
                    Next
                End If
                表格内边框类型分析 = False
            End If
        End With
    End Function

    ''' <summary>
    ''' This moves the document selection to each neighbour and does not put it back. An edge with
    ''' no neighbour across it is not compared; any exception returns True.
    ''' </summary>
    Private Function 临近单元格边框确认(ByVal t_cell As Cell) As Boolean
        Try
            If t_cell.Borders(wdBorderBottom).LineStyle = wdLineStyleNone AndAlso t_cell.RowIndex < t_cell.Range.Tables(1).Rows.Count Then
                t_cell.Select()
                ' Moving by a line from the cell is taken to land in the cell below; its top edge
                ' is compared with this cell's bottom edge.
                WFS.oWORD.Selection.MoveDown(Unit:=wdLine, Count:=1)
                With WFS.oWORD.Selection.Cells
                    If .Borders(wdBorderTop).LineStyle = wdLineStyleNone Then
                        Return True
                    End If
                End With
            End If
            If t_cell.Borders(wdBorderTop).LineStyle = wdLineStyleNone AndAlso t_cell.RowIndex > 1 Then
                t_cell.Select()
                WFS.oWORD.Selection.MoveUp(Unit:=wdLine, Count:=1)
                With WFS.oWORD.Selection.Cells
                    If .Borders(wdBorderBottom).LineStyle = wdLineStyleNone Then
                        Return True
                    End If
                End With
            End If
            If t_cell.Borders(wdBorderLeft).LineStyle = wdLineStyleNone AndAlso t_cell.ColumnIndex > 1 Then
                t_cell.Select()
                ' Moving by one cell selects the previous cell, whose right edge faces this cell's
                ' left edge.
                WFS.oWORD.Selection.MoveLeft(Unit:=wdCell, Count:=1)
                With WFS.oWORD.Selection.Cells
                    If .Borders(wdBorderRight).LineStyle = wdLineStyleNone Then
                        Return True
                    End If
                End With
            End If
            If t_cell.Borders(wdBorderRight).LineStyle = wdLineStyleNone AndAlso t_cell.Next IsNot Nothing AndAlso t_cell.Next.RowIndex = t_cell.RowIndex Then
                t_cell.Select()
                WFS.oWORD.Selection.MoveRight(Unit:=wdCell, Count:=1)
                With WFS.oWORD.Selection.Cells
                    If .Borders(wdBorderLeft).LineStyle = wdLineStyleNone Then
                        Return True
                    End If
                End With
            End If
            Return False
        Catch
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Only top and bottom are tested; True when either reads as none.
    ''' </summary>
    Private Function 表格上下边框类型分析(ByVal table0 As Table) As Boolean
        With table0
            If (.Borders(wdBorderTop).LineStyle = wdLineStyleNone Or _
        .Borders(wdBorderBottom).LineStyle = wdLineStyleNone) Then
                表格上下边框类型分析 = True
            Else
                表格上下边框类型分析 = False
            End If
        End With
    End Function

    ''' <summary>
    ''' True when the left or right side reads as none; a mixed side does not count.
    ''' </summary>
    Private Function 表格左右边框类型分析(ByVal table0 As Table) As Boolean
        With table0
            If (.Borders(wdBorderLeft).LineStyle = wdLineStyleNone Or _
            .Borders(wdBorderRight).LineStyle = wdLineStyleNone) Then
                表格左右边框类型分析 = True
            Else
                表格左右边框类型分析 = False
            End If
        End With
    End Function
End Class
