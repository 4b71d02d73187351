' Runs two passes over the tables in the selected range. The first sets or clears the repeating
' heading row according to the chosen browse mode. The second paints shading and border colours
' taken from five class-level colour fields. Both passes count progress with a start value that
' includes the tables in front of the selection, check the controller's Running flag before each
' table, skip tables whose borders have no line style, and log one list entry per table. An error
' on one table is logged and the loop goes on to the next.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports WdFlySet.ClsSet
Imports WdFlySet.ClsRawSet

Partial Public Class OneKey

    Private Sub Auto_表格工具_表格标题行重复设置()
        With WFS
            Dim oTable As Word.Table
            Dim Rng首行首单元格 As Word.Range
            Dim Rng末行首单元格 As Word.Range
            Dim Page首行 As Integer
            Dim Page末行 As Integer
            Dim IntCout As Integer
            Dim IntCount As Integer


            Dim Tbls表格集合 As Word.Tables = .C_选择区域.Rng_选择范围.Tables


            ' Unlike the border pass, one-key mode also starts counting from the front range. The
            ' cap and the minus one keep the start below the total when the two counts exceed the
            ' whole table count of W0.
            If .Chk_限于选定区域 = True Or .Chk_一键处理 = True Then
                IntCout = .C_选择区域.Rng_前部范围.Tables.Count '初始表格计数，为前部文档中的表格数
                IntCount = .C_选择区域.Rng_前部范围.Tables.Count + .C_选择区域.Rng_选择范围.Tables.Count
                If IntCount > .W0.Range.Tables.Count Then
                    IntCount = .W0.Range.Tables.Count
                    IntCout = IntCout - 1
                End If
            Else
                IntCout = 0
                IntCount = .W0.Range.Tables.Count
            End If

            .mController.设置总完成量("请最小化Word以提高速度")
            .mController.SetPercent(0)
            ' The figure shown is total minus start, which is the number of tables still to do: 3
            ' in front and 5 selected gives 5.
            .mController.Display("表格标题行设置...共{" & IntCount - IntCout & "}表格")

            '使用枚举
            For Each oTable In Tbls表格集合
                ' The counter moves before the Try, so a table that throws still advances the
                ' progress bar, and its error entry carries its number.
                IntCout = IntCout + 1
                Try

                    If .mController.Running Then

                        .mController.SetPercent(IntCout / IntCount * 100)

                    Else
                        .mController.Completed(True)
                        Exit Sub
                    End If

                    With oTable
                        ' A line style of 0 on all six borders means none is drawn, so the table
                        ' is treated as borderless, logged in the unhandled colour and left
                        ' unchanged.
                        If .Borders(WdBorderType.wdBorderLeft).LineStyle = 0 And .Borders(WdBorderType.wdBorderRight).LineStyle = 0 And .Borders(WdBorderType.wdBorderTop).LineStyle = 0 And .Borders(WdBorderType.wdBorderBottom).LineStyle = 0 And .Borders(WdBorderType.wdBorderHorizontal).LineStyle = 0 And .Borders(WdBorderType.wdBorderVertical).LineStyle = 0 Then
                            WFS.mController.排版ListView(WFS.Cout_PB, "表格", IntCout.ToString, "行{" & .Rows.Count & "}×列{" & .Columns.Count & "}", "未处理，因为是虛边框表格", "", 5, WFS.Col_未处理颜色)
                        Else
                            ' Collapsed ranges at the table's first character and one character
                            ' before its end give the start and end page numbers. An end page
                            ' above the start page, such as 4 to 5, marks a table that crosses
                            ' pages.
                            Rng首行首单元格 = WFS.W0.Range(.Range.Start, .Range.Start)
                            Rng末行首单元格 = WFS.W0.Range(.Range.End - 1, .Range.End - 1)

                            Page首行 = Rng首行首单元格.Information(WdInformation.wdActiveEndPageNumber)
                            Page末行 = Rng末行首单元格.Information(WdInformation.wdActiveEndPageNumber)


                            ' Only the three heading-row modes act. Any other value leaves the table
                            ' unchanged and adds no list entry.
                            Select Case WFS.C_表格与图形处理.表格浏览模式

                                Case WdFlySet.E_表格浏览或调整模式.清除所有表格标题行重复 '普通模式
                                    ' Selecting the whole table clears the heading flag on every
                                    ' row at once.
                                    oTable.Select()
                                    WFS.oWORD.Selection.Rows.HeadingFormat = False
                                    WFS.mController.表格ListView(WFS.Cout_PB, Page首行.ToString, oTable.Rows.Count.ToString, oTable.Columns.Count.ToString, "╳清除标题行重复", "", 24, WFS.Col_忽略颜色)

                                Case WdFlySet.E_表格浏览或调整模式.设置所有表格首行为标题并重复 '页面模式
                                    ' Only the first row is marked, and only when it holds no
                                    ' inline picture and its heading flag reads 0. The list entry
                                    ' is written in either case.
                                    .Cell(1, 1).Select()
                                    With WFS.oWORD.Selection
                                        .SelectRow()
                                        If .Range.InlineShapes.Count = 0 AndAlso .Rows.HeadingFormat = 0 Then .Rows.HeadingFormat = True
                                    End With
                                    WFS.mController.表格ListView(WFS.Cout_PB, Page首行.ToString, oTable.Rows.Count.ToString, oTable.Columns.Count.ToString, "√设置标题行重复", "", 24, WFS.表格_首行.Color_颜色)


                                Case WdFlySet.E_表格浏览或调整模式.设置所有跨页表格首行为标题并重复
                                    ' Heading repeat is set only when the end page is greater than
                                    ' the start page. Single-page tables are logged as ignored.
                                    If Page末行 > Page首行 Then
                                        .Cell(1, 1).Select()
                                        With WFS.oWORD.Selection
                                            .SelectRow()
                                            If .Range.InlineShapes.Count = 0 AndAlso .Rows.HeadingFormat = 0 Then .Rows.HeadingFormat = True
                                        End With
                                        ' In one-key mode the entry goes to the layout list with
                                        ' its own column order. Otherwise the table list receives
                                        ' the page span.
                                        If WFS.Chk_一键处理 Then
                                            WFS.mController.排版ListView(WFS.Cout_PB, "跨页表格", IntCout.ToString, "√设置跨页表格标题行重复", "页{" & Page首行.ToString & "-" & Page末行.ToString & "};行{" & .Rows.Count.ToString & "}×列{" & .Columns.Count.ToString & "}", "", 1, WFS.表格_首行.Color_颜色)
                                        Else
                                            WFS.mController.表格ListView(WFS.Cout_PB, Page首行.ToString & "-" & Page末行.ToString, oTable.Rows.Count.ToString, oTable.Columns.Count.ToString, "√设置标题行重复", "跨页表格", 24, WFS.表格_首行.Color_颜色)
                                        End If
                                    Else
                                        If WFS.Chk_一键处理 Then
                                            WFS.mController.排版ListView(WFS.Cout_PB, "表格", IntCout.ToString, "", "该表格没有跨页", "", 24, WFS.Col_忽略颜色)
                                        Else
                                            WFS.mController.表格ListView(WFS.Cout_PB, Page首行.ToString, oTable.Rows.Count.ToString, oTable.Columns.Count.ToString, "", "该表格没有跨页", 24, WFS.Col_忽略颜色)
                                        End If
                                    End If

                            End Select
                        End If
                    End With
                Catch ex As Exception
                    .mController.排版ListView(.Cout_PB, "未知错误", IntCout.ToString, "发生在跨页表格标题行重复中：", ex.Message, "", 4, .Col_警告颜色)

                End Try
            Next
        End With
    End Sub


    ''' <summary>
    ''' These colours are read by the border-and-fill pass, which converts each one into a Word
    ''' colour value at its start.
    ''' </summary>
    Dim VS_表格边框及填充_表格外边框颜色 As System.Drawing.Color
    Dim VS_表格边框及填充_表格内边框颜色 As System.Drawing.Color
    Dim VS_表格边框及填充_表格首行填充颜色 As System.Drawing.Color
    Dim VS_表格边框及填充_表格首列填充颜色 As System.Drawing.Color
    Dim VS_表格边框及填充_表格内容填充颜色 As System.Drawing.Color
    Private Sub Auto_表格工具_表格边框和填充()

        Dim WdColorS1 As WdColor
        Dim WdColorS2 As WdColor
        Dim WdColor首行填充颜色 As WdColor
        Dim WdColor首列填充颜色 As WdColor
        Dim WdColor内容填充颜色 As WdColor

        With My.Settings
            ' RGB packs red + green×256 + blue×65536, the byte order WdColor uses. Pure red (255,
            ' 0, 0) gives 255, and pure blue gives 16711680.
            WdColorS1 = RGB(VS_表格边框及填充_表格外边框颜色.R, VS_表格边框及填充_表格外边框颜色.G, VS_表格边框及填充_表格外边框颜色.B)
            WdColorS2 = RGB(VS_表格边框及填充_表格内边框颜色.R, VS_表格边框及填充_表格内边框颜色.G, VS_表格边框及填充_表格内边框颜色.B)

            WdColor首行填充颜色 = RGB(VS_表格边框及填充_表格首行填充颜色.R, VS_表格边框及填充_表格首行填充颜色.G, VS_表格边框及填充_表格首行填充颜色.B)
            WdColor首列填充颜色 = RGB(VS_表格边框及填充_表格首列填充颜色.R, VS_表格边框及填充_表格首列填充颜色.G, VS_表格边框及填充_表格首列填充颜色.B)
            WdColor内容填充颜色 = RGB(VS_表格边框及填充_表格内容填充颜色.R, VS_表格边框及填充_表格内容填充颜色.G, VS_表格边框及填充_表格内容填充颜色.B)

            ' A white setting means no fill, so the shading is set to wdColorAutomatic instead of
            ' being painted white.
            If VS_表格边框及填充_表格首行填充颜色 = Drawing.Color.White Then WdColor首行填充颜色 = WdColor.wdColorAutomatic
            If VS_表格边框及填充_表格首列填充颜色 = Drawing.Color.White Then WdColor首列填充颜色 = WdColor.wdColorAutomatic
            If VS_表格边框及填充_表格内容填充颜色 = Drawing.Color.White Then WdColor内容填充颜色 = WdColor.wdColorAutomatic
        End With

        Dim oTable As Word.Table

        Dim Tbls表格集合 As Word.Tables = WFS.C_选择区域.Rng_选择范围.Tables

        Dim IntCout As Integer
        Dim IntCount As Integer

        ' The counting matches the heading pass, except that one-key mode on its own does not
        ' switch to the front-range start here.
        If WFS.Chk_限于选定区域 = True Then
            IntCout = WFS.C_选择区域.Rng_前部范围.Tables.Count '初始表格计数，为前部文档中的表格数
            IntCount = WFS.C_选择区域.Rng_前部范围.Tables.Count + WFS.C_选择区域.Rng_选择范围.Tables.Count
            If IntCount > WFS.W0.Range.Tables.Count Then
                IntCount = WFS.W0.Range.Tables.Count
                IntCout = IntCout - 1
            End If
        Else
            IntCout = 0
            IntCount = WFS.W0.Range.Tables.Count
        End If

        WFS.mController.设置总完成量("请最小化Word以提高速度")
        WFS.mController.SetPercent(0)
        WFS.mController.Display("表格边框和填充...共{" & IntCount - IntCout & "}表格")

        For Each oTable In Tbls表格集合
            IntCout = IntCout + 1
            Try

                If WFS.mController.Running Then
                    WFS.mController.SetPercent(IntCout / IntCount * 100)
                Else
                    WFS.mController.Completed(True)
                    Exit Sub
                End If

                With oTable

                    ' Only the top border is tested here. If it has no line style, the table
                    ' counts as borderless and is skipped.
                    If .Borders(WdBorderType.wdBorderTop).LineStyle = 0 Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "表格", IntCout.ToString, "行{" & .Rows.Count & "}×列{" & .Columns.Count & "}", "未处理，因为是虛边框表格", "", 5, WFS.Col_未处理颜色)
                    Else

                        ' Fill goes from broad to narrow: whole table, then first column, then
                        ' first row. Cell (1,1) therefore ends up with the first-row colour.
                        .Shading.BackgroundPatternColor = WdColor内容填充颜色

                        .Cell(1, 1).Select()
                        WFS.oWORD.Selection.SelectColumn()
                        WFS.oWORD.Selection.Cells.Shading.BackgroundPatternColor = WdColor首列填充颜色

                        ' The selection goes back to cell (1,1) because the column selection must
                        ' be replaced before the row can be selected.
                        .Cell(1, 1).Select()
                        WFS.oWORD.Selection.SelectRow()
                        WFS.oWORD.Selection.Cells.Shading.BackgroundPatternColor = WdColor首行填充颜色

                        ' The fill is logged before the border step, so this entry exists even if
                        ' the border step then throws.
                        WFS.mController.排版ListView(WFS.Cout_PB, "表格", IntCout.ToString, "行{" & .Rows.Count & "}×列{" & .Columns.Count & "}", "边框和填充处理", "", 24, WFS.表格_首行.Color_颜色)


                        ' Unless the border mode is 不处理边框, the border routine runs first and its
                        ' result is then recoloured. Outer edges take the outer colour, and inside
                        ' lines take the inner colour.
                        If WFS.C_表格与图形处理.表格边框处理方式 <> "不处理边框" Then
                            单个表格边框处理(oTable, IntCout)

                            ' Each edge is coloured inside its own Try, so a border that Word
                            ' refuses to colour does not stop the rest.
                            Try
                                .Borders(WdBorderType.wdBorderLeft).Color = WdColorS1
                            Catch
                            End Try

                            Try
                                .Borders(WdBorderType.wdBorderRight).Color = WdColorS1
                            Catch
                            End Try

                            Try
                                .Borders(WdBorderType.wdBorderTop).Color = WdColorS1
                            Catch
                            End Try

                            Try
                                .Borders(WdBorderType.wdBorderBottom).Color = WdColorS1
                            Catch
                            End Try

                            Try
                                .Borders(WdBorderType.wdBorderHorizontal).Color = WdColorS2
                            Catch
                            End Try

                            Try
                                .Borders(WdBorderType.wdBorderVertical).Color = WdColorS2
                            Catch
                            End Try

                        End If
                    End If

                End With
            Catch ex As Exception
                ' An error on this table is logged with its message, and the loop continues with
                ' the next table.
                WFS.mController.排版ListView(WFS.Cout_PB, ex.Message & "未知错误", "", "发生在表格边框和填充中：", ex.Message & "", "", 7, WFS.Col_警告颜色)


            End Try


        Next


    End Sub
End Class
