Imports System.Diagnostics
Imports App.Workspace
Imports TelvaNix

''' <summary>The worker's commands started from the main window and run through its controller.</summary>
Public Class CommandTests
    Inherits 程序测试

    ''' <summary>The rows the controller put into a list view (序号 项目 页码 内容 说明 结果, joined by |).</summary>
    Private Function 行(ByVal 列表 As ListView) As List(Of String)
        Return 列表.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).Skip(1))).ToList()
    End Function

    ''' <summary>
    ''' Clicks a menu item and waits until the controller is idle, closing the dialogs and message boxes
    ''' the command opens on the worker's thread (as a user cancelling them); returns their titles.
    ''' </summary>
    Private Function 运行(ByVal 项 As ToolStripItem) As List(Of String)
        Dim 标题 As New List(Of String), 已关 As New HashSet(Of Form)
        Dim 控制器 = DirectCast(SharedState.ClassSettings.mController, Background.Controller)
        项.PerformClick()
        Dim 计时 = Stopwatch.StartNew()
        ' The window's thread does not paint while the worker runs: Mono's drawing library is not safe to
        ' use from two threads at once (the rows it posts are shown by WaitIdle below).
        Do
            For Each 窗体 As Form In Application.OpenForms.Cast(Of Form).ToList()
                If 窗体 IsNot 主窗口 AndAlso 窗体.Visible AndAlso 窗体.IsHandleCreated AndAlso 已关.Add(窗体) Then
                    标题.Add(窗体.Text)
                    窗体.BeginInvoke(New Action(AddressOf 窗体.Close))
                End If
            Next
            Threading.Thread.Sleep(10)
        Loop Until (Not 控制器.Busy) OrElse 计时.ElapsedMilliseconds > 20000
        Assert.True(控制器.WaitIdle(1000), 项.Text & " did not end")
        Return 标题
    End Function

    <Fact>
    Public Sub Each_command_control_runs_its_command_through_the_controller()
        Dim 文档 = 打开("第一段正文{{field PAGE|1}}内容。{{pic 100 80}}", "|甲|乙|", "|1|2|", "最后一段。")
        Dim 命令项 = 主窗口._toolsDropDown.DropDownItems.Cast(Of ToolStripItem).Concat(
            {主窗口._tableBrowseDropDown, 主窗口._graphicToolsDropDown, 主窗口._browseObjectDropDown, 主窗口._browseGraphicDropDown, 主窗口._batchOperationDropDown}.SelectMany(Function(d) d.DropDownItems.Cast(Of ToolStripItem))).ToList()
        Dim 结果 As New List(Of String), 记录 As Integer = 0, 打开对话框 As New List(Of String)
        For Each 项 In 命令项.SelectMany(Function(i) If(TypeOf i Is ToolStripMenuItem AndAlso CType(i, ToolStripMenuItem).HasDropDownItems, CType(i, ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem), {i}))
            Dim 行数 = 主窗口._gListView1.Items.Count + 主窗口._paragraphGListView.Items.Count + 主窗口._tableGListView.Items.Count + 主窗口._batchGListView.Items.Count
            Dim 对话框 = 运行(项)
            Dim 新行 = 主窗口._gListView1.Items.Count + 主窗口._paragraphGListView.Items.Count + 主窗口._tableGListView.Items.Count + 主窗口._batchGListView.Items.Count - 行数
            结果.Add(项.Text & "|" & 主窗口._mainStatusLabel.Text)
            If 新行 > 0 Then 记录 += 1
            打开对话框.AddRange(对话框)
        Next
        ' 60 tool command items and the 25 items of the object browsers (任意对象浏览器); 单字符批量列表替换 has no control
        Assert.Equal(85, 结果.Count)
        Assert.All(结果, Sub(r) Assert.EndsWith("|完成", r))
        Assert.True(记录 >= 50, 记录 & " commands logged rows")
        Assert.Subset(打开对话框.ToHashSet(), {"字符批量替换", "上下标字符", "表格工具_选中表格或周边段落", "图形统一修正（商务文件）", "图形工具_选中嵌入式图形或周边段落"}.ToHashSet())
    End Sub

    <Fact>
    Public Sub Arbitrary_numbering_formats_the_numbered_paragraphs_by_its_default_settings()
        ' a new user's settings: the code's defaults (a user.config of an earlier run may hold others)
        For Each 项 As Configuration.SettingsProperty In Global.My.MySettings.Default.Properties
            If 项.Name.StartsWith("VS_任意序号处理_") Then Global.My.MySettings.Default(项.Name) = Convert.ChangeType(项.DefaultValue, 项.PropertyType)
        Next
        Dim 文档 = 打开("1. 总则", "2. 范围", "正文内容。", "12. 附则")
        ' the 中文_段落 preset as loaded (the load switches it on), in 黑体
        SharedState.ClassSettings.中文_段落.Word_Font = New Word.Font With {.NameFarEast = "黑体", .Size = 16}
        运行(主窗口._anySequenceMenu)
        Assert.Equal({"黑体", "黑体", "黑体"}, {1, 2, 4}.Select(Function(i) 文档.Paragraphs(i).Range.Font.NameFarEast))
        Assert.NotEqual("黑体", 文档.Paragraphs(3).Range.Font.NameFarEast)
        Assert.Equal(3, 行(主窗口._gListView1).Where(Function(r) r.Contains("√")).Count())
    End Sub

    <Fact>
    Public Sub Standard_check_reads_the_library_beside_the_config_file()
        Dim 文档 = 打开("依据GB 50016-2014、GB 50016-2006和JGJ 3-2010。")
        Dim 库 = Path.Combine(目录, "标准库.txt")
        File.WriteAllLines(库, {"GB 50016-2014" & vbTab & "建筑设计防火规范", "GB/T 1.1-2009" & vbTab & "标准化工作导则"})
        运行(主窗口._standardCheckMenu)
        Dim 结果 = 行(主窗口._gListView1).Where(Function(r) r.StartsWith("标准库比对|")).Select(Function(r) r.Split("|"c)(2) & " " & r.Split("|"c)(3).Split("："c)(0))
        Assert.Equal({"GB 50016-2014 一致", "GB 50016-2006 版本不符", "JGJ 3-2010 未收录"}, 结果)
        Assert.Equal(Word.WdColorIndex.wdYellow, 文档.Range(16, 29).HighlightColorIndex)
        File.Delete(库)
        运行(主窗口._standardCheckMenu)
        Assert.Equal(库 & "|标准库文件不存在", String.Join("|", 行(主窗口._gListView1).Last().Split("|"c).Skip(2).Take(2)))
    End Sub

    <Fact>
    Public Sub Picture_conversions_run_while_the_controller_runs_them()
        Dim 文档 = 打开("图一{{pic 100 80}}", "图二{{pic 60 40}}")
        运行(主窗口._inlineToFloatingMenu)
        Assert.Equal({0, 2}, {文档.InlineShapes.Count, 文档.Shapes.Count})
        运行(主窗口._floatingToInlineMenu1)
        Assert.Equal({2, 0}, {文档.InlineShapes.Count, 文档.Shapes.Count})
        Assert.False(SharedState.ClassSettings.Chk_Run)
    End Sub

    <Fact>
    Public Sub Select_files_fills_the_queue_a_batch_command_runs_over()
        打开("主文档")
        File.WriteAllText(Path.Combine(目录, "甲.txt"), "甲文件")
        File.WriteAllText(Path.Combine(目录, "乙.txt"), "乙文件")
        主窗口._openFileDialog.InitialDirectory = 目录
        ' two documents chosen (in this order), then a cancelled dialog
        For Each 应答 In New Action(Of Form)() {Sub(f) DialogTests.选文件(主窗口._openFileDialog, """乙.txt"" ""甲.txt"""), Sub(f) f.Close()}
            Dim 脚本 = New 对话框脚本().然后("DialogForm", 应答)
            主窗口._selectFileDropDown.PerformClick()
            脚本.确认完成()
        Next
        Dim 队列 = {Path.Combine(目录, "乙.txt"), Path.Combine(目录, "甲.txt")}
        Assert.Equal(队列, SharedState.ClassSettings.Str_文件队列)
        Assert.Equal(队列, 主窗口._batchDocListView.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        ' the merged document is written into the first file's folder
        运行(主窗口._mergeDocumentMenu)
        Assert.Matches("^乙文件\s+<section>\s+甲文件\s*$", File.ReadAllText(Path.Combine(目录, "合并后_乙.txt")))
    End Sub

    ''' <summary>
    ''' The dialog that asks for the job, answered as a user does: the paragraph layout parameters'
    ''' 从文中提取参数 (ExtractFormats), or OK in the thesis header/footer settings (RunSectionHeaders); then
    ''' the wait for the controller.
    ''' </summary>
    Private Sub 调用(ByVal 名称 As String)
        Dim 脚本 As 对话框脚本
        If 名称 = "ExtractFormats" Then
            脚本 = New 对话框脚本().然后("自动排版_段落排版", Sub(f) CType(对话框脚本.控件(Of ToolStrip)(f, "_paragraphToolStrip").Items(0), ToolStripDropDownButton).DropDownItems("_extractTemplateMenuItem").PerformClick())
            主窗口.参数设置ToolStripMenuItem.PerformClick()
        Else
            脚本 = New 对话框脚本().然后("自动排版_论文通用页眉页脚处理", Sub(f) 对话框脚本.点击(f, "OK_Button"))
            主窗口._paperHeaderFooterMenu.PerformClick()
        End If
        脚本.确认完成()
        Assert.True(DirectCast(SharedState.ClassSettings.mController, Background.Controller).WaitIdle(20000))
    End Sub

    <Fact>
    Public Sub One_click_runs_behind_its_flag_its_steps_in_order()
        Dim 文档 = 打开("正文链接内容。", "  前导空格", "第一章")
        文档.Hyperlinks.Add(文档.Range(2, 4), "http://127.0.0.1/")
        文档.Paragraphs(3).OutlineLevel = Word.WdOutlineLevel.wdOutlineLevel1
        Dim 设置 As New WdFlySet.Struct_企业化设置 With {.一键处理_取消超级链接 = True, .一键处理_清除段首尾空格 = True, .一键处理_页面设置 = True, .一键处理_设置目录 = True}
        SharedState.ClassSettings.C_企业化设置 = 设置
        SharedState.ClassSettings.C_页面设置.A4竖向_页面上边距 = 30

        运行(主窗口._docOneClickMenu)
        Assert.Empty(主窗口._gListView1.Items)
        Assert.Equal(1, 文档.Hyperlinks.Count)

        StringTable.Lookup.SetFlag(3384, True)
        Try
            运行(主窗口._docOneClickMenu)
        Finally
            StringTable.Lookup.SetFlag(3384, False)
        End Try
        Dim 步骤 = 行(主窗口._gListView1).Where(Function(r) r.StartsWith("ID60094")).Select(Function(r) r.Split("|"c)(2) & r.Split("|"c)(3)).ToList()
        ' each numbered step logs whether it ran (ID272834) or was skipped (ID272848), in order
        Assert.Equal("ID272848" & "1" & "ID114720" & "20" & "ID152738", 步骤(0))
        Assert.Equal("ID272834" & "6" & "ID114720" & "20" & "ID69220", 步骤(5))
        Assert.Equal("ID272834" & "8" & "ID114720" & "20" & "ID69638", 步骤(7))
        Assert.Equal("ID272834" & "12" & "ID114720" & "20" & "ID273372", 步骤(11))
        Assert.Equal(5, 步骤.Where(Function(r) r.StartsWith("ID272834")).Count())
        Assert.Equal(0, 文档.Hyperlinks.Count)
        ' leading spaces trimmed; the contents (its headings with their pages) after a new 目录 paragraph
        Assert.Equal("目录" & vbCr & "第一章" & vbTab & "1" & vbCr & "正文链接内容。" & vbCr & "前导空格" & vbCr & "第一章" & vbCr, 文档.Content.Text)
        Assert.Equal(SharedState.ClassSettings.oWORD.MillimetersToPoints(30), 文档.Sections(1).PageSetup.TopMargin, 2)
        Assert.Equal("完成", 主窗口._mainStatusLabel.Text)
        Assert.StartsWith("00:00:0", 主窗口._statusLabel.Text)
    End Sub

    <Fact>
    Public Sub Stop_cancels_the_one_click_run_between_its_steps()
        Dim 文档 = 打开("隐藏的文字与正文。", "第二段。")
        文档.Range(0, 2).Font.Hidden = True
        文档.Comments.Add(文档.Range(5, 7), "批注")
        Dim 设置 As New WdFlySet.Struct_企业化设置 With {.一键处理_检查隐藏或白色文字 = True, .一键处理_检查隐藏文字 = True, .一键处理_清除批注 = True}
        SharedState.ClassSettings.C_企业化设置 = 设置
        StringTable.Lookup.SetFlag(3384, True)
        Try
            ' the run waits at the hidden-text question; the one-click menu's stop item is clicked before it is
            ' answered (under Mono the modal box disables the window's buttons, not its menu items)
            主窗口._docOneClickMenu.PerformClick()
            Dim 计时 = Stopwatch.StartNew()
            Dim 问题 As Form = Nothing
            Do Until 问题 IsNot Nothing OrElse 计时.ElapsedMilliseconds > 10000
                Application.DoEvents()
                问题 = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f IsNot 主窗口 AndAlso f.Visible AndAlso f.IsHandleCreated)
            Loop
            Assert.NotNull(问题)
            主窗口._stopProcessMenu.PerformClick()
            问题.BeginInvoke(New Action(AddressOf 问题.Close))
            Assert.True(DirectCast(SharedState.ClassSettings.mController, Background.Controller).WaitIdle(20000))
        Finally
            StringTable.Lookup.SetFlag(3384, False)
        End Try
        Dim 步骤 = 行(主窗口._gListView1).Where(Function(r) r.StartsWith("ID60094")).ToList()
        Assert.Equal(2, 步骤.Count)
        Assert.Equal(1, 文档.Comments.Count)
        Assert.Equal("已中止", 主窗口._mainStatusLabel.Text)
    End Sub

    <Fact>
    Public Sub Extraction_takes_page_setup_and_heading_formats_into_the_settings()
        Dim 文档 = 打开("<header>页眉文字", "第一章 总则", "表1 名称", "1.2 范围", "正文内容。")
        文档.Sections(1).PageSetup.TopMargin = 80
        文档.Sections(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Font.Size = 9
        文档.Paragraphs(2).Range.Font.Size = 15
        文档.Paragraphs(2).Range.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
        调用("ExtractFormats")
        With SharedState.ClassSettings
            Assert.Equal(28.2F, .C_页面设置.A4竖向_页面上边距)
            Assert.Equal(9.0F, .中文_页眉.Word_Font.Size)
            Assert.Equal(15.0F, .中文_表标题.Word_Font.Size)
            Assert.Equal(Word.WdParagraphAlignment.wdAlignParagraphCenter, .中文_表标题.Word_Paragraphs.Alignment)
        End With
        ' saved into the config .db3: a new settings object reads them back
        Dim 新设置 As New WdFlySet.ClsSet
        新设置.DB3读取参数_页面设置(SharedState.TextValue3)
        Assert.Equal(28.2F, 新设置.C_页面设置.A4竖向_页面上边距)
        Assert.Contains(行(主窗口._gListView1), Function(r) r.Contains("|表标题|"))
        ' the hidden string table's search texts find nothing: no heading is taken from a numbered paragraph
        Assert.DoesNotContain(行(主窗口._gListView1), Function(r) r.Contains("1.2 范围"))

        ' the hidden flag 3324 ends the extraction at once
        文档.Sections(1).PageSetup.TopMargin = 100
        StringTable.Lookup.SetFlag(3324, True)
        Try
            调用("ExtractFormats")
        Finally
            StringTable.Lookup.SetFlag(3324, False)
        End Try
        Assert.Equal(28.2F, SharedState.ClassSettings.C_页面设置.A4竖向_页面上边距)
    End Sub

    <Fact>
    Public Sub Section_job_sets_headers_and_footers_by_the_rule_server_answer()
        Dim 文档 = 打开("封面标题", "<section>", "1 第一章内容", "<section>", "2 第二章内容")
        Dim 章 As New WdFlySet.Struct_页眉页脚 With {.页眉设置 = True, .页脚设置 = True}
        章.页眉结构_主页.文字内容类型 = WdFlySet.E_页眉页脚文字.节首段内容
        章.页脚结构_主页.文字内容类型 = WdFlySet.E_页眉页脚文字.固定字符
        章.页脚结构_主页.文字内容 = "页脚"
        Dim 封面 As New WdFlySet.Struct_页眉页脚 With {.页眉设置 = True}
        封面.页眉结构_主页.文字内容类型 = WdFlySet.E_页眉页脚文字.无文字内容
        With SharedState.ClassSettings
            .页眉页脚_封面 = 封面 : .页眉页脚_第1章 = 章 : .页眉页脚_第2到X章 = 章
        End With

        ' refused by the server (none answers): the error row, nothing set
        调用("RunSectionHeaders")
        Assert.Contains(行(主窗口._gListView1), Function(r) r.Contains("■■错误0"))
        Assert.Equal("", 文档.Sections(2).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text.Trim(ChrW(13)))

        ' the rule server names no chapter sections and the end section 3: the chapters are found by their digits
        Using 服务器 = 规则服务器("0" & ChrW(182) & "0" & ChrW(182) & "3")
            调用("RunSectionHeaders")
        End Using
        Assert.Equal("1 第一章内容", 文档.Sections(2).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text.Trim(ChrW(13)))
        Assert.Equal("2 第二章内容", 文档.Sections(3).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text.Trim(ChrW(13)))
        Assert.Equal("页脚", 文档.Sections(3).Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text.Trim(ChrW(13)))
        Assert.Equal(3, 行(主窗口._gListView1).Where(Function(r) r.StartsWith("章节结束")).Count())
    End Sub

    <Fact>
    Public Sub Separator_dialog_OK_clears_the_ticked_breaks_Cancel_nothing()
        Dim 文档 = 打开("正文一。", "<page>", "正文二{{br}}续行。", "<section>", "第三段。")
        Dim 原文 = 文档.Content.Text
        For Each 按钮 In {"Cancel_Button", "OK_Button"}
            Dim 脚本 = New 对话框脚本().然后("预处理_查找或清除分隔符", Sub(f)
                                                                 对话框脚本.点击(f, "默认Button")
                                                                 对话框脚本.控件(Of CheckBox)(f, "分节符CheckBox").Checked = False
                                                                 对话框脚本.控件(Of CheckBox)(f, "换行符CheckBox").Checked = True
                                                                 对话框脚本.点击(f, 按钮)
                                                             End Sub)
            主窗口._clearSeparatorMenu1.PerformClick()
            脚本.确认完成()
            Assert.True(DirectCast(SharedState.ClassSettings.mController, Background.Controller).WaitIdle(20000))
            If 按钮 = "Cancel_Button" Then Assert.Equal({原文, "0"}, {文档.Content.Text, 主窗口._gListView1.Items.Count.ToString})
        Next
        Assert.Equal("正文一。" & vbCr & vbCr & vbCr & "正文二" & vbCr & "续行。" & vbCr & ChrW(12) & "第三段。" & vbCr, 文档.Content.Text)
        Assert.Equal({"清除分页符^m|已清除", "清除换行符^l|已清除"}, 行(主窗口._gListView1).Select(Function(r) r.Split("|"c)(0) & "|" & r.Split("|"c)(3)))
        Assert.Equal("完成", 主窗口._mainStatusLabel.Text)
    End Sub

    ''' <summary>Answers the rule requests on the server's address (hostIp) with the text, as a rule server that accepts the user.</summary>
    Private Shared Function 规则服务器(ByVal 答复 As String) As Net.HttpListener
        Dim 监听 As New Net.HttpListener
        监听.Prefixes.Add("http://" & Configuration.ConfigurationManager.AppSettings("hostIp") & "/client/")
        监听.Start()
        Threading.Tasks.Task.Run(Sub()
                                     While 监听.IsListening
                                         Try
                                             Dim 请求 = 监听.GetContext()
                                             Dim 文本 = New Web.Script.Serialization.JavaScriptSerializer().Serialize(New Dictionary(Of String, Object) From {{"status", True}, {"extra", New Dictionary(Of String, Object) From {{"result", 答复}}}})
                                             Dim 字节 = Text.Encoding.UTF8.GetBytes(文本)
                                             请求.Response.OutputStream.Write(字节, 0, 字节.Length)
                                             请求.Response.Close()
                                         Catch
                                             Exit While
                                         End Try
                                     End While
                                 End Sub)
        Return 监听
    End Function
End Class
