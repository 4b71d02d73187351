Imports App.Workspace
Imports WdFlySet
Imports Word = Microsoft.Office.Interop.Word

Namespace TelvaNix
''' <summary>
''' The extraction passes of ApplyFormattingPasses: each takes a format from the active document
''' (ActiveDocument2) into the settings (ClassSettings), where the document holds what it looks for.
''' </summary>
Partial Public Class Worker

    ''' <summary>The heading presets whose search texts ApplyFormattingPasses refreshes (by their ClsSet field names).</summary>
    Private Shared ReadOnly 标题格式 As String() = {"正文处理", "中文_前言序言引言", "中文_目录", "目录_图表标题", "中文_摘要", "中文_第X篇", "中文_第X章", "中文_第X节",
        "数字_123", "数字_2Ji", "数字_3Ji", "数字_4Ji", "数字_2AJi", "数字_3AJi", "数字_4AJi", "数字_双方括号123", "中文_一二三", "中文_双圆括号一二三", "中文_单圆括号一二三",
        "中文_双方括号一二三", "数字_单圆括号123", "数字_双圆括号123", "英文_单圆括号ABC", "英文_双圆括号ABC", "英文_双方括号ABC", "英文_ABC", "特殊字符_圈123", "特殊字符_罗马123",
        "项目符号1", "项目符号2", "项目符号3", "项目符号4", "项目符号5", "项目符号6", "中文_关键字", "中文_参考文献", "中文_附录", "中文_附件", "中文_注注释", "中文_例示例",
        "中文_作者", "中文_资料数据", "英文_Contents", "英文_Chapter", "英文_Abstract", "英文_KeyWords", "英文_Appendix"}

    ''' <summary>The page setup of the first section into its block of C_页面设置 (A4/A3, 竖向/横向), in millimetres.</summary>
    Private Sub 页面设置()
        With SharedState.ClassSettings
            Dim 页面 As Word.PageSetup = .ActiveDocument2.Sections(1).PageSetup
            Dim 块 As String = 页面设置块(页面)
            页面设置项(块, "纸张宽度") = 毫米(页面.PageWidth)
            页面设置项(块, "纸张高度") = 毫米(页面.PageHeight)
            页面设置项(块, "页面上边距") = 毫米(页面.TopMargin)
            页面设置项(块, "页面下边距") = 毫米(页面.BottomMargin)
            页面设置项(块, "页面左边距") = 毫米(页面.LeftMargin)
            页面设置项(块, "页面右边距") = 毫米(页面.RightMargin)
            页面设置项(块, "页眉边距") = 毫米(页面.HeaderDistance)
            页面设置项(块, "页脚边距") = 毫米(页面.FooterDistance)
            页面设置项(块, "装订线边距") = 毫米(页面.Gutter)
            页面设置项(块, "版心宽度") = 毫米(页面.PageWidth - 页面.LeftMargin - 页面.RightMargin - 页面.Gutter)
            页面设置项(块, "版心高度") = 毫米(页面.PageHeight - 页面.TopMargin - 页面.BottomMargin)
            页面设置项(块, "文档行网格") = CInt(页面.LinesPage)
            页面设置项(块, "文档字符网格") = CInt(页面.CharsLine)
            页面设置项(块, "使用页面设置") = True
            .mController.排版ListView(.Cout_PB, "文中提取", "1", 块, "页面设置", "", 1, .Col_默认颜色)
        End With
    End Sub

    ''' <summary>Points in millimetres (C_页面设置 holds millimetres), to a tenth.</summary>
    Private Function 毫米(ByVal 磅 As Single) As Single
        Return Math.Round(SharedState.ClassSettings.oWORD.PointsToCentimeters(磅) * 10, 1)
    End Function

    ''' <summary>The contents lines (styles 目录 1–3 / TOC 1–3, 图表目录) into 目录_主目录1级…3级 and 目录_图表目录1级.</summary>
    Private Sub 目录的设置()
        With SharedState.ClassSettings
            Dim 已取 As New List(Of String)
            For Each p As Word.Paragraph In .ActiveDocument2.Paragraphs
                Dim 样式 As String = p.Range.Style.NameLocal
                If 已取.Contains(样式) Then Continue For
                Select Case 样式
                    Case "目录 1", "TOC 1" : 提取格式(.目录_主目录1级, p.Range, True)
                    Case "目录 2", "TOC 2" : 提取格式(.目录_主目录2级, p.Range, True)
                    Case "目录 3", "TOC 3" : 提取格式(.目录_主目录3级, p.Range, True)
                    Case "图表目录", "Table of Figures" : 提取格式(.目录_图表目录1级, p.Range, True)
                    Case Else : Continue For
                End Select
                已取.Add(样式)
                .mController.排版ListView(.Cout_PB, "文中提取", "", Left(p.Range.Text, 15), 样式, "", 1, .Col_默认颜色)
            Next
        End With
    End Sub

    ''' <summary>The first section's header and footer into 中文_页眉 and 中文_页脚.</summary>
    Private Sub 页眉页脚()
        With SharedState.ClassSettings
            Dim 节 As Word.Section = .ActiveDocument2.Sections(1)
            Dim 页眉 As Word.Range = 节.Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range
            Dim 页脚 As Word.Range = 节.Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range
            If Trim(Replace(页眉.Text, vbCr, "")) <> "" Then 提取格式(.中文_页眉, 页眉, True) : .mController.排版ListView(.Cout_PB, "文中提取", "", Left(页眉.Text, 15), "页眉", "", 1, .Col_默认颜色)
            If Trim(Replace(页脚.Text, vbCr, "")) <> "" Then 提取格式(.中文_页脚, 页脚, True) : .mController.排版ListView(.Cout_PB, "文中提取", "", Left(页脚.Text, 15), "页脚", "", 1, .Col_默认颜色)
        End With
    End Sub

    ''' <summary>The first footnote into 中文_脚注, the first endnote into 中文_尾注.</summary>
    Private Sub 脚注与尾注()
        With SharedState.ClassSettings
            If .ActiveDocument2.Footnotes.Count > 0 Then 提取格式(.中文_脚注, .ActiveDocument2.Footnotes(1).Range, True) : .mController.排版ListView(.Cout_PB, "文中提取", "", "", "脚注", "", 1, .Col_默认颜色)
            If .ActiveDocument2.Endnotes.Count > 0 Then 提取格式(.中文_尾注, .ActiveDocument2.Endnotes(1).Range, True) : .mController.排版ListView(.Cout_PB, "文中提取", "", "", "尾注", "", 1, .Col_默认颜色)
        End With
    End Sub

    ''' <summary>The first table's first row into 表格_首行 and its second row into 表格_内容.</summary>
    Private Sub 表格_首行文本()
        With SharedState.ClassSettings
            If .ActiveDocument2.Tables.Count = 0 Then Exit Sub
            Dim 表 As Word.Table = .ActiveDocument2.Tables(1)
            提取格式(.表格_首行, 表.Cell(1, 1).Range, True)
            If 表.Rows.Count > 1 Then 提取格式(.表格_内容, 表.Cell(2, 1).Range, True)
            .mController.排版ListView(.Cout_PB, "文中提取", "", "", "表格首行和内容", "", 1, .Col_默认颜色)
        End With
    End Sub

    ''' <summary>The first table's outer and inner borders and its repeated header row into C_表格与图形处理.</summary>
    Private Sub 表格格式_设置()
        With SharedState.ClassSettings
            If .ActiveDocument2.Tables.Count = 0 Then Exit Sub
            Dim 表 As Word.Table = .ActiveDocument2.Tables(1)
            .C_表格与图形处理.Word_表格外边框线型 = 表.Borders(Word.WdBorderType.wdBorderTop).LineStyle
            .C_表格与图形处理.Word_表格外边框粗细 = 表.Borders(Word.WdBorderType.wdBorderTop).LineWidth
            .C_表格与图形处理.Word_表格内边框线型 = 表.Borders(Word.WdBorderType.wdBorderHorizontal).LineStyle
            .C_表格与图形处理.Word_表格内边框粗细 = 表.Borders(Word.WdBorderType.wdBorderHorizontal).LineWidth
            .C_表格与图形处理.跨页表格标题行重复 = 表.Rows(1).HeadingFormat <> 0
            .mController.排版ListView(.Cout_PB, "文中提取", "", "", "表格格式", "", 1, .Col_默认颜色)
        End With
    End Sub

    ''' <summary>The first caption of a table (表 and a digit) into 中文_表标题, of a figure (图 and a digit) into 中文_图标题.</summary>
    Private Sub 图表标题_需要美化()
        With SharedState.ClassSettings
            Dim 表标题 As Boolean = False, 图标题 As Boolean = False
            For Each p As Word.Paragraph In .ActiveDocument2.Paragraphs
                Dim 文本 As String = p.Range.Text
                If 文本.Length < 3 OrElse Not Char.IsDigit(文本(1)) Then Continue For
                If Not 表标题 And 文本(0) = "表"c Then 提取格式(.中文_表标题, p.Range, True) : 表标题 = True : .mController.排版ListView(.Cout_PB, "文中提取", "", Left(文本, 15), "表标题", "", 1, .Col_默认颜色)
                If Not 图标题 And 文本(0) = "图"c Then 提取格式(.中文_图标题, p.Range, True) : 图标题 = True : .mController.排版ListView(.Cout_PB, "文中提取", "", Left(文本, 15), "图标题", "", 1, .Col_默认颜色)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Turns off (Boolean_是否处理) the heading presets whose search texts the extraction refreshes: each
    ''' refresh that then finds its heading in the document turns its preset on again, so the headings the
    ''' document does not use stay off.
    ''' </summary>
    Private Sub 关闭未使用的标题()
        For Each 名称 In 标题格式
            Dim 字段 = GetType(ClsSet).GetField(名称)
            Dim 格式 As Struct_自定义格式 = 字段.GetValue(SharedState.ClassSettings)
            格式.Boolean_是否处理 = False
            字段.SetValue(SharedState.ClassSettings, 格式)
        Next
        With SharedState.ClassSettings
            .mController.排版ListView(.Cout_PB, "文中提取", "", 标题格式.Length.ToString, "关闭未使用的标题", "", 4, .Col_未处理颜色)
        End With
    End Sub

    ''' <summary>
    ''' Finds the first paragraph holding 查找文本 (Word wildcards) and takes its format into 格式 (its
    ''' paragraph format too when 提取段落格式); 判断长度 (when not 0) becomes the preset's length, which
    ''' limits the paragraphs taken when 限制长度. True when one was found.
    ''' </summary>
    Private Function 刷新查找文本(ByRef 格式 As Struct_自定义格式, ByVal 查找文本 As String, ByVal 判断长度 As Integer, ByVal 限制长度 As Boolean, ByVal 提取段落格式 As Boolean) As Boolean
        Return 刷新(格式, 查找文本, 判断长度, 限制长度, 提取段落格式, True)
    End Function

    ''' <summary>刷新查找文本 for English headings: plain text, any case.</summary>
    Private Function 刷新英文查找文本(ByRef 格式 As Struct_自定义格式, ByVal 查找文本 As String, ByVal 判断长度 As Integer, ByVal 限制长度 As Boolean, ByVal 提取段落格式 As Boolean) As Boolean
        Return 刷新(格式, 查找文本, 判断长度, 限制长度, 提取段落格式, False)
    End Function

    Private Function 刷新(ByRef 格式 As Struct_自定义格式, ByVal 查找文本 As String, ByVal 判断长度 As Integer, ByVal 限制长度 As Boolean, ByVal 提取段落格式 As Boolean, ByVal 通配符 As Boolean) As Boolean
        If 判断长度 > 0 Then 格式.Len_判断长度 = 判断长度
        Dim 段落 As Word.Range = 查找段落(查找文本, IIf(限制长度, 格式.Len_判断长度, 0), 通配符)
        If 段落 Is Nothing Then Return False
        提取格式(格式, 段落, 提取段落格式)
        With SharedState.ClassSettings
            .mController.排版ListView(.Cout_PB, "文中提取", 段落.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(段落.Text, 15), 格式.Name, "", 1, .Col_默认颜色)
        End With
        Return True
    End Function

    ''' <summary>
    ''' The paragraph of 段落 holds a heading of the preset: its format goes into the preset, whose
    ''' length becomes 判断长度 and whose processing is switched by 处理 (-1 on).
    ''' </summary>
    Private Sub 精确查找_替换_格式_增补(ByRef 格式 As Struct_自定义格式, ByVal 段落 As Word.Range, ByVal 判断长度 As Integer, ByVal 处理 As Integer)
        提取格式(格式, 段落.Paragraphs(1).Range, True)
        格式.Len_判断长度 = 判断长度
        格式.Boolean_是否处理 = CBool(处理)
    End Sub

    ''' <summary>The first paragraph of the document that holds 查找文本 and has at most 最大长度 characters (0: any).</summary>
    Private Function 查找段落(ByVal 查找文本 As String, ByVal 最大长度 As Integer, ByVal 通配符 As Boolean) As Word.Range
        Try
            Dim r As Word.Range = SharedState.ClassSettings.ActiveDocument2.Content
            With r.Find
                .ClearFormatting()
                .Text = 查找文本
                .Forward = True
                .Wrap = Word.WdFindWrap.wdFindStop
                .Format = False
                .MatchCase = False
                .MatchWildcards = 通配符
            End With
            Do While r.Find.Execute()
                Dim 段落 As Word.Range = r.Paragraphs(1).Range
                If 最大长度 = 0 OrElse Len(Replace(段落.Text, vbCr, "")) <= 最大长度 Then Return 段落
                r.SetRange(段落.End, SharedState.ClassSettings.ActiveDocument2.Content.End)
            Loop
        Catch
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Takes the format of 段落 into the preset as the format dialog's 文中提取 does (font, western font,
    ''' colour and, when 段落格式, the paragraph format; the Word font for at once) and turns it on.
    ''' </summary>
    Private Sub 提取格式(ByRef 格式 As Struct_自定义格式, ByVal 段落 As Word.Range, ByVal 段落格式 As Boolean)
        格式.Font_中文字体 = Win32Api.WordFont转系统Font(段落.Font)
        格式.Str_Font_西文字体 = 段落.Font.NameAscii
        格式.Color_颜色 = ColorTranslator.FromWin32(段落.Font.Color)
        格式.Word_Font = 段落.Font.Duplicate
        If 段落格式 Then 格式.Word_Paragraphs = 段落.ParagraphFormat.Duplicate
        格式.Boolean_是否处理 = True
    End Sub

End Class
End Namespace
