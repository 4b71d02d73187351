Imports WdFlySet
Imports Word = Microsoft.Office.Interop.Word
Imports System.Text.RegularExpressions

''' <summary>纠错工具 and 段落工具 without a body elsewhere.</summary>
Partial Public Class Tools

#Region "纠错工具"
    ''' <summary>
    ''' Checks the numbers that lead the cells of the first column of each table of the region (序号 1, 2, 3 ...): a
    ''' number that does not follow the one above it is highlighted yellow and logged. A cell without a number (a
    ''' heading row) starts the count again.
    ''' </summary>
    Private Sub Tools_纠错工具_检查表格内编号顺序()
        Dim 编号模式 As New Regex("^[ \u3000]*(\d+)")
        Dim 表格数 As Integer = WFS.C_选择区域.Rng_选择范围.Tables.Count
        Dim 序号 As Integer = 0
        Try
            For Each 表 As Word.Table In WFS.C_选择区域.Rng_选择范围.Tables
                序号 += 1
                If Not 子函数_继续运行(序号, 表格数, "检查表格内编号顺序...") Then Exit Sub
                Dim 上一个 As Integer = -1
                Dim 错误数 As Integer = 0
                For 行 As Integer = 1 To 表.Rows.Count
                    Dim 单元格 As Word.Range
                    Try
                        单元格 = 表.Cell(行, 1).Range
                    Catch
                        Continue For
                    End Try
                    Dim 编号 As Match = 编号模式.Match(单元格.Text)
                    If Not 编号.Success Then
                        上一个 = -1
                        Continue For
                    End If
                    Dim 当前 As Integer = CInt(编号.Groups(1).Value)
                    If 上一个 >= 0 AndAlso 当前 <> 上一个 + 1 Then
                        错误数 += 1
                        WFS.W0.Range(单元格.Start + 编号.Groups(1).Index, 单元格.Start + 编号.Groups(1).Index + 编号.Groups(1).Length).HighlightColorIndex = Word.WdColorIndex.wdYellow
                        WFS.mController.表格ListView(WFS.Cout_PB, "表格内编号顺序", 单元格.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "表格" & 序号 & "第" & 行 & "行：" & 当前, "上一编号为" & 上一个 & "，应为" & (上一个 + 1), "", 1, WFS.Col_警告颜色)
                    End If
                    上一个 = 当前
                Next
                If 错误数 = 0 Then WFS.mController.表格ListView(WFS.Cout_PB, "表格内编号顺序", 表.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "表格" & 序号, "√", "", 24, WFS.Col_表格颜色)
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "检查表格内编号顺序失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the floating shapes anchored in the region with their size and wrapping, and warns of those wider than
    ''' the text of their page and of those in front of the text (they hide it).
    ''' </summary>
    Private Sub Tools_纠错工具_浮动式图形检查()
        Dim 范围 As Word.Range = WFS.C_选择区域.Rng_选择范围
        Dim 图形 As New List(Of Word.Shape)
        For Each 浮动 As Word.Shape In WFS.W0.Shapes
            If 浮动.Anchor.Start >= 范围.Start AndAlso 浮动.Anchor.Start <= 范围.End Then 图形.Add(浮动)
        Next
        Try
            For i As Integer = 0 To 图形.Count - 1
                If Not 子函数_继续运行(i + 1, 图形.Count, "浮动式图形检查,共{" & 图形.Count & "}") Then Exit Sub
                With 图形(i)
                    Dim 页面 As Word.PageSetup = .Anchor.Sections(1).PageSetup
                    Dim 版心宽 As Single = 页面.PageWidth - 页面.LeftMargin - 页面.RightMargin
                    Dim 问题 As String = ""
                    If .Width > 版心宽 Then 问题 = "宽度超出版心{" & Int(版心宽) & "}磅；"
                    If .WrapFormat.Type = Word.WdWrapType.wdWrapFront Then 问题 &= "浮于文字上方，遮挡文字；"
                    WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形检查", .Anchor.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, .Name, "高{" & Int(.Height) & "}×宽{" & Int(.Width) & "}磅，" & .WrapFormat.Type.ToString & "：" & IIf(问题 = "", "√", 问题), "", IIf(问题 = "", 10, 1), IIf(问题 = "", WFS.Col_默认颜色, WFS.Col_警告颜色))
                End With
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "浮动式图形检查失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub
#End Region

#Region "段落工具"
    ''' <summary>Selects the first of the ranges that begins after the start of the selection and logs it; logs that
    ''' there is none when the selection is past the last one. True when one was selected.</summary>
    Private Function 子函数_选中下一个(ByVal 对象 As IEnumerable(Of Word.Range), ByVal 名称 As String, ByVal 说明 As Func(Of Word.Range, String)) As Boolean
        Dim 选择 As Word.Selection = WFS.oWORD.Selection
        ' After the selection's start; an object right at a collapsed selection is the next one too.
        Dim 下一个 As Word.Range = 对象.Where(Function(r) r.Start > 选择.Start OrElse (r.Start = 选择.Start AndAlso 选择.Start = 选择.End AndAlso r.End > r.Start)).OrderBy(Function(r) r.Start).FirstOrDefault()
        If 下一个 Is Nothing Then
            WFS.mController.排版ListView(WFS.Cout_PB, "浏览" & 名称, "", "", "后面没有" & 名称, "", 4, WFS.Col_未处理颜色)
            Return False
        End If
        下一个.Select()
        WFS.mController.排版ListView(WFS.Cout_PB, "浏览" & 名称, 下一个.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(下一个.Text, 30), 说明(下一个), "", 10, WFS.Col_默认颜色)
        Return True
    End Function

    ''' <summary>Steps the selection to the next field of the document (the whole field, code and result).</summary>
    Private Sub Tools_段落工具_浏览域()
        Dim 域列表 As New List(Of Word.Range)
        Dim 代码 As New Dictionary(Of Integer, String)
        For Each 域 As Word.Field In WFS.W0.Fields
            Dim 整域 As Word.Range = WFS.W0.Range(域.Code.Start - 1, 域.Result.End + 1)
            域列表.Add(整域)
            代码(整域.Start) = Trim(域.Code.Text)
        Next
        子函数_选中下一个(域列表, "域", Function(r) "域代码：" & 代码(r.Start))
    End Sub

    ''' <summary>Steps the selection to the next paragraph of the document that carries a bullet or a list number.</summary>
    Private Sub Tools_段落工具_浏览项目符号和编号()
        Dim 列表段落 As New List(Of Word.Range)
        For Each 段落 As Word.Paragraph In WFS.W0.Paragraphs
            If 段落.Range.ListFormat.ListType <> Word.WdListType.wdListNoNumbering Then 列表段落.Add(段落.Range)
        Next
        子函数_选中下一个(列表段落, "项目符号和编号", Function(r) "编号：" & r.ListFormat.ListString)
    End Sub

    ''' <summary>The paragraphs of the region at the outline level of the paragraph where the selection begins.</summary>
    Private Function 子函数_同级段落(ByRef 样板 As Word.Range) As List(Of Word.Range)
        样板 = WFS.oWORD.Selection.Paragraphs(1).Range
        Dim 级别 As Word.WdOutlineLevel = 样板.ParagraphFormat.OutlineLevel
        Dim 同级 As New List(Of Word.Range)
        For Each 段落 As Word.Paragraph In WFS.C_选择区域.Rng_选择范围.Paragraphs
            If 段落.Range.ParagraphFormat.OutlineLevel = 级别 Then 同级.Add(段落.Range)
        Next
        Return 同级
    End Function

    ''' <summary>Selects at once every paragraph of the region of the kind (outline level) of the paragraph at the cursor.</summary>
    Private Sub Tools_段落工具_选中各种段落()
        Try
            Dim 样板 As Word.Range = Nothing
            Dim 同级 As List(Of Word.Range) = 子函数_同级段落(样板)
            WFS.W0.DeleteAllEditableRanges(Word.WdEditorType.wdEditorEveryone)
            For i As Integer = 0 To 同级.Count - 1
                If Not 子函数_继续运行(i + 1, 同级.Count, "选中各种段落...") Then Exit Sub
                同级(i).Editors.Add(Word.WdEditorType.wdEditorEveryone)
            Next
            WFS.W0.SelectAllEditableRanges(Word.WdEditorType.wdEditorEveryone)
            WFS.W0.DeleteAllEditableRanges(Word.WdEditorType.wdEditorEveryone)
            WFS.mController.排版ListView(WFS.Cout_PB, "选中各种段落", "", Left(样板.Text, 30), "大纲级别{" & 样板.ParagraphFormat.OutlineLevel & "}的段落共{" & 同级.Count & "}个", "", 10, WFS.Col_默认颜色)
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "选中各种段落失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>Gives every paragraph of the region at the outline level of the paragraph at the cursor that paragraph's
    ''' paragraph format and the font of its first character.</summary>
    Private Sub Tools_段落工具_自动格式刷()
        Try
            Dim 样板 As Word.Range = Nothing
            Dim 同级 As List(Of Word.Range) = 子函数_同级段落(样板)
            Dim 段落格式 As Word.ParagraphFormat = 样板.ParagraphFormat.Duplicate
            Dim 字体 As Word.Font = 样板.Characters(1).Font.Duplicate
            For i As Integer = 0 To 同级.Count - 1
                If Not 子函数_继续运行(i + 1, 同级.Count, "自动格式刷...") Then Exit Sub
                If 同级(i).Start = 样板.Start Then Continue For
                同级(i).ParagraphFormat = 段落格式
                同级(i).Font = 字体
                WFS.mController.排版ListView(WFS.Cout_PB, "自动格式刷", 同级(i).Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(同级(i).Text, 30), "同[" & Left(样板.Text, 10) & "]", "", 111, WFS.Col_默认颜色)
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "自动格式刷失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>
    ''' Fills numbers 1, 2, 3 ... into table cells: into the selected cells when several are selected, else into the
    ''' cell at the cursor and the cells below it in its column.
    ''' </summary>
    Private Sub Tools_段落工具_编号填充()
        Dim 选择 As Word.Selection = WFS.oWORD.Selection
        Try
            If 选择.Information(Word.WdInformation.wdWithInTable) = False Then
                WFS.mController.排版ListView(WFS.Cout_PB, "编号填充", "", "", "请先将光标放在表格中要填充编号的单元格", "", 4, WFS.Col_未处理颜色)
                Exit Sub
            End If
            Dim 单元格 As New List(Of Word.Cell)
            For Each 格 As Word.Cell In 选择.Range.Cells
                单元格.Add(格)
            Next
            If 单元格.Count = 1 Then
                Dim 表 As Word.Table = 选择.Tables(1)
                For 行 As Integer = 单元格(0).RowIndex + 1 To 表.Rows.Count
                    单元格.Add(表.Cell(行, 单元格(0).ColumnIndex))
                Next
            End If
            For i As Integer = 0 To 单元格.Count - 1
                If Not 子函数_继续运行(i + 1, 单元格.Count, "编号填充...") Then Exit Sub
                Dim 文字 As String = 单元格(i).Range.Text
                WFS.W0.Range(单元格(i).Range.Start, 单元格(i).Range.Start + Len(文字) - 2).Text = CStr(i + 1)
            Next
            WFS.mController.表格ListView(WFS.Cout_PB, "编号填充", 选择.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "1-" & 单元格.Count, "填充单元格{" & 单元格.Count & "}个", "", 24, WFS.Col_表格颜色)
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "编号填充失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>Selects the rest of the document instead of the selection: the text before it and the text after it.</summary>
    Private Sub Tools_段落工具_反向选择()
        Dim 选择 As Word.Selection = WFS.oWORD.Selection
        Try
            Dim 开始 As Integer = 选择.Start
            Dim 结束 As Integer = 选择.End
            WFS.W0.DeleteAllEditableRanges(Word.WdEditorType.wdEditorEveryone)
            If 开始 > 0 Then WFS.W0.Range(0, 开始).Editors.Add(Word.WdEditorType.wdEditorEveryone)
            If 结束 < WFS.W0.Content.End Then WFS.W0.Range(结束, WFS.W0.Content.End).Editors.Add(Word.WdEditorType.wdEditorEveryone)
            WFS.W0.SelectAllEditableRanges(Word.WdEditorType.wdEditorEveryone)
            WFS.W0.DeleteAllEditableRanges(Word.WdEditorType.wdEditorEveryone)
            WFS.mController.排版ListView(WFS.Cout_PB, "反向选择", "", "", "原选择[" & 开始 & "-" & 结束 & "]以外的内容", "", 10, WFS.Col_默认颜色)
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "反向选择失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub
#End Region

End Class
