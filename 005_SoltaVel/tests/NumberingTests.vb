Imports Word = Microsoft.Office.Interop.Word

''' <summary>The numbering checks: a number that skips one is reported, an unbroken sequence is not.</summary>
Public Class 编号检查测试
    Inherits 带配置的工具测试

    Private Function 报告() As String
        Return String.Join(vbLf, 记录.行.Select(Function(r) String.Join("|", r)))
    End Function

    <Fact>
    Public Sub 检查所有编号顺序_找到缺号()
        打开("1 总则", "1.1 范围", "1.3 术语", "2 要求")
        工具.INIT_Tools_纠错工具_检查所有编号顺序(WFS)
        Assert.Contains("1.2", 报告())
    End Sub

    <Fact>
    Public Sub 检查所有编号顺序_连续编号不报缺号()
        打开("1 总则", "1.1 范围", "1.2 术语", "2 要求")
        工具.INIT_Tools_纠错工具_检查所有编号顺序(WFS)
        Assert.DoesNotContain("编号可能", 报告())
    End Sub

    <Fact>
    Public Sub 检查大纲编号顺序_找到缺号()
        Dim 文档 = 打开("1 总则", "1.1 范围", "本标准适用于总体设计。", "1.3 术语", "2 要求")
        For Each 段 In {1, 5}
            文档.Paragraphs(段).OutlineLevel = Word.WdOutlineLevel.wdOutlineLevel1
        Next
        For Each 段 In {2, 4}
            文档.Paragraphs(段).OutlineLevel = Word.WdOutlineLevel.wdOutlineLevel2
        Next
        设置("VS_纠错工具_最高大纲级别") = 1
        设置("VS_纠错工具_最低大纲级别") = 2
        工具.INIT_Tools_纠错工具_检查大纲编号顺序(WFS)
        Assert.Contains("1.2", 报告())
    End Sub
End Class
