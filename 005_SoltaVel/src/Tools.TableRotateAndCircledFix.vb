' Builds rotated or transposed copies of the table under the Word selection and walks the fields
' in a chosen range, sending each one to a circled-character repair routine. The two table methods
' share one pattern. They read the source table's size and the usable page area, then add a new
' document whose table has the row and column counts swapped. They copy cell by cell with original
' formatting and report progress to WFS.mController, which can stop the run. The repair method
' moves with Word's field browser from a stored start point until the selection leaves the stored
' range.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Partial Public Class Tools

    Private Sub Tools_表格工具_旋转当前表格()
        ' With errors resumed, any failing Word call is skipped and the next statement runs, so a
        ' method can finish with a partly filled table.
        On Error Resume Next

        Dim N整列号, N整列数, N整行数 As Integer
        Dim N序号, N列号, i行号, i行数 As Integer
        Dim N总行高 As Single
        Dim vBH_旋转后表 As Table
        Dim vBH_旋转后文档 As Document
        Dim Str单元格内容 As String
        Dim Str标题 As String
        Dim Sng_页面高度, Sng_页面宽度 As Single


        ' This is the area inside the margins of the selection's first section; it is used later
        ' to shrink rows that would not fit.
        With WFS.oWORD.Selection.Range.Sections(1).PageSetup
            Sng_页面高度 = .PageHeight - (.TopMargin + .BottomMargin)
            Sng_页面宽度 = .PageWidth - (.LeftMargin + .RightMargin)
        End With
        vBH_旋转后表 = WFS.oWORD.Selection.Tables(1)
        N整行数 = vBH_旋转后表.Rows.Count
        N整列数 = vBH_旋转后表.Columns.Count
        i行数 = N整列数
        i行号 = N整行数
        N序号 = 1

        If vBH_旋转后表 Is Nothing Then
            WFS.mController.Display("当前光标不在表格中")
            Exit Sub
        End If

        ' A table with text orientation 0 gets the -90 degree rotation; any other value takes the
        ' branch that turns it back.
        If vBH_旋转后表.Range.Orientation = 0 Then
            vBH_旋转后文档 = WFS.oWORD.Documents.Add '建立新的空白文档
            ' The new table has one row per source column and one column per source row, so a 3x2
            ' source gives a 2x3 target.
            vBH_旋转后文档.Tables.Add(WFS.oWORD.Selection.Range, i行数, i行号, DefaultTableBehavior:=WdDefaultTableBehavior.wdWord9TableBehavior, AutoFitBehavior:=WdAutoFitBehavior.wdAutoFitFixed)
            WFS.oWORD.Application.WindowState = WdWindowState.wdWindowStateMinimize
            Str标题 = vBH_旋转后文档.Name

            With vBH_旋转后文档.Tables(1)
                WFS.mController.SetPercent(0)
                WFS.mController.设置总完成量("请最小化Word以提高速度")
                WFS.mController.Display("旋转当前表格...共{" & .Rows.Count.ToString & "行}*{" & .Columns.Count.ToString & "}列")

                '旋转文档表格
                For N整列号 = 1 To N整行数
                    .Columns(N整列号).Width = vBH_旋转后表.Rows(N整列号).Height
                    For N列号 = 1 To N整列数
                        ' Word cell text ends in a two-character end-of-cell marker, so Len-2
                        ' keeps only the visible text, which is used only in the progress list.
                        Str单元格内容 = Mid(vBH_旋转后表.Cell(N整列号, N整列数 - N列号 + 1).Range.Text, 1, Len(vBH_旋转后表.Cell(N整列号, N整列数 - N列号 + 1).Range.Text) - 2)
                        vBH_旋转后表.Cell(N整列号, N整列数 - N列号 + 1).Range.Copy()
                        ' Target cell (k, r) takes source cell (r, C-k+1), so the source's last
                        ' column becomes the first target row.
                        .Cell(N列号, N整列号).Range.PasteAndFormat(WdRecoveryType.wdFormatOriginalFormatting)
                        ' Target row heights come from source column widths (and column widths
                        ' from row heights above), so the rotated cells keep their size.
                        .Rows(N列号).Height = vBH_旋转后表.Columns(N整列数 - N列号 + 1).Width
                        ' This adds every row height again on each outer pass, so after dividing
                        ' by the source row count it equals the total height of the new rows.
                        N总行高 = N总行高 + .Rows(N列号).Height

                        If WFS.mController.Running Then
                            ' Progress is the cell count so far over rows times columns; in a 3x2
                            ' table the third cell gives 3/3/2*100 = 50.
                            WFS.mController.SetPercent(CInt(N序号 / N整行数 / N整列数 * 100))
                            WFS.mController.表格ListView(WFS.Cout_PB, WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, "{" & N整列号.ToString & "}", "{" & N列号.ToString & "}", "{" & Str单元格内容 & "}", "-90度旋转", 0, WFS.Col_默认颜色)
                        Else
                            ' When the controller has stopped, the run ends at once and the partly
                            ' filled new document stays open.
                            WFS.mController.Completed(True)
                            Exit Sub
                        End If
                        N序号 = N序号 + 1
                    Next
                Next

                N总行高 = N总行高 / N整行数  ' 计算平均行高

                ' Example: a total of 900 on a 600-high page gives a factor of 600/900 ≈ 0.67, and
                ' every row is scaled by it so the table fits.
                If N总行高 > Sng_页面高度 Then '页面如果装不下此行，则修改此行的高度，使其缩小
                    N总行高 = Sng_页面高度 / N总行高
                    For N列号 = 1 To N整列数
                        .Rows(N列号).Height = .Rows(N列号).Height * N总行高
                    Next
                End If
                ' Marking the new table with orientation 2 makes the other branch handle it on a
                ' later call.
                .Range.Orientation = 2
            End With
        Else ' 原表已经横排
            vBH_旋转后文档 = WFS.oWORD.Documents.Add '建立新的空白文档
            vBH_旋转后文档.Tables.Add(WFS.oWORD.Selection.Range, i行数, i行号, DefaultTableBehavior:=WdDefaultTableBehavior.wdWord9TableBehavior, AutoFitBehavior:=WdAutoFitBehavior.wdAutoFitFixed)
            WFS.oWORD.Application.WindowState = WdWindowState.wdWindowStateMinimize
            Str标题 = vBH_旋转后文档.Name
            ' The turned-back table is laid out on a landscape page.
            vBH_旋转后文档.PageSetup.Orientation = WdOrientation.wdOrientLandscape

            With WFS.oWORD.Selection.Tables(1)
                For N整列号 = 1 To N整行数
                    .Columns(N整列号).Width = vBH_旋转后表.Rows(N整行数 - N整列号 + 1).Height
                    For N列号 = 1 To N整列数
                        ' Source cell (R-r+1, k) feeds target cell (k, r), so the source's last
                        ' row becomes the first target column.
                        Str单元格内容 = Mid(vBH_旋转后表.Cell(N整行数 - N整列号 + 1, N列号).Range.Text, 1, Len(vBH_旋转后表.Cell(N整行数 - N整列号 + 1, N列号).Range.Text) - 2)
                        vBH_旋转后表.Cell(N整行数 - N整列号 + 1, N列号).Range.Copy()
                        .Cell(N列号, N整列号).Range.PasteAndFormat(WdRecoveryType.wdFormatOriginalFormatting)
                        .Rows(N列号).Height = vBH_旋转后表.Columns(N列号).Width
                        If WFS.mController.Running Then
                            WFS.mController.SetPercent(CInt(N序号 / N整行数 / N整列数 * 100))
                            WFS.mController.表格ListView(WFS.Cout_PB, WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, "{" & N整列号.ToString & "}", "{" & N列号.ToString & "}", "{" & Str单元格内容 & "}", "旋转为正常", 0, WFS.Col_默认颜色)
                        Else
                            WFS.mController.Completed(True)
                            Exit Sub
                        End If
                        N序号 = N序号 + 1
                    Next
                Next
                ' Resetting orientation to 0 lets a later call rotate this table again.
                .Range.Orientation = 0
            End With
        End If
        vBH_旋转后文档 = Nothing
    End Sub


    ''' <summary>
    ''' The steps match the rotation's first branch, but with no reversal of the index and no change
    ''' of orientation, so rows and columns are simply swapped.
    ''' </summary>
    Private Sub Tools_表格工具_行列转换当前表格()
        On Error Resume Next

        Dim N整列号, N整列数, N整行数 As Integer
        Dim N序号, N列号, i行号, i行数 As Integer
        Dim N总行高 As Single
        Dim vBH_旋转后表 As Table
        Dim vBH_旋转后文档 As Document
        Dim Str单元格内容 As String
        Dim Str标题 As String
        Dim Sng_页面高度, Sng_页面宽度 As Single


        With WFS.oWORD.Selection.Range.Sections(1).PageSetup
            Sng_页面高度 = .PageHeight - (.TopMargin + .BottomMargin)
            Sng_页面宽度 = .PageWidth - (.LeftMargin + .RightMargin)
        End With
        vBH_旋转后表 = WFS.oWORD.Selection.Tables(1)
        N整行数 = vBH_旋转后表.Rows.Count
        N整列数 = vBH_旋转后表.Columns.Count
        i行数 = N整列数
        i行号 = N整行数
        N序号 = 1

        If vBH_旋转后表 Is Nothing Then
            WFS.mController.Display("当前光标不在表格中")
            Exit Sub
        End If

        vBH_旋转后文档 = WFS.oWORD.Documents.Add '建立新的空白文档
        vBH_旋转后文档.Tables.Add(WFS.oWORD.Selection.Range, i行数, i行号, DefaultTableBehavior:=WdDefaultTableBehavior.wdWord9TableBehavior, AutoFitBehavior:=WdAutoFitBehavior.wdAutoFitFixed)
        WFS.oWORD.Application.WindowState = WdWindowState.wdWindowStateMinimize
        Str标题 = vBH_旋转后文档.Name

        With vBH_旋转后文档.Tables(1)
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("旋转当前表格...共{" & .Rows.Count.ToString & "行}*{" & .Columns.Count.ToString & "}列")

            '旋转文档表格
            For N整列号 = 1 To N整行数
                .Columns(N整列号).Width = vBH_旋转后表.Rows(N整列号).Height
                For N列号 = 1 To N整列数
                    Str单元格内容 = Mid(vBH_旋转后表.Cell(N整列号, N列号).Range.Text, 1, Len(vBH_旋转后表.Cell(N整列号, N列号).Range.Text) - 2)
                    vBH_旋转后表.Cell(N整列号, N列号).Range.Copy()
                    ' This is a plain transpose: source cell (r, k) lands in target cell (k, r).
                    .Cell(N列号, N整列号).Range.PasteAndFormat(WdRecoveryType.wdFormatOriginalFormatting)
                    .Rows(N列号).Height = vBH_旋转后表.Columns(N列号).Width
                    N总行高 = N总行高 + .Rows(N列号).Height

                    If WFS.mController.Running Then
                        WFS.mController.SetPercent(CInt(N序号 / N整行数 / N整列数 * 100))
                        WFS.mController.表格ListView(WFS.Cout_PB, WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, "{" & N整列号.ToString & "}", "{" & N列号.ToString & "}", "{" & Str单元格内容 & "}", "行列转化", 0, WFS.Col_默认颜色)
                    Else
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    N序号 = N序号 + 1
                Next
            Next

            ' As in the rotation, this value is the summed height of the new rows, which is then
            ' checked against the usable page height.
            N总行高 = N总行高 / N整行数  ' 计算平均行高

            If N总行高 > Sng_页面高度 Then '页面如果装不下此行，则修改此行的高度，使其缩小
                N总行高 = Sng_页面高度 / N总行高
                For N列号 = 1 To N整列数
                    .Rows(N列号).Height = .Rows(N列号).Height * N总行高
                Next
            End If
        End With
        vBH_旋转后文档 = Nothing

    End Sub

    Private Sub Tools_专用工具_圈字修复()
        On Error Resume Next

        Dim vBH_域 As Field
        Dim lng行号 As Long = -1

        ' The count shown covers every field in W0, not just those in the chosen range, so it is
        ' only an upper bound.
        WFS.mController.Display("圈字修复,可能有{" & WFS.W0.Fields.Count & "}...")
        WFS.mController.设置总完成量("请最小化Word以提高速度")
        WFS.C_选择区域.Rng_开始点.Select()

        With WFS.oWORD.Selection
            ' Setting the browse target to fields makes Next jump the selection to the following
            ' field from the stored start point.
            WFS.oWORD.Browser.Target = WdBrowseTarget.wdBrowseField
            WFS.oWORD.Browser.Next()
            Do While .InRange(WFS.C_选择区域.Rng_选择范围)
                Dim sh As String
                ' Extending one character to the right puts the field under the selection, so
                ' Fields(1) can be read.
                .MoveRight(Unit:=WdUnits.wdCharacter, Count:=1, Extend:=WdMovementType.wdExtend)

                vBH_域 = .Fields(1)
                sh = UCase(.Fields(1).Code.Text)  ' 记录当前域代码

                ' AUTOCAD contains the letters TOC, so codes with AUTOCAD are excluded from the
                ' table-of-contents test and still get repaired.
                If InStr(sh, "HYPERLINK") > 0 Or InStr(sh, "PAGEREF") > 0 Or (InStr(sh, "TOC") > 0 And InStr(sh, "AUTOCAD") = 0) Then   ' 如果是HYPERLINK域或者PAGEREF域或目录则跳过
                    Do While .Paragraphs(1).Range.Fields.Count > 0
                        ' MoveDown returns 0 when no paragraph follows, which ends the skip at the
                        ' end of the document.
                        If .MoveDown(WdUnits.wdParagraph, 1, WdMovementType.wdMove) = 0 Then Exit Do   ' 移到下一个段落，继续搜索
                    Loop
                Else
                    If WFS.mController.Running Then
                        ' Progress is the current page over the total pages, e.g. page 5 of 20
                        ' gives 25.
                        WFS.mController.SetPercent(CInt(CInt(.Information(WdInformation.wdActiveEndPageNumber)) / CInt(.Information(WdInformation.wdNumberOfPagesInDocument)) * 100))
                    Else
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    子程序_圈字修复(vBH_域)
                End If

                WFS.oWORD.Browser.Target = WdBrowseTarget.wdBrowseField
                WFS.oWORD.Browser.Next()
                ' If Next did not move the selection past the last field's start, no further field
                ' exists and the loop ends; the -1 start value lets the first pass through.
                If .Start <= lng行号 Then Exit Do
                lng行号 = .Start
            Loop
        End With

        ' Browsing begins by moving to the next field, so a field that starts at the range's first
        ' character is handled here on its own.
        If WFS.C_选择区域.Rng_选择范围.Characters.First.Fields.Count > 0 Then
            vBH_域 = WFS.C_选择区域.Rng_选择范围.Characters.First.Fields(1)
            vBH_域.Select()
            子程序_圈字修复(vBH_域)
        End If
    End Sub
End Class
