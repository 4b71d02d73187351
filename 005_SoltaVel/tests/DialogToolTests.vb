Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' The tools that open an option dialog first: the dialog is answered OK with the options the test
''' sets on its controls, then the job runs on the document.
''' </summary>
Public Class 选项对话框工具测试
    Inherits 带配置的工具测试

    Private Shared Sub 选(窗体 As Form, 名称 As String)
        对话框应答.控件(Of RadioButton)(窗体, 名称).Checked = True
    End Sub

    Private Shared Sub 勾(窗体 As Form, 名称 As String, 值 As Boolean)
        对话框应答.控件(Of CheckBox)(窗体, 名称).Checked = 值
    End Sub

    <Fact>
    Public Sub 单字符批量替换_对话框确定后一次性替换()
        打开("a;b,c")
        Dim 应答 As New 对话框应答(Sub(f)
                                  选(f, "替换模式RadioButton") : 选(f, "字符串逐个处理RadioButton") : 选(f, "一次性处理RadioButton")
                                  勾(f, "前1字符限制条件CheckBox", False) : 勾(f, "后1字符限制条件CheckBox", False)
                                  对话框应答.控件(Of ComboBox)(f, "原字符串ComboBox").Text = ";,"
                                  对话框应答.控件(Of ComboBox)(f, "替换字符串ComboBox").Text = "；，"
                              End Sub)
        工具.INIT_Tools_专用工具_单字符批量替换(WFS)
        Assert.True(应答.已应答)
        Assert.Equal("a；b，c" & vbCr, 正文)
    End Sub

    <Fact>
    Public Sub 单字符批量列表替换_每个字符换成对应的字符()
        打开("甲(1),乙(2)")
        Dim 应答 As New 对话框应答(Sub(f)
                                  选(f, "替换模式RadioButton") : 选(f, "字符串逐个处理RadioButton") : 选(f, "依次处理RadioButton")
                                  勾(f, "前1字符限制条件CheckBox", False) : 勾(f, "后1字符限制条件CheckBox", False)
                                  对话框应答.控件(Of ComboBox)(f, "原字符串ComboBox").Text = "(),"
                                  对话框应答.控件(Of ComboBox)(f, "替换字符串ComboBox").Text = "（），"
                              End Sub)
        工具.INIT_Tools_专用工具_单字符批量列表替换(WFS)
        Assert.Equal("甲（1），乙（2）" & vbCr, 正文)
    End Sub

    <Fact>
    Public Sub 单字符批量替换_正反引号()
        打开("他说""你好""。")
        Dim 应答 As New 对话框应答(Sub(f)
                                  选(f, "替换模式RadioButton")
                                  对话框应答.控件(Of ComboBox)(f, "原字符串ComboBox").Text = """"""
                              End Sub)
        工具.INIT_Tools_专用工具_单字符批量替换(WFS)
        Assert.Equal("他说" & ChrW(&H201C) & "你好" & ChrW(&H201D) & "。" & vbCr, 正文)
    End Sub

    <Fact>
    Public Sub 字符批量替换_依次处理每一处都标出并替换()
        Dim 文档 = 打开("Middle paragraph ab.cd ab.cd", "second para ab.")
        Dim 应答 As New 对话框应答(Sub(f)
                                  选(f, "替换模式RadioButton") : 选(f, "字符串整体处理RadioButton") : 选(f, "依次处理RadioButton")
                                  勾(f, "替换编号限于段前固定字符数以内CheckBox", False)
                                  对话框应答.控件(Of ComboBox)(f, "原字符串ComboBox").Text = "ab"
                                  对话框应答.控件(Of ComboBox)(f, "替换字符串ComboBox").Text = "XY"
                              End Sub)
        工具.INIT_Tools_专用工具_单字符批量替换(WFS)
        Assert.Equal("Middle paragraph XY.cd XY.cd" & vbCr & "second para XY." & vbCr, 正文)
        Assert.Equal({Word.WdColorIndex.wdBrightGreen, Word.WdColorIndex.wdBrightGreen, Word.WdColorIndex.wdBrightGreen}, {文档.Range(17, 19).HighlightColorIndex, 文档.Range(23, 25).HighlightColorIndex, 文档.Range(41, 43).HighlightColorIndex})
    End Sub

    <Fact>
    Public Sub 上下标处理_列出的字符改为上标和下标()
        Dim 文档 = 打开("面积10m2，排放CO2，压力5PA，重10KG、5KW。")
        ' a field's code is not seen while field codes are hidden, as in Word: its PAGE stays
        文档.Fields.Add(文档.Range(0, 0), Word.WdFieldType.wdFieldPage)
        Dim 应答 As New 对话框应答(Sub(f)
                                  勾(f, "上标字符CheckBox", True) : 勾(f, "下标字符CheckBox", True)
                                  勾(f, "固定格式CheckBox", False) : 勾(f, "专用文件处理CheckBox", False) : 勾(f, "统一单位符号CheckBox", True)
                                  对话框应答.控件(Of ComboBox)(f, "统一单位符号ComboBox").Text = "kg,kW,Pa"
                                  对话框应答.控件(Of ComboBox)(f, "上标字符ComboBox").Text = "m2"
                                  对话框应答.控件(Of ComboBox)(f, "下标字符ComboBox").Text = "CO2"
                              End Sub)
        工具.INIT_Tools_专用工具_上下标处理(WFS)
        Assert.True(应答.已应答)
        Dim 正文起点 = 文档.Fields(1).Result.End + 1
        Assert.Equal(-1, 文档.Range(正文起点 + 5, 正文起点 + 6).Font.Superscript)
        Assert.Equal(-1, 文档.Range(正文起点 + 11, 正文起点 + 12).Font.Subscript)
        Assert.Equal(0, 文档.Range(正文起点 + 4, 正文起点 + 5).Font.Superscript)
        Assert.Equal("PAGE", 文档.Fields(1).Code.Text.Trim())
        Assert.EndsWith("5Pa，重10kg、5kW。" & vbCr, 正文)
    End Sub

    <Fact>
    Public Sub 上下标处理_参考文献编号改为上标_前一字不变()
        Dim 文档 = 打开("见文献[1]。")
        Dim 应答 As New 对话框应答(Sub(f)
                                  勾(f, "上标字符CheckBox", False) : 勾(f, "下标字符CheckBox", False)
                                  勾(f, "固定格式CheckBox", True) : 勾(f, "专用文件处理CheckBox", False) : 勾(f, "统一单位符号CheckBox", False)
                              End Sub)
        工具.INIT_Tools_专用工具_上下标处理(WFS)
        Assert.True(应答.已应答)
        Assert.Equal(-1, 文档.Range(3, 6).Font.Superscript)
        Assert.Equal(0, 文档.Range(2, 3).Font.Superscript)
    End Sub

    <Fact>
    Public Sub 选中表格或周边段落_选中表格前一段()
        打开("前段", "|甲|乙|", "后段")
        Dim 应答 As New 对话框应答(Sub(f) 选(f, "选中所有表格前1段落RadioButton"))
        工具.INIT_Tools_表格工具_选中表格或周边段落(WFS)
        Assert.True(应答.已应答)
        Assert.Equal({0, 3}, {WFS.oWORD.Selection.Start, WFS.oWORD.Selection.End})
    End Sub

    <Fact>
    Public Sub 选中嵌入式图形或周边段落_选中图形所在段()
        打开("说明", "{{pic 100 50}}", "图1 示意")
        Dim 应答 As New 对话框应答(Sub(f) 选(f, "选中嵌入式图形所在段落RadioButton"))
        工具.INIT_Tools_图形工具_选中嵌入式图形或周边段落(WFS)
        Assert.True(应答.已应答)
        Assert.Equal({3, 5}, {WFS.oWORD.Selection.Start, WFS.oWORD.Selection.End})
    End Sub

    <Fact>
    Public Sub 处理与分析书签_删除书签()
        Dim 文档 = 打开("第一段", "第二段")
        文档.Bookmarks.Add("格式_甲", 文档.Range(0, 2))
        Dim 应答 As New 对话框应答(Sub(f)
                                  选(f, "删除书签RadioButton")
                                  勾(f, "处理时限于特定前缀名称CheckBox", False)
                              End Sub)
        工具.INIT_Tools_书签工具_处理与分析书签(WFS)
        Assert.True(应答.已应答)
        Assert.Equal(0, 文档.Bookmarks.Count)
    End Sub

    <Fact>
    Public Sub 图形统一修正_超宽图片缩到版心宽()
        Dim 文档 = 打开("说明", "{{pic 2000 100}}", "图1 示意")
        Dim 应答 As New 对话框应答(Sub(f) 勾(f, "自动修剪超大图片CheckBox", True))
        工具.INIT_Tools_图形工具_图形统一修正(WFS)
        Assert.True(应答.已应答)
        With 文档.Sections(1).PageSetup
            Assert.True(文档.InlineShapes(1).Width <= .PageWidth - .LeftMargin - .RightMargin, 文档.InlineShapes(1).Width.ToString())
        End With
    End Sub

    <Fact>
    Public Sub 对话框取消时不处理()
        打开("a;b")
        Dim 应答 As New 对话框应答(Sub(f) CType(f.Controls.Find("Cancel_Button", True)(0), Button).PerformClick())
        工具.INIT_Tools_专用工具_单字符批量替换(WFS)
        Assert.Equal("a;b" & vbCr, 正文)
    End Sub
End Class
