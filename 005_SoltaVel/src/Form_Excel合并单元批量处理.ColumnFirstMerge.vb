' Merges cells in the selected Excel range column by column when the button is clicked. The click
' handler sets a busy flag and limits the selection's cell count. It then applies optional
' centring and borders to the whole selection and hands each area to the per-area routine. That
' routine unmerges its area and merges each non-empty cell with the blank cells below it in the
' same column. Depending on the radio options, it also passes runs of wholly empty columns to
' 行标题空行处理 to be merged left or right. PRV_当前表格 holds the active sheet and must be set by the
' handler before the helpers build ranges from it.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices.Marshal
Partial Public Class Form_Excel合并单元批量处理
    Inherits System.Windows.Forms.Form

    '常量声明

#Region "列标题空行处理"
    ''' <summary>
    ''' Merges a band of 空行数量 blank rows with a data row across columns 列号 to 列号+列数-1, with one
    ''' merge per column or per existing merged block. In the lower-blanks mode the anchor is 空行数量
    ''' rows above 当前行 and rows 当前行-空行数量+1 to 当前行 are added. In the upper-blanks mode the anchor is
    ''' at 当前行 and rows 当前行-空行数量 to 当前行-1 are added.
    ''' </summary>
    Private Sub 列标题空行处理(ByVal 空行 As 空行合并方式, ByVal 当前行 As Integer, ByVal 空行数量 As Integer, ByVal 列号 As Integer, ByVal 列数 As Integer)
        Dim i As Integer, 当前单元 As Microsoft.Office.Interop.Excel.Range, 当前单元列数 As Integer, 当前单元行数 As Integer
        With PRV_当前表格
            If 空行 = 空行合并方式.下面的空行合并到当前数据行 Then
                '将下面空行粘贴合并到数据行
                For i = 列号 To 列号 + 列数 - 1
                    当前单元 = .Range(.Cells(当前行 - 空行数量, i), .Cells(当前行 - 空行数量, i)) '从上往下顺序移动，有则合并，则到表头的部分均已合并

                    ' An anchor that is already merged contributes its whole merge area, and the
                    ' added rows are widened to that area's column count so they cover the same
                    ' columns.
                    If 当前单元.MergeCells = True Then
                        '如果是已合并单元，跳过合并，按合并单元内容加1－原表头第一行已合并
                        当前单元列数 = 当前单元.MergeArea.Columns.Count
                        合并单元(WFS.oXL.Union(当前单元.MergeArea, .Range(.Cells(当前行, i), .Cells(当前行 - 空行数量 + 1, i + 当前单元列数 - 1)))) '按上面已合并的取与下面空行合并
                        ' Advancing i by the block width minus one, plus the loop's own step,
                        ' lands on the first column after the merged block, so its other columns
                        ' are not merged again. Example: a block 3 columns wide found at column 5
                        ' makes the next pass start at column 8.
                        i = i + 当前单元列数 - 1
                    Else
                        '非合并单元，逐一加入合并范围
                        合并单元(WFS.oXL.Union(当前单元, .Range(.Cells(当前行, i), .Cells(当前行 - 空行数量 + 1, i)))) '有则合并，则到表头的部分均已合并
                    End If
                Next
            ElseIf 空行 = 空行合并方式.上面的空行合并到当前数据行 Then
                '将上面空行合并到数据行
                For i = 列号 To 列号 + 列数 - 1
                    当前单元 = .Range(.Cells(当前行, i), .Cells(当前行, i))
                    '逐一加入合并范围
                    If 当前单元.MergeCells = True Then
                        '如果是已合并单元-
                        当前单元列数 = 当前单元.MergeArea.Columns.Count
                        合并单元(WFS.oXL.Union(当前单元.MergeArea, .Range(.Cells(当前行 - 1, i), .Cells(当前行 - 空行数量, i + 当前单元列数 - 1)))) '有则合并，则到表头的部分均已合并
                        ' The same skip as in the other mode applies here: the next pass starts
                        ' just right of the merged block.
                        i = i + 当前单元列数 - 1
                    Else
                        合并单元(WFS.oXL.Union(当前单元, .Range(.Cells(当前行 - 1, i), .Cells(当前行 - 空行数量, i)))) '有则合并，则到表头的部分均已合并
                    End If
                Next
            End If
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Merges the given range into one cell; every merge in this form goes through this method.
    ''' </summary>
    Private Sub 合并单元(ByVal 合并范围 As Microsoft.Office.Interop.Excel.Range)
        '合并单元
        With PRV_当前表格
            With 合并范围
                .Merge()
            End With
        End With
    End Sub

    Private Sub 列合并优先批量合并选中单元Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 列合并优先批量合并选中单元Button.Click
        ' A second click while a batch is running returns at once.
        If PRV_正在运行 Then
            Exit Sub
        End If
        Try
            PRV_正在运行 = True
            Dim cell_range As Microsoft.Office.Interop.Excel.Range
            Dim xworksheet As Microsoft.Office.Interop.Excel.Range
            Dim ix As Integer
            Dim 行列分析跳过 As Boolean = False
            ' The active sheet is stored for the helper methods, which build their ranges from it,
            ' and the selection is handled as one Range whatever its area count.
            PRV_当前表格 = WFS.oXL.ActiveSheet
            xworksheet = WFS.oXL.Selection

            ix = xworksheet.Cells.Count
            ' Selections larger than PRV_单元数量限制 cells are refused before anything changes. The
            ' Exit Sub still passes through Finally, which clears the busy flag.
            If ix > PRV_单元数量限制 Then
                MsgBox("选择范围内单元格数量应小于256，数量大可以分批操作！", vbSystemModal + vbCritical + vbQuestion)
                Exit Sub
            End If

            ' Alignment and borders are set on the whole selection, covering every area, before
            ' any unmerging or merging.
            With xworksheet
                If 列合并优先垂直居中CheckBox.Checked Then
                    .VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                End If
                If 列合并优先水平居中CheckBox.Checked Then
                    .HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                End If
                If 列合并优先所有框线CheckBox.Checked Then
                    .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideVertical).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                    .Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlInsideHorizontal).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                End If
                ' A single-area selection is passed as it is. A multi-area selection is split so
                ' that each rectangular area is unmerged and merged on its own.
                If .Areas.Count = 1 Then
                    '选定的只有单区域
                    单一区域行标题批量合并(xworksheet)
                Else
                    For Each cell_range In xworksheet.Areas
                        '对每个区域进行一次行处理
                        单一区域行标题批量合并(cell_range)
                    Next cell_range
                End If
            End With
        Catch ex As Exception
            ' Any failure during the batch ends it with this message, for example when there is no
            ' active sheet to read.
            MsgBox(ex.Message & vbNewLine & "请先打开或选定Excel工作表！", vbSystemModal + vbCritical)
        Finally

            PRV_正在运行 = False
        End Try
    End Sub

    Private Sub 单一区域行标题批量合并(ByVal 选中范围 As Microsoft.Office.Interop.Excel.Range)
        '选定区域内的行合并，同行各列检查是否存在空的未合并的列，如有合并
        Dim i As Integer, m As Integer, j As Integer, k As Integer, 当前单元 As Microsoft.Office.Interop.Excel.Range, 行跟踪 As Integer, 空行跟踪中 As Boolean = False, 空行数量 As Integer
        Dim 行标题列号 As Integer, 行标题行号 As Integer, 行标题行数 As Integer, 行标题列数 As Integer
        With 选中范围
            ' Existing merges are undone first so the row scan reads each cell on its own and the
            ' new merges do not overlap old ones.
            .Cells.UnMerge()
            行标题行号 = .Row
            行标题行数 = .Rows.Count
            行标题列号 = .Column
            行标题列数 = .Columns.Count
        End With

        With PRV_当前表格
            For j = 行标题列号 To 行标题列号 + 行标题列数 - 1
                k = 0 '当前首非空单元
                m = 0 '当前继电非空单元
                当前单元 = .Range(.Cells(行标题行号, j), .Cells(行标题行号 + 行标题行数 - 1, j))
                ' CountA over the column's slice of the area separates columns with any content
                ' from wholly empty ones, which go to the empty-column options.
                If WFS.oXL.WorksheetFunction.CountA(当前单元) > 0 Then
                    '如果有内容才排判断处理，否则为空列不处理
                    For i = 行标题行号 To 行标题行号 + 行标题行数 - 1
                        '每一行逐逐判断，如有更改，本循环只改变行跟踪－无需上下判断
                        当前单元 = .Cells(i, j) '按i移动每个行处理－可以是先对最上非空行进行同行空列判断，每行都从左向右顺序处理
                        ' k holds the row of the latest non-empty cell, and m becomes non-zero
                        ' from the second one on; each new non-empty cell closes the block above
                        ' it. Example with rows 1-5 and values in rows 2 and 4: at row 4 m is
                        ' still 0, so rows 1-3 merge and the leading blank row joins the first
                        ' value; k and m then become 4.
                        If Len(CStr(当前单元.Value)) > 0 Then
                            '非空单元-有内容
                            If k = 0 Then
                                k = i
                            Else
                                If m = 0 Then
                                    合并单元(.Range(.Cells(行标题行号, j), .Cells(i - 1, j)))
                                Else
                                    合并单元(.Range(.Cells(k, j), .Cells(i - 1, j)))
                                End If
                                k = i
                                m = i
                            End If
                        End If
                    Next i
                    ' After the scan the last value absorbs the blanks under it, so in the example
                    ' rows 4-5 merge. With only one value (m = 0) the whole column slice merges,
                    ' and a last value on the bottom row needs no merge.
                    If (m > 0 And m < (行标题行号 + 行标题行数 - 1)) Then
                        合并单元(.Range(.Cells(m, j), .Cells(行标题行号 + 行标题行数 - 1, j)))
                    ElseIf m = 0 Then
                        合并单元(.Range(.Cells(行标题行号, j), .Cells(行标题行号 + 行标题行数 - 1, j)))
                    End If
                    ' A pending run of empty columns to the left of this one is handed over now as
                    ' 空列合并到右侧, together with this column number, the run length, the area's top
                    ' row and its row count.
                    If 空行跟踪中 Then
                        行标题空行处理(空行合并方式.空列合并到右侧, j, 空行数量, 行标题行号, 行标题行数)
                        空行跟踪中 = False
                        空行数量 = 0
                    End If
                Else
                    If Not 空列不处理RadioButton.Checked Then
                        '依据选项处理上下的合并或合并到左／右
                        If 空列合并到左侧RadioButton.Checked Then
                            ' In left mode an empty first column has nothing to its left, so the
                            ' run starting here is counted and left pending for the next column
                            ' with content. Later empty columns are passed one at a time as
                            ' 空列合并到左侧 with a count of 1.
                            If j = 行标题列号 Then
                                '首列空列则向右扩张跟踪
                                空行跟踪中 = True
                                空行数量 = 0
                                ' And does not short-circuit, so CountA also runs once on the
                                ' column just past the area before the bound check ends the loop.
                                ' The first test always succeeds because this column was already
                                ' found empty.
                                Do While WFS.oXL.WorksheetFunction.CountA(当前单元) = 0 And j <= 行标题列号 + 行标题列数 - 1
                                    '向右跟踪扩张
                                    空行数量 = 空行数量 + 1
                                    j = j + 1
                                    当前单元 = .Range(.Cells(行标题行号, j), .Cells(行标题行号 + 行标题行数 - 1, j))
                                Loop
                                ' Stepping back one leaves j on the last empty column, so Next j
                                ' moves to the first column with content, and that column's branch
                                ' hands over the pending run.
                                j = j - 1 '定位到最后的空列
                            Else
                                行标题空行处理(空行合并方式.空列合并到左侧, j, 1, 行标题行号, 行标题行数)
                                空行跟踪中 = False
                                空行数量 = 0
                            End If
                        ElseIf 空列合并到右侧RadioButton.Checked Then
                            空行跟踪中 = True
                            空行数量 = 0
                            ' This counts consecutive empty columns from j rightwards. A run that
                            ' ends inside the area is picked up by the next column with content
                            ' through the pending flag.
                            Do While WFS.oXL.WorksheetFunction.CountA(当前单元) = 0 And j <= 行标题列号 + 行标题列数 - 1
                                '向右跟踪扩张
                                空行数量 = 空行数量 + 1
                                j = j + 1
                                当前单元 = .Range(.Cells(行标题行号, j), .Cells(行标题行号 + 行标题行数 - 1, j))
                            Loop
                            j = j - 1 '定位到最后的空列
                            ' A run that reaches the area's right edge has no column to its right,
                            ' so it is passed at once as 空列合并到左侧 and tracking ends.
                            If j = 行标题列号 + 行标题列数 - 1 Then
                                '空列已到区域最右侧，改为合并到左侧
                                行标题空行处理(空行合并方式.空列合并到左侧, j, 空行数量, 行标题行号, 行标题行数)
                                空行跟踪中 = False
                                空行数量 = 0
                            End If
                        End If
                    End If
                End If
            Next j
        End With

    End Sub

End Class
