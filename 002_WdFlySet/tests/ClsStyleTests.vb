Imports System.Data
Imports System.Data.SQLite
Imports System.Globalization
Imports System.Threading

' Mono's WinForms and its font cache are not thread-safe: the test classes that open forms or make fonts
' must not run side by side (run in parallel, the test host crashed in Pango or lost SQLite's native library).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The font and paragraph format dialog, driven through its controls once it is shown by
''' 字体和段落格式, on settings made by DB3创建默认配置 and a Word stand-in document.
''' </summary>
Public Class ClsStyleTests
    Implements IDisposable

    Private ReadOnly WFS As New ClsSet
    Private ReadOnly 配置文件 As String = Path.Combine(Path.GetTempPath(), "ClsStyleTests_" & Guid.NewGuid().ToString("N") & ".db3")
    Private ReadOnly 文档 As Word.Document

    Public Sub New()
        ' The dialog's separator characters (Chr(-24159) …) are GB2312 codes: the program runs with a Chinese code page.
        CultureInfo.DefaultThreadCurrentCulture = New CultureInfo("zh-CN")
        Thread.CurrentThread.CurrentCulture = CultureInfo.DefaultThreadCurrentCulture
        WFS.mController = New TestController
        WFS.oWORD = New Word.Application
        文档 = WFS.oWORD.Documents.Add()
        WFS.W0 = 文档
        WFS.DB3创建默认配置(配置文件)
        文档.Content.Text = "一、测试段落" & vbCr & "正文" & vbCr
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SQLiteConnection.ClearAllPools()
        File.Delete(配置文件)
    End Sub

    <Fact>
    Public Sub OK_TakesTheControlsIntoThePresetAndItsRow()
        WFS.Public_当前使用的格式 = WFS.中文_一二三
        Dim 结果 = 打开对话框(Sub(f)
                              控件(Of Com.Windows.Forms.FontPicker)(f, "中文字体FontPicker").Value = New Font("WenQuanYi Micro Hei", 16, FontStyle.Bold)
                              控件(Of ComboBox)(f, "左缩进ComboBox").Text = "左(字符)"
                              控件(Of NumericUpDown)(f, "左缩进NumericUpDown").Value = 2
                              控件(Of ComboBox)(f, "行距ComboBox").Text = "1.5倍行距"
                              控件(Of CheckBox)(f, "段前分页CheckBox").Checked = True
                              控件(Of Button)(f, "OK_Button").PerformClick()
                          End Sub)

        Assert.Equal(DialogResult.OK, 结果)
        Assert.Equal(1.5, CDbl(读取样式行("中文_一二三")("行距")))
        ' The preset in memory, its slot, and the slot as the next start loads it from the .db3.
        Dim 重新加载 As New ClsSet With {.mController = New TestController}
        重新加载.最快DB3所有字体段落格式加载(配置文件)
        For Each 格式 In {WFS.Public_当前使用的格式, WFS.中文_一二三, 重新加载.中文_一二三}
            Assert.Equal("中文_一二三", 格式.Name)
            Assert.Equal(16.0F, 格式.Font_中文字体.Size)
            Assert.True(格式.Font_中文字体.Bold)
            Assert.Equal(2.0F, 格式.Word_Paragraphs.CharacterUnitLeftIndent)
            Assert.Equal(Word.WdLineSpacing.wdLineSpaceMultiple, 格式.Word_Paragraphs.LineSpacingRule)
            Assert.Equal(18.0F, 格式.Word_Paragraphs.LineSpacing)
            Assert.Equal(-1, 格式.Word_Paragraphs.PageBreakBefore)
            Assert.Equal(16.0F, 格式.Word_Font.Size)
        Next
    End Sub

    <Fact>
    Public Sub Cancel_LeavesThePresetAsItWas()
        WFS.Public_当前使用的格式 = WFS.中文_一二三
        Dim 原格式 = WFS.Public_当前使用的格式
        Dim 原行 = 读取样式行("中文_一二三").ItemArray
        Dim 结果 = 打开对话框(Sub(f)
                              控件(Of CheckBox)(f, "段前分页CheckBox").Checked = True
                              控件(Of TabControl)(f, "格式设置TabControl").SelectedTab = 控件(Of TabPage)(f, "复制转移TabPage")
                              控件(Of Button)(f, "从正文文本导入Button").PerformClick()
                              控件(Of Button)(f, "Cancel_Button").PerformClick()
                          End Sub)

        Assert.Equal(DialogResult.Cancel, 结果)
        Assert.Same(原格式.Word_Paragraphs, WFS.Public_当前使用的格式.Word_Paragraphs)
        Assert.Same(原格式.Font_中文字体, WFS.Public_当前使用的格式.Font_中文字体)
        Assert.Same(原格式.Word_Paragraphs, WFS.中文_一二三.Word_Paragraphs)
        Assert.Equal(原行, 读取样式行("中文_一二三").ItemArray)
    End Sub

    <Fact>
    Public Sub 文中提取_TakesTheSelectionsFontAndParagraph()
        With WFS.oWORD.Selection
            .SetRange(0, 6)
            .Font.Name = "Arial"
            .Font.NameFarEast = "WenQuanYi Micro Hei"
            .Font.Size = 15
            .ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
            .ParagraphFormat.CharacterUnitFirstLineIndent = 2
        End With
        WFS.Public_当前使用的格式 = WFS.中文_一二三
        Dim 界面 As String = ""
        打开对话框(Sub(f)
                  控件(Of Button)(f, "文中提取Button").PerformClick()
                  界面 = 控件(Of Com.Windows.Forms.FontPicker)(f, "中文字体FontPicker").Value.Size & "|" &
                         控件(Of ComboBox)(f, "对齐方式ComboBox").Text & "|" &
                         控件(Of ComboBox)(f, "特殊格式ComboBox").Text & "|" &
                         控件(Of NumericUpDown)(f, "特殊格式NumericUpDown").Value
                  控件(Of Button)(f, "OK_Button").PerformClick()
              End Sub)

        Assert.Equal("15|居中|首行缩进|2", 界面)
        With WFS.中文_一二三
            Assert.Equal("WenQuanYi Micro Hei", .Font_中文字体.Name)
            Assert.Equal("Arial", .Str_Font_西文字体)
            Assert.Equal(Word.WdParagraphAlignment.wdAlignParagraphCenter, .Word_Paragraphs.Alignment)
            Assert.Equal(2.0F, .Word_Paragraphs.CharacterUnitFirstLineIndent)
        End With
    End Sub

    <Fact>
    Public Sub CopiesToAndFrom自定义13AndAWordStyle()
        WFS.Public_当前使用的格式 = WFS.中文_一二三
        Dim 自定义13格式 = WFS.自定义13
        自定义13格式.Font_中文字体 = New Font("WenQuanYi Micro Hei", 18)
        自定义13格式.Word_Paragraphs = New Word.ParagraphFormat With {.CharacterUnitLeftIndent = 3}
        Dim 复制后 As String = "", 导入后 As String = "", 标题2导入后 As String = ""
        打开对话框(Sub(f)
                  控件(Of TabControl)(f, "格式设置TabControl").SelectedTab = 控件(Of TabPage)(f, "复制转移TabPage")
                  控件(Of Button)(f, "复制到自定义1Button").PerformClick()
                  复制后 = WFS.自定义13.Name & "|" & WFS.自定义13.Style_Index.ToString() & "|" & WFS.自定义13.Font_中文字体.Equals(WFS.中文_一二三.Font_中文字体)
                  WFS.自定义13 = 自定义13格式
                  控件(Of Button)(f, "从自定义1导入Button").PerformClick()
                  导入后 = 控件(Of Com.Windows.Forms.FontPicker)(f, "中文字体FontPicker").Value.Size & "|" &
                           控件(Of ComboBox)(f, "左缩进ComboBox").Text & 控件(Of NumericUpDown)(f, "左缩进NumericUpDown").Value
                  控件(Of ComboBox)(f, "选定样式ComboBox").Text = "Wd_中文_一二三"
                  控件(Of Button)(f, "复制到样式Button").PerformClick()
                  控件(Of ComboBox)(f, "选定样式ComboBox").Focus()
                  控件(Of ComboBox)(f, "选定样式ComboBox").Text = "标题 2"
                  ' focus moving inside the page (Mono raises the page's Enter again) keeps the style picked
                  控件(Of Button)(f, "从样式导入Button").Focus()
                  控件(Of Button)(f, "从样式导入Button").PerformClick()
                  标题2导入后 = 控件(Of Com.Windows.Forms.FontPicker)(f, "中文字体FontPicker").Value.Size & "|" &
                               控件(Of ComboBox)(f, "大纲级别ComboBox").Text
                  控件(Of Button)(f, "Cancel_Button").PerformClick()
              End Sub)

        Assert.True(WFS.Bol_自定义123被修改)
        Assert.Equal("自定义13|自定义13|True", 复制后)
        Assert.Equal("18|左(字符)3", 导入后)
        Assert.Equal("16|第2级", 标题2导入后)
        With 文档.Styles("Wd_中文_一二三")
            Assert.Equal(18.0F, .Font.Size)
            Assert.Equal(3.0F, .ParagraphFormat.CharacterUnitLeftIndent)
        End With
        Assert.Equal("中文_一二三", WFS.Public_当前使用的格式.Name)
    End Sub

    <Fact>
    Public Sub OK_KeepsTheSeparatorAndTheKeepFlagsThatLevel1LocksOut()
        Dim 格式 = WFS.中文_一二三
        格式.Str_序号后空格 = ChrW(&H3000) & ChrW(&H3000)
        格式.Word_Paragraphs.OutlineLevel = Word.WdOutlineLevel.wdOutlineLevel1
        格式.Boolean_保留加粗 = False
        格式.Boolean_保留下划线 = False
        格式.Boolean_保留删除线 = False
        WFS.Public_当前使用的格式 = 格式
        Dim 界面 As String = ""
        打开对话框(Sub(f)
                  界面 = 控件(Of ComboBox)(f, "序号后空格类型ComboBox").Text & 控件(Of NumericUpDown)(f, "序号后空格的数量NumericUpDown").Value &
                         "|" & 控件(Of CheckBox)(f, "保留加粗CheckBox").CheckState.ToString()
                  控件(Of Button)(f, "OK_Button").PerformClick()
              End Sub)

        Assert.Equal("全角空格2|Indeterminate", 界面)
        Assert.Equal(ChrW(&H3000) & ChrW(&H3000), WFS.中文_一二三.Str_序号后空格)
        Assert.False(WFS.中文_一二三.Boolean_保留加粗 Or WFS.中文_一二三.Boolean_保留下划线 Or WFS.中文_一二三.Boolean_保留删除线)

        ' A separator of mixed characters is no named kind: it is shown and stored as it stands.
        WFS.Public_当前使用的格式.Str_序号后空格 = "．:"
        打开对话框(Sub(f) 控件(Of Button)(f, "OK_Button").PerformClick())
        Assert.Equal("．:", WFS.中文_一二三.Str_序号后空格)
    End Sub

    <Fact>
    Public Sub ColourAndChoiceTabStopsAreTakenFromTheDocument()
        With WFS.oWORD.Selection
            .SetRange(0, 2)
            .Font.Color = Word.WdColor.wdColorRed
            .HighlightColorIndex = Word.WdColorIndex.wdBrightGreen
            With .Sections(1).PageSetup
                .PageWidth = WFS.oWORD.CentimetersToPoints(21)
                .LeftMargin = WFS.oWORD.CentimetersToPoints(3)
                .RightMargin = WFS.oWORD.CentimetersToPoints(3)
            End With
        End With
        WFS.Public_当前使用的格式 = WFS.英文_ABC
        Dim 颜色 As String = "", 制表位 As String = ""
        打开对话框(Sub(f)
                  Dim 颜色框 = 控件(Of LaMarvin.Windows.Forms.ColorPicker)(f, "颜色ColorPicker")
                  颜色框.ContextMenuStrip.Items("字体颜色ToolStripMenuItem").PerformClick()
                  颜色 = Hex(颜色框.Color.ToArgb())
                  颜色框.ContextMenuStrip.Items("提取突出显示颜色ToolStripMenuItem").PerformClick()
                  颜色 &= "|" & Hex(颜色框.Color.ToArgb())
                  控件(Of ComboBox)(f, "选择题制表位统一ComboBox").SelectedItem = "2个制表位3等分ABC"
                  控件(Of CheckBox)(f, "选择题制表位修正首行缩进2字符CheckBox").Checked = True
                  制表位 = 控件(Of TextBox)(f, "选择题调整段落制表位TextBox").Text
                  控件(Of Button)(f, "Cancel_Button").PerformClick()
              End Sub)

        Assert.Equal("FFFF0000|FF00FF00", 颜色)
        ' A 15 cm text width in thirds, each moved right by the 2-character first-line indent (0.74 cm).
        Assert.Equal("5.7,10.7", 制表位)
    End Sub

    ''' <summary>
    ''' Opens the dialog through 字体和段落格式 and runs 操作 once it is shown; a dialog left open is
    ''' closed, and a message box still open after 30 s is closed and fails the test.
    ''' </summary>
    Private Function 打开对话框(ByVal 操作 As Action(Of ClsStyle)) As DialogResult
        Dim 对话框 As New ClsStyle
        Dim 结果 As DialogResult
        Dim 错误 As Exception = Nothing
        Dim 看门狗 As New System.Windows.Forms.Timer With {.Interval = 30000}
        AddHandler 看门狗.Tick, Sub()
                                 错误 = New TimeoutException(String.Join(" / ", Application.OpenForms.Cast(Of Form)().Select(Function(窗体) 窗体.Text)))
                                 For Each 窗体 In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                                     窗体.Close()
                                 Next
                             End Sub
        看门狗.Start()
        AddHandler 对话框.Shown, Sub()
                                  Try
                                      操作(对话框)
                                  Catch ex As Exception
                                      错误 = ex
                                  End Try
                                  If 对话框.Visible Then 对话框.Close()
                              End Sub
        AddHandler 对话框.FormClosed, Sub() 结果 = 对话框.DialogResult
        对话框.字体和段落格式(WFS, 配置文件)
        看门狗.Dispose()
        If 错误 IsNot Nothing Then Throw New Exception("对话框操作失败", 错误)
        Return 结果
    End Function

    Private Shared Function 控件(Of T As Control)(ByVal 窗体 As Form, ByVal 名称 As String) As T
        Return DirectCast(窗体.Controls.Find(名称, True).Single(), T)
    End Function

    Private Function 读取样式行(ByVal 名称 As String) As DataRow
        Using 连接 As New SQLiteConnection("Data Source=" & 配置文件)
            Dim 表 As New DataTable
            Using 适配器 As New SQLiteDataAdapter("select * from Style where 名称=@名称", 连接)
                适配器.SelectCommand.Parameters.AddWithValue("@名称", 名称)
                适配器.Fill(表)
            End Using
            Return 表.Rows.Cast(Of DataRow)().Single()
        End Using
    End Function
End Class
