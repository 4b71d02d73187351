Imports Word = Microsoft.Office.Interop.Word

''' <summary>The checking tools (纠错工具) as the worker starts them, and the branches their findings rest on.</summary>
Public Class 纠错工具测试
    Inherits 工具测试

    <Fact>
    Public Sub 修正半角全角符号_数字间全角点改半角_汉字旁半角标点改全角()
        打开("长度3．5米,宽2米。", "Hello；world")
        With WFS.C_企业化设置
            .纠错报告_数字间半角统一 = True
            .纠错报告_字母间半角统一 = True
            .纠错报告_汉字前后全角统一 = True
        End With
        工具.INIT_Tools_纠错工具_修正半角全角符号(WFS)
        Assert.Equal("长度3.5米，宽2米。" & vbCr & "Hello;world" & vbCr, 正文)
    End Sub

    <Fact>
    Public Sub 修正半角全角符号_选项关闭时不改()
        打开("长度3．5米")
        WFS.C_企业化设置.纠错报告_数字间半角统一 = False
        工具.INIT_Tools_纠错工具_修正半角全角符号(WFS)
        Assert.Equal("长度3．5米" & vbCr, 正文)
    End Sub

    <Fact>
    Public Sub 检查重复段落或字符_找到重复段落和重复标点()
        打开("第一段内容", "第二段内容，，", "第一段内容")
        With WFS.C_企业化设置
            .纠错报告_重复段落 = True
            .纠错报告_重复标点 = True
            .纠错报告_重复标点内容 = "，。"
        End With
        工具.INIT_Tools_纠错工具_检查重复段落或字符(WFS)
        Assert.True(记录.有("重复标点"), String.Join(";", 记录.行.Select(Function(r) r(0))))
        Assert.Contains(记录.行, Function(r) r(2).Contains("第一段内容") OrElse r(1).Contains("第一段内容"))
    End Sub

    <Fact>
    Public Sub 检查重复段落或字符_两组重复段落都报告()
        打开("第一段内容", "第二段内容", "第一段内容", "第二段内容")
        WFS.C_企业化设置.纠错报告_重复段落 = True
        工具.INIT_Tools_纠错工具_检查重复段落或字符(WFS)
        Assert.Contains(记录.行, Function(r) r(1) = "第一段内容")
        Assert.Contains(记录.行, Function(r) r(1) = "第二段内容")
    End Sub
End Class
