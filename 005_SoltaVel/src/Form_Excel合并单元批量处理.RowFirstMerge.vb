' Batch tools for merged Excel cells, driven by form buttons against the application object
' WFS.oXL and its current selection. The shared busy flag PRV_正在运行 keeps the copy and merge
' handlers from overlapping. PRV_当前表格 holds the active sheet that 单一区域列标题批量合并 builds its ranges
' on, so it must be set before that helper runs. The copy handler reproduces a selection
' elsewhere, either whole or cell by cell, and the unmerge handler splits the selection. The merge
' handler formats the selection and then merges each row into segments that start at every
' non-empty cell, optionally folding blank rows into their neighbours.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports VB = Microsoft.VisualBasic
Imports WdFlySet

Partial Public Class Form_Excel合并单元批量处理
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Upper bound on the selection's cell count, checked by the copy and merge handlers; a
    ''' selection of exactly 256 cells still passes because the test is strictly greater than.
    ''' </summary>
    Private Const PRV_单元数量限制 As Integer = 256

    ''' <summary>
    ''' Checks the column range from the two combo boxes, then pastes a copy of each selected cell
    ''' or merge area further along its row. The shift is fixed at 9 minus the source's column
    ''' count, so a single cell lands 8 columns right and a 2-column merge area lands 7 columns
    ''' right.
    ''' </summary>
    Private Sub BAK列标题填充()
        Dim 列号范围开始 As Integer = 复合列号转化为数字列号(开始列号ComboBox.Text)
        Dim 列号范围结束 As Integer = 复合列号转化为数字列号(结束列号ComboBox.Text)
        ' A start of 0, or an end before the start, stops here with a prompt to set the fill
        ' position.
        If 列号范围开始 = 0 Or 列号范围结束 < 列号范围开始 Then
            MsgBox("请设定正确的填充位置！", vbSystemModal)
            Exit Sub
        End If

        Dim 选中区域 As Excel.Range
        Dim 填充区域 As Excel.Range
        Dim 填充起点 As Excel.Range
        Dim 当前表格 As Excel.Worksheet
        当前表格 = PRV_当前表格

        选中区域 = WFS.oXL.Selection
        Dim 真实单元格 As Excel.Range
        Dim 指定区域 As Excel.Range
        Dim 复制起始列 As Integer
        Dim 复制总列数 As Integer

        填充起点 = 选中区域.Cells(1, 1)

        For Each 真实单元格 In 选中区域
            If 真实单元格.MergeCells = True Then
                ' On a merge area's first visit, the block 9 columns to the right is unmerged, the
                ' area joins the handled set and the whole area is pasted; unmerged cells take the
                ' Else branch and are pasted one at a time.
                If WFS.oXL.Application.Intersect(真实单元格, 填充起点) Is Nothing Then
                    指定区域 = 真实单元格.MergeArea
                    填充区域 = 当前表格.Range(当前表格.Cells(指定区域.Row, 指定区域.Column + 9), _
                                当前表格.Cells(指定区域.Row + 指定区域.Rows.Count - 1, 指定区域.Column + 指定区域.Columns.Count - 1 + 9))
                    填充区域.UnMerge()
                    填充起点 = WFS.oXL.Application.Union(填充起点, 指定区域)

                    复制起始列 = 指定区域.Column
                    复制总列数 = 指定区域.Columns.Count
                    指定区域.Copy()
                    指定区域.Offset(0, 9 - 复制总列数).PasteSpecial(Paste:=XlPasteType.xlPasteAll, _
                                                            Operation:=XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                End If
            Else
                复制总列数 = 真实单元格.Columns.Count
                真实单元格.Offset(0, 9 - 复制总列数).UnMerge()
                真实单元格.Copy()
                真实单元格.Offset(0, 9 - 复制总列数).PasteSpecial(Paste:=XlPasteType.xlPasteAll, _
                                                        Operation:=XlPasteSpecialOperation.xlPasteSpecialOperationNone)
            End If
        Next
        当前表格 = Nothing
    End Sub

    ''' <summary>
    ''' Switches Excel to the object-selection tool by running the "选择对象(&amp;S)" control of the
    ''' Drawing command bar.
    ''' </summary>
    Public Sub 选择对象改为选择范围()
        On Error GoTo L0
        Dim 扩展命令 As CommandBarControl
        扩展命令 = WFS.oXL.Application.CommandBars.Item("Drawing").Controls.Item("选择对象(&S)")
        扩展命令.Execute()
        Exit Sub
' If the lookup fails, a button with control Id 182 is added at position 2. Resume Next continues
' after the failing statement, so Execute then runs on the new control; if Execute itself failed,
' execution resumes at Exit Sub.
L0:
        扩展命令 = WFS.oXL.Application.CommandBars.Item("Drawing").Controls.Add(Type:=MsoControlType.msoControlButton, Id:=182, Before:=2)
        Resume Next
    End Sub

    Private Sub 手工复制合并单元Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行合并优先手工复制合并单元Button.Click, 列合并优先手工复制合并单元Button.Click
        ' Busy flag shared by the click handlers. A click that arrives while a run is still working
        ' is ignored before the Try, so its exit does not pass through Finally and clear the flag.
        If PRV_正在运行 Then Exit Sub
        Try
            PRV_正在运行 = True

            PRV_当前表格 = WFS.oXL.ActiveSheet
            Dim 选择对象 As Excel.Range
            Dim 选择对象起点 As Excel.Range
            Dim 选择对象区域地址 As String
            Dim 粘贴目标 As Excel.Range

            ' A selection that is not a range switches to the object-selection tool and ends the
            ' run; this Exit Sub still passes through Finally.
            If TypeName(WFS.oXL.Selection) <> "Range" Then
                选择对象改为选择范围()
                Exit Sub
            End If
            选择对象 = WFS.oXL.Selection
            选择对象起点 = 选择对象.Cells(1, 1)

            If 选择对象.Cells.Count > PRV_单元数量限制 Then
                MsgBox("选择范围内单元格数量应小于256，数量大可以分批操作！", vbCritical + vbQuestion + vbSystemModal)
                Exit Sub
            End If

            选择对象区域地址 = String.Empty
            ' The address becomes the InputBox default, so the source range is offered as the
            ' target.
            If TypeName(WFS.oXL.Selection) = "Range" Then
                选择对象区域地址 = 选择对象.Address(ReferenceStyle:=Excel.XlReferenceStyle.xlA1).ToString
            End If
            If 选择对象区域地址 = String.Empty Then
                选择对象改为选择范围()
            End If

            ' The form is minimised and loses top-most while the InputBox is open, so the user can
            ' pick cells on the sheet.
            Me.TopMost = False
            Me.WindowState = FormWindowState.Minimized
            粘贴目标 = TryCast(WFS.oXL.Application.InputBox("请选择目标区域范围:" & vbLf & _
                                               "目标区域和指定区域大小相同则整体复制" & vbLf & _
                                               "目标区域和指定区域大小不一致则只复制数据，再手工批量合并", Default:=选择对象区域地址, Type:=8), Excel.Range)
            Me.WindowState = FormWindowState.Normal
            Me.TopMost = True
            ' With Type:=8 the InputBox returns a Range for a picked reference; on cancel it
            ' returns False, which TryCast turns into Nothing.
            If 粘贴目标 Is Nothing Then
                Exit Sub
            End If

            Dim 选择起始行 As Integer
            Dim 选择总行数 As Integer
            Dim 选择起始列 As Integer
            Dim 选择总列数 As Integer

            With 选择对象
                选择起始行 = .Row
                选择总行数 = .Rows.Count
                选择起始列 = .Column
                选择总列数 = .Columns.Count
            End With

            Dim 粘贴起始行 As Integer
            Dim 粘贴总行数 As Integer
            Dim 粘贴起始列 As Integer
            Dim 粘贴总列数 As Integer

            With 粘贴目标
                粘贴起始行 = .Row
                粘贴总行数 = .Rows.Count
                粘贴起始列 = .Column
                粘贴总列数 = .Columns.Count
            End With

            ' Offsets from the source's top-left cell to the target's; for example, source B2 and
            ' target E5 give 3 rows and 3 columns.
            Dim 纵向偏移行 As Integer
            Dim 横向偏移列 As Integer
            纵向偏移行 = 粘贴起始行 - 选择起始行
            横向偏移列 = 粘贴起始列 - 选择起始列

            Dim 当前表格 As Excel.Worksheet
            当前表格 = PRV_当前表格


            ' When the sizes match, the target is unmerged and one paste lays down the source's
            ' values, formats and merge layout. Otherwise only non-empty cells are copied at the
            ' offsets, and merging the target is left to a later step.
            If 粘贴总行数 = 选择总行数 And 粘贴总列数 = 选择总列数 Then
                粘贴目标.UnMerge()
                选择对象.Copy()
                粘贴目标.PasteSpecial(Paste:=XlPasteType.xlPasteAll, _
                                                        Operation:=XlPasteSpecialOperation.xlPasteSpecialOperationNone)
            Else
                Dim 真实单元格 As Excel.Range
                Dim 复制起始列 As Integer
                Dim 数据单元 As Excel.Range

                For Each 真实单元格 In 选择对象
                    If 真实单元格.MergeCells = True Then
                        ' Uses the same once-per-merge-area scheme: the set starts as the first
                        ' cell and grows by each merge area handled.
                        If WFS.oXL.Application.Intersect(真实单元格, 选择对象起点) Is Nothing Then
                            选择对象起点 = WFS.oXL.Application.Union(选择对象起点, 真实单元格.MergeArea)
                            数据单元 = 真实单元格.MergeArea.Cells.Item(1)
                            ' Only the merge area's top-left cell carries data; empty areas are
                            ' skipped so blanks never overwrite the target.
                            If Len(CStr(数据单元.Value)) > 0 Then
                                ' The column offset subtracts the merge width minus one. With a
                                ' 3-column merge and a column shift of 4, the data cell is pasted
                                ' 2 columns right of the merge's first cell, on the shifted row.
                                With 数据单元
                                    复制起始列 = 横向偏移列 - 真实单元格.MergeArea.Columns.Count + 1
                                    .Offset(纵向偏移行, 复制起始列).UnMerge()
                                    .Copy()
                                    .Offset(纵向偏移行, 复制起始列).PasteSpecial(Paste:=XlPasteType.xlPasteAll, _
                                                             Operation:=XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                                End With
                            End If
                        End If
                    Else
                        ' Empty cells are skipped; the target cell is unmerged first so a merge
                        ' around it does not block the single-cell paste.
                        If Len(CStr(真实单元格.Value)) > 0 Then
                            With 真实单元格
                                .Offset(纵向偏移行, 横向偏移列).UnMerge()
                                .Copy()
                                .Offset(纵向偏移行, 横向偏移列).PasteSpecial(Paste:=XlPasteType.xlPasteAll, _
                                                      Operation:=XlPasteSpecialOperation.xlPasteSpecialOperationNone)
                            End With
                        End If
                    End If
                Next
            End If
            当前表格 = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal)
        Finally
            ' Runs on every exit from the Try, including each early Exit Sub, so the flag is
            ' cleared and the form restored.
            PRV_正在运行 = False
            Me.WindowState = FormWindowState.Normal
            Me.TopMost = True
        End Try
    End Sub

    ''' <summary>
    ''' Splits every merged cell in the selection. Without an open sheet or selection, the exception
    ''' is shown with a prompt; the busy check only skips this while another handler runs.
    ''' </summary>
    Private Sub 分解合并单元Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行合并优先批量分解合并单元Button.Click, 批量分解选中单元2Button.Click
        Try
            If PRV_正在运行 Then Exit Sub
            WFS.oXL.Selection.Cells.UnMerge()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请先打开或选定Excel工作表！", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal)
        End Try

    End Sub

    Private Sub 批量合并选中单元Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 行合并优先批量合并选中单元Button.Click
        If PRV_正在运行 Then Exit Sub
        Try
            PRV_正在运行 = True

            Dim 是否前面的列都在上一行 As Boolean = False
            ' 单一区域列标题批量合并 builds its row and cell ranges on this sheet.
            PRV_当前表格 = WFS.oXL.ActiveSheet
            Dim 选中区域 As Excel.Range
            选中区域 = WFS.oXL.Selection

            If 选中区域.Cells.Count > PRV_单元数量限制 Then
                MsgBox("选择范围内单元格数量应小于256，数量大可以分批操作！", vbCritical + vbQuestion + vbSystemModal)
                Exit Sub
            End If

            ' Alignment and borders apply to the whole selection before merging, so the merged
            ' cells keep them.
            With 选中区域
                If 行合并优先垂直居中CheckBox.Checked Then
                    .VerticalAlignment = Excel.Constants.xlCenter
                End If
                If 行合并优先水平居中CheckBox.Checked Then
                    .HorizontalAlignment = Excel.Constants.xlCenter
                End If
                If 行合并优先所有框线CheckBox.Checked Then
                    .Borders(XlBordersIndex.xlEdgeLeft).LineStyle = Excel.XlLineStyle.xlContinuous
                    .Borders(XlBordersIndex.xlEdgeTop).LineStyle = Excel.XlLineStyle.xlContinuous
                    .Borders(XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlContinuous
                    .Borders(XlBordersIndex.xlEdgeRight).LineStyle = Excel.XlLineStyle.xlContinuous
                    .Borders(XlBordersIndex.xlInsideVertical).LineStyle = Excel.XlLineStyle.xlContinuous
                    .Borders(XlBordersIndex.xlInsideHorizontal).LineStyle = Excel.XlLineStyle.xlContinuous
                End If

                ' Each area of a multi-area selection is unmerged and merged on its own, since row
                ' and column bounds are taken per area.
                If .Areas.Count = 1 Then
                    单一区域列标题批量合并(选中区域)
                Else
                    For Each 指定区域 As Excel.Range In 选中区域.Areas
                        单一区域列标题批量合并(指定区域)
                    Next
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "请先打开或选定Excel工作表！", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal)
        Finally
            PRV_正在运行 = False
        End Try
    End Sub

    ''' <summary>
    ''' Unmerges the range, then walks it row by row. In a row with text, each non-empty cell starts
    ''' a segment that runs right to the cell before the next non-empty cell, and blanks left of the
    ''' first text join the first segment. Over A:E with text in B and D, A:C and D:E are merged;
    ''' with text only in B, A:E is merged. Blank rows are left alone or folded upward or downward
    ''' through 列标题空行处理, as the radio buttons select.
    ''' </summary>
    Private Sub 单一区域列标题批量合并(ByVal 选中范围 As Excel.Range)
        Dim Cols As Integer
        Dim 列标题起始行 As Integer
        Dim 列标题起始列 As Integer
        Dim 区域总行数 As Integer
        Dim 区域总列数 As Integer

        Dim 是否有连续空单元 As Boolean = False
        Dim 空行数量 As Integer

        With 选中范围
            .Cells.UnMerge()
            列标题起始行 = .Row
            区域总行数 = .Rows.Count
            列标题起始列 = .Column
            区域总列数 = .Columns.Count
        End With

        Dim 复制数据区 As Excel.Range
        Dim 上行起始列 As Integer
        Dim 上行结束列 As Integer

        With PRV_当前表格
            For Rws = 列标题起始行 To 列标题起始行 + 区域总行数 - 1
                上行起始列 = 0
                上行结束列 = 0
                复制数据区 = .Range(.Cells(Rws, 列标题起始列), .Cells(Rws, 列标题起始列 + 区域总列数 - 1))
                ' CountA counts non-empty cells, so zero marks a blank row.
                If WFS.oXL.Application.WorksheetFunction.CountA(复制数据区) > 0 Then
                    For Cols = 列标题起始列 To 列标题起始列 + 区域总列数 - 1
                        复制数据区 = .Cells(Rws, Cols)
                        ' An empty cell's Nothing value becomes "" through CStr, so length 0 means
                        ' no text.
                        If Len(CStr(复制数据区.Value)) > 0 Then
                            ' The first text cell only records its column; its segment closes when
                            ' the next text cell appears.
                            If 上行起始列 = 0 Then
                                上行起始列 = Cols
                            Else
                                ' 上行结束列 = 0 means the first segment is closing, and it starts at
                                ' the range's left edge to take in leading blanks; later segments
                                ' start at the previous text column.
                                If 上行结束列 = 0 Then
                                    合并单元(.Range(.Cells(Rws, 列标题起始列), .Cells(Rws, Cols - 1)))
                                Else
                                    合并单元(.Range(.Cells(Rws, 上行起始列), .Cells(Rws, Cols - 1)))
                                End If
                                上行起始列 = Cols
                                上行结束列 = Cols
                            End If
                        End If
                    Next
                    ' The last segment runs from the last text column to the right edge, and
                    ' nothing is merged when that text sits in the edge column. 上行结束列 still 0
                    ' means at most one text cell, so the whole row is merged.
                    If 上行结束列 > 0 And 上行结束列 < 列标题起始列 + 区域总列数 - 1 Then '处理末尾段空白区域
                        合并单元(.Range(.Cells(Rws, 上行结束列), .Cells(Rws, 列标题起始列 + 区域总列数 - 1)))
                    ElseIf 上行结束列 = 0 Then
                        合并单元(.Range(.Cells(Rws, 列标题起始列), .Cells(Rws, 列标题起始列 + 区域总列数 - 1)))
                    End If
                    ' A pending run of blank rows above this row is folded into it. The run was
                    ' set at the top of the range or by the merge-downward option.
                    If 是否有连续空单元 Then
                        列标题空行处理(空行合并方式.上面的空行合并到当前数据行, Rws, 空行数量, 列标题起始列, 区域总列数)
                        是否有连续空单元 = False
                        空行数量 = 0
                    End If
                Else
                    If 空行不处理RadioButton.Checked Then
                    ElseIf 空行合并到上一行RadioButton.Checked Then
                        ' A blank first row has no row above, so the run of blank rows is counted
                        ' and left pending for the first data row. Blank rows further down are
                        ' passed one by one with a count of 1.
                        If Rws = 列标题起始行 Then
                            是否有连续空单元 = True
                            空行数量 = 0
                            ' VB's And evaluates both sides, so the row just past the range is
                            ' read before the bound ends the loop. Rws - 1 returns to the last
                            ' blank row, and the For's Next moves on to the following data row.
                            While WFS.oXL.Application.WorksheetFunction.CountA(复制数据区) = 0 And Rws <= 列标题起始行 + 区域总行数 - 1
                                空行数量 = 空行数量 + 1
                                Rws = Rws + 1
                                复制数据区 = .Range(.Cells(Rws, 列标题起始列), .Cells(Rws, 列标题起始列 + 区域总列数 - 1))
                            End While
                            Rws = Rws - 1
                        Else
                            列标题空行处理(空行合并方式.下面的空行合并到当前数据行, Rws, 1, 列标题起始列, 区域总列数)
                            是否有连续空单元 = False
                            空行数量 = 0
                        End If
                    ElseIf 空行合并到下一行RadioButton.Checked Then
                        是否有连续空单元 = True
                        空行数量 = 0
                        ' Example: over rows 5 to 10 with rows 7 and 8 blank, the loop counts 2
                        ' and stops at Rws = 9. Rws - 1 gives 8, and row 9 then takes the pending
                        ' run of 2.
                        While WFS.oXL.Application.WorksheetFunction.CountA(复制数据区) = 0 And Rws <= 列标题起始行 + 区域总行数 - 1
                            空行数量 = 空行数量 + 1
                            Rws = Rws + 1
                            复制数据区 = .Range(.Cells(Rws, 列标题起始列), .Cells(Rws, 列标题起始列 + 区域总列数 - 1))
                        End While
                        Rws = Rws - 1
                        ' A blank run that reaches the last row has no data row below to take it,
                        ' so it is handed off at once in the downward mode.
                        If Rws = 列标题起始行 + 区域总行数 - 1 Then
                            列标题空行处理(空行合并方式.下面的空行合并到当前数据行, Rws, 空行数量, 列标题起始列, 区域总列数)
                            是否有连续空单元 = False
                            空行数量 = 0
                        End If
                    End If

                End If

            Next
        End With
    End Sub
End Class
