Imports WdFlyAuto
Imports Word = Microsoft.Office.Interop.Word

''' <summary>W5, the preparation steps of the one-click run, through the public steps the worker calls.</summary>
Public Class GetreadyTests

    <Fact>
    Public Sub Comments_revisions_fields_empty_paragraphs()
        Dim settings = TestDocument.Attach("第{{field PAGE|1}}页", "", "", "见{{field HYPERLINK ""http://a""|链接}}", "", "末段")
        Dim doc = settings.W0
        doc.Comments.Add(doc.Paragraphs(1).Range, "批注")
        doc.TrackRevisions = True
        settings.C_企业化设置.一键处理_接受修订 = True
        settings.C_预处理.域_Page = True
        Dim steps As New Getready

        steps.ClearComments(settings, True)
        steps.AcceptRevisions(settings, True)
        steps.FieldsToText(settings, True)
        TestDocument.Region(settings)
        steps.RemoveEmptyParagraphs(settings, True)

        Assert.Equal(0, doc.Comments.Count)
        Assert.False(doc.TrackRevisions)
        Assert.Equal(1, doc.Fields.Count)
        Assert.Equal(Word.WdFieldType.wdFieldHyperlink, doc.Fields(1).Type)
        Assert.Equal("第1页" & vbCr, doc.Paragraphs(1).Range.Text)
        Assert.StartsWith("见", doc.Paragraphs(2).Range.Text)
        Assert.Equal("末段" & vbCr, doc.Paragraphs(3).Range.Text)
        Assert.Equal(3, doc.Paragraphs.Count)
    End Sub

    <Fact>
    Public Sub Empty_paragraphs_found_without_removing()
        Dim settings = TestDocument.Attach("甲段", "", "", "乙段", "", "丙段")

        Call New Getready().RemoveEmptyParagraphs(settings, False)

        Assert.Equal(6, settings.W0.Paragraphs.Count)
        Dim found = TestDocument.Log(settings).Where(Function(row) row.StartsWith("查找空段落|")).ToList()
        Assert.Equal(2, found.Count)
        Assert.EndsWith("|2段落|", found(0))
        Assert.EndsWith("|1段落|", found(1))
    End Sub

    <Fact>
    Public Sub Hidden_and_white_text_found_and_deleted()
        Dim settings = TestDocument.Attach("可见隐藏可见", "白字在此")
        Dim doc = settings.W0
        doc.Range(2, 4).Font.Hidden = True
        doc.Range(7, 9).Font.Color = Word.WdColor.wdColorWhite
        Dim steps As New Getready

        Assert.True(steps.GetReady_预处理_隐藏文字浏览或删除(settings, False, True))
        Assert.True(steps.GetReady_预处理_白色文字浏览或删除(settings, False, True))
        Assert.False(steps.GetReady_预处理_隐藏文字浏览或删除(settings, False, True))

        Assert.Equal("可见可见" & vbCr & "在此" & vbCr, doc.Content.Text)
    End Sub

    <Fact>
    Public Sub Leading_and_trailing_spaces_trimmed()
        Dim settings = TestDocument.Attach("首段", "  甲段  ", "　乙段" & vbTab)
        settings.C_企业化设置.清除空格_包括制表符 = True
        settings.C_企业化设置.清除空格_包括段落尾部 = True

        Call New Getready().TrimParagraphSpaces(settings)

        Assert.Equal("首段" & vbCr & "甲段" & vbCr & "乙段" & vbCr, settings.W0.Content.Text)
    End Sub

    <Fact>
    Public Sub Hidden_last_paragraph_listed_once()
        Dim settings = TestDocument.Attach("可见", "隐藏段")
        settings.W0.Paragraphs(2).Range.Font.Hidden = True

        Dim listing = Threading.Tasks.Task.Run(Function() New Getready().GetReady_预处理_隐藏文字浏览或删除(settings, True, False))
        Dim finished = listing.Wait(20000)
        DirectCast(settings.mController, RecordingController).Running = False

        Assert.True(finished)
        Assert.True(listing.Result)
        Assert.Single(TestDocument.Log(settings))
    End Sub

End Class
