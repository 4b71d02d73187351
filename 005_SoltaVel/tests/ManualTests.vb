Imports Word = Microsoft.Office.Interop.Word

''' <summary>Manual_格式快速设置 in its three modes: a saved format put on the selected paragraphs.</summary>
Public Class 格式快速设置测试
    Inherits 工具测试

    Private ReadOnly 格式 As New WdFlySet.Struct_自定义格式

    Public Sub New()
        格式.Word_Font = New Word.Font With {.Name = "黑体", .Size = 16}
        格式.Word_Paragraphs = New Word.ParagraphFormat With {.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter}
        Dim 文档 = 打开("第一章 总则", "正文段落")
        文档.Paragraphs(1).Range.Font.Italic = True
        文档.Range(0, 3).Select()
    End Sub

    Private Function 段(i As Integer) As Word.Range
        Return WFS.W0.Paragraphs(i).Range
    End Function

    <Fact>
    Public Sub 自动模式_整段套用格式_保留原有字符格式()
        Call New SoltaVel.Manual().Manual_格式快速设置(WFS, WdFlySet.E_快速设置模式.自动模式, 格式, False)
        Assert.Equal("黑体", 段(1).Font.Name)
        Assert.Equal(16.0F, 段(1).Font.Size)
        Assert.Equal(Word.WdParagraphAlignment.wdAlignParagraphCenter, 段(1).ParagraphFormat.Alignment)
        Assert.Equal(-1, 段(1).Font.Italic)
        Assert.NotEqual("黑体", 段(2).Font.Name)
    End Sub

    <Fact>
    Public Sub 清除模式_先清除格式再整段套用()
        Call New SoltaVel.Manual().Manual_格式快速设置(WFS, WdFlySet.E_快速设置模式.清除模式, 格式, False)
        Assert.Equal("黑体", 段(1).Font.Name)
        Assert.Equal(Word.WdParagraphAlignment.wdAlignParagraphCenter, 段(1).ParagraphFormat.Alignment)
        Assert.Equal(0, WFS.W0.Range(0, 3).Font.Italic)
    End Sub

    <Fact>
    Public Sub 仅复制模式_只改选中的字符()
        Call New SoltaVel.Manual().Manual_格式快速设置(WFS, WdFlySet.E_快速设置模式.仅复制模式, 格式, False)
        Assert.Equal("黑体", WFS.W0.Range(0, 3).Font.Name)
        Assert.NotEqual("黑体", WFS.W0.Range(3, 5).Font.Name)
        Assert.Equal(Word.WdParagraphAlignment.wdAlignParagraphCenter, 段(1).ParagraphFormat.Alignment)
    End Sub
End Class
