Imports WdFlySet
Imports Word = Microsoft.Office.Interop.Word
Imports System.Collections.Specialized

''' <summary>乱文清理, 定制工具 and 颜色工具 without a body elsewhere.</summary>
Partial Public Class Tools

#Region "乱文清理"
    ''' <summary>
    ''' Cleans pasted text in the paragraphs of the region outside tables: manual line breaks become paragraph marks;
    ''' zero-width characters and soft hyphens, the spaces at the start and end of a paragraph and the spaces between
    ''' two Chinese characters are deleted; empty paragraphs are deleted (the last paragraph of the document stays).
    ''' </summary>
    Private Sub Tools_乱文清理_内容清理()
        Dim 模式 As String = "[\u200B-\u200D\uFEFF\u00AD]|^[ \t\u3000\u00A0]+|[ \t\u3000\u00A0]+(?=\r)|(?<=[\u2E80-\uFFEF])[ \u3000\u00A0]+(?=[\u2E80-\uFFEF])"
        Dim 范围 As Word.Range = WFS.C_选择区域.Rng_选择范围
        Dim 清理数 As Integer = 0
        Try
            Dim 文字 As String = 范围.Text
            For i As Integer = 0 To Len(文字) - 1
                If 文字(i) = Chr(11) AndAlso WFS.W0.Range(范围.Start + i, 范围.Start + i).Information(Word.WdInformation.wdWithInTable) = False Then
                    WFS.W0.Range(范围.Start + i, 范围.Start + i + 1).Text = vbCr
                    清理数 += 1
                End If
            Next
            Dim 段落 As New List(Of Word.Range)
            For Each 段 As Word.Paragraph In 范围.Paragraphs
                If 段.Range.Information(Word.WdInformation.wdWithInTable) = False Then 段落.Add(段.Range)
            Next
            For i As Integer = 段落.Count - 1 To 0 Step -1
                If Not 子函数_继续运行(段落.Count - i, 段落.Count, "内容清理...") Then Exit Sub
                清理数 += 子函数_删除匹配文字(段落(i), 模式)
                If 段落(i).Text = vbCr AndAlso 段落(i).End < WFS.W0.Content.End Then
                    段落(i).Delete()
                    清理数 += 1
                End If
            Next
            WFS.mController.排版ListView(WFS.Cout_PB, "内容清理", "", "", "清理{" & 清理数 & "}处", "", 111, WFS.Col_默认颜色)
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "内容清理失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>Removes the direct formatting of the region: its characters and paragraphs go back to their styles, and highlighting is removed.</summary>
    Private Sub Tools_乱文清理_格式清理()
        Try
            If Not 子函数_继续运行(0, 1, "格式清理...") Then Exit Sub
            With WFS.C_选择区域.Rng_选择范围
                .Font.Reset()
                .ParagraphFormat.Reset()
                .HighlightColorIndex = Word.WdColorIndex.wdNoHighlight
                WFS.mController.排版ListView(WFS.Cout_PB, "格式清理", "", Left(.Text, 30), "清除字符和段落格式，共{" & .Paragraphs.Count & "}段", "", 111, WFS.Col_默认颜色)
            End With
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "格式清理失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub
#End Region

#Region "定制工具"
    ''' <summary>
    ''' Asks the rule server to add the paragraph at the cursor as a rule of the signed-in user, under its first six
    ''' characters (the key the paragraph rules are looked up by). The server's answer is logged; it refuses users
    ''' without a licence.
    ''' </summary>
    Private Sub Tools_定制工具_数据库规则添加()
        Dim 段落 As Word.Range = WFS.oWORD.Selection.Paragraphs(1).Range
        Dim 关键字 As String = Left(段落.Text, 6)
        Dim 答复 As String = Service.Function.CoreService.Ask("rule/add", New NameValueCollection From {{"account", WFS.C_用户.UserName}, {"key", 关键字}, {"text", 段落.Text}})
        If 答复 = String.Empty Then
            WFS.mController.排版ListView(WFS.Cout_PB, "数据库规则添加", 段落.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, 关键字, "未添加：服务器拒绝或无法连接", "", 7, WFS.Col_警告颜色)
        Else
            WFS.mController.排版ListView(WFS.Cout_PB, "数据库规则添加", 段落.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, 关键字, "已添加：" & 答复, "", 111, WFS.Col_默认颜色)
        End If
    End Sub

    ''' <summary>
    ''' Looks up each paragraph of the region outside tables in the rule string from the server (Set_GetNetString), by
    ''' its first six characters as the layout does, and logs the rule tag it matches or that none does.
    ''' </summary>
    Private Sub Tools_定制工具_数据库规则检查()
        Dim 规则 As String = WFS.Set_GetNetString()
        If 规则 = String.Empty Then
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", Win32Api.mGetStr_网络服务器连接出错请稍后重试, "数据库规则检查未完成！", "", 7, WFS.Col_警告颜色)
            Exit Sub
        End If
        Dim 段落 As New List(Of Word.Range)
        For Each 段 As Word.Paragraph In WFS.C_选择区域.Rng_选择范围.Paragraphs
            If 段.Range.Information(Word.WdInformation.wdWithInTable) = False AndAlso 段.Range.Characters.Count > 2 Then 段落.Add(段.Range)
        Next
        Try
            For i As Integer = 0 To 段落.Count - 1
                If Not 子函数_继续运行(i + 1, 段落.Count, "数据库规则检查...") Then Exit Sub
                Dim 位置 As Integer = InStr(规则, "|" & Left(段落(i).Text, 6))
                If 位置 > 2 Then
                    Dim 行首 As Integer = InStrRev(规则, vbCr, 位置, CompareMethod.Text)
                    Dim 栏 As String() = Split(Mid(规则, 行首 + 1, 位置 - 2 - 行首), "|")
                    WFS.mController.排版ListView(WFS.Cout_PB, "数据库规则检查", 段落(i).Information(Word.WdInformation.wdActiveEndPageNumber).ToString, 段落(i).Text, "规则：" & If(栏.Length > 1, 栏(1), ""), "", 111, WFS.Col_默认颜色)
                Else
                    WFS.mController.排版ListView(WFS.Cout_PB, "数据库规则检查", 段落(i).Information(Word.WdInformation.wdActiveEndPageNumber).ToString, 段落(i).Text, "无匹配规则", "", 4, WFS.Col_未处理颜色)
                End If
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "数据库规则检查失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub
#End Region

#Region "颜色工具"
    ''' <summary>Swaps highlight and shading, by the preparation step of WdFlyAuto: a document with highlighted text gets
    ''' shading in its place, else its shading becomes highlight.</summary>
    Private Sub Tools_颜色工具_底纹处理()
        Dim 突出显示转底纹 As Boolean = WFS.W0.Content.HighlightColorIndex <> Word.WdColorIndex.wdNoHighlight
        Call New WdFlyAuto.Getready().SwapHighlightShading(WFS, 突出显示转底纹)
    End Sub

    ''' <summary>The runs of the region whose font colour is not automatic or that are highlighted, each with its colour.</summary>
    Private Function 子函数_彩色文字() As List(Of Tuple(Of Word.Range, String))
        Dim 结果 As New List(Of Tuple(Of Word.Range, String))
        Dim 范围 As Word.Range = WFS.C_选择区域.Rng_选择范围
        Dim 当前 As Word.Range = Nothing
        Dim 当前颜色 As String = ""
        For Each 字 As Word.Range In 范围.Characters
            Dim 颜色 As String = ""
            If 字.Font.Color <> Word.WdColor.wdColorAutomatic Then 颜色 = "字体颜色" & ColorTranslator.ToHtml(ColorTranslator.FromWin32(字.Font.Color))
            If 字.HighlightColorIndex <> Word.WdColorIndex.wdNoHighlight Then 颜色 &= IIf(颜色 = "", "", "，") & "突出显示" & 字.HighlightColorIndex.ToString
            If 颜色 <> "" AndAlso 颜色 = 当前颜色 AndAlso 当前.End = 字.Start Then
                当前.End = 字.End
            ElseIf 颜色 <> "" Then
                当前 = WFS.W0.Range(字.Start, 字.End)
                结果.Add(Tuple.Create(当前, 颜色))
            End If
            当前颜色 = 颜色
        Next
        Return 结果
    End Function

    ''' <summary>Lists the colours of the region with the objects that carry them: coloured or highlighted text (in the body
    ''' or in a table) and shaded tables.</summary>
    Private Sub Tools_颜色工具_颜色与对象()
        Try
            Dim 彩色 As List(Of Tuple(Of Word.Range, String)) = 子函数_彩色文字()
            For i As Integer = 0 To 彩色.Count - 1
                If Not 子函数_继续运行(i + 1, 彩色.Count, "颜色与对象...") Then Exit Sub
                Dim 对象 As String = IIf(彩色(i).Item1.Information(Word.WdInformation.wdWithInTable), "表格文字", "正文文字")
                WFS.mController.排版ListView(WFS.Cout_PB, 对象, 彩色(i).Item1.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, 彩色(i).Item1.Text, 彩色(i).Item2, "", 111, WFS.Col_默认颜色)
            Next
            Dim 序号 As Integer = 0
            For Each 表 As Word.Table In WFS.C_选择区域.Rng_选择范围.Tables
                序号 += 1
                If 表.Shading.BackgroundPatternColor <> Word.WdColor.wdColorAutomatic Then
                    WFS.mController.表格ListView(WFS.Cout_PB, "表格底纹", 表.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "表格" & 序号, "底纹颜色" & ColorTranslator.ToHtml(ColorTranslator.FromWin32(表.Shading.BackgroundPatternColor)), "", 24, WFS.Col_表格颜色)
                End If
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "颜色与对象失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>Clears the colours of the region: font colour back to automatic, highlight and character, paragraph and table shading removed.</summary>
    Private Sub Tools_颜色工具_清除各种颜色()
        Try
            If Not 子函数_继续运行(0, 1, "清除各种颜色...") Then Exit Sub
            With WFS.C_选择区域.Rng_选择范围
                .Font.Color = Word.WdColor.wdColorAutomatic
                .HighlightColorIndex = Word.WdColorIndex.wdNoHighlight
                .Font.Shading.BackgroundPatternColor = Word.WdColor.wdColorAutomatic
                .Font.Shading.BackgroundPatternColorIndex = Word.WdColorIndex.wdAuto
                .ParagraphFormat.Shading.BackgroundPatternColor = Word.WdColor.wdColorAutomatic
                For Each 表 As Word.Table In .Tables
                    表.Shading.BackgroundPatternColor = Word.WdColor.wdColorAutomatic
                Next
                WFS.mController.排版ListView(WFS.Cout_PB, "清除各种颜色", "", Left(.Text, 30), "字体颜色、突出显示和底纹已清除", "", 111, WFS.Col_默认颜色)
            End With
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "清除各种颜色失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>Selects at once all coloured or highlighted text of the region.</summary>
    Private Sub Tools_颜色工具_选中各种颜色()
        Try
            Dim 彩色 As List(Of Tuple(Of Word.Range, String)) = 子函数_彩色文字()
            WFS.W0.DeleteAllEditableRanges(Word.WdEditorType.wdEditorEveryone)
            For i As Integer = 0 To 彩色.Count - 1
                If Not 子函数_继续运行(i + 1, 彩色.Count, "选中各种颜色...") Then Exit Sub
                彩色(i).Item1.Editors.Add(Word.WdEditorType.wdEditorEveryone)
            Next
            If 彩色.Count > 0 Then WFS.W0.SelectAllEditableRanges(Word.WdEditorType.wdEditorEveryone)
            WFS.W0.DeleteAllEditableRanges(Word.WdEditorType.wdEditorEveryone)
            WFS.mController.排版ListView(WFS.Cout_PB, "选中各种颜色", "", "", "彩色文字共{" & 彩色.Count & "}处", "", 10, WFS.Col_默认颜色)
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "选中各种颜色失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub
#End Region

End Class
