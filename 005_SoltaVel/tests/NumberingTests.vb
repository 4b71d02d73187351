''' <summary>The numbering checks: a number that skips one is reported, an unbroken sequence is not.</summary>
Public Class 编号检查测试
    Inherits 带配置的工具测试

    <Fact>
    Public Sub 检查所有编号顺序_找到缺号()
        打开("1 总则", "1.1 范围", "1.3 术语", "2 要求")
        工具.INIT_Tools_纠错工具_检查所有编号顺序(WFS)
        Assert.True(False, String.Join(vbLf, 记录.行.Select(Function(r) String.Join("|", r))))
    End Sub
End Class
