Imports WdFlyAuto
Imports Word = Microsoft.Office.Interop.Word

''' <summary>The layout jobs, through the public steps the worker calls.</summary>
Public Class OneKeyTests

    ''' <summary>Answers the paragraph rule request on the rule server's address (App.config hostIp) with the rules.</summary>
    Private Shared Function RuleServer(rules As String) As Net.HttpListener
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://" & Configuration.ConfigurationManager.AppSettings("hostIp") & "/client/")
        listener.Start()
        Threading.Tasks.Task.Run(Sub()
                                     While listener.IsListening
                                         Try
                                             Dim context = listener.GetContext()
                                             Dim answer = New Web.Script.Serialization.JavaScriptSerializer().Serialize(New Dictionary(Of String, Object) From {{"status", True}, {"extra", New Dictionary(Of String, Object) From {{"result", rules}}}})
                                             Dim bytes = Text.Encoding.UTF8.GetBytes(answer)
                                             context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                                             context.Response.Close()
                                         Catch
                                             Exit While
                                         End Try
                                     End While
                                 End Sub)
        Return listener
    End Function

    Private Shared Function HeadingDocument() As WdFlySet.ClsSet
        Dim settings = TestDocument.Attach("(1)测试标题", "这是正文内容。")
        settings.数字_5Ji = TestDocument.Preset("数字_5Ji", "宋体", 12, Word.WdParagraphAlignment.wdAlignParagraphJustify)
        settings.数字_双圆括号123 = TestDocument.Preset("数字_双圆括号123", "黑体", 14, Word.WdParagraphAlignment.wdAlignParagraphLeft)
        Return settings
    End Function

    <Fact>
    Public Sub Paragraph_layout_classifies_headings_from_the_rules()
        Dim settings = HeadingDocument()
        settings.C_用户.UserType = 2
        Using server = RuleServer(vbCr & "1|⊕(1)(2)(3)|3||(1)测试标" & vbCr)
            Call New OneKey().FormatParagraphs(settings)
        End Using

        Dim heading = settings.W0.Paragraphs(1).Range, body = settings.W0.Paragraphs(2).Range
        Assert.Equal("黑体", heading.Font.NameFarEast)
        Assert.Equal(14.0F, heading.Font.Size)
        Assert.Equal(Word.WdParagraphAlignment.wdAlignParagraphLeft, heading.ParagraphFormat.Alignment)
        Assert.Equal("宋体", body.Font.NameFarEast)
        Assert.Equal(12.0F, body.Font.Size)
    End Sub

    <Fact>
    Public Sub Separators_found_then_cleared()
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

    <Fact>
    Public Sub One_click_paragraph_layout_also_lays_out_tables()
        Dim settings = HeadingDocument()
        settings.W0.Range(settings.W0.Range.End - 1, settings.W0.Range.End - 1).InsertAfter(vbCr & "表尾正文。")
        settings.W0.Tables.Add(settings.W0.Paragraphs(3).Range, 2, 2)
        settings.W0.Tables(1).Borders(Word.WdBorderType.wdBorderTop).LineStyle = Word.WdLineStyle.wdLineStyleSingle
        TestDocument.Region(settings)
        settings.表格_首行 = TestDocument.Preset("表格_首行", "黑体", 10.5, Word.WdParagraphAlignment.wdAlignParagraphCenter)
        settings.表格_内容 = TestDocument.Preset("表格_内容", "仿宋", 10.5, Word.WdParagraphAlignment.wdAlignParagraphLeft)
        settings.C_表格与图形处理.表格处理模式_字体 = True
        settings.Chk_一键处理 = True
        settings.C_企业化设置.一键处理_表格排版 = True
        settings.C_用户.UserType = 2
        Using server = RuleServer(vbCr & "1|⊕(1)(2)(3)|3||(1)测试标" & vbCr)
            Call New OneKey().FormatParagraphs(settings)
        End Using

        Assert.Equal("黑体", settings.W0.Paragraphs(1).Range.Font.NameFarEast)
        Assert.Equal("仿宋", settings.W0.Tables(1).Cell(2, 1).Range.Font.Name)
        Assert.Equal("宋体", settings.W0.Paragraphs(settings.W0.Paragraphs.Count).Range.Font.NameFarEast)
    End Sub

    <Fact>
    Public Sub Paragraph_layout_formats_a_note_in_the_last_paragraph()
        Dim settings = TestDocument.Attach("这是正文内容。", "注：这是一条注释")
        settings.数字_5Ji = TestDocument.Preset("数字_5Ji", "宋体", 12, Word.WdParagraphAlignment.wdAlignParagraphJustify)
        settings.中文_注注释 = TestDocument.Preset("中文_注注释", "楷体", 10.5, Word.WdParagraphAlignment.wdAlignParagraphLeft)
        settings.C_用户.UserType = 2
        Using server = RuleServer(vbCr & "1|⊕中文关键字|0||注：这是一条" & vbCr)
            Call New OneKey().FormatParagraphs(settings)
        End Using

        Assert.Equal("楷体", settings.W0.Paragraphs(2).Range.Font.NameFarEast)
        Assert.DoesNotContain(TestDocument.Log(settings), Function(row) row.StartsWith("未知错误"))
    End Sub

    <Fact>
    Public Sub Paragraph_layout_formats_a_paragraph_led_by_a_circled_number_field()
        Dim settings = TestDocument.Attach("这是正文内容。", "{{field eq \o\ac(○,3)|3}}条款内容。")
        settings.数字_5Ji = TestDocument.Preset("数字_5Ji", "宋体", 12, Word.WdParagraphAlignment.wdAlignParagraphJustify)
        settings.特殊字符_圈123 = TestDocument.Preset("特殊字符_圈123", "楷体", 10.5, Word.WdParagraphAlignment.wdAlignParagraphLeft)
        settings.C_用户.UserType = 2
        Using server = RuleServer(vbCr & "1|⊕(1)(2)(3)|3||(1)测试标" & vbCr)
            Call New OneKey().FormatParagraphs(settings)
        End Using

        Assert.Equal("楷体", settings.W0.Paragraphs(2).Range.Font.NameFarEast)
    End Sub

    <Fact>
    Public Sub Arbitrary_numbering_tool_formats_numbered_paragraphs()
        Dim settings = TestDocument.Attach("前言。", "甲、总则", "乙、内容如下。", "正文。")
        settings.中文_段落 = TestDocument.Preset("中文_段落", "黑体", 14, Word.WdParagraphAlignment.wdAlignParagraphLeft)
        settings.中文_段落.Str_段尾标点 = "。；"

        Call New OneKey().Init_Auto_段落工具_任意序号处理主程序(settings, True, False, False, True, False, False, False, 1, 1, 0, "甲乙丙", "、", "")

        Assert.Equal("黑体", settings.W0.Paragraphs(2).Range.Font.NameFarEast)
        Assert.NotEqual("黑体", settings.W0.Paragraphs(3).Range.Font.NameFarEast)
        Assert.NotEqual("黑体", settings.W0.Paragraphs(4).Range.Font.NameFarEast)
    End Sub

    <Fact>
    Public Sub Arbitrary_numbering_tool_leaves_body_text_when_only_tables_are_chosen()
        Dim settings = TestDocument.Attach("前言。", "甲、总则", "正文。")
        settings.中文_段落 = TestDocument.Preset("中文_段落", "黑体", 14, Word.WdParagraphAlignment.wdAlignParagraphLeft)
        settings.中文_段落.Str_段尾标点 = "。；"

        Call New OneKey().Init_Auto_段落工具_任意序号处理主程序(settings, True, False, True, False, False, False, False, 1, 1, 0, "甲乙丙", "、", "")

        Assert.NotEqual("黑体", settings.W0.Paragraphs(2).Range.Font.NameFarEast)
    End Sub

    <Fact>
    Public Sub Equation_number_aligned()
        Dim settings = TestDocument.Attach("正文。", "E=mc2 (1)", "正文。")
        Dim doc = settings.W0
        doc.Range.OMaths.Add(doc.Range(4, 9))
        settings.中文_公式 = TestDocument.Preset("中文_公式", "宋体", 12, Word.WdParagraphAlignment.wdAlignParagraphCenter)
        settings.C_表格与图形处理.公式_对齐方式 = "整行对齐"

        Call New OneKey().FormatEquations(settings, False, True, True)

        Dim equation = doc.Paragraphs(2).Range
        Assert.Equal(Word.WdParagraphAlignment.wdAlignParagraphRight, equation.ParagraphFormat.Alignment)
        Assert.Matches("^E=mc2 {2,}\(1\)\r$", equation.Text)
        Dim numberAt = equation.Start + equation.Text.IndexOf("(")
        Assert.Equal(equation.Characters.First.Information(Word.WdInformation.wdFirstCharacterLineNumber), doc.Range(numberAt, numberAt + 1).Information(Word.WdInformation.wdFirstCharacterLineNumber))
        Assert.Equal("Cambria Math", doc.Range(4, 9).Font.Name)
    End Sub

    <Fact>
    Public Sub Inline_picture_paragraph_laid_out()
        Dim settings = TestDocument.Attach("正文。", "{{pic 120 80}}", "图1 示意")
        settings.W0.Paragraphs(2).Range.ParagraphFormat.LineSpacingRule = Word.WdLineSpacing.wdLineSpaceExactly
        settings.嵌入式图形 = TestDocument.Preset("嵌入式图形", "宋体", 10.5, Word.WdParagraphAlignment.wdAlignParagraphLeft)
        With settings.C_表格与图形处理
            .嵌入式图形_非表格区域 = True
            .嵌入式图形_所在段落为固定行距时调整为自动行距 = True
            .嵌入式图形_段落文本对齐方式修正为居中 = True
        End With

        Call New OneKey().FormatInlineShapes(settings)

        Dim picture = settings.W0.Paragraphs(2).Range
        Assert.Equal(Word.WdParagraphAlignment.wdAlignParagraphCenter, picture.ParagraphFormat.Alignment)
        Assert.Equal(Word.WdLineSpacing.wdLineSpaceSingle, picture.ParagraphFormat.LineSpacingRule)
        Assert.Equal(Word.WdParagraphAlignment.wdAlignParagraphJustify, settings.W0.Paragraphs(1).Range.ParagraphFormat.Alignment)
    End Sub

    <Fact>
    Public Sub Repeat_header_row_of_a_table_across_pages()
        Dim settings = TestDocument.Attach("正文。", "|项目|数值|", "|甲|1|", "|乙|2|", "正文。")
        Dim table = settings.W0.Tables(1)
        table.Borders(Word.WdBorderType.wdBorderTop).LineStyle = Word.WdLineStyle.wdLineStyleSingle
        table.Rows(3).Range.ParagraphFormat.PageBreakBefore = True
        settings.C_表格与图形处理.表格浏览模式 = WdFlySet.E_表格浏览或调整模式.设置所有跨页表格首行为标题并重复

        Call New OneKey().RepeatTableHeaders(settings)

        Assert.NotEqual(0, settings.W0.Tables(1).Rows(1).HeadingFormat)
        Assert.Equal(0, settings.W0.Tables(1).Rows(2).HeadingFormat)
    End Sub

    <Fact>
    Public Sub Table_title_fonts_and_borders()
        Dim settings = TestDocument.Attach("说明文字。", "表1 测试数据", "|项目|数值|", "|甲|1|", "制表：某某")
        Dim table = settings.W0.Tables(1)
        table.Borders(Word.WdBorderType.wdBorderTop).LineStyle = Word.WdLineStyle.wdLineStyleSingle
        settings.表格_首行 = TestDocument.Preset("表格_首行", "黑体", 10.5, Word.WdParagraphAlignment.wdAlignParagraphCenter)
        settings.表格_内容 = TestDocument.Preset("表格_内容", "仿宋", 10.5, Word.WdParagraphAlignment.wdAlignParagraphLeft)
        settings.中文_表标题 = TestDocument.Preset("中文_表标题", "楷体", 12, Word.WdParagraphAlignment.wdAlignParagraphCenter)
        With settings.C_表格与图形处理
            .表格处理模式_字体 = True
            .表格处理模式_段落 = True
            .表格边框处理方式 = "三线边框"
            .Word_表格外边框线型 = Word.WdLineStyle.wdLineStyleDouble
            .Word_表格外边框粗细 = Word.WdLineWidth.wdLineWidth150pt
            .Word_表格内边框线型 = Word.WdLineStyle.wdLineStyleSingle
            .Word_表格内边框粗细 = Word.WdLineWidth.wdLineWidth050pt
            .表格标题智能识别 = True
            .Bol_表格主标题处理 = True
        End With

        Call New OneKey().FormatTables(settings)

        table = settings.W0.Tables(1)
        Assert.Equal(Word.WdLineStyle.wdLineStyleDouble, table.Borders(Word.WdBorderType.wdBorderTop).LineStyle)
        Assert.Equal(Word.WdLineStyle.wdLineStyleNone, table.Borders(Word.WdBorderType.wdBorderLeft).LineStyle)
        Assert.Equal(Word.WdLineStyle.wdLineStyleSingle, table.Borders(Word.WdBorderType.wdBorderHorizontal).LineStyle)
        Assert.Equal("黑体", table.Cell(1, 1).Range.Font.Name)
        Assert.Equal("仿宋", table.Cell(2, 2).Range.Font.Name)
        Dim title = settings.W0.Paragraphs(2).Range
        Assert.StartsWith("表1", title.Text)
        Assert.Equal("楷体", title.Font.NameFarEast)
        Assert.Equal(Word.WdParagraphAlignment.wdAlignParagraphCenter, title.ParagraphFormat.Alignment)
    End Sub

    <Fact>
    Public Sub Section_break_before_a_chapter_heading_is_kept()
        Dim settings = TestDocument.Attach("正文一", "<section>", "第二章 总则", "<section>", "正文二")
        settings.C_企业化设置.分隔符处理_分节符 = True
        settings.C_企业化设置.分隔符处理_不清除标题前合理的分隔符 = True
        settings.数字_5Ji = TestDocument.Preset("数字_5Ji", "宋体", 12, Word.WdParagraphAlignment.wdAlignParagraphJustify)

        Call New OneKey().ClearSeparators(settings, True)

        Dim text = settings.W0.Content.Text
        Assert.Equal(1, text.Count(Function(c) c = ChrW(12)))
        Assert.Contains(ChrW(12) & "第二章", text.Replace(vbCr, ""))
    End Sub

    <Fact>
    Public Sub Separators_cleared_only_in_the_selected_region()
        Dim settings = TestDocument.Attach("第一段正文", "<page>", "第二段正文", "<page>", "第三段正文")
        settings.C_企业化设置.分隔符处理_分页符 = True
        settings.数字_5Ji = TestDocument.Preset("数字_5Ji", "宋体", 12, Word.WdParagraphAlignment.wdAlignParagraphJustify)
        settings.Chk_限于选定区域 = True
        settings.oWORD.Selection.SetRange(settings.W0.Paragraphs(3).Range.Start, settings.W0.Range.End)
        settings.设置选择区域()

        Call New OneKey().ClearSeparators(settings, True)

        Dim text = settings.W0.Content.Text
        Assert.Equal(1, text.Count(Function(c) c = ChrW(12)))
        Assert.True(text.IndexOf(ChrW(12)) < text.IndexOf("第二段"))
    End Sub

    <Fact>
    Public Sub Section_break_before_an_appendix_heading_is_kept()
        Dim settings = TestDocument.Attach("正文一", "<section>", "Appendix A", "正文二")
        settings.C_企业化设置.分隔符处理_分节符 = True
        settings.C_企业化设置.分隔符处理_不清除标题前合理的分隔符 = True
        settings.英文_Appendix = TestDocument.Preset("英文_Appendix", "Arial", 14, Word.WdParagraphAlignment.wdAlignParagraphCenter)
        settings.英文_Appendix.Boolean_是否分节 = True
        settings.数字_5Ji = TestDocument.Preset("数字_5Ji", "宋体", 12, Word.WdParagraphAlignment.wdAlignParagraphJustify)

        Call New OneKey().ClearSeparators(settings, True)

        Assert.Contains(ChrW(12) & "Appendix", settings.W0.Content.Text.Replace(vbCr, ""))
    End Sub

End Class
