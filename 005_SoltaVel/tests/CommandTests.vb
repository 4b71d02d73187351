Imports Word = Microsoft.Office.Interop.Word

''' <summary>The tool commands of Tools.TablesAndHelpers, Tools.EquationsAndSpecial, Tools.ChecksAndParagraphs, Tools.CleanupRulesColors and Tools.GraphicsAndBrowsers, each through its INIT_ wrapper as the worker starts it, read back from the document, the files beside it or the log.</summary>
Public Class 工具命令测试
    Inherits 带配置的工具测试

    ''' <summary>Opens a second document (a file of its own) and locks it.</summary>
    Private Function 另开(名称 As String, ParamArray 段落 As String()) As Word.Document
        WFS.W0 = WFS.oWORD.Documents.Open(文件(名称, 段落))
        WFS.W0.Range(0, 0).Select()
        Return WFS.W0
    End Function

    Private Function 说明(项目 As String) As String
        Return String.Join("|", 记录.行.Where(Function(r) r(0) = 项目).Select(Function(r) r(2)))
    End Function

    <Fact>
    Public Sub 表格工具_单元格边框行高导出和前后空行()
        Dim 文档 = 打开("表前", "|  甲 |乙|", "|丙丁| |", "<borders DashSmallGap DashSmallGap>", "表后")
        Dim 表 = 文档.Tables(1)
        文档.Range(表.Cell(2, 1).Range.Start + 1, 表.Cell(2, 1).Range.Start + 1).InsertBefore(ChrW(11) & ChrW(11))
        表.Rows(1).HeightRule = Word.WdRowHeightRule.wdRowHeightExactly
        工具.INIT_Tools_表格工具_表格内空格空段空行清除(WFS)
        Assert.Equal({"甲", "乙", "丙" & ChrW(11) & "丁", ""}, {表.Cell(1, 1), 表.Cell(1, 2), 表.Cell(2, 1), 表.Cell(2, 2)}.Select(Function(c) c.Range.Text.Replace(vbCr & ChrW(7), "")).ToArray())
        工具.INIT_Tools_表格工具_清理表格中多余的虚线边框(WFS)
        Assert.Equal("清除虚线边框{6}处", 说明("清理虚线边框"))
        工具.INIT_Tools_表格工具_表格修复(WFS)
        Assert.Equal(Word.WdRowHeightRule.wdRowHeightAuto, 表.Rows(1).HeightRule)
        工具.INIT_Tools_表格工具_表格导出(WFS)
        Assert.Contains("|甲|乙|", File.ReadAllLines(Path.Combine(目录, "doc_表格1.txt")))
        工具.INIT_Tools_表格工具_表格前后增删空行(WFS)
        Assert.StartsWith("表前" & vbCr & vbCr, 正文)
        Assert.EndsWith(ChrW(7) & vbCr & "表后" & vbCr, 正文)
    End Sub

    <Fact>
    Public Sub 公式工具_选中公式_字体和文本对齐()
        Dim 文档 = 打开("式为{{omath a+b=c}}止", "{{field EQ \f(1,2)|½}}", "普通段落")
        工具.INIT_Tools_公式工具_选中公式(WFS)
        Assert.Equal(2, WFS.oWORD.Selection.Start)
        Assert.Equal(文档.Paragraphs(2).Range.End - 1, WFS.oWORD.Selection.End)
        工具.INIT_Tools_公式工具_OMaths公式字体修复(WFS)
        Assert.Equal("Cambria Math", 文档.Range(2, 7).Font.Name)
        工具.INIT_Tools_公式工具_修复公式段落文本对齐方式(WFS)
        Assert.Equal({Word.WdBaselineAlignment.wdBaselineAlignCenter, Word.WdBaselineAlignment.wdBaselineAlignCenter}, {文档.Paragraphs(1).Format.BaseLineAlignment, 文档.Paragraphs(2).Format.BaseLineAlignment})
        Assert.NotEqual(Word.WdBaselineAlignment.wdBaselineAlignCenter, 文档.Paragraphs(3).Format.BaseLineAlignment)
    End Sub

    <Fact>
    Public Sub 特殊工具_按节拆分和标准库比对()
        Dim 文档 = 打开("第一节依据GB 50016-2014和GB/T 1.1—2009", "|甲|乙|丙|", "|丁|戊|己|", "<section>", "第二节依据JGJ 130-2011")
        工具.INIT_Tools_特殊工具_文档拆分(WFS)
        Assert.Equal({"第一节依据GB 50016-2014和GB/T 1.1—2009", "|甲|乙|丙|", "|丁|戊|己|"}, File.ReadAllLines(Path.Combine(目录, "doc_拆分1.txt")).Take(3).ToArray())
        Assert.Equal("第二节依据JGJ 130-2011", File.ReadAllLines(Path.Combine(目录, "doc_拆分2.txt"))(0))
        File.WriteAllLines(Path.Combine(目录, "标准库.txt"), {"GB 50016-2014" & vbTab & "建筑设计防火规范", "GB/T 1.1-2020" & vbTab & "标准化工作导则"})
        工具.INIT_Tools_特殊工具_标准库比对(WFS)
        Assert.StartsWith("一致", 说明("标准库比对").Split("|"c)(0))
        Assert.StartsWith("版本不符：标准库：GB/T 1.1-2020", 说明("标准库比对").Split("|"c)(1))
        Assert.StartsWith("未收录", 说明("标准库比对").Split("|"c)(2))
        Assert.Equal(Word.WdColorIndex.wdYellow, 文档.Range(19, 32).HighlightColorIndex)
    End Sub

    <Fact>
    Public Sub 纠错工具_表格编号顺序和浮动式图形()
        Dim 文档 = 打开("|序号|名称|", "|1|甲|", "|2|乙|", "|4|丙|", "文后")
        文档.Shapes.AddShape(1, 0, 0, 600, 50, 文档.Paragraphs(5).Range)
        工具.INIT_Tools_纠错工具_检查表格内编号顺序(WFS)
        Assert.Contains("应为3", 说明("表格内编号顺序"))
        Assert.Equal(Word.WdColorIndex.wdYellow, 文档.Tables(1).Cell(4, 1).Range.Characters(1).HighlightColorIndex)
        Assert.NotEqual(Word.WdColorIndex.wdYellow, 文档.Tables(1).Cell(3, 1).Range.Characters(1).HighlightColorIndex)
        工具.INIT_Tools_纠错工具_浮动式图形检查(WFS)
        Assert.Contains("宽度超出版心", 说明("浮动式图形检查"))
    End Sub

    <Fact>
    Public Sub 段落工具_浏览选中格式刷和反向选择()
        Dim 文档 = 打开("第一章", "正文一{{field PAGE|1}}", "正文二", "<list ● 1>要点")
        文档.Paragraphs(1).OutlineLevel = Word.WdOutlineLevel.wdOutlineLevel1
        工具.INIT_Tools_段落工具_浏览域(WFS)
        Assert.Equal(ChrW(19) & "PAGE", Left(WFS.oWORD.Selection.Text, 5))
        工具.INIT_Tools_段落工具_浏览项目符号和编号(WFS)
        Assert.Equal("要点" & vbCr, WFS.oWORD.Selection.Text)
        Dim 正文二 = 文档.Paragraphs(3).Range
        正文二.Select()
        正文二.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
        正文二.Characters(1).Font.Bold = True
        工具.INIT_Tools_段落工具_选中各种段落(WFS)
        Assert.Equal({文档.Paragraphs(2).Range.Start, 文档.Content.End}, {WFS.oWORD.Selection.Start, WFS.oWORD.Selection.End})
        正文二.HighlightColorIndex = Word.WdColorIndex.wdYellow
        正文二.Select()
        工具.INIT_Tools_段落工具_自动格式刷(WFS)
        Assert.Equal(Word.WdColorIndex.wdNoHighlight, 文档.Paragraphs(4).Range.HighlightColorIndex)
        Assert.Equal(Word.WdParagraphAlignment.wdAlignParagraphCenter, 文档.Paragraphs(4).Alignment)
        Assert.Equal(-1, 文档.Paragraphs(2).Range.Font.Bold)
        Assert.NotEqual(Word.WdParagraphAlignment.wdAlignParagraphCenter, 文档.Paragraphs(1).Alignment)
        文档.Paragraphs(1).Range.Select()
        工具.INIT_Tools_段落工具_反向选择(WFS)
        Assert.Equal({文档.Paragraphs(2).Range.Start, 文档.Content.End}, {WFS.oWORD.Selection.Start, WFS.oWORD.Selection.End})
    End Sub

    <Fact>
    Public Sub 编号填充和浏览器()
        Dim 文档 = 打开("前文", "|序号|名|", "| |甲|", "| |乙|", "图{{pic 50 50}}", "|表二|", "<section>", "后文")
        文档.Tables(1).Cell(2, 1).Range.Select()
        工具.INIT_Tools_段落工具_编号填充(WFS)
        Assert.Equal({"1", "2"}, {文档.Tables(1).Cell(2, 1).Range.Text, 文档.Tables(1).Cell(3, 1).Range.Text}.Select(Function(t) t.Replace(vbCr & ChrW(7), "")).ToArray())
        文档.Range(0, 0).Select()
        工具.INIT_Tools_表格浏览器(WFS)
        Assert.Equal(文档.Tables(1).Range.Start, WFS.oWORD.Selection.Start)
        工具.INIT_Tools_表格浏览器(WFS)
        Assert.Equal(文档.Tables(2).Range.Start, WFS.oWORD.Selection.Start)
        文档.Range(0, 0).Select()
        工具.INIT_Tools_任意对象浏览器(WFS, WdFlySet.E_任意对象.图形BrowseGraphic)
        Assert.Equal(文档.InlineShapes(1).Range.Start, WFS.oWORD.Selection.Start)
        工具.INIT_Tools_任意对象浏览器(WFS, WdFlySet.E_任意对象.节Section)
        Assert.Equal(文档.Sections(2).Range.Start, WFS.oWORD.Selection.Start)
    End Sub

    <Fact>
    Public Sub 乱文清理和颜色工具()
        打开("中 文　字{{br}}第二行", "", "  尾部空格  ")
        工具.INIT_Tools_乱文清理_内容清理(WFS)
        Assert.Equal("中文字" & vbCr & "第二行" & vbCr & "尾部空格" & vbCr, 正文)
        Dim 文档 = 另开("colours.txt", "红字黄底粗体")
        文档.Range(0, 2).Font.Color = Word.WdColor.wdColorRed
        文档.Range(2, 4).HighlightColorIndex = Word.WdColorIndex.wdYellow
        文档.Range(4, 6).Font.Bold = True
        工具.INIT_Tools_颜色工具_颜色与对象(WFS)
        Assert.Equal(2, 记录.行.Where(Function(r) r(0) = "正文文字").Count())
        工具.INIT_Tools_颜色工具_选中各种颜色(WFS)
        Assert.Equal({0, 4}, {WFS.oWORD.Selection.Start, WFS.oWORD.Selection.End})
        工具.INIT_Tools_颜色工具_底纹处理(WFS)
        Assert.Equal({Word.WdColorIndex.wdNoHighlight, Word.WdColorIndex.wdYellow}, {文档.Range(2, 4).HighlightColorIndex, 文档.Range(2, 4).Shading.BackgroundPatternColorIndex})
        工具.INIT_Tools_颜色工具_清除各种颜色(WFS)
        Assert.Equal({Word.WdColor.wdColorAutomatic, Word.WdColor.wdColorAutomatic}, {文档.Range(0, 2).Font.Color, 文档.Range(2, 4).Shading.BackgroundPatternColor})
        Assert.Equal(Word.WdColorIndex.wdAuto, 文档.Range(2, 4).Shading.BackgroundPatternColorIndex)
        工具.INIT_Tools_乱文清理_格式清理(WFS)
        Assert.Equal(0, 文档.Range(4, 6).Font.Bold)
    End Sub

    <Fact>
    Public Sub 定制工具_规则服务器拒绝时只记录()
        打开("第一章 总则")
        工具.INIT_Tools_定制工具_数据库规则添加(WFS)
        Assert.StartsWith("未添加", 说明("数据库规则添加"))
        工具.INIT_Tools_定制工具_数据库规则检查(WFS)
        Assert.Equal("数据库规则检查未完成！", 说明("未知错误"))
        Assert.Equal("第一章 总则" & vbCr, 正文)
    End Sub

    <Fact>
    Public Sub 图形工具()
        Dim 文档 = 打开("图前", "{{pic 100 80 0.8 0.5}}", "{{textbox 100 50|框内文字}}图后")
        工具.INIT_Tools_图形工具_亮度或对比度(WFS)
        Assert.Equal("亮度{80%}、对比度{50%}改为50%", 说明("亮度或对比度"))
        工具.INIT_Tools_图形工具_图形导出(WFS)
        Assert.Equal("{{pic 100 80}}", File.ReadAllLines(Path.Combine(目录, "doc_图形1.txt"))(0))
        工具.INIT_Tools_图形工具_嵌入式图形前后增删空行(WFS)
        Assert.Equal("图前" & vbCr & vbCr & ChrW(1) & vbCr & vbCr & "图后" & vbCr, 正文)
        工具.INIT_Tools_图形工具_文本框转文本(WFS)
        Assert.Equal(0, 文档.Shapes.Count)
        Assert.Equal("框内文字" & vbCr, 文档.Paragraphs(5).Range.Text)
        工具.INIT_Tools_图形工具_系统图片压缩(WFS)
        Assert.Equal("已执行Word压缩图片", 说明("系统图片压缩"))
        文档 = 另开("pages.txt", "第一页", "<page>", "第二页")
        工具.INIT_Tools_图形工具_选中区域每页转化为图片(WFS)
        Assert.Equal(2, 文档.InlineShapes.Count)
        Assert.DoesNotContain("第", 正文)
    End Sub
End Class
