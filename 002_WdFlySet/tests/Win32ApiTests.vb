''' <summary>The Win32Api helpers other parts call, on a stand-in Word document.</summary>
Public Class Win32ApiTests
    Implements IDisposable

    Private ReadOnly File1 As String = Path.Combine(Path.GetTempPath(), "wdflyset-" & Guid.NewGuid().ToString("N") & ".txt")
    Private ReadOnly App As New Word.Application
    Private ReadOnly WFS As New ClsSet

    ''' <summary>A title, a picture, a 2 x 2 table, a PAGE field, then a second section.</summary>
    Public Sub New()
        File.WriteAllLines(File1, {"项目名称 张三", "{{pic 50 40}}图1", "|a|b|", "|c|d|", "第{{field PAGE|1}}页", "<section>", "后一节正文"})
        WFS.oWORD = App
        WFS.W0 = App.Documents.Open(File1)
        WFS.mController = New TestController
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        App.Quit(Word.WdSaveOptions.wdDoNotSaveChanges)
        For Each f In Directory.GetFiles(Path.GetDirectoryName(File1), Path.GetFileName(File1) & "*")
            File.Delete(f)
        Next
    End Sub

    <Fact>
    Public Sub Selection_counts_cover_the_document_or_split_at_the_selection()
        Win32Api.C_选择区域_Tables(WFS)
        Win32Api.C_选择区域_InlineShapes(WFS)
        Win32Api.C_选择区域_Fields(WFS)
        Win32Api.C_选择区域_Sections(WFS)
        With WFS.C_选择区域
            Assert.Equal(1, .Count_Tables_范围)
            Assert.Equal(1, .Count_InlineShapes_范围)
            Assert.Equal(1, .Count_Fields_范围)
            Assert.Equal(2, .Count_Sections_范围)
        End With

        Dim afterTable = WFS.W0.Tables(1).Range.End
        WFS.Chk_限于选定区域 = True
        WFS.C_选择区域.Rng_选择范围 = WFS.W0.Range(afterTable, WFS.W0.Range.End)
        WFS.C_选择区域.Rng_前部范围 = WFS.W0.Range(0, afterTable)
        Win32Api.C_选择区域_Tables(WFS)
        Win32Api.C_选择区域_Fields(WFS)
        With WFS.C_选择区域
            Assert.Equal(1, .Count_Tables_前部)
            Assert.Equal(0, .Obj_Tables.Count)
            Assert.Equal(1, .Obj_Fields.Count)
        End With
    End Sub

    <Fact>
    Public Sub Tab_positions_split_the_text_width_of_the_page()
        ' A4 with the default margins leaves 415.3 pt = 14.65 cm of text width.
        Assert.Equal("4.9,9.8", Win32Api.获取版心制表位等分位置(WFS, "2个制表位3等分ABC", False))
        Assert.Equal("5.6,10.5", Win32Api.获取版心制表位等分位置(WFS, "2个制表位3等分ABC", True))
        Assert.Equal("7.3", Win32Api.获取版心制表位等分位置(WFS, "未知", False))
    End Sub

    <Fact>
    Public Sub Centring_pads_the_gap_until_the_line_is_full()
        Dim p = WFS.W0.Paragraphs(1).Range
        Win32Api.段落中间插入空格整行居中(WFS, p)
        Dim para = WFS.W0.Paragraphs(1).Range
        Assert.StartsWith("项目名称 ", para.Text)
        Assert.EndsWith(" 张三" & vbCr, para.Text)
        Assert.True(para.Text.Count(Function(c) c = " "c) > 10)
        Assert.Equal(1, para.ComputeStatistics(Word.WdStatistic.wdStatisticLines))
        Assert.Equal(Word.WdParagraphAlignment.wdAlignParagraphRight, para.ParagraphFormat.Alignment)
    End Sub

    <Fact>
    Public Sub Find_settings_from_a_format_string_replace_and_format()
        Dim r = WFS.W0.Content
        Win32Api.FindRangeSetVal(WFS, r, "", "张三", "", "李四", "加粗", False, False, False, False, False)
        Assert.True(r.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll))
        Dim para = WFS.W0.Paragraphs(1).Range
        Assert.Equal("项目名称 李四" & vbCr, para.Text)
        Assert.Equal(-1, WFS.W0.Range(para.End - 3, para.End - 1).Font.Bold)
        Assert.Equal(0, WFS.W0.Range(0, 4).Font.Bold)
    End Sub

    <Fact>
    Public Sub Colour_conversions_agree_with_Word_colour_indexes()
        Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), Win32Api.ColorIndexToRGB(Word.WdColorIndex.wdRed).ToArgb())
        Assert.Equal(CInt(Word.WdColorIndex.wdYellow), Win32Api.突出显示系统颜色转Word颜色(Color.Yellow))
        Assert.Equal(Color.Yellow, Win32Api.突出显示Word颜色转系统颜色(Word.WdColorIndex.wdYellow))
    End Sub

    <Fact>
    Public Sub Addline_makes_a_separator_across_the_form()
        Using f As New Form With {.Width = 300}
            Dim line = Win32Api.addline(f, 40)
            Assert.Equal(New Point(0, 40), line.Location)
            Assert.Equal(f.Width, line.Width)
        End Using
    End Sub
End Class
