''' <summary>The settings groups in the config .db3, through ClsSet's own load and save methods.</summary>
Public Class SettingsTests
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "wdflyset-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(Folder, True)
        Catch ex As IOException
        End Try
    End Sub

    Private Shared Function NewSettings() As ClsSet
        Return New ClsSet With {.mController = New TestController}
    End Function

    Private Shared Sub LoadAll(s As ClsSet, db As String)
        s.DB3读取参数_企业化设置(db)
        s.DB3读取参数_章与节(db, s)
        s.DB3读取参数_工具(db)
        s.DB3读取参数_页面设置(db)
        s.DB3读取参数_表格与图形(db)
        s.最快DB3所有字体段落格式加载(db)
    End Sub

    <Fact>
    Public Sub Missing_config_is_created_from_the_defaults_and_every_group_loads()
        Dim db = Path.Combine(Folder, "config.db3")
        NewSettings().DB3创建默认配置(db)

        Dim s = NewSettings()
        LoadAll(s, db)
        Assert.Equal(297, CInt(s.C_页面设置.A4竖向_纸张高度))
        Assert.Equal("第", s.C_章与节.章识别首字)
        Assert.Equal(s.KeyWords.Str_全部中文量词, s.C_章与节.中文_需要排除的全部量词)
        Assert.Equal("常用半角或全角符号统一(全文)", s.C_工具.批量替换_快捷配置名称)
        Assert.True(s.C_企业化设置.插入目录_自定义目录格式)
        Assert.Equal("数字_2Ji", s.数字_2Ji.Name)
        Assert.Equal(12.0F, s.数字_2Ji.Font_中文字体.SizeInPoints)
        Assert.NotNull(s.数字_2Ji.Word_Font)
        Assert.NotNull(s.正文处理.Word_Paragraphs)
    End Sub

    <Fact>
    Public Sub Each_group_is_saved_and_loaded_back()
        Dim db = Path.Combine(Folder, "config.db3")
        Dim s = NewSettings()
        s.DB3创建默认配置(db)
        LoadAll(s, db)
        s.C_企业化设置.一键处理_空段落清除 = True
        s.C_企业化设置.插入目录_自定义目录格式 = False
        s.C_企业化设置.一键处理_检查隐藏或白色文字 = False
        s.C_企业化设置.一键处理_检查隐藏文字 = True
        s.C_企业化设置.一键处理_检查白色文字 = True
        s.C_章与节.章识别次字 = "回"
        s.C_工具.批量替换_查找字符串 = "甲乙"
        s.C_页面设置.A4竖向_纸张高度 = 280
        s.C_表格与图形处理.表格前插入空行 = True
        s.C_表格与图形处理.表格前删除空行 = False
        s.C_表格与图形处理.嵌入式图形_图形前插入空行 = True
        s.C_表格与图形处理.嵌入式图形_图形前删除空行 = False
        s.C_表格与图形处理.表格外边框颜色 = Color.FromArgb(255, 10, 20, 30)
        s.数字_2Ji.Str_特征字符串 = "1.1"
        s.数字_2Ji.Word_Paragraphs.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
        s.数字_2Ji.Boolean_段落添加制表位 = True
        s.数字_2Ji.Str_段落制表位位置 = "2"
        s.数字_2Ji.Str_段落制表位对齐 = "竖线"
        s.自定义3.Str_特征字符串 = ""
        s.DB3保存参数_企业化设置(db)
        s.DB3保存参数_章与节(db)
        s.DB3保存参数_工具(db)
        s.DB3保存参数_页面设置(db)
        s.DB3保存参数_表格与图形(db)
        s.DB3所有字体段落格式保存(db)

        Dim back = NewSettings()
        LoadAll(back, db)
        Assert.True(back.C_企业化设置.一键处理_空段落清除)
        Assert.False(back.C_企业化设置.插入目录_自定义目录格式)
        Assert.False(back.C_企业化设置.一键处理_检查隐藏或白色文字)
        Assert.True(back.C_企业化设置.一键处理_检查白色文字)
        Assert.Equal("回", back.C_章与节.章识别次字)
        Assert.Equal("甲乙", back.C_工具.批量替换_查找字符串)
        Assert.Equal(280, CInt(back.C_页面设置.A4竖向_纸张高度))
        Assert.True(back.C_表格与图形处理.表格前插入空行)
        Assert.False(back.C_表格与图形处理.表格前删除空行)
        Assert.True(back.C_表格与图形处理.嵌入式图形_图形前插入空行)
        Assert.False(back.C_表格与图形处理.嵌入式图形_图形前删除空行)
        Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb(), back.C_表格与图形处理.表格外边框颜色.ToArgb())
        Assert.Equal("1.1", back.数字_2Ji.Str_特征字符串)
        Assert.Equal(Word.WdParagraphAlignment.wdAlignParagraphCenter, back.数字_2Ji.Word_Paragraphs.Alignment)
        Assert.Equal(Word.WdTabAlignment.wdAlignTabBar, back.数字_2Ji.Word_Paragraphs.TabStops(1).Alignment)
        ' An empty custom marker becomes "无", so every marker keeps its place among the 42 first characters.
        Assert.Equal("无", back.自定义3.Str_特征字符串)
        Assert.Equal(42, back.Str_全部自定义特征字符串首字.Length)

        ' The current format alone, saved to a file that is not there yet.
        s.Public_当前使用的格式 = s.数字_3Ji
        s.Public_当前使用的格式.Str_特征字符串 = "1.1.1"
        Dim 新文件 = Path.Combine(Folder, "new.db3")
        s.DB3通过Public_当前使用的格式保存(新文件, s.数字_3Ji)
        back.最快DB3所有字体段落格式加载(新文件)
        Assert.Equal("1.1.1", back.数字_3Ji.Str_特征字符串)
    End Sub

    <Fact>
    Public Sub Enterprise_settings_saved_to_XML_are_read_back()
        Dim xml = Path.Combine(Folder, "enterprise.xml")
        Dim s = NewSettings()
        s.C_企业化设置.一键处理_设置脚注 = False
        s.C_企业化设置.纠错报告_符号修正包括表格区域 = False
        s.XML保存参数_企业化设置(xml)
        Dim back = NewSettings()
        back.C_企业化设置.一键处理_设置脚注 = True
        back.C_企业化设置.纠错报告_符号修正包括表格区域 = True
        back.XML读取参数_企业化设置(xml)
        Assert.False(back.C_企业化设置.一键处理_设置脚注)
        ' The last value of the saved string.
        Assert.False(back.C_企业化设置.纠错报告_符号修正包括表格区域)
        ' A setting missing from the string takes its default.
        Assert.Equal("-1", back.单个_读取参数_企业化设置("|用户信息:甲|", "|插入目录_自定义目录格式:"))
        Assert.Equal("-1", back.单个_读取参数_企业化设置("|用户信息:甲|", "|纠错报告_数字间半角统一:"))
    End Sub

    <Fact>
    Public Sub A_missing_file_is_created_and_leaves_the_settings_as_they_were()
        Dim db = Path.Combine(Folder, "absent.db3")
        Dim s = NewSettings()
        s.C_页面设置.A4竖向_纸张高度 = 123
        s.DB3读取参数_页面设置(db)
        s.DB3读取参数_工具(db)
        Assert.True(File.Exists(db))
        Assert.Equal(123, CInt(s.C_页面设置.A4竖向_纸张高度))
        ' Tools alone falls back to its defaults when its table is absent.
        Assert.Equal("常用半角或全角符号统一(全文)", s.C_工具.批量替换_快捷配置名称)
    End Sub

    <Fact>
    Public Sub A_missing_table_leaves_its_group_as_it_was()
        Dim db = Path.Combine(Folder, "com-only.db3")
        Dim s = NewSettings()
        s.DB3保存参数_企业化设置(db)
        s.C_章与节.章识别首字 = "卷"
        s.C_表格与图形处理.调整比例 = 0.5
        s.数字_3Ji.Str_特征字符串 = "x"
        s.DB3读取参数_章与节(db, s)
        s.DB3读取参数_表格与图形(db)
        s.最快DB3所有字体段落格式加载(db)
        Assert.Equal("卷", s.C_章与节.章识别首字)
        Assert.Equal(0.5, CDbl(s.C_表格与图形处理.调整比例), 3)
        Assert.Equal("x", s.数字_3Ji.Str_特征字符串)
    End Sub
End Class
