Imports WdFlySet
Imports Word = Microsoft.Office.Interop.Word
Imports System.Text.RegularExpressions

''' <summary>
''' 表格工具 without a body elsewhere, and the helpers the tools of this file, Tools.EquationsAndSpecial, Tools.ChecksAndParagraphs, Tools.CleanupRulesColors and Tools.GraphicsAndBrowsers share: the
''' progress step, deleting the spans of a pattern, writing a range to a file beside the document,
''' and keeping one empty paragraph before and after an object.
''' </summary>
Partial Public Class Tools

#Region "公用子程序"
    ''' <summary>Shows the step; False (and the run marked cancelled) when the user stopped the run.</summary>
    Private Function 子函数_继续运行(ByVal 当前 As Integer, ByVal 总数 As Integer, ByVal 提示 As String) As Boolean
        If Not WFS.mController.Running Then
            WFS.mController.Completed(True)
            Return False
        End If
        If 总数 > 0 Then WFS.mController.SetPercent(CInt(当前 / 总数 * 100))
        WFS.mController.Display(提示)
        Return True
    End Function

    ''' <summary>Deletes what the .NET pattern finds in the text of lsRange, from the last hit to the first, so that the
    ''' formatting of the rest stays. Returns the number of deleted spans.</summary>
    Private Function 子函数_删除匹配文字(ByVal lsRange As Word.Range, ByVal 模式 As String) As Integer
        Dim 起点 As Integer = lsRange.Start
        Dim 匹配 As MatchCollection = Regex.Matches(lsRange.Text, 模式)
        For i As Integer = 匹配.Count - 1 To 0 Step -1
            WFS.W0.Range(起点 + 匹配(i).Index, 起点 + 匹配(i).Index + 匹配(i).Length).Delete()
        Next
        Return 匹配.Count
    End Function

    ''' <summary>The path beside the locked document: its name plus 后缀, with its extension.</summary>
    Private Function 子函数_旁边文件名(ByVal 后缀 As String) As String
        Dim 目录 As String = WFS.W0.Path
        If 目录 = "" Then 目录 = CurDir()
        Return IO.Path.Combine(目录, IO.Path.GetFileNameWithoutExtension(WFS.W0.Name) & 后缀 & IO.Path.GetExtension(WFS.W0.Name))
    End Function

    ''' <summary>Saves the text and formatting of lsRange as a new document beside the locked document and logs it.</summary>
    Private Function 子函数_另存到旁边文件(ByVal lsRange As Word.Range, ByVal 后缀 As String, ByVal 项目 As String) As String
        Dim 文件名 As String = 子函数_旁边文件名(后缀)
        Dim 新文档 As Word.Document = WFS.oWORD.Documents.Add
        新文档.Range.FormattedText = lsRange.FormattedText
        新文档.SaveAs(文件名)
        新文档.Close(Word.WdSaveOptions.wdDoNotSaveChanges)
        WFS.W0.Activate()
        WFS.mController.排版ListView(WFS.Cout_PB, 项目, lsRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(lsRange.Text, 20), "保存为：" & 文件名, "", 111, WFS.Col_默认颜色)
        Return 文件名
    End Function

    ''' <summary>An empty paragraph outside tables: only its paragraph mark.</summary>
    Private Function 子函数_是空段落(ByVal 段落 As Word.Range) As Boolean
        Return 段落.Text = vbCr AndAlso 段落.Information(Word.WdInformation.wdWithInTable) = False
    End Function

    ''' <summary>
    ''' Leaves exactly one empty paragraph before and after the object that spans 开始 to 结束 (a table, or the
    ''' paragraph of a picture): a missing one is added, the extra ones deleted. Nothing is added before an object at
    ''' the start of the document or after one at its end. Returns the number of paragraphs added or deleted.
    ''' </summary>
    Private Function 子函数_前后保留一个空段落(ByVal 开始 As Integer, ByVal 结束 As Integer) As Integer
        Dim 变化 As Integer = 0
        Dim 文末 As Integer = WFS.W0.Content.End
        Dim 位置 As Integer = 结束
        Dim 空段数 As Integer = 0
        Do While 位置 < 文末
            Dim 段落 As Word.Range = WFS.W0.Range(位置, 位置).Paragraphs(1).Range
            If Not 子函数_是空段落(段落) Then Exit Do
            空段数 += 1
            位置 = 段落.End
        Loop
        If 空段数 = 0 AndAlso 结束 < 文末 Then
            WFS.W0.Range(结束, 结束).InsertBefore(vbCr)
            变化 += 1
        ElseIf 空段数 > 1 Then
            WFS.W0.Range(结束, 结束 + 空段数 - 1).Delete()
            变化 += 空段数 - 1
        End If
        位置 = 开始
        空段数 = 0
        Do While 位置 > 0
            Dim 段落 As Word.Range = WFS.W0.Range(位置 - 1, 位置 - 1).Paragraphs(1).Range
            If Not 子函数_是空段落(段落) Then Exit Do
            空段数 += 1
            位置 = 段落.Start
        Loop
        If 空段数 = 0 AndAlso 开始 > 0 Then
            WFS.W0.Range(开始 - 1, 开始 - 1).InsertBefore(vbCr)
            变化 += 1
        ElseIf 空段数 > 1 Then
            WFS.W0.Range(位置, 位置 + 空段数 - 1).Delete()
            变化 += 空段数 - 1
        End If
        Return 变化
    End Function
#End Region

#Region "表格工具"
    ''' <summary>Removes the dotted and dashed borders of the tables in the region (table borders and cell borders).</summary>
    Private Sub Tools_表格工具_清理表格中多余的虚线边框()
        Dim 虚线 As Word.WdLineStyle() = {Word.WdLineStyle.wdLineStyleDot, Word.WdLineStyle.wdLineStyleDashSmallGap, Word.WdLineStyle.wdLineStyleDashLargeGap, Word.WdLineStyle.wdLineStyleDashDot, Word.WdLineStyle.wdLineStyleDashDotDot, Word.WdLineStyle.wdLineStyleDashDotStroked}
        Dim 表格数 As Integer = WFS.C_选择区域.Rng_选择范围.Tables.Count
        Dim 序号 As Integer = 0
        Try
            For Each 表 As Word.Table In WFS.C_选择区域.Rng_选择范围.Tables
                序号 += 1
                If Not 子函数_继续运行(序号, 表格数, "清理表格中多余的虚线边框...") Then Exit Sub
                Dim 清理数 As Integer = 0
                Dim 边框组 As New List(Of Word.Borders) From {表.Borders}
                For Each 单元格 As Word.Cell In 表.Range.Cells
                    边框组.Add(单元格.Borders)
                Next
                For Each 边框 As Word.Borders In 边框组
                    For Each 边 As Word.Border In 边框
                        If Array.IndexOf(虚线, 边.LineStyle) >= 0 Then
                            边.LineStyle = Word.WdLineStyle.wdLineStyleNone
                            清理数 += 1
                        End If
                    Next
                Next
                If 清理数 > 0 Then WFS.mController.表格ListView(WFS.Cout_PB, "清理虚线边框", 表.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "表格" & 序号, "清除虚线边框{" & 清理数 & "}处", "", 24, WFS.Col_表格颜色)
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "清理表格中多余的虚线边框失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>Writes each table of the region to a document of its own beside the locked one (name_表格n), cell by cell.</summary>
    Private Sub Tools_表格工具_表格导出()
        Dim 表格数 As Integer = WFS.C_选择区域.Rng_选择范围.Tables.Count
        Dim 序号 As Integer = 0
        Try
            For Each 表 As Word.Table In WFS.C_选择区域.Rng_选择范围.Tables
                序号 += 1
                If Not 子函数_继续运行(序号, 表格数, "表格导出...") Then Exit Sub
                Dim 行数 As Integer = 表.Rows.Count
                Dim 列数 As Integer = 表.Columns.Count
                Dim 文件名 As String = 子函数_旁边文件名("_表格" & 序号)
                Dim 新文档 As Word.Document = WFS.oWORD.Documents.Add
                Dim 新表 As Word.Table = 新文档.Tables.Add(新文档.Range(0, 0), 行数, 列数)
                For 行 As Integer = 1 To 行数
                    For 列 As Integer = 1 To 列数
                        Try
                            Dim 文字 As String = 表.Cell(行, 列).Range.Text
                            新表.Cell(行, 列).Range.Text = Left(文字, Len(文字) - 2)
                        Catch
                            ' A merged cell has no place of its own in the grid; it stays empty in the copy.
                        End Try
                    Next
                Next
                新文档.SaveAs(文件名)
                新文档.Close(Word.WdSaveOptions.wdDoNotSaveChanges)
                WFS.W0.Activate()
                WFS.mController.表格ListView(WFS.Cout_PB, "表格导出", 表.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "表格" & 序号 & "：" & 行数 & "行×" & 列数 & "列", "保存为：" & 文件名, "", 24, WFS.Col_表格颜色)
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "表格导出失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>Fits each table of the region to the page width and lets every row grow with its text (no fixed row height cuts it off).</summary>
    Private Sub Tools_表格工具_表格修复()
        Dim 表格数 As Integer = WFS.C_选择区域.Rng_选择范围.Tables.Count
        Dim 序号 As Integer = 0
        Try
            For Each 表 As Word.Table In WFS.C_选择区域.Rng_选择范围.Tables
                序号 += 1
                If Not 子函数_继续运行(序号, 表格数, "表格修复...") Then Exit Sub
                表.AllowAutoFit = True
                表.AutoFitBehavior(Word.WdAutoFitBehavior.wdAutoFitWindow)
                For Each 行 As Word.Row In 表.Rows
                    行.HeightRule = Word.WdRowHeightRule.wdRowHeightAuto
                Next
                WFS.mController.表格ListView(WFS.Cout_PB, "表格修复", 表.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "表格" & 序号, "适应页宽，行高自动", "", 24, WFS.Col_表格颜色)
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "表格修复失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>Leaves one empty paragraph before and after each table of the region (from the last table back, so the positions of the earlier ones hold).</summary>
    Private Sub Tools_表格工具_表格前后增删空行()
        Dim 表格 As New List(Of Word.Range)
        For Each 表 As Word.Table In WFS.C_选择区域.Rng_选择范围.Tables
            表格.Add(表.Range)
        Next
        Try
            For i As Integer = 表格.Count - 1 To 0 Step -1
                If Not 子函数_继续运行(表格.Count - i, 表格.Count, "表格前后增删空行...") Then Exit Sub
                Dim 变化 As Integer = 子函数_前后保留一个空段落(表格(i).Start, 表格(i).End)
                If 变化 > 0 Then WFS.mController.表格ListView(WFS.Cout_PB, "表格前后增删空行", 表格(i).Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "表格" & (i + 1), "增删空段落{" & 变化 & "}个", "", 24, WFS.Col_表格颜色)
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "表格前后增删空行失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>In each cell of the tables of the region: deletes the spaces at the start and end of its lines, its empty
    ''' paragraphs and empty lines (manual line breaks), and the breaks at the cell's start and end.</summary>
    Private Sub Tools_表格工具_表格内空格空段空行清除()
        Const 空白 As String = "[ \t\u3000\u00A0]"
        Dim 模式 As String = "^[\s\u3000\u00A0]+|[\s\u3000\u00A0]+$|(?<=[\r\v])" & 空白 & "+|" & 空白 & "+(?=[\r\v])|[\r\v](?=[\r\v])"
        Dim 表格数 As Integer = WFS.C_选择区域.Rng_选择范围.Tables.Count
        Dim 序号 As Integer = 0
        Try
            For Each 表 As Word.Table In WFS.C_选择区域.Rng_选择范围.Tables
                序号 += 1
                If Not 子函数_继续运行(序号, 表格数, "表格内空格空段空行清除...") Then Exit Sub
                Dim 清除数 As Integer = 0
                For Each 单元格 As Word.Cell In 表.Range.Cells
                    Dim 文字 As String = 单元格.Range.Text
                    Dim 内容 As Word.Range = WFS.W0.Range(单元格.Range.Start, 单元格.Range.Start + Len(文字) - 2)
                    清除数 += 子函数_删除匹配文字(内容, 模式)
                Next
                If 清除数 > 0 Then WFS.mController.表格ListView(WFS.Cout_PB, "表格内空格空段空行清除", 表.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "表格" & 序号, "清除{" & 清除数 & "}处", "", 24, WFS.Col_表格颜色)
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "表格内空格空段空行清除失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub
#End Region

End Class
