Imports WdFlySet
Imports Word = Microsoft.Office.Interop.Word
Imports System.Text.RegularExpressions

''' <summary>公式工具 and 特殊工具 without a body elsewhere.</summary>
Partial Public Class Tools

#Region "公式工具"
    ''' <summary>The equations of 范围 (the region when none is given): its OMaths, and its EQ fields and embedded equation objects.</summary>
    Private Function 子函数_公式范围列表(Optional ByVal 范围 As Word.Range = Nothing) As List(Of Word.Range)
        If 范围 Is Nothing Then 范围 = WFS.C_选择区域.Rng_选择范围
        Dim 公式 As New List(Of Word.Range)
        For Each 数学 As Word.OMath In 范围.OMaths
            公式.Add(数学.Range)
        Next
        For Each 域 As Word.Field In 范围.Fields
            Dim 代码 As String = Trim(域.Code.Text)
            If 代码.StartsWith("EQ ", StringComparison.OrdinalIgnoreCase) OrElse InStr(代码, "Equation", CompareMethod.Text) > 0 Then
                公式.Add(WFS.W0.Range(域.Code.Start - 1, 域.Result.End + 1))
            End If
        Next
        公式.Sort(Function(a, b) a.Start.CompareTo(b.Start))
        Return 公式
    End Function

    ''' <summary>Selects every equation of the region at once (as editable ranges, the way the other 选中 tools do).</summary>
    Private Sub Tools_公式工具_选中公式()
        Try
            Dim 公式 As List(Of Word.Range) = 子函数_公式范围列表()
            WFS.W0.DeleteAllEditableRanges(Word.WdEditorType.wdEditorEveryone)
            For i As Integer = 0 To 公式.Count - 1
                If Not 子函数_继续运行(i + 1, 公式.Count, "选中公式,共{" & 公式.Count & "}") Then Exit Sub
                公式(i).Editors.Add(Word.WdEditorType.wdEditorEveryone)
                WFS.mController.排版ListView(WFS.Cout_PB, "选中公式", 公式(i).Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(公式(i).Text, 30), "√", "", 10, WFS.Col_默认颜色)
            Next
            If 公式.Count > 0 Then WFS.W0.SelectAllEditableRanges(Word.WdEditorType.wdEditorEveryone)
            WFS.W0.DeleteAllEditableRanges(Word.WdEditorType.wdEditorEveryone)
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "选中公式失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>Gives every OMath of the region Word's equation font (Cambria Math), which it needs to draw the symbols.</summary>
    Private Sub Tools_公式工具_OMaths公式字体修复()
        Const 公式字体 As String = "Cambria Math"
        Dim 总数 As Integer = WFS.C_选择区域.Rng_选择范围.OMaths.Count
        Dim 序号 As Integer = 0
        Try
            For Each 数学 As Word.OMath In WFS.C_选择区域.Rng_选择范围.OMaths
                序号 += 1
                If Not 子函数_继续运行(序号, 总数, "OMaths公式字体修复...") Then Exit Sub
                With 数学.Range
                    If .Font.Name <> 公式字体 Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "公式字体修复", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(.Text, 30), "{" & .Font.Name & "}改为{" & 公式字体 & "}", "", 111, WFS.Col_默认颜色)
                        .Font.Name = 公式字体
                    End If
                End With
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "OMaths公式字体修复失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>Sets the text alignment (文本对齐方式) of each paragraph holding an equation to centred, so the text of the
    ''' line stands level with the middle of the equation.</summary>
    Private Sub Tools_公式工具_修复公式段落文本对齐方式()
        Try
            Dim 公式 As List(Of Word.Range) = 子函数_公式范围列表()
            Dim 已处理 As New List(Of Integer)
            For i As Integer = 0 To 公式.Count - 1
                If Not 子函数_继续运行(i + 1, 公式.Count, "修复公式段落文本对齐方式...") Then Exit Sub
                Dim 段落 As Word.Range = 公式(i).Paragraphs(1).Range
                If 已处理.Contains(段落.Start) Then Continue For
                已处理.Add(段落.Start)
                If 段落.ParagraphFormat.BaseLineAlignment <> Word.WdBaselineAlignment.wdBaselineAlignCenter Then
                    段落.ParagraphFormat.BaseLineAlignment = Word.WdBaselineAlignment.wdBaselineAlignCenter
                    WFS.mController.排版ListView(WFS.Cout_PB, "公式段落文本对齐", 段落.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(段落.Text, 30), "文本对齐方式：居中", "", 111, WFS.Col_默认颜色)
                End If
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "修复公式段落文本对齐方式失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub
#End Region

#Region "特殊工具"
    ''' <summary>
    ''' Splits the region into documents beside the locked one (name_拆分n): one per section, or one per page when the
    ''' region lies in one section.
    ''' </summary>
    Private Sub Tools_特殊工具_文档拆分()
        Dim 范围 As Word.Range = WFS.C_选择区域.Rng_选择范围
        Dim 部分 As New List(Of Word.Range)
        Try
            If 范围.Sections.Count > 1 Then
                For Each 节 As Word.Section In 范围.Sections
                    Dim 开始 As Integer = Math.Max(节.Range.Start, 范围.Start)
                    Dim 结束 As Integer = Math.Min(节.Range.End, 范围.End)
                    If 结束 > 开始 AndAlso WFS.W0.Range(结束 - 1, 结束).Text = Chr(12) Then 结束 -= 1
                    If 结束 > 开始 Then 部分.Add(WFS.W0.Range(开始, 结束))
                Next
            Else
                Dim 当前页 As Integer = -1
                For Each 段落 As Word.Paragraph In 范围.Paragraphs
                    Dim 页 As Integer = CInt(WFS.W0.Range(段落.Range.Start, 段落.Range.Start).Information(Word.WdInformation.wdActiveEndPageNumber))
                    If 页 <> 当前页 Then
                        部分.Add(WFS.W0.Range(段落.Range.Start, 段落.Range.End))
                        当前页 = 页
                    Else
                        部分(部分.Count - 1).End = 段落.Range.End
                    End If
                Next
            End If
            For i As Integer = 0 To 部分.Count - 1
                If Not 子函数_继续运行(i + 1, 部分.Count, "文档拆分...") Then Exit Sub
                子函数_另存到旁边文件(部分(i), "_拆分" & (i + 1), "文档拆分")
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "文档拆分失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>
    ''' Compares the standard numbers cited in the region (GB 50016-2014, GB/T 1.1—2009 ...) with the standard library,
    ''' the text file 标准库.txt beside the config .db3 (one standard a line: number, a tab, name). A citation whose
    ''' number the library holds with another year is highlighted yellow; each citation is logged with the result.
    ''' </summary>
    Private Sub Tools_特殊工具_标准库比对()
        Dim 比对 As Struct_标准库比对
        Try
            比对.str标准库 = IO.Path.Combine(IO.Path.GetDirectoryName(WFS.Pub_Path_ConfigDB3), "标准库.txt")
            If Not IO.File.Exists(比对.str标准库) Then
                WFS.mController.排版ListView(WFS.Cout_PB, "标准库比对", "", 比对.str标准库, "标准库文件不存在", "", 7, WFS.Col_警告颜色)
                Exit Sub
            End If
            Dim 编号模式 As New Regex("([A-Z]{1,4}(?:/[A-Z])?)\s*(\d+(?:\.\d+)*)[-—－](\d{2,4})")
            ' The library by number without its year: 编号 -> (full number, name).
            Dim 标准库 As New Dictionary(Of String, String())
            For Each 行 As String In IO.File.ReadAllLines(比对.str标准库, System.Text.Encoding.UTF8)
                Dim 栏 As String() = 行.Split(CChar(vbTab))
                Dim 库编号 As Match = 编号模式.Match(栏(0))
                If 库编号.Success Then 标准库(库编号.Groups(1).Value & " " & 库编号.Groups(2).Value) = {库编号.Value, If(栏.Length > 1, 栏(1), "")}
            Next
            Dim 范围 As Word.Range = WFS.C_选择区域.Rng_选择范围
            Dim 引用 As MatchCollection = 编号模式.Matches(范围.Text)
            For i As Integer = 0 To 引用.Count - 1
                If Not 子函数_继续运行(i + 1, 引用.Count, "标准库比对...") Then Exit Sub
                With 比对
                    .rng编号范围 = WFS.W0.Range(范围.Start + 引用(i).Index, 范围.Start + 引用(i).Index + 引用(i).Length)
                    .str文中规范编号 = 引用(i).Value
                    Dim 库项 As String() = Nothing
                    If 标准库.TryGetValue(引用(i).Groups(1).Value & " " & 引用(i).Groups(2).Value, 库项) Then
                        .str标准规范编号 = 库项(0)
                        .str标准规范名称 = 库项(1)
                        If 编号模式.Match(库项(0)).Groups(3).Value = 引用(i).Groups(3).Value Then
                            .str匹配结果 = "一致"
                        Else
                            .str匹配结果 = "版本不符"
                            .rng编号范围.HighlightColorIndex = Word.WdColorIndex.wdYellow
                        End If
                        .str匹配提示信息 = "标准库：" & .str标准规范编号 & " " & .str标准规范名称
                    Else
                        .str标准规范编号 = ""
                        .str匹配结果 = "未收录"
                        .str匹配提示信息 = "标准库中没有此编号"
                    End If
                    WFS.mController.排版ListView(WFS.Cout_PB, "标准库比对", .rng编号范围.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, .str文中规范编号, .str匹配结果 & "：" & .str匹配提示信息, "", IIf(.str匹配结果 = "一致", 111, 4), IIf(.str匹配结果 = "一致", WFS.Col_默认颜色, IIf(.str匹配结果 = "版本不符", WFS.Col_警告颜色, WFS.Col_未处理颜色)))
                End With
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "标准库比对失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub
#End Region

End Class
