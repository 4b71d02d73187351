Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' The batch jobs over a queue of two files. The queue holds Windows-style paths, as the jobs split
''' them on "\" (MONO_IOMAP maps them to the files); the locked document is a third one.
''' </summary>
Public Class 批量处理测试
    Inherits 工具测试

    Private ReadOnly 甲 As String, 乙 As String

    Public Sub New()
        打开("主文档")
        文件("甲.txt", "甲文件：旧词一处")
        文件("乙.txt", "乙文件：旧词两处，旧词")
        甲 = 目录 & "\甲.txt"
        乙 = 目录 & "\乙.txt"
        WFS.Str_文件队列 = {甲, 乙}
    End Sub

    Private Function 读(名称 As String) As String
        Return File.ReadAllText(Path.Combine(目录, 名称))
    End Function

    <Fact>
    Public Sub 批量存为PDF_每个文件存到第一个文件的文件夹()
        工具.INIT_Tools_批量处理_批量存为PDF(WFS)
        Assert.Contains("甲文件", 读("甲.PDF"))
        Assert.Contains("乙文件", 读("乙.PDF"))
        Assert.Equal("甲文件：旧词一处" & vbLf, 读("甲.txt").Replace(vbCrLf, vbLf))
    End Sub

    <Fact>
    Public Sub 合并多个文档_第二个文件接在第一个之后()
        文件("乙.txt", "乙文件：旧词两处，旧词", "|丙|丁|", "|戊|己|")
        工具.INIT_Tools_批量处理_合并多个文档(WFS)
        Dim 合并后 = Directory.GetFiles(目录, "合并后_*").Where(Function(f) Not f.EndsWith(".dump.txt")).Single()
        Dim 内容 = File.ReadAllText(合并后)
        Assert.True(内容.IndexOf("甲文件") >= 0 AndAlso 内容.IndexOf("乙文件") > 内容.IndexOf("甲文件"), 内容)
        Assert.Contains("|丙|丁|" & vbLf & "|戊|己|", 内容.Replace(vbCrLf, vbLf))
    End Sub

    <Fact>
    Public Sub Word模式替换多个文档_替换对话框的内容用于每个文件()
        With WFS.oWORD.Dialogs(Word.WdWordDialog.wdDialogEditReplace)
            .Find = "旧词"
            .Replace = "新词"
        End With
        工具.INIT_Tools_批量处理_Word模式替换多个文档(WFS)
        Assert.Contains("新词一处", 读("甲.txt"))
        Assert.Contains("新词两处，新词", 读("乙.txt"))
    End Sub

    <Fact>
    Public Sub 文本模式替换多个文档_成对替换()
        工具.INIT_Tools_批量处理_文本模式替换多个文档(WFS, False, False, False, "旧词^文件", "新词^档案")
        Assert.Contains("甲档案：新词一处", 读("甲.txt"))
        Assert.Contains("乙档案：新词两处，新词", 读("乙.txt"))
    End Sub

    <Fact>
    Public Sub 打印_每个文件按份数打印()
        工具.INIT_Tools_批量处理_打印(WFS, 2)
        Assert.StartsWith("copies 2" & vbLf & "甲文件", 读("甲.txt.print.txt"))
        Assert.StartsWith("copies 2" & vbLf & "乙文件", 读("乙.txt.print.txt"))
    End Sub

    <Fact>
    Public Sub 签名_摘要信息写入每个文件()
        With WFS.oWORD.Dialogs(Word.WdWordDialog.wdDialogFileSummaryInfo)
            .Title = "标题一"
            .Author = "作者甲"
        End With
        工具.INIT_Tools_批量处理_签名(WFS)
        For Each 名称 In {"甲.txt", "乙.txt"}
            Dim 转储 = 读(名称 & ".dump.txt")
            Assert.Contains("property Title ""标题一""", 转储)
            Assert.Contains("property Author ""作者甲""", 转储)
        Next
    End Sub

    <Fact>
    Public Sub 加密和解密_每个文件只读保护后再解除()
        WFS.oWORD.Dialogs(Word.WdWordDialog.wdDialogToolsProtectDocument).Password = "口令1"
        Dim 已开 = {WFS.oWORD.Documents.Open(甲), WFS.oWORD.Documents.Open(乙)}
        WFS.W0.Activate()
        工具.INIT_Tools_批量处理_加密(WFS)
        Assert.All(已开, Sub(d) Assert.Equal(Word.WdProtectionType.wdAllowOnlyReading, d.ProtectionType))
        Assert.Contains("protection wdAllowOnlyReading password ""口令1""", 读("乙.txt.dump.txt"))
        WFS.oWORD.Documents.Open(甲).Protect(Word.WdProtectionType.wdAllowOnlyReading)
        WFS.oWORD.Documents.Open(乙).Protect(Word.WdProtectionType.wdAllowOnlyReading)
        工具.INIT_Tools_批量处理_解密(WFS, "口令1")
        Assert.DoesNotContain("protection", 读("乙.txt.dump.txt"))
        Assert.Equal(2, 记录.行.Where(Function(r) r(0) = "批量解密").Count())
    End Sub
End Class
