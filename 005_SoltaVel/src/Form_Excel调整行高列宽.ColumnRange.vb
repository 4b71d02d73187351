' Reads the active sheet and the current selection from the shared WFS.oXL Excel application, then
' fills the address box, the column-count box and the column-list combo. 刷新列范围 turns each selected
' area into a letter range such as "A:D" and joins several areas with ";". 列号数字转化为字母 turns Excel's
' numeric column index into letters. The active sheet is kept in 当前表格, and its UsedRange replaces
' the selection when an area spans whole rows.
Imports Microsoft.Office.Interop
Imports WdFlySet.ClsSet
Partial Public Class Form_Excel调整行高列宽
    Inherits System.Windows.Forms.Form
    '调整行高列宽的窗体

    '刷新选择的行列范围
    Private Sub 刷新列范围()
        ' Starts at 0 and is added to area by area in the multi-area loop.
        Dim 选中列数 As Integer '记录选中的列数
        ' In the multi-area loop this starts as Nothing, which VB concatenation treats as empty,
        ' so the first piece gets a leading ";" that is removed afterwards.
        Dim 列号表 As String '连续选中列字符 A:D类型
        Dim 列范围 As String '存储选择的列范围 A$1:D$8

        '如果选择的新的表格，那么记录这个表格
        With WFS
            当前表格 = .oXL.ActiveSheet
            If TypeName(.oXL.Selection) = "Range" Then 选中地址TextBox.Text = .oXL.Selection.Address

            ' For any other selection type the count is written as 0 and the list as empty,
            ' because both variables keep their defaults.
            If TypeName(.oXL.Selection) = "Range" Then   '如果选择的是单元格区域
                If .oXL.Selection.columns.Count = 1 And .oXL.Selection.Areas.Count = 1 Then
                    '选中的是一整列
                    列号表 = .oXL.Selection.column.ToString
                    选中列数 = 1
                    ' Range.Column gives a number, so it is turned into letters before display,
                    ' e.g. 4 becomes "D".
                    If IsNumeric(列号表) Then
                        列号表 = 列号数字转化为字母(CInt(列号表))
                    End If
                ' One area spanning several columns: its end column is read back from the address
                ' text.
                ElseIf .oXL.Selection.Areas.Count = 1 Then
                    '选择了连续的单元格区域
                    列范围 = .oXL.Selection.Address
                    Dim 选中起始列 As String = .oXL.Selection.column.ToString
                    If IsNumeric(选中起始列) Then
                        选中起始列 = 列号数字转化为字母(CInt(选中起始列))
                    End If
                    Dim result As String
                    ' Text after the last "$" is the end row when the address has rows, e.g.
                    ' "$A$1:$D$8" gives "8". For a whole-column address such as "$A:$D" it is "D".
                    result = Mid(列范围, InStrRev(列范围, "$") + 1)
                    If IsNumeric(result) Then
                        ' A letter just before the last "$" means the address carries column
                        ' letters. A whole-row address such as "$1:$8" has ":" there instead, so
                        ' the sheet's UsedRange columns are shown.
                        If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(列范围, InStrRev(列范围, "$") - 1, 1)) Then
                            ' Up to three letters are read before the "$", e.g. "$AB$8" gives
                            ' "AB".
                            If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(列范围, InStrRev(列范围, "$") - 3, 1)) Then
                                result = Mid(列范围, InStrRev(列范围, "$") - 3, 3)
                            ElseIf InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(列范围, InStrRev(列范围, "$") - 2, 1)) Then
                                result = Mid(列范围, InStrRev(列范围, "$") - 2, 2)
                            Else
                                ' For "$A$1:$D$8", the characters three and two places before the
                                ' last "$" are ":" and "$", so only "D" is taken, giving "A:D".
                                result = Mid(列范围, InStrRev(列范围, "$") - 1, 1)
                            End If
                            列号表 = 选中起始列 & ":" & result
                            选中列数 = .oXL.Selection.columns.Count
                        Else
                            列号表 = 列号数字转化为字母(当前表格.UsedRange.Column) & ":" & 列号数字转化为字母(当前表格.UsedRange.Column + 当前表格.UsedRange.Columns.Count - 1)
                            选中列数 = 当前表格.UsedRange.Columns.Count
                        End If
                    Else
                        ' Whole-column address: the text after the last "$" is already the end
                        ' column letter.
                        result = Mid(列范围, InStrRev(列范围, "$") + 1)
                        列号表 = 选中起始列 & ":" & result
                        选中列数 = .oXL.Selection.columns.Count
                    End If
                Else
                    ' Several areas: each adds ";" and its own column or range to the list, and
                    ' its column count to the total.
                    For Each 选区 As Excel.Range In .oXL.Selection.Areas
                        If 选区.Columns.Count = 1 Then
                            Dim 单列号 As String
                            单列号 = 选区.Column.ToString
                            If IsNumeric(单列号) Then
                                单列号 = 列号数字转化为字母(CInt(单列号))
                            End If
                            列号表 = 列号表 & ";" & 单列号
                            选中列数 = 选中列数 + 1
                        Else
                            Dim 范围地址 As String
                            范围地址 = 选区.Address
                            Dim 选中起始列 As String
                            选中起始列 = 选区.Column.ToString
                            If IsNumeric(选中起始列) Then
                                选中起始列 = 列号数字转化为字母(CInt(选中起始列))
                            End If
                            Dim result As String
                            result = Mid(范围地址, InStrRev(范围地址, "$") + 1)
                            If IsNumeric(result) Then
                                If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(范围地址, InStrRev(范围地址, "$") - 1, 1)) Then
                                    If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(范围地址, InStrRev(范围地址, "$") - 3, 1)) Then
                                        result = Mid(范围地址, InStrRev(范围地址, "$") - 3, 3)
                                    ElseIf InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(范围地址, InStrRev(范围地址, "$") - 2, 1)) Then
                                        result = Mid(范围地址, InStrRev(范围地址, "$") - 2, 2)
                                    Else
                                        result = Mid(范围地址, InStrRev(范围地址, "$") - 1, 1)
                                    End If
                                    列号表 = 列号表 & ";" & 选中起始列 & ":" & result
                                    选中列数 = 选区.Columns.Count + 选中列数
                                Else
                                    列号表 = 列号数字转化为字母(当前表格.UsedRange.Column) & ":" & 列号数字转化为字母(当前表格.UsedRange.Column + 当前表格.UsedRange.Columns.Count - 1)
                                    选中列数 = 当前表格.UsedRange.Columns.Count
                                    ' A whole-row area replaces everything gathered so far with
                                    ' the UsedRange columns and ends the loop, so the list then
                                    ' has no leading ";".
                                    Exit For
                                End If
                            Else
                                result = Mid(范围地址, InStrRev(范围地址, "$") + 1)
                                列号表 = 列号表 & ";" & 选中起始列 & ":" & result
                                选中列数 = 选区.Columns.Count + 选中列数
                            End If
                        End If
                    Next
                    ' Removes the separator added in front of the first area.
                    If 列号表.Chars(0) = ";" Then
                        列号表 = Mid(列号表, 2)
                    End If
                End If
            End If
            选中列数TextBox.Text = 选中列数
            列号表ComboBox.Text = 列号表
        End With
    End Sub

    '数字转化成 列字母 函数
    Private Function 列号数字转化为字母(ByVal 列数字 As Integer) As String
        ' Maps a 1-based column number to its letters. Up to 26 this is a single letter, since
        ' Chr(64 + n) counts from "A".
        Select Case 列数字
            Case Is <= 26
                列号数字转化为字母 = Chr(列数字 + 64)
            ' Two letters cover up to 256 columns, e.g. 28 gives "A" and "B", so "AB"; larger
            ' numbers take their leading letters from this same function.
            Case Is <= 256
                '64是A-1的ASCII码值，当列数字是26的倍数时需要单独判断，
                '否则比如列数字=52时，结果会变成“B@”而不是“AZ”
                If 列数字 Mod 26 = 0 Then
                    列号数字转化为字母 = Chr(64 + Int(列数字 / 26) - 1) & "Z"
                Else
                    列号数字转化为字母 = Chr(64 + Int(列数字 / 26)) & Chr(64 + 列数字 Mod 26)
                End If
            ' Larger numbers build their prefix recursively, e.g. 703: (702 \ 26) = 27 gives "AA",
            ' and 702 Mod 26 = 0 gives "A", so "AAA".
            Case Else
                列号数字转化为字母 = 列号数字转化为字母((列数字 - 1) \ 26) & Chr(65 + (列数字 - 1) Mod 26)
        End Select
    End Function
End Class
