' Adjusts, reads and evenly spreads column widths on the worksheet held in 当前表格, and keeps
' ten-entry history lists for four combo boxes in My.Settings. Each width routine passes
' 列号表ComboBox's text through 分析列号; a result containing ";" is handled as a list of column numbers,
' otherwise a single numeric result is one column, and each number is turned into a .Columns key
' by 列号数字转化为字母. The width routines share the PRV_正在运行 flag: each exits if it is already set, holds
' it while working, checks it inside every loop and clears it at the end. Most width-changing
' paths leave a column of width 0 alone unless VT_行高列宽_处理隐藏的行或列 is True.
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class Form_Excel调整行高列宽
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The four values 0 to 3 line up with the four history lists (行号表, 行距表, 列号表, 列距表) that the
    ''' menu handlers below save and reset.
    ''' </summary>
    Private Enum 列表
        行号表 = 0
        行距表 = 1
        列号表 = 2
        列距表 = 3
    End Enum

    ''' <summary>
    ''' Passing the negated step lets one routine serve shrinking as well as growing.
    ''' </summary>
    Private Sub 减列距Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 减列距Button.Click
        列宽度调整(-Me.列调整幅度NumericUpDown.Value)
    End Sub

    ''' <summary>
    ''' Adds 调整幅度 to each selected column's width in "磅" mode, or scales it by that many percent
    ''' otherwise, then reports the smallest and largest resulting widths for a list selection.
    ''' </summary>
    Private Sub 列宽度调整(ByVal 调整幅度 As Single)
        ' A failing Excel call is skipped rather than raised, so the flag reset at the end is
        ' still reached.
        On Error Resume Next

        ' Guards against a second run starting while one is active; without it two loops could
        ' adjust the same columns at once.
        If PRV_正在运行 Then Exit Sub
        PRV_正在运行 = True

        Dim 列号 As String
        Dim 列号数字 As Integer
        Dim 区域数组() As String
        Dim i数组检索 As Integer
        Dim 数组数值() As Single
        Dim 数组上标 As Integer
        Dim 列标 As String
        Dim 列标_当前 As String

        With Me.当前表格

            列号 = 分析列号(Me.列号表ComboBox.Text)

            ' A ";" in the parsed text means several columns, e.g. "2;3;5".
            If InStr(列号, ";") <> 0 Then

                区域数组 = Split(列号, ";")
                数组上标 = UBound(区域数组)
                ' One slot per entry, so slot i always belongs to entry i of 区域数组.
                ReDim 数组数值(数组上标)

                For i数组检索 = 0 To 数组上标

                    ' Non-numeric entries are skipped and their slot in 数组数值 keeps the value 0.
                    If IsNumeric(区域数组(i数组检索)) = True Then

                        列号数字 = 区域数组(i数组检索)

                        列标_当前 = 列号数字转化为字母(列号数字)

                        ' In "磅" mode the step is added: width 10 with step 2 becomes 12;
                        ' otherwise it is a percentage: width 10 with step 5 becomes 10 × 1.05 =
                        ' 10.5.
                        If My.Settings.VT_行高列宽_列调整单位 = "磅" Then
                            ' A width of 0 marks a hidden column, which is touched only when the
                            ' setting allows it.
                            If .Columns(列标_当前).ColumnWidth = 0 Then
                                If My.Settings.VT_行高列宽_处理隐藏的行或列 = True Then
                                    .Columns(列标_当前).ColumnWidth += 调整幅度
                                End If
                            Else
                                .Columns(列标_当前).ColumnWidth += 调整幅度
                            End If
                        Else
                            If .Columns(列标_当前).ColumnWidth = 0 Then
                                If My.Settings.VT_行高列宽_处理隐藏的行或列 = True Then
                                    .Columns(列标_当前).ColumnWidth *= 1 + 调整幅度 / 100
                                End If
                            Else
                                .Columns(列标_当前).ColumnWidth *= 1 + 调整幅度 / 100
                            End If
                        End If

                        数组数值(i数组检索) = .Columns(列标_当前).ColumnWidth

                    End If

                    ' Lets anything that clears PRV_正在运行 stop the pass after the current column.
                    If PRV_正在运行 = False Then Exit For
                Next

                最大最小列宽(数组数值, 数组上标)

            ElseIf IsNumeric(列号) = True Then

                列标 = 列号数字转化为字母(列号)

                If My.Settings.VT_行高列宽_列调整单位 = "磅" Then
                    If .Columns(列标).ColumnWidth = 0 Then
                        If My.Settings.VT_行高列宽_处理隐藏的行或列 = True Then
                            .Columns(列标).ColumnWidth += 调整幅度
                        End If
                    Else
                        .Columns(列标).ColumnWidth += 调整幅度
                    End If
                Else
                    If .Columns(列标).ColumnWidth = 0 Then
                        If My.Settings.VT_行高列宽_处理隐藏的行或列 = True Then
                            .Columns(列标).ColumnWidth *= 1 + 调整幅度 / 100
                        End If
                    Else
                        .Columns(列标).ColumnWidth *= 1 + 调整幅度 / 100
                    End If
                End If
            End If

        End With
        ' Cleared on every path, so the next button press can run.
        PRV_正在运行 = False
    End Sub

    ''' <summary>
    ''' Array.Sort reorders the caller's array in place; 行数或列数 must be the upper bound, not the
    ''' count, since it indexes the largest element.
    ''' </summary>
    Private Sub 最大最小行高(ByVal 行高或列宽() As Single, ByVal 行数或列数 As Integer)
        Array.Sort(行高或列宽)
        Me.最小行高TextBox.Text = 行高或列宽(0)
        Me.最大行高TextBox.Text = 行高或列宽(行数或列数)
    End Sub

    ''' <summary>
    ''' Same as the row version but fills the column-width text boxes; callers pass UBound of the
    ''' array as 行数或列数.
    ''' </summary>
    Private Sub 最大最小列宽(ByVal 行高或列宽() As Single, ByVal 行数或列数 As Integer)
        Array.Sort(行高或列宽)
        Me.最小列宽TextBox.Text = 行高或列宽(0)
        Me.最大列宽TextBox.Text = 行高或列宽(行数或列数)
    End Sub

    ''' <summary>
    ''' Reads the current widths of the selected columns into 列距表ComboBox so they can be edited and
    ''' reapplied with 调列距, and fills the min/max boxes for a list selection.
    ''' </summary>
    Private Sub 提取列距Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 提取列距Button.Click
        On Error Resume Next

        If PRV_正在运行 Then Exit Sub
        PRV_正在运行 = True

        Dim 列号 As String
        Dim 列号数字 As Integer
        Dim 区域数组() As String
        Dim i数组检索 As Integer
        Dim 数组上标 As Integer
        Dim 数组数值() As Single
        Dim 修改文本 As String
        Dim 列标 As String
        Dim 列标_当前 As String

        With Me.当前表格

            列号 = 分析列号(Me.列号表ComboBox.Text)

            ' Each width is appended with a leading ";", giving ";8.43;12" for two columns before
            ' the first character is trimmed.
            If InStr(列号, ";") <> 0 Then

                区域数组 = Split(列号, ";")
                数组上标 = UBound(区域数组)
                ReDim 数组数值(数组上标)
                For i数组检索 = 0 To 数组上标

                    If IsNumeric(区域数组(i数组检索)) = True Then

                        列号数字 = 区域数组(i数组检索)

                        列标_当前 = 列号数字转化为字母(列号数字)

                        数组数值(i数组检索) = .Columns(列标_当前).ColumnWidth

                        修改文本 = 修改文本 & ";" & 数组数值(i数组检索)
                    End If
                    ' Ends the read early if the flag has been cleared; the text built so far is
                    ' still written out below.
                    If PRV_正在运行 = False Then Exit For
                Next

                修改文本 = Mid(修改文本, 2)
                最大最小列宽(数组数值, 数组上标)
                ' The text was built before 最大最小列宽 sorted 数组数值, so the combo box shows widths in
                ' entry order, e.g. "8.43;12", not sorted order.
                Me.列距表ComboBox.Text = 修改文本

            ElseIf IsNumeric(列号) = True Then

                列标 = 列号数字转化为字母(列号)
                ' A single column writes only its width; the min/max text boxes keep their
                ' previous values.
                Me.列距表ComboBox.Text = .Columns(列标).ColumnWidth

            End If
        End With
        PRV_正在运行 = False
    End Sub

    ''' <summary>
    ''' Sets every selected column to the mean width of the visible ones; a single-column selection
    ''' changes nothing.
    ''' </summary>
    Private Sub 均布列距Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 均布列距Button.Click
        On Error Resume Next

        If PRV_正在运行 Then Exit Sub
        PRV_正在运行 = True

        Dim 列号 As String
        Dim 列号数字 As Integer
        Dim 区域数组() As String
        Dim i数组检索 As Integer
        Dim 数组上标 As Integer
        Dim 平均宽度 As Single
        Dim 累加宽度 As Single
        Dim 数组数值() As Single
        Dim 隐藏列数 As Integer
        Dim 有效列数 As Integer
        Dim 列标 As String
        Dim 列标_当前 As String

        With Me.当前表格

            列号 = 分析列号(Me.列号表ComboBox.Text)

            If InStr(列号, ";") <> 0 Then

                区域数组 = Split(列号, ";")
                数组上标 = UBound(区域数组)
                ReDim 数组数值(数组上标)
                For i数组检索 = 0 To 数组上标

                    If IsNumeric(区域数组(i数组检索)) = True Then

                        列号数字 = 区域数组(i数组检索)

                        列标 = 列号数字转化为字母(列号数字)
                        有效列数 += 1

                        ' Hidden columns add 0 to the sum but are counted so they can be taken out
                        ' of the divisor.
                        If .Columns(列标).ColumnWidth = 0 Then
                            隐藏列数 += 1
                        End If
                        累加宽度 += .Columns(列标).ColumnWidth

                    End If

                    If PRV_正在运行 = False Then Exit For
                Next

                平均宽度 = 累加宽度 / (有效列数 - 隐藏列数)

                ' The divisor is the numeric entry count minus the hidden ones. Widths 10, 0 and 20 give
                ' 30 / 2 = 15, and the hidden column only gets 15 when the setting allows it.
                For i数组检索 = 0 To 数组上标

                    ' Second pass applies the mean computed from the first pass's totals.
                    If IsNumeric(区域数组(i数组检索)) = True Then

                        列号数字 = 区域数组(i数组检索)

                        列标_当前 = 列号数字转化为字母(列号数字)

                        If .Columns(列标_当前).ColumnWidth = 0 Then
                            If My.Settings.VT_行高列宽_处理隐藏的行或列 = True Then
                                .Columns(列标_当前).ColumnWidth = 平均宽度
                            End If
                        Else
                            .Columns(列标_当前).ColumnWidth = 平均宽度
                        End If

                    End If

                    If PRV_正在运行 = False Then Exit For
                Next

            ElseIf IsNumeric(列号) = True Then
            End If
        End With
        PRV_正在运行 = False
    End Sub

    ''' <summary>
    ''' Applies the widths listed in 列距表ComboBox to the selected columns, entry by entry, repeating
    ''' the width list when there are more columns than widths.
    ''' </summary>
    Private Sub 调列距Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 调列距Button.Click
        On Error Resume Next

        If PRV_正在运行 Then Exit Sub
        PRV_正在运行 = True

        Dim 宽度数字() As String
        Dim 宽度数字数组上标 As Integer
        Dim 列号 As String
        Dim 列号数字 As Integer
        Dim 区域数组() As String
        Dim i数组检索 As Integer
        Dim 数组上标 As Integer
        Dim 数组数值() As Single
        Dim 列标 As String
        Dim 列标_当前 As String

        With Me.当前表格

            列号 = 分析列号(Me.列号表ComboBox.Text)
            宽度数字 = Split(标准化编号(Me.列距表ComboBox.Text), ";")
            宽度数字数组上标 = UBound(宽度数字)

            ' Widths are assigned from strings, so each entry of 宽度数字 is converted to a number on
            ' assignment.
            If InStr(列号, ";") <> 0 Then

                区域数组 = Split(列号, ";")
                数组上标 = UBound(区域数组)
                ReDim 数组数值(数组上标)
                For i数组检索 = 0 To 数组上标
                    If IsNumeric(区域数组(i数组检索)) = True Then
                        列号数字 = 区域数组(i数组检索)

                        列标_当前 = 列号数字转化为字母(列号数字)

                        ' Past the end of the width list the index wraps: widths "10;20" over five
                        ' columns give 10, 20, 10, 20, 10, since i = 2 gives 2 Mod 2 = 0.
                        If i数组检索 > 宽度数字数组上标 Then
                            If .Columns(列标_当前).ColumnWidth = 0 Then
                                If My.Settings.VT_行高列宽_处理隐藏的行或列 = True Then
                                    .Columns(列标_当前).ColumnWidth = 宽度数字(i数组检索 Mod (宽度数字数组上标 + 1))
                                End If
                            Else
                                .Columns(列标_当前).ColumnWidth = 宽度数字(i数组检索 Mod (宽度数字数组上标 + 1))
                            End If
                        Else
                            If .Columns(列标_当前).ColumnWidth = 0 Then
                                If My.Settings.VT_行高列宽_处理隐藏的行或列 = True Then
                                    .Columns(列标_当前).ColumnWidth = 宽度数字(i数组检索)
                                End If
                            Else
                                .Columns(列标_当前).ColumnWidth = 宽度数字(i数组检索)
                            End If
                        End If

                    End If
                    ' Processes pending window messages between columns, so the form stays
                    ' responsive and a handler that clears PRV_正在运行 can end the loop at the next
                    ' check.
                    Application.DoEvents()
                    If PRV_正在运行 = False Then Exit For
                Next

            ElseIf IsNumeric(列号) = True Then
                列标 = 列号数字转化为字母(列号)
                ' A single column always takes the first width and is set even if it is hidden.
                .Columns(列标).ColumnWidth = 宽度数字(0)
            End If
        End With
        PRV_正在运行 = False
    End Sub

    ''' <summary>
    ''' Pushes the current column text onto the front of the ten-entry history, dropping the oldest
    ''' entry.
    ''' </summary>
    Private Sub 保存列号ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存列号ToolStripMenuItem.Click
        With My.Settings
            Dim d As String
            d = Me.列号表ComboBox.Text
            Dim i As Integer
            ' Runs from 9 down to 1 so each entry is copied before it is overwritten; counting
            ' upward would repeat entry 0 everywhere. The combo box must already hold ten items
            ' for Items(i) to be assigned.
            For i = 9 To 1 Step -1
                .VT_行高列宽_列号表(i) = .VT_行高列宽_列号表(i - 1)
                Me.列号表ComboBox.Items(i) = .VT_行高列宽_列号表(i)
            Next
            .VT_行高列宽_列号表(0) = d
            Me.列号表ComboBox.Items(0) = d
            Me.列号表ComboBox.Text = d
            ' Persists the changed list so it survives a restart.
            .Save()
        End With
    End Sub

    ''' <summary>
    ''' Resets the column-number history to defaults and clears the current text.
    ''' </summary>
    Private Sub 清空列号ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 清空列号ToolStripMenuItem.Click
        With My.Settings
            For i As Integer = 0 To 9
                ' Chr(i + 1 + 64) gives "A" for i = 0 up to "J" for i = 9.
                .VT_行高列宽_列号表(i) = Chr(i + 1 + 64)
                Me.列号表ComboBox.Items(i) = .VT_行高列宽_列号表(i)
                Me.列号表ComboBox.Text = ""
            Next
            .Save()
            Me.列号表ComboBox.Update()
        End With
    End Sub

    ''' <summary>
    ''' Same history push as for column numbers, applied to the width list.
    ''' </summary>
    Private Sub 保存列距ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存列距ToolStripMenuItem.Click
        With My.Settings
            Dim d As String
            d = Me.列距表ComboBox.Text
            Dim i As Integer
            For i = 9 To 1 Step -1
                .VT_行高列宽_列距表(i) = .VT_行高列宽_列距表(i - 1)
                Me.列距表ComboBox.Items(i) = .VT_行高列宽_列距表(i)
            Next
            .VT_行高列宽_列距表(0) = d
            Me.列距表ComboBox.Items(0) = d
            Me.列距表ComboBox.Text = d
            .Save()
        End With
    End Sub

    ''' <summary>
    ''' Resets the width history to defaults and clears the current text.
    ''' </summary>
    Private Sub 清空列距ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 清空列距ToolStripMenuItem.Click
        With My.Settings
            For i As Integer = 0 To 9
                ' Defaults run from 11 for i = 0 to 20 for i = 9.
                .VT_行高列宽_列距表(i) = i + 11
                Me.列距表ComboBox.Items(i) = .VT_行高列宽_列距表(i)
                Me.列距表ComboBox.Text = ""
            Next
            .Save()
            Me.列距表ComboBox.Update()
        End With
    End Sub

    ''' <summary>
    ''' Same history push, applied to the row-number list.
    ''' </summary>
    Private Sub 保存行号ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存行号ToolStripMenuItem.Click
        With My.Settings
            Dim d As String
            d = Me.行号表ComboBox.Text
            Dim i As Integer
            For i = 9 To 1 Step -1
                .VT_行高列宽_行号表(i) = .VT_行高列宽_行号表(i - 1)
                Me.行号表ComboBox.Items(i) = .VT_行高列宽_行号表(i)
            Next
            .VT_行高列宽_行号表(0) = d
            Me.行号表ComboBox.Items(0) = d
            Me.行号表ComboBox.Text = d
            .Save()
        End With
    End Sub

    Private Sub 清空行号ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 清空行号ToolStripMenuItem.Click
        With My.Settings
            For i As Integer = 0 To 9
                ' Defaults run from 1 to 10.
                .VT_行高列宽_行号表(i) = i + 1
                Me.行号表ComboBox.Items(i) = .VT_行高列宽_行号表(i)
                Me.行号表ComboBox.Text = ""
            Next
            Me.行号表ComboBox.Update()
            .Save()
        End With
    End Sub

    ''' <summary>
    ''' Same history push, applied to the row-height list.
    ''' </summary>
    Private Sub 保存行距ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存行距ToolStripMenuItem.Click
        With My.Settings
            Dim d As String
            d = Me.行距表ComboBox.Text
            Dim i As Integer
            For i = 9 To 1 Step -1
                .VT_行高列宽_行距表(i) = .VT_行高列宽_行距表(i - 1)
                Me.行距表ComboBox.Items(i) = .VT_行高列宽_行距表(i)
            Next
            .VT_行高列宽_行距表(0) = d
            Me.行距表ComboBox.Items(0) = d
            Me.行距表ComboBox.Text = d
            .Save()
        End With
    End Sub

    Private Sub 清空行距ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 清空行距ToolStripMenuItem.Click
        With My.Settings
            For i As Integer = 0 To 9
                ' Row-height defaults match the column-width ones, 11 to 20.
                .VT_行高列宽_行距表(i) = i + 11
                Me.行距表ComboBox.Items(i) = .VT_行高列宽_行距表(i)
                Me.行距表ComboBox.Text = ""
            Next
            .Save()
            Me.行距表ComboBox.Update()
        End With
    End Sub
End Class
