' Sets up the Excel row-height and column-width form by filling its row and column ranges from the
' current Excel selection and restoring saved units, step amounts and ten-entry history lists from
' My.Settings. Loading fails as a whole: any exception in that setup shows a message and closes
' the form with Cancel. Changing a unit combo swaps the step box to the amount stored for that
' unit and saves the unit at once. 刷新行范围 reads WFS.oXL.Selection and writes a semicolon-separated
' row list and a row count into the form, and bak刷新行范围 builds the same two outputs by parsing the
' address text.
Imports WdFlySet.Win32Api
Partial Public Class Form_Excel调整行高列宽
    Inherits System.Windows.Forms.Form

    Private Sub Form_Excel表格调整_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ln As Integer

        Try
            ' Any exception from here to the end of the block lands in the Catch, including one
            ' thrown while reading the Excel selection in the two refresh calls.
            Me.Controls.Add(WdFlySet.Win32Api.addline(Me, 50))
            刷新行范围()
            刷新列范围()

            With My.Settings
                处理隐藏的行或列CheckBox.Checked = .VT_行高列宽_处理隐藏的行或列
                ' Either the full-width or the ASCII percent sign selects percent mode; any other
                ' saved unit falls back to points. Setting the combo text can also raise its
                ' TextChanged handler, which reloads the step value and saves settings again.
                If InStr("％%", .VT_行高列宽_行调整单位) > 0 Then
                    行距单位ComboBox.Text = "%"
                    行调整幅度NumericUpDown.Value = .VT_行高列宽_行调整幅度百分比
                Else
                    行距单位ComboBox.Text = "磅"
                    行调整幅度NumericUpDown.Value = .VT_行高列宽_行调整幅度磅
                End If
                ' Items are replaced by index 0 to 9, so each combo and each saved list must
                ' already hold ten entries; a shorter one throws and the form closes through the
                ' Catch.
                For ln = 0 To 9
                    行号表ComboBox.Items(ln) = .VT_行高列宽_行号表(ln)
                    行距表ComboBox.Items(ln) = .VT_行高列宽_行距表(ln)
                Next
                If InStr("％%", .VT_行高列宽_列调整单位) > 0 Then
                    列距单位ComboBox.Text = "%"
                    列调整幅度NumericUpDown.Value = .VT_行高列宽_列调整幅度百分比
                Else
                    列距单位ComboBox.Text = "磅"
                    列调整幅度NumericUpDown.Value = .VT_行高列宽_列调整幅度磅
                End If
                For ln = 0 To 9
                    列号表ComboBox.Items(ln) = .VT_行高列宽_列号表(ln)
                    列距表ComboBox.Items(ln) = .VT_行高列宽_列距表(ln)
                Next
            End With

        Catch
            MsgBox("请先打开或选定Excel工作表！", vbSystemModal + vbCritical)
            ' The result is set to Cancel before closing, so the caller of ShowDialog sees the
            ' load as cancelled.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Percent and points each keep their own saved step amount, so switching units shows the value
    ''' remembered for the new unit rather than converting the current one.
    ''' </summary>
    Private Sub 行距单位ComboBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 行距单位ComboBox.TextChanged
        With My.Settings
            If InStr("％%", 行距单位ComboBox.Text) > 0 Then
                行调整幅度NumericUpDown.Value = .VT_行高列宽_行调整幅度百分比
                .VT_行高列宽_行调整单位 = "%"
            Else
                行调整幅度NumericUpDown.Value = .VT_行高列宽_行调整幅度磅
                .VT_行高列宽_行调整单位 = "磅"
            End If
            ' Saving here persists the unit immediately, not only when the form closes.
            .Save()
        End With
    End Sub

    ''' <summary>
    ''' Mirrors the row handler for the column unit and its two saved amounts.
    ''' </summary>
    Private Sub 列距单位ComboBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 列距单位ComboBox.TextChanged
        With My.Settings
            If InStr("％%", 列距单位ComboBox.Text) > 0 Then
                列调整幅度NumericUpDown.Value = .VT_行高列宽_列调整幅度百分比
                .VT_行高列宽_列调整单位 = "%"
            Else
                列调整幅度NumericUpDown.Value = .VT_行高列宽_列调整幅度磅
                .VT_行高列宽_列调整单位 = "磅"
            End If
            .Save()
        End With

    End Sub

    ''' <summary>
    ''' Re-reads the selection, so the user can change it in Excel while the form stays open.
    ''' </summary>
    Private Sub 刷新行范围Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新行范围Button.Click
        刷新行范围()

    End Sub

    Private Sub 刷新列范围Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新列范围Button.Click
        刷新列范围()
    End Sub

#Region "备份刷新行范围过程"
    ''' <summary>
    ''' Parses the selection address text instead of the Areas collection and expands every area
    ''' into single row numbers, then sorts them and drops duplicates. Example: "$A$3:$B$4,$C$2"
    ''' gives ";3;4", then ";3;4;2", then "3;4;2", which sorts to [2,3,4] and yields "2;3;4" with a
    ''' count of 3.
    ''' </summary>
    Private Sub bak刷新行范围()
        Dim Adrs1$, Addrl1$, Addr2$, iRow1%, iRow2%, ar1$, ar2$, irow%
        Dim iCount%, i%
        Dim iRows() As Integer


        With WFS
            当前表格 = .oXL.ActiveSheet
            选中地址TextBox.Text = .oXL.Selection.Address
            ' If the selection is not a Range, Adrs1 stays unset and the count stays 0.
            If TypeName(.oXL.Selection) = "Range" Then
                If .oXL.Selection.Rows.Count = 1 And .oXL.Selection.Areas.Count = 1 Then
                    Adrs1 = .oXL.Selection.Row.ToString  '记录一个含行号的字符串
                    iCount = 1
                ElseIf .oXL.Selection.Areas.Count = 1 Then
                    Try
                        Adrs1 = .oXL.Selection.Address
                        iRow1 = .oXL.Selection.Row
                        ' The end row is the text after the last "$". "$A$3:$C$7" and "$3:$7" both
                        ' give 7. A whole-column address such as "$A:$C" fails to convert and goes
                        ' to the Catch.
                        iRow2 = CType(Mid(Adrs1, InStrRev(Adrs1, "$") + 1), Integer)
                        Adrs1 = iRow1.ToString & ":" & iRow2.ToString
                        iCount = iRow2 - iRow1 + 1
                    Catch
                        ' The fallback covers rows 1 through the used-range row count.
                        Adrs1 = "1:" & 当前表格.UsedRange.Rows.Count
                        iCount = 当前表格.UsedRange.Rows.Count
                    End Try
                Else
                    '处理多区域选择的情况
                    Try
                        iCount = 0
                        Addrl1 = .oXL.Selection.Address
                        Adrs1 = String.Empty
                        ' Each pass splits off the area before the first comma. The area after the
                        ' last comma is handled below the loop.
                        Do While InStr(Addrl1, ",") <> 0
                            ar1 = Mid(Addrl1, 1, InStr(Addrl1, ",") - 1)       '取逗号之前的单元格区域
                            Addrl1 = Mid(Addrl1, InStr(Addrl1, ",") + 1)  '去除逗号之前的单元格区域
                            '如ar1为表示区域的地址
                            If InStr(ar1, ":") <> 0 Then        '取出区域的行号，并且按顺序插入数组
                                Addr2 = Mid(ar1, 1, InStr(ar1, ":") - 1)
                                ar2 = Mid(ar1, InStr(ar1, ":") + 1)
                                iRow1 = CType(Mid(Addr2, InStrRev(Addr2, "$") + 1), Integer)
                                iRow2 = CType(Mid(ar2, InStrRev(ar2, "$") + 1), Integer)
                                For irow = iRow1 To iRow2
                                    Adrs1 = Adrs1 & ";" & irow.ToString
                                    iCount = iCount + 1
                                Next
                            Else    'ar1为单个单元格地址
                                iRow1 = CType(Mid(ar1, InStrRev(ar1, "$") + 1), Integer)
                                Adrs1 = Adrs1 & ";" & iRow1.ToString
                                iCount = iCount + 1
                            End If
                        Loop
                        '将Addrl1中最后一个区域的行号加入数组中
                        If InStr(Addrl1, ":") <> 0 Then
                            Addr2 = Mid(Addrl1, 1, InStr(Addrl1, ":") - 1)   '取Addrl1中冒号前的单元格地址
                            Addrl1 = Mid(Addrl1, InStr(Addrl1, ":") + 1)   '取Addrl1中冒号后的单元格地址
                            iRow1 = CType(Mid(Addr2, InStrRev(Addr2, "$") + 1), Integer)
                            iRow2 = CType(Mid(Addrl1, InStrRev(Addrl1, "$") + 1), Integer)
                            For irow = iRow1 To iRow2
                                Adrs1 = Adrs1 & ";" & irow.ToString
                                iCount = iCount + 1
                            Next
                        Else
                            iRow2 = CType(Mid(Addrl1, InStrRev(Addrl1, "$") + 1), Integer)
                            Adrs1 = Adrs1 & ";" & iRow2.ToString
                            iCount = iCount + 1
                        End If
                        Adrs1 = Mid(Adrs1, 2)      '去掉开头的分号
                        '将Adrs1转化为数组并排序
                        ReDim iRows(iCount - 1)
                        irow = 0
                        Do While InStr(Adrs1, ";") <> 0
                            iRows(irow) = CType(Mid(Adrs1, 1, InStr(Adrs1, ";") - 1), Integer)
                            Adrs1 = Mid(Adrs1, InStr(Adrs1, ";") + 1)
                            irow = irow + 1
                        Loop
                        ' The text after the final semicolon is the last element.
                        iRows(irow) = CType(Adrs1, Integer)
                        Array.Sort(iRows)
                        Adrs1 = iRows(0).ToString       '将第一个元素赋给Adrs1排除重复行号后加入Adrs1
                        i = 1
                        For irow = 1 To iCount - 1
                            ' After sorting, only a value larger than the previous one is
                            ' appended, so rows repeated by overlapping areas are kept once and i
                            ' counts distinct rows.
                            If iRows(irow) > iRows(irow - 1) Then
                                Adrs1 = Adrs1 & ";" & iRows(irow).ToString
                                i = i + 1
                            End If
                        Next
                        iCount = i      '按排除重复行号后的行数实际的选中行数目
                    Catch
                        Adrs1 = "1:" & 当前表格.UsedRange.Rows.Count
                        iCount = 当前表格.UsedRange.Rows.Count
                    End Try
                End If
            End If
        End With
        选中行数TextBox.Text = iCount
        行号表ComboBox.Text = Adrs1
    End Sub
#End Region

    ''' <summary>
    ''' Writes one entry per selected area: a single row number, or "a:b" for a multi-row area.
    ''' iCount adds up each area's rows without removing overlaps.
    ''' </summary>
    Private Sub 刷新行范围()
        Dim Adrs1$, iCount%, iRow1%, iRow2%

        With WFS
            当前表格 = .oXL.ActiveSheet
            If TypeName(.oXL.Selection) = "Range" Then 选中地址TextBox.Text = .oXL.Selection.Address

            If TypeName(.oXL.Selection) = "Range" Then
                If .oXL.Selection.Rows.Count = 1 And .oXL.Selection.Areas.Count = 1 Then
                    Adrs1 = .oXL.Selection.Row.ToString  '记录一个含行号的字符串
                    iCount = 1
                ElseIf .oXL.Selection.Areas.Count = 1 Then
                    Try
                        Adrs1 = .oXL.Selection.Address
                        iRow1 = .oXL.Selection.Row
                        iRow2 = CType(Mid(Adrs1, InStrRev(Adrs1, "$") + 1), Integer)
                        ' A selection ending at row 65536 is treated as running to the bottom of
                        ' the sheet. The end row is capped to the last used row, but not below the
                        ' start row, so that the row count does not include the empty rows below.
                        If iRow2 = 65536 Then iRow2 = 当前表格.UsedRange.Row + 当前表格.UsedRange.Rows.Count - 1
                        If iRow2 < iRow1 Then iRow2 = iRow1
                        ' Example: a selection of "$B$5:$D$12" gives "5:12" and a count of 8.
                        Adrs1 = iRow1.ToString & ":" & iRow2.ToString
                        iCount = iRow2 - iRow1 + 1
                    Catch
                        Adrs1 = "1:" & 当前表格.UsedRange.Rows.Count
                        iCount = 当前表格.UsedRange.Rows.Count
                    End Try
                Else
                    '处理多区域选择的情况    
                    Dim RA As Microsoft.Office.Interop.Excel.Range
                    Dim ar As String   '区域完整地址
                    Dim aRow, bRow As Integer   '存储区域内起始行号和结束行号
                    ' Each area is read on its own, so its address has no commas and its last "$"
                    ' comes before its end row.
                    For Each RA In .oXL.Selection.Areas
                        If RA.Rows.Count = 1 Then
                            Adrs1 = Adrs1 & ";" & RA.Row.ToString
                            iCount = iCount + 1
                        Else
                            Try     '连续行
                                ' For a whole-column area such as "$A:$A", the text after the last
                                ' "$" is not a number, and the conversion throws into the Catch
                                ' below.
                                ar = RA.Address(1)    '获取区域地址
                                aRow = RA.Row
                                bRow = CType(Mid(ar, InStrRev(ar, "$") + 1), Integer) '第2行取冒号后面的行行号
                                Adrs1 = Adrs1 & ";" & aRow.ToString & ":" & bRow.ToString
                                iCount = iCount + bRow - aRow + 1
                            Catch '出错时取实际工作表已用行
                                ' The fallback replaces whatever earlier areas had added, and Exit
                                ' For stops further areas from being appended.
                                Adrs1 = "1:" & 当前表格.UsedRange.Rows.Count
                                iCount = 当前表格.UsedRange.Rows.Count
                                Exit For    '退出循环结构
                            End Try
                        End If
                    Next    '区域取址结束
                    ' Every append in the area loop begins with ";", so the first character is
                    ' stripped. The fallback string has no leading semicolon and is left as it is.
                    If Adrs1.Chars(0) = ";" Then Adrs1 = Mid(Adrs1, 2)      '去掉开头的分号
                End If
            End If
        End With
        选中行数TextBox.Text = iCount
        行号表ComboBox.Text = Adrs1

    End Sub

End Class
