' Reads, adjusts, copies and evens out Excel row heights for the rows typed into 行号表ComboBox,
' working on the worksheet returned by 当前表格. Each button handler first claims the shared PRV_正在运行
' flag, turns the row text into a semicolon list through 标准化编号, then walks the rows one by one.
' While it walks, DoEvents lets the form process input, and the loop stops early if PRV_正在运行 has
' been cleared. A hidden row, seen as a height of 0, is changed only when the VT_行高列宽_处理隐藏的行或列
' setting is on. Handlers that cover several rows pass the resulting heights to 最大最小行高.
Imports Microsoft.Office.Interop

Imports word = Microsoft.Office.Interop.Word
Imports excel = Microsoft.Office.Interop.Excel

Partial Public Class Form_Excel调整行高列宽
    Inherits System.Windows.Forms.Form

    '-----------------------任意表格通用-start-----------------
    Private Function 标准化编号(ByVal 混合编号 As String) As String
        '返回一个类似：；1；4；5；8；9；12；13；  这样的整理后的编号。
        Try
            ' Full-width colons and hyphens become ":" (range marks), and full-width semicolons
            ' and commas become ";" (separators), so the later parsing only has to handle ASCII
            ' ":" and ";".
            If InStr(混合编号, "：") > 0 Then
                混合编号 = Replace(混合编号, "：", ":")
            End If
            If InStr(混合编号, "-") > 0 Then
                混合编号 = Replace(混合编号, "-", ":")
            End If
            If InStr(混合编号, "；") > 0 Then
                混合编号 = Replace(混合编号, "；", ";")
            End If
            If InStr(混合编号, "，") > 0 Then
                混合编号 = Replace(混合编号, "，", ";")
            End If

            Dim 起点 As String
            Dim 终点 As Integer
            Dim 起点号码位数 As Integer
            Dim 方括号内数字 As Integer
            Dim i As Integer '对应“方括号后数字终止”
            Dim 方括号后数字 As Integer
            Dim 返回值 As String
            起点 = InStr(混合编号, ":")
            ' Each pass expands the first "a:b" range and then looks for the next ":". A ":" in
            ' the first position gives 起点 = 1, which ends the loop, so that text stays unexpanded.
            While 起点 > 1
                '通过每一个：向后查找方括号后数字的起始位置
                起点号码位数 = 1
                ' Walks left from the ":" while characters are digits. 起点号码位数 ends at one more
                ' than the number of digits, and the check below stops the walk at the start of
                ' the string.
                While IsNumeric(Mid(混合编号, [起点] - 起点号码位数, 1))
                    起点号码位数 = 起点号码位数 + 1
                    If 起点 - 起点号码位数 < 1 Then Exit While
                End While
                If 起点号码位数 > 1 Then
                    '如果找到了则结束，
                    方括号内数字 = Mid(混合编号, [起点] - 起点号码位数 + 1, 起点号码位数 - 1)
                End If
                i = 1
                ' Walks right from the ":" over digits. Afterwards i - 1 is the digit count of the
                ' range end, and 起点 + i is the first character after it.
                While IsNumeric(Mid(混合编号, [起点] + i, 1))
                    i = i + 1
                End While
                方括号后数字 = Mid(混合编号, [起点] + 1, i - 1)
                返回值 = ""
                ' Ranges may be written in either direction, and the list is always built
                ' ascending. Example: "1:3;8" gives 方括号内数字 = 1 and 方括号后数字 = 3, so the list is
                ' ";1;2;3"; after the splice the text becomes "1;2;3;8".
                If 方括号后数字 > 方括号内数字 Then
                    For 终点 = 方括号内数字 To 方括号后数字
                        返回值 = 返回值 & ";" & 终点.ToString
                        Application.DoEvents()
                        ' Clearing PRV_正在运行 stops a long expansion. The range is then cut short
                        ' after the numbers added so far.
                        If PRV_正在运行 = False Then Exit For
                    Next
                Else
                    For 终点 = 方括号后数字 To 方括号内数字
                        返回值 = 返回值 & ";" & 终点.ToString
                        Application.DoEvents()
                        If PRV_正在运行 = False Then Exit For
                    Next
                End If
                返回值 = Mid(返回值, 2)
                混合编号 = Mid(混合编号, 1, [起点] - 起点号码位数) & 返回值 & Mid(混合编号, [起点] + i)
                ' The splice can leave a leading or trailing ";" when the range sat at an edge of
                ' the text. Both are trimmed so the result can be split without empty first or
                ' last items.
                If 混合编号(0) = ";" Then
                    混合编号 = Mid(混合编号, 2)
                End If
                If 混合编号(混合编号.Length - 1) = ";" Then
                    混合编号 = Mid(混合编号, 1, 混合编号.Length - 1)
                End If
                起点 = InStr(混合编号, ":")
            End While
        Catch ex As Exception
            ' On any error the user sees input hints, and the function still returns the text as
            ' far as it was normalised.
            MsgBox(ex.Message & vbCrLf & "①通过刷新可获取当前选中的范围，支持CTRL或SHIFT多选；" & _
                     "②手工输入（用 : 或 ; 分割）；③右键保存！", vbCritical + vbSystemModal + vbQuestion)
        End Try
        标准化编号 = 混合编号
    End Function
    ''' <summary>
    ''' Turns column references written as letters into numbers, then expands ranges through 标准化编号.
    ''' Runs of one to three letters go to 列号字母转化为数字 as one unit, and every other character is
    ''' copied unchanged. Example: "AB;3" sends "AB" for conversion and then appends ";3".
    ''' </summary>
    Private Function 分析列号(ByVal 选中列 As String) As String
        分析列号 = String.Empty
        Try
            For i = 0 To 选中列.Length - 1
                If InStr("abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ", 选中列(i)) > 0 Then
                    '单元格的列号输入字母的 
                    If i < 选中列.Length - 1 Then
                        '这里为了兼容双字母 列号 
                        If i < 选中列.Length - 2 AndAlso InStr("abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ", 选中列(i + 1)) > 0 AndAlso InStr("abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ", 选中列(i + 2)) > 0 Then
                            分析列号 = 分析列号 & 列号字母转化为数字(选中列(i) & 选中列(i + 1) & 选中列(i + 2))
                            ' Changing the For variable skips the letters already consumed, so the
                            ' next pass starts after the letter group.
                            i = i + 2
                        ElseIf InStr("abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ", 选中列(i + 1)) > 0 Then
                            分析列号 = 分析列号 & 列号字母转化为数字(选中列(i) & 选中列(i + 1))
                            i = i + 1
                        Else
                            分析列号 = 分析列号 & 列号字母转化为数字(选中列(i))
                        End If
                    Else
                        分析列号 = 分析列号 & 列号字母转化为数字(选中列(i))
                    End If
                Else
                    分析列号 = 分析列号 & 选中列(i)
                End If
            Next
            分析列号 = 标准化编号(分析列号)
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "①通过刷新可获取当前选中的范围，支持CTRL或SHIFT多选；" & _
                    "②手工输入（用 : 或 ; 分割）；③右键保存！", vbCritical + vbSystemModal + vbQuestion)
        End Try
    End Function
    '-----------------------任意表格通用-end-----------------

    Private Sub 行加宽Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 加行距Button.Click
        行高度调整(Convert.ToSingle(行调整幅度NumericUpDown.Value))
    End Sub

    ''' <summary>
    ''' Passes the same amount with a negative sign, so one routine handles both growing and
    ''' shrinking rows.
    ''' </summary>
    Private Sub 行缩小Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 减行距Button.Click
        行高度调整(Convert.ToSingle(-行调整幅度NumericUpDown.Value))
    End Sub

    ''' <summary>
    ''' In "磅" mode the amount is added in points; in any other mode it is a percentage. Example: a
    ''' height of 20 with an amount of 10 becomes 30 in points, or 20 × 1.1 = 22 in percent mode,
    ''' and an amount of -10 gives 18 in percent mode.
    ''' </summary>
    Private Sub 行高度调整(ByVal 调整幅度 As Single)
        ' Any failed Excel call, such as a row number that is not valid, is skipped, and the run
        ' continues to the end, where the flag is reset.
        On Error Resume Next
        ' Acts as a reentry guard. A second click while a run is active does nothing, because
        ' DoEvents inside the loops can deliver clicks.
        If PRV_正在运行 Then
            Exit Sub
        Else
            PRV_正在运行 = True
        End If
        Dim m中 As excel.Worksheet
        m中 = 当前表格
        Dim 编号 As String
        编号 = 标准化编号(行号表ComboBox.Text)
        ' A ";" means a list of rows. Text without one is handled below only if it is a single
        ' number.
        If InStr(编号, ";") <> 0 Then
            Dim 列号组 As String()
            Dim 列下标 As Integer
            Dim 列号 As Integer
            Dim 列宽度 As Single()
            列号组 = Split(编号, ";")
            列下标 = UBound(列号组)
            ' Keeps one height per list position. Positions whose entry is not numeric keep 0 in
            ' the array that goes to 最大最小行高.
            ReDim 列宽度(0 To 列下标)
            For i = 0 To 列下标
                If IsNumeric(列号组(i)) Then
                    列号 = 列号组(i)
                    If My.Settings.VT_行高列宽_行调整单位 = "磅" Then
                        If m中.Rows(列号).RowHeight = 0 Then
                            '当该行被隐藏时！
                            If My.Settings.VT_行高列宽_处理隐藏的行或列 Then
                                m中.Rows(列号).RowHeight = m中.Rows(列号).RowHeight + 调整幅度
                            End If
                        Else
                            m中.Rows(列号).RowHeight = m中.Rows(列号).RowHeight + 调整幅度
                        End If
                    Else
                        If m中.Rows(列号).RowHeight = 0 Then
                            '当该行被隐藏时！
                            If My.Settings.VT_行高列宽_处理隐藏的行或列 Then
                                ' In percent mode a hidden row stays at 0, because 0 multiplied by
                                ' any factor is 0. Only the point mode can unhide a row.
                                m中.Rows(列号).RowHeight = m中.Rows(列号).RowHeight * (1 + 调整幅度 / 100)
                            End If
                        Else
                            m中.Rows(列号).RowHeight = m中.Rows(列号).RowHeight * (1 + 调整幅度 / 100)
                        End If
                    End If
                    列宽度(i) = m中.Rows(列号).RowHeight
                End If
                ' Yields to the form after each row so a stop request that clears PRV_正在运行 can
                ' take effect.
                Application.DoEvents()
                If PRV_正在运行 = False Then Exit For
            Next
            最大最小行高(列宽度, 列下标)
        ElseIf IsNumeric(编号) Then
            If My.Settings.VT_行高列宽_行调整单位 = "磅" Then
                If m中.Rows(编号).RowHeight = 0 Then
                    '当该行被隐藏时！
                    If My.Settings.VT_行高列宽_处理隐藏的行或列 Then
                        m中.Rows(编号).RowHeight = m中.Rows(编号).RowHeight + 调整幅度
                    End If
                Else
                    m中.Rows(编号).RowHeight = m中.Rows(编号).RowHeight + 调整幅度
                End If
            Else
                If m中.Rows(编号).RowHeight = 0 Then
                    '当该行被隐藏时！
                    If My.Settings.VT_行高列宽_处理隐藏的行或列 Then
                        m中.Rows(编号).RowHeight = m中.Rows(编号).RowHeight * (1 + 调整幅度 / 100)
                    End If
                Else
                    m中.Rows(编号).RowHeight = m中.Rows(编号).RowHeight * (1 + 调整幅度 / 100)
                End If
            End If
        End If
        ' Drops the worksheet reference and frees the flag so the next button click can run.
        m中 = Nothing
        PRV_正在运行 = False
    End Sub

    ''' <summary>
    ''' Writes the current heights of the listed rows into 行距表ComboBox as a ";" list. That text can
    ''' then be edited and applied with 调行距.
    ''' </summary>
    Private Sub 提取行距Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 提取行距Button.Click
        On Error Resume Next
        If PRV_正在运行 Then
            Exit Sub
        Else
            PRV_正在运行 = True
        End If
        Dim m中 As excel.Worksheet
        m中 = 当前表格
        Dim 编号 As String
        编号 = 标准化编号(行号表ComboBox.Text)
        If InStr(编号, ";") <> 0 Then
            Dim 列号组 As String()
            Dim 列下标 As Integer
            Dim 列号 As Integer
            Dim 列宽度 As Single()
            ' Starts as Nothing and grows as ";h1;h2…", and the leading ";" is stripped after the
            ' loop.
            Dim 总列宽 As String
            列号组 = Split(编号, ";")
            列下标 = UBound(列号组)
            ReDim 列宽度(0 To 列下标)
            For i = 0 To 列下标
                If IsNumeric(列号组(i)) Then
                    列号 = 列号组(i)
                    列宽度(i) = m中.Rows(列号).RowHeight
                    总列宽 = 总列宽 & ";" & 列宽度(i)
                End If
                Application.DoEvents()
                If PRV_正在运行 = False Then Exit For
            Next
            总列宽 = Mid(总列宽, 2)
            最大最小行高(列宽度, 列下标)
            行距表ComboBox.Text = 总列宽
        ElseIf IsNumeric(编号) Then
            行距表ComboBox.Text = m中.Rows(编号).RowHeight
        End If
        m中 = Nothing
        PRV_正在运行 = False
    End Sub

    ''' <summary>
    ''' Applies the heights in 行距表ComboBox to the listed rows in order. That text also goes through
    ''' 标准化编号, so "20:22" there means 20;21;22.
    ''' </summary>
    Private Sub 调行距Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 调行距Button.Click
        On Error Resume Next
        If PRV_正在运行 Then
            Exit Sub
        Else
            PRV_正在运行 = True
        End If
        Dim m中 As excel.Worksheet
        m中 = 当前表格
        Dim 编号 As String
        Dim 间距组 As String()
        Dim 间距 As Integer
        Dim 原列号 As Integer
        Dim 列宽度 As String()
        Dim 新列下标 As Integer
        Dim 列距 As Single()
        编号 = 标准化编号(行号表ComboBox.Text)
        间距组 = Split(标准化编号(行距表ComboBox.Text), ";")
        间距 = UBound(间距组)
        If InStr(编号, ";") <> 0 Then
            列宽度 = Split(编号, ";")
            新列下标 = UBound(列宽度)
            ReDim 列距(0 To 新列下标)
            For i = 0 To 新列下标
                If IsNumeric(列宽度(i)) Then
                    原列号 = 列宽度(i)
                    ' When there are more rows than heights, the heights repeat in turn. Example:
                    ' rows "1;2;3;4;5" with heights "20;30" give 间距 = 1, and the rows get 20, 30,
                    ' 20, 30, 20 through i Mod 2.
                    If i > 间距 Then
                        If m中.Rows(原列号).RowHeight = 0 Then
                            '当该行被隐藏时！
                            If My.Settings.VT_行高列宽_处理隐藏的行或列 Then
                                m中.Rows(原列号).RowHeight = 间距组(i Mod (间距 + 1))
                            End If
                        Else
                            m中.Rows(原列号).RowHeight = 间距组(i Mod (间距 + 1))
                        End If
                    Else
                        If m中.Rows(原列号).RowHeight = 0 Then
                            '当该行被隐藏时！
                            If My.Settings.VT_行高列宽_处理隐藏的行或列 Then
                                m中.Rows(原列号).RowHeight = 间距组(i)
                            End If
                        Else
                            m中.Rows(原列号).RowHeight = 间距组(i)
                        End If
                    End If
                End If
                Application.DoEvents()
                If PRV_正在运行 = False Then Exit For
            Next
        ElseIf IsNumeric(编号) Then
            ' A single row takes only the first height in the list.
            If m中.Rows(编号).RowHeight = 0 Then
                '当该行被隐藏时！
                If My.Settings.VT_行高列宽_处理隐藏的行或列 Then
                    m中.Rows(编号).RowHeight = 间距组(0)
                End If
            Else
                m中.Rows(编号).RowHeight = 间距组(0)
            End If
        End If
        m中 = Nothing
        PRV_正在运行 = False
    End Sub

    ''' <summary>
    ''' Sets each listed row to the average height of the visible rows. Hidden rows add 0 to the sum
    ''' and are left out of the count. Example: heights 10, 20 and one hidden row give 30 / (3 - 1)
    ''' = 15.
    ''' </summary>
    Private Sub 均布行距Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 均布行距Button.Click
        On Error Resume Next
        If PRV_正在运行 Then
            Exit Sub
        Else
            PRV_正在运行 = True
        End If
        Dim m中 As excel.Worksheet
        m中 = 当前表格
        Dim 编号 As String
        编号 = 标准化编号(行号表ComboBox.Text)
        If InStr(编号, ";") <> 0 Then
            Dim 列号组 As String()
            Dim 列下标 As Integer
            Dim 列号 As Integer
            Dim 起始列宽 As Single
            Dim 列宽度 As Single()
            Dim 隐蔽行数 As Integer
            Dim 有效行数 As Integer
            列号组 = Split(编号, ";")
            列下标 = UBound(列号组)
            ReDim 列宽度(0 To 列下标)
            For i = 0 To 列下标
                If IsNumeric(列号组(i)) Then
                    列号 = 列号组(i)
                    有效行数 += 1
                    If m中.Rows(列号).RowHeight = 0 Then
                        '当该行被隐藏时！
                        隐蔽行数 = 隐蔽行数 + 1
                    End If
                    起始列宽 = 起始列宽 + m中.Rows(列号).RowHeight
                End If
                Application.DoEvents()
                If PRV_正在运行 = False Then Exit For
            Next
            ' 有效行数 counts only the numeric entries, so text items in the list do not dilute the
            ' average.
            Dim 总宽度 As Single
            总宽度 = 起始列宽 / (有效行数 - 隐蔽行数)
            ' The second pass runs only after the whole sum is known, because setting heights in
            ' the first pass would change the total it reads.
            For i = 0 To 列下标
                If IsNumeric(列号组(i)) Then
                    列号 = 列号组(i)
                    If m中.Rows(列号).RowHeight = 0 Then
                        '当该行被隐藏时！
                        If My.Settings.VT_行高列宽_处理隐藏的行或列 Then
                            m中.Rows(列号).RowHeight = 总宽度
                        End If
                    Else
                        m中.Rows(列号).RowHeight = 总宽度
                    End If
                End If
                Application.DoEvents()
                If PRV_正在运行 = False Then Exit For
            Next
        ElseIf IsNumeric(编号) Then
        End If
        m中 = Nothing
        PRV_正在运行 = False
    End Sub

    ''' <summary>
    ''' Widens the selected columns by the amount set in 列调整幅度NumericUpDown, through 列宽度调整.
    ''' </summary>
    Private Sub 加列距Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 加列距Button.Click
        列宽度调整(Convert.ToSingle(列调整幅度NumericUpDown.Value))
    End Sub

End Class
