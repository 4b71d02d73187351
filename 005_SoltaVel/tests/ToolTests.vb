Imports Word = Microsoft.Office.Interop.Word

''' <summary>The Word tools without an option dialog, each as the worker starts it, read back from the document.</summary>
Public Class 文字工具测试
    Inherits 带配置的工具测试

    <Fact>
    Public Sub 圈字修复_圈号域换成圈号字符()
        Dim 文档 = 打开("见{{field eq \o\ac(○,3)|3}}条")
        ' An enclosed character is the field type the tool looks for (its enclosure branch tests wdFieldSymbol).
        文档.Fields(1).Type = Word.WdFieldType.wdFieldSymbol
        设置("VS_圈字修复_数字十以下替换为纯文本字符") = False
        设置("VS_圈字修复_数字二十以下替换为特殊字符") = True
        工具.INIT_Tools_专用工具_圈字修复(WFS)
        Assert.Equal("见③条" & vbCr, 正文)
    End Sub

    <Fact>
    Public Sub 颜色替换_原颜色的文字改为新颜色()
        Dim 文档 = 打开("黑字红字黑字")
        文档.Range(2, 4).Font.Color = Word.WdColor.wdColorRed
        设置("VS_颜色替换_原颜色") = Color.Red
        设置("VS_颜色替换_新颜色") = Color.Blue
        WFS.Chk_清除提示颜色 = False
        工具.INIT_Tools_颜色工具_颜色替换(WFS)
        Assert.Equal(CInt(Word.WdColor.wdColorBlue), CInt(文档.Range(2, 4).Font.Color))
        Assert.NotEqual(CInt(Word.WdColor.wdColorBlue), CInt(文档.Range(0, 2).Font.Color))
    End Sub

    <Fact>
    Public Sub 颜色替换_突出显示的文字改为新颜色_文末不留灰色突出()
        Dim 文档 = 打开("黑字黄底黑字")
        文档.Range(2, 4).HighlightColorIndex = Word.WdColorIndex.wdYellow
        Dim 原值 = {设置("VS_颜色替换_原目标为颜色"), 设置("VS_颜色替换_原突出显示")}
        Try
            设置("VS_颜色替换_原目标为颜色") = False
            设置("VS_颜色替换_原突出显示") = CInt(Word.WdColorIndex.wdYellow)
            设置("VS_颜色替换_新目标为颜色") = True
            设置("VS_颜色替换_新颜色") = Color.Blue
            WFS.Chk_清除提示颜色 = False
            工具.INIT_Tools_颜色工具_颜色替换(WFS)
        Finally
            设置("VS_颜色替换_原目标为颜色") = 原值(0)
            设置("VS_颜色替换_原突出显示") = 原值(1)
        End Try
        Assert.Equal(CInt(Word.WdColor.wdColorBlue), CInt(文档.Range(2, 4).Font.Color))
        Assert.Equal(Word.WdColorIndex.wdNoHighlight, 文档.Content.Characters.Last.HighlightColorIndex)
    End Sub

    <Fact>
    Public Sub 嵌入式和浮动式图形互相转换()
        Dim 文档 = 打开("图前{{pic 120 80}}图后")
        工具.INIT_Tools_图形工具_嵌入式图形转浮动式图形(WFS)
        Assert.Equal(0, 文档.InlineShapes.Count)
        Assert.Equal(1, 文档.Shapes.Count)
        工具.INIT_Tools_图形工具_浮动式图形转嵌入式图形(WFS)
        Assert.Equal(1, 文档.InlineShapes.Count)
        Assert.Equal(0, 文档.Shapes.Count)
    End Sub

    <Fact>
    Public Sub 修复特定字体的符号_符号改用西文字体()
        Dim 文档 = 打开("要点" & ChrW(61623) & "说明")
        设置("VS_修复符号_ASCW字符串") = "61623"
        Dim 西文字体 As New Font("Times New Roman", 10.5F)
        设置("VS_修复符号_西文字体") = 西文字体
        工具.INIT_Tools_段落工具_修复特定字体的符号(WFS)
        Assert.Equal(西文字体.Name, 文档.Range(2, 3).Font.Name)
    End Sub

    <Fact>
    Public Sub 编号平移_范围内的编号加平移量()
        打开("1.1 范围", "1.2 术语", "1.3 要求")
        设置("VS_编号处理_开始平移") = "1.2"
        设置("VS_编号处理_终止平移") = "1.3"
        设置("VS_编号处理_平移量") = 1
        工具.INIT_Tools_段落工具_编号平移(WFS)
        Assert.Equal("1.1 范围" & vbCr & "1.3 术语" & vbCr & "1.4 要求" & vbCr, 正文)
    End Sub

    <Fact>
    Public Sub 编号处理_括号编号换成数字加点()
        打开("(1)第一项", "(2)第二项")
        设置("E_原数字编号") = WdFlySet.E_数字编号互换.双括号123
        设置("E_新数字编号") = WdFlySet.E_数字编号互换.主123点
        工具.INIT_Tools_段落工具_编号处理(WFS)
        Assert.Equal("1.第一项" & vbCr & "2.第二项" & vbCr, 正文)
    End Sub

    <Fact>
    Public Sub 编号处理_数字加空格编号换成数字加点()
        打开("1 第一项", "2 第二项")
        设置("E_原数字编号") = WdFlySet.E_数字编号互换.主123
        设置("E_新数字编号") = WdFlySet.E_数字编号互换.主123点
        工具.INIT_Tools_段落工具_编号处理(WFS)
        Assert.Equal("1.第一项" & vbCr & "2.第二项" & vbCr, 正文)
    End Sub

    <Fact>
    Public Sub 编号处理_方括号一后接正文数字换成圈号一()
        打开("[1]2号楼")
        设置("E_原数字编号") = WdFlySet.E_数字编号互换.方括号123
        设置("E_新数字编号") = WdFlySet.E_数字编号互换.圈字123
        工具.INIT_Tools_段落工具_编号处理(WFS)
        Assert.Equal("①2号楼" & vbCr, 正文)
    End Sub

    <Fact>
    Public Sub 编号处理_右括号编号换成数字加空格()
        打开("1)第一项", "2)第二项")
        设置("E_原数字编号") = WdFlySet.E_数字编号互换.单括号123
        设置("E_新数字编号") = WdFlySet.E_数字编号互换.主123
        工具.INIT_Tools_段落工具_编号处理(WFS)
        Assert.Equal("1 第一项" & vbCr & "2 第二项" & vbCr, 正文)
    End Sub

    <Fact>
    Public Sub 编号处理_括号编号后接数字换成圈号()
        打开("(1)5号楼", "(2)6号楼")
        设置("E_原数字编号") = WdFlySet.E_数字编号互换.双括号123
        设置("E_新数字编号") = WdFlySet.E_数字编号互换.圈字123
        工具.INIT_Tools_段落工具_编号处理(WFS)
        Assert.Equal("①5号楼" & vbCr & "②6号楼" & vbCr, 正文)
    End Sub

    <Fact>
    Public Sub 行列转换当前表格_转置表放在新文档()
        Dim 文档 = 打开("|甲|乙|", "|丙|丁|", "表后")
        文档.Range(1, 1).Select()
        工具.INIT_Tools_表格工具_行列转换当前表格(WFS)
        Dim 新 = WFS.oWORD.ActiveDocument
        Assert.NotSame(文档, 新)
        Assert.Equal("丙" & vbCr & ChrW(7), 新.Tables(1).Cell(1, 2).Range.Text)
    End Sub

    <Fact>
    Public Sub 旋转当前表格_转过的表放在新文档()
        Dim 文档 = 打开("|甲|乙|", "|丙|丁|", "表后")
        文档.Range(1, 1).Select()
        工具.INIT_Tools_表格工具_旋转当前表格(WFS)
        Dim 新 = WFS.oWORD.ActiveDocument
        Assert.NotSame(文档, 新)
        Assert.Equal("乙" & vbCr & ChrW(7), 新.Tables(1).Cell(1, 1).Range.Text)
    End Sub

    <Fact>
    Public Sub 书签与特定格式_给上标文字定义书签()
        Dim 文档 = 打开("面积m2")
        文档.Range(3, 4).Font.Superscript = True
        For Each 项 In {"上标", "下标", "斜体", "加粗", "下划线", "居中对齐", "右对齐", "字体", "字号", "大纲", "颜色", "突出显示"}
            设置("VS_书签与格式_" & 项) = (项 = "上标")
        Next
        设置("VS_书签与格式_模式") = "格式区域定义书签"
        工具.INIT_Tools_书签工具_书签与特定格式(WFS)
        Assert.Equal(1, 文档.Bookmarks.Count)
        Assert.Equal("2", 文档.Bookmarks(1).Range.Text)
    End Sub

    <Fact>
    Public Sub 测试命令_记录一行()
        工具.Tools_测试(WFS)
        Assert.True(记录.有("测试"))
    End Sub
End Class
