' Merges, row by row, a run of empty title columns with a data column on the sheet in PRV_当前表格.
' Only the two column modes act; the row modes match no Case and change nothing.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports WdFlySet

Partial Public Class Form_Excel合并单元批量处理
    Inherits System.Windows.Forms.Form

#Region "行标题空行处理"

    '行标题合并方式
    Private Enum 空行合并方式
        下面的空行合并到当前数据行 = 0
        上面的空行合并到当前数据行 = 1
        空列合并到左侧 = 2
        空列合并到右侧 = 3
    End Enum

    '行标题合并方式
    Private Sub 行标题空行处理(空列 As 空行合并方式, 当前列 As Integer, 空列数量 As Integer, 行号 As Integer, 行数 As Integer)
        With PRV_当前表格
            Select Case 空列
                Case 空行合并方式.空列合并到左侧
                    For 当前行 = 行号 To 行号 + 行数 - 1
                        ' The anchor is the span's leftmost cell: 当前列 = 5 and 空列数量 = 2 give column
                        ' 3, so columns 3 to 5 merge.
                        Dim mgr As Excel.Range = .Range(.Cells(当前行, 当前列 - 空列数量), .Cells(当前行, 当前列 - 空列数量))

                        If mgr.MergeCells = True Then
                            Dim sr数 As Integer = mgr.MergeArea.Rows.Count
                            ' The union takes the anchor's full merged height, then 当前行 jumps sr数
                            ' - 1 rows so that Next lands past that area.
                            mgr = WFS.oXL.Application.Union(mgr.MergeArea, .Range(.Cells(当前行, 当前列), .Cells(当前行 + sr数 - 1, 当前列 - 空列数量 + 1)))
                            当前行 += sr数 - 1
                        Else

                            mgr = WFS.oXL.Application.Union(mgr, .Range(.Cells(当前行, 当前列), .Cells(当前行, 当前列 - 空列数量 + 1)))
                        End If
                        ' Excel's Merge keeps only the upper-left cell's value.
                        mgr.Merge()
                    Next
                Case 空行合并方式.空列合并到右侧
                    For 当前行 = 行号 To 行号 + 行数 - 1
                        ' This covers the same columns as the left case; only the merged-state
                        ' check moves to column 当前列.
                        Dim mgr As Excel.Range = .Range(.Cells(当前行, 当前列), .Cells(当前行, 当前列))

                        If mgr.MergeCells = True Then
                            Dim sr数 As Integer = mgr.MergeArea.Rows.Count
                            mgr = WFS.oXL.Application.Union(mgr.MergeArea, .Range(.Cells(当前行, 当前列 - 1), .Cells(当前行 + sr数 - 1, 当前列 - 空列数量)))
                            当前行 += sr数 - 1
                        Else

                            mgr = WFS.oXL.Application.Union(mgr, .Range(.Cells(当前行, 当前列 - 1), .Cells(当前行, 当前列 - 空列数量)))
                        End If
                        mgr.Merge()
                    Next
            End Select
        End With
    End Sub

#End Region

End Class
