Imports WdFlyAuto
Imports Word = Microsoft.Office.Interop.Word

''' <summary>W1–W4, the layout jobs, through the public steps the worker calls.</summary>
Public Class OneKeyTests

    <Fact>
    Public Sub W4_separators_found_then_cleared()
        Dim settings = TestDocument.Attach("第一段正文", "<page>", "第二段正文")
        settings.C_企业化设置.分隔符处理_分页符 = True
        settings.数字_5Ji = TestDocument.Preset("数字_5Ji", "宋体", 12, Word.WdParagraphAlignment.wdAlignParagraphJustify)
        Dim job As New OneKey

        job.ClearSeparators(settings, False)
        Assert.Contains(ChrW(12).ToString(), settings.W0.Content.Text)
        Assert.Contains(TestDocument.Log(settings), Function(row) row.StartsWith("查找分页符^m"))

        TestDocument.Region(settings)
        job.ClearSeparators(settings, True)
        Assert.DoesNotContain(ChrW(12).ToString(), settings.W0.Content.Text)
        Assert.Contains(TestDocument.Log(settings), Function(row) row.StartsWith("清除分页符^m") And row.Contains("已清除"))
    End Sub

End Class
