Imports App.Workspace
Imports TelvaNix
Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' Answers a chain of modal dialogs: a timer running in the dialogs' modal loops waits for the
''' newest modal form whose step is not running, checks that it is the one the next step names (by
''' its type), and runs the step, which sets controls and clicks buttons (a button that opens a
''' further dialog runs the next step from inside that dialog's loop). After 20 seconds every open
''' dialog is aborted so a failing test ends.
''' </summary>
Friend Class 对话框脚本
    Private ReadOnly 步骤 As New List(Of Tuple(Of String, Action(Of Form)))
    Private ReadOnly 正在执行 As New HashSet(Of Form)
    Private ReadOnly 已见 As New HashSet(Of Form)
    Private WithEvents 定时器 As New Timer With {.Interval = 50}
    Private 计时 As Integer
    Friend 完成步数 As Integer
    Private 错误 As Exception
    Private 已中止 As Boolean

    ''' <summary>Every step ran, none threw, and no dialog had to be aborted.</summary>
    Friend Sub 确认完成()
        If 错误 IsNot Nothing Then Throw New Exception("dialog step failed", 错误)
        Assert.Equal(步骤.Count, 完成步数)
        Assert.False(已中止, "a dialog was left open")
    End Sub

    Friend Function 然后(ByVal 窗体类型 As String, ByVal 动作 As Action(Of Form)) As 对话框脚本
        步骤.Add(Tuple.Create(窗体类型, 动作))
        定时器.Start()
        Return Me
    End Function

    Private Sub 定时器_Tick(sender As Object, e As EventArgs) Handles 定时器.Tick
        计时 += 1
        If 计时 > 400 Then
            已中止 = True
            Dim 打开的 = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).Reverse().ToList()
            If 打开的.Count = 0 Then 定时器.Stop()
            For Each 窗体 In 打开的
                窗体.DialogResult = DialogResult.Abort
            Next
            Exit Sub
        End If
        Dim 最新 = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If 最新 Is Nothing OrElse 正在执行.Contains(最新) OrElse 完成步数 >= 步骤.Count Then Exit Sub
        ' A form is answered from the tick after the one that first sees it: a dialog whose Load
        ' calls DoEvents (ClsStyle) can meet a tick before its controls are filled.
        If 已见.Add(最新) Then Exit Sub
        If 最新.GetType().Name <> 步骤(完成步数).Item1 Then Exit Sub
        正在执行.Add(最新)
        Dim 动作 = 步骤(完成步数).Item2
        完成步数 += 1
        ' Run after this Tick returns: Mono's timer does not tick again while a Tick handler runs.
        最新.BeginInvoke(New Action(Sub()
                                      Try
                                          动作(最新)
                                      Catch ex As Exception
                                          错误 = If(错误, ex)
                                      Finally
                                          正在执行.Remove(最新)
                                          If 完成步数 >= 步骤.Count AndAlso 正在执行.Count = 0 Then 定时器.Stop()
                                      End Try
                                  End Sub))
    End Sub

    Friend Shared Function 控件(Of T As Control)(ByVal 窗体 As Form, ByVal 名称 As String) As T
        Return CType(窗体.Controls.Find(名称, True)(0), T)
    End Function

    Friend Shared Sub 点击(ByVal 窗体 As Form, ByVal 名称 As String)
        控件(Of Button)(窗体, 名称).PerformClick()
    End Sub

    ''' <summary>Sets the preset's feature text in the font and paragraph dialog and answers OK.</summary>
    Friend Shared Sub 改特征字符(ByVal 窗体 As Form, ByVal 文字 As String)
        控件(Of TextBox)(窗体, "自定义文本框TextBox").Text = 文字
        点击(窗体, "OK_Button")
    End Sub
End Class

''' <summary>
''' The paragraph layout dialog and the format dialogs, each opened from its control in the main window (or from the dialog
''' that opens it), changed through its controls and answered; the settings are read back from
''' ClsSet and, reloaded, from the config .db3.
''' </summary>
Public Class DialogTests
    Inherits 程序测试

    ''' <summary>A settings object loaded from a .db3 as the next start loads it.</summary>
    Private Shared Function 重新加载(Optional ByVal 文件 As String = Nothing) As WdFlySet.ClsSet
        Dim 路径 = If(文件, SharedState.TextValue3)
        Dim 设置 As New WdFlySet.ClsSet With {.mController = New 空控制器}
        设置.DB3读取全部参数(路径)
        Return 设置
    End Function

    ''' <summary>Types the file name into the main window's file dialog (Mono's own form) and confirms it.</summary>
    Friend Shared Sub 选文件(ByVal 对话框 As FileDialog, ByVal 文件 As String)
        Dim 字段 = Function(名称 As String) GetType(FileDialog).GetField(名称, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(对话框)
        CType(字段("fileNameComboBox"), ComboBox).Text = 文件
        CType(字段("openSaveButton"), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub 段落排版_级别按钮和自定义标题按钮打开格式对话框()
        打开("第一章 总则", "正文")
        Dim 级别框 As CheckState = CheckState.Indeterminate, 扩展12框文字 = ""
        Dim 脚本 = New 对话框脚本().
            然后("自动排版_段落排版", Sub(f) 对话框脚本.点击(f, "数字_2JiButton")).
            然后("ClsStyle", Sub(f) 对话框脚本.改特征字符(f, "1.1级")).
            然后("自动排版_段落排版", Sub(f)
                                     级别框 = 对话框脚本.控件(Of CheckBox)(f, "数字_2JiCheckBox").CheckState
                                     对话框脚本.点击(f, "_customButton")
                                     f.Close()
                                 End Sub).
            然后("格式_自定义标题", Sub(f)
                                  对话框脚本.点击(f, "自定义扩展7Button")
                                  对话框脚本.点击(f, "自定义扩展12Button")
                                  扩展12框文字 = 对话框脚本.控件(Of CheckBox)(f, "自定义扩展12CheckBox").Text
                                  f.Close()
                              End Sub).
            然后("ClsStyle", Sub(f) 对话框脚本.改特征字符(f, "扩展七")).
            然后("ClsStyle", Sub(f) 对话框脚本.改特征字符(f, "扩展十二"))
        主窗口.参数设置ToolStripMenuItem.PerformClick()

        脚本.确认完成()
        Assert.Equal(If(SharedState.ClassSettings.数字_2Ji.Boolean_是否处理, CheckState.Checked, CheckState.Unchecked), 级别框)
        Assert.Equal("扩展十二", 扩展12框文字)
        For Each 设置 In {SharedState.ClassSettings, 重新加载()}
            Assert.Equal("1.1级", 设置.数字_2Ji.Str_特征字符串)
            Assert.Equal("扩展七", 设置.自定义扩展7.Str_特征字符串)
            Assert.Equal("扩展十二", 设置.自定义扩展12.Str_特征字符串)
        Next
    End Sub

    <Fact>
    Public Sub 段落排版_表格章节页面和批量设置对话框()
        打开("第一章 总则", "正文")
        Dim 章框文字 = ""
        Dim 上边距 As Decimal, 主目录 As Boolean
        Dim 脚本 = New 对话框脚本().
            然后("自动排版_段落排版", Sub(f)
                                     对话框脚本.点击(f, "_tableSetupButton")
                                     对话框脚本.点击(f, "章节标识分隔符杂项Button")
                                     章框文字 = 对话框脚本.控件(Of CheckBox)(f, "中文_第X章CheckBox").Text
                                     对话框脚本.点击(f, "_pageSetupButton")
                                     CType(f, 自动排版_段落排版)._batchEditMenuItem.PerformClick()
                                     对话框脚本.点击(f, "_tocButton")
                                     f.Close()
                                 End Sub).
            然后("自动排版_表格", Sub(f)
                                  对话框脚本.控件(Of CheckBox)(f, "处理单列表格CheckBox").Checked = False
                                  对话框脚本.控件(Of NumericUpDown)(f, "单元格上边距NumericUpDown").Value = 0.25D
                                  对话框脚本.点击(f, "OK_Button")
                              End Sub).
            然后("格式_章节标识分隔符杂项", Sub(f)
                                        对话框脚本.控件(Of TextBox)(f, "章识别首字TextBox").Text = "篇章"
                                        对话框脚本.点击(f, "中文_第X章Button")
                                        对话框脚本.点击(f, "OK_Button")
                                    End Sub).
            然后("ClsStyle", Sub(f) 对话框脚本.改特征字符(f, "第X章改")).
            然后("格式_页面设置", Sub(f)
                                  对话框脚本.点击(f, "文中提取Button")
                                  上边距 = 对话框脚本.控件(Of NumericUpDown)(f, "A4竖向_上边距NumericUpDown").Value
                                  对话框脚本.控件(Of NumericUpDown)(f, "A4横向_左边距NumericUpDown").Value = 31.5D
                                  对话框脚本.点击(f, "OK_Button")
                              End Sub).
            然后("格式_批量设置", Sub(f)
                                  Dim 列表 = 对话框脚本.控件(Of CheckedListBox)(f, "批量设置格式_选择标题CheckedListBox")
                                  列表.SetItemChecked(列表.Items.IndexOf("数字_3Ji"), True)
                                  对话框脚本.控件(Of CheckBox)(f, "批量设置格式_字体字号CheckBox").Checked = True
                                  对话框脚本.控件(Of ComboBox)(f, "中文字号ComboBox").Text = "18"
                                  对话框脚本.控件(Of CheckBox)(f, "批量设置格式_字体加粗CheckBox").Checked = True
                                  对话框脚本.控件(Of CheckBox)(f, "字体加粗CheckBox").Checked = True
                                  对话框脚本.控件(Of CheckBox)(f, "批量设置格式_段前间距CheckBox").Checked = True
                                  对话框脚本.控件(Of NumericUpDown)(f, "段前距_NumericUpDown").Value = 6
                                  对话框脚本.点击(f, "OK_Button")
                              End Sub).
            然后("格式_目录", Sub(f)
                              主目录 = 对话框脚本.控件(Of CheckBox)(f, "插入目录_主目录CheckBox").Checked
                              对话框脚本.控件(Of CheckBox)(f, "插入目录_主目录CheckBox").Checked = Not 主目录
                              对话框脚本.点击(f, "Cancel_Button")
                          End Sub)
        主窗口.参数设置ToolStripMenuItem.PerformClick()

        脚本.确认完成()
        ' Cancel leaves the group as it was
        Assert.Equal(主目录, SharedState.ClassSettings.C_企业化设置.插入目录_主目录)
        ' the Section save makes the chapter mark's feature text from its recognition characters
        Assert.Equal("篇章×章", 章框文字)
        ' the stand-in's default page: 72 pt top margin
        Assert.Equal(25.4D, 上边距)
        For Each 设置 In {SharedState.ClassSettings, 重新加载()}
            Assert.False(设置.C_表格与图形处理.处理单列表格)
            Assert.Equal(0.25F, 设置.C_表格与图形处理.单元格上边距)
            Assert.Equal("篇章", 设置.C_章与节.章识别首字)
            Assert.Equal(25.4F, 设置.C_页面设置.A4竖向_页面上边距)
            Assert.Equal(31.5F, 设置.C_页面设置.A4横向_页面左边距)
            Assert.Equal(18.0F, 设置.数字_3Ji.Font_中文字体.Size)
            Assert.True(设置.数字_3Ji.Font_中文字体.Bold)
            Assert.Equal(6.0F, 设置.数字_3Ji.Word_Paragraphs.SpaceBefore)
        Next
    End Sub

    <Fact>
    Public Sub 段落排版_参数菜单按ParamSaveMode保存输出加载和提取()
        打开("正文")
        Dim 输出文件 = IO.Path.Combine(IO.Path.GetDirectoryName(SharedState.TextValue3), "输出.db3")
        ' the file dialogs open on the test's folder, not on the folder Mono's dialog remembers from other runs
        主窗口._saveFileDialog.InitialDirectory = 目录
        主窗口._openFileDialogValue.InitialDirectory = 目录
        Dim 参数菜单 = Sub(菜单 As String)
                       Dim 脚本 = New 对话框脚本().然后("自动排版_段落排版", Sub(f) CType(对话框脚本.控件(Of ToolStrip)(f, "_paragraphToolStrip").Items(0), ToolStripDropDownButton).DropDownItems(菜单).PerformClick())
                       If 菜单 = "_outputExampleMenuItem" OrElse 菜单 = "_loadParametersMenuItem" Then
                           脚本.然后("DialogForm", Sub(f) 选文件(If(菜单 = "_outputExampleMenuItem", CType(主窗口._saveFileDialog, FileDialog), 主窗口._openFileDialogValue), 输出文件))
                       End If
                       主窗口.参数设置ToolStripMenuItem.PerformClick()
                       脚本.确认完成()
                   End Sub

        ' save: what is in memory goes into the config
        SharedState.ClassSettings.C_页面设置.A4竖向_页面上边距 = 33
        参数菜单("_saveParametersMenuItem")
        Assert.Equal(WdFlySet.E_参数保存方式.保存, SharedState.ParamSaveMode)
        Assert.Equal(33.0F, 重新加载().C_页面设置.A4竖向_页面上边距)
        ' export: into the file chosen
        参数菜单("_outputExampleMenuItem")
        Assert.Equal(33.0F, 重新加载(输出文件).C_页面设置.A4竖向_页面上边距)
        ' load: from the file chosen, into memory and the config
        SharedState.ClassSettings.C_页面设置.A4竖向_页面上边距 = 20
        SharedState.ClassSettings.DB3保存参数_页面设置(SharedState.TextValue3)
        参数菜单("_loadParametersMenuItem")
        Assert.Equal(33.0F, SharedState.ClassSettings.C_页面设置.A4竖向_页面上边距)
        Assert.Equal(33.0F, 重新加载().C_页面设置.A4竖向_页面上边距)
        ' extract: the worker takes the document's page setup into the settings
        SharedState.ClassSettings.W0.Sections(1).PageSetup.TopMargin = 80
        参数菜单("_extractTemplateMenuItem")
        Assert.True(DirectCast(SharedState.ClassSettings.mController, Background.Controller).WaitIdle(20000))
        Assert.Equal(28.2F, SharedState.ClassSettings.C_页面设置.A4竖向_页面上边距)
    End Sub

    <Fact>
    Public Sub 字母和圈字_每个预设按钮的格式存入配置()
        打开("正文")
        Dim 预设 As New List(Of String)
        Dim 脚本 As New 对话框脚本
        脚本.然后("自动排版_段落排版", Sub(f)
                                     对话框脚本.点击(f, "_letterCircleButton")
                                     f.Close()
                                 End Sub).
            然后("格式_字母和圈字", Sub(f)
                                  Dim 按钮 = 预设按钮(f)
                                  For Each 名称 In 按钮.Select(Function(b) CStr(b.Tag))
                                      预设.Add(名称)
                                      脚本.然后("ClsStyle", Sub(s) 对话框脚本.改特征字符(s, "改" & 名称))
                                  Next
                                  按钮.ForEach(Sub(b) b.PerformClick())
                                  f.Close()
                              End Sub)
        主窗口.参数设置ToolStripMenuItem.PerformClick()

        脚本.确认完成()
        Assert.Equal(6, 预设.Count)
        Dim 设置 = 重新加载()
        For Each 名称 In 预设
            Assert.Equal("改" & 名称, CType(GetType(WdFlySet.ClsSet).GetField(名称).GetValue(设置), WdFlySet.Struct_自定义格式).Str_特征字符串)
        Next
    End Sub

    ''' <summary>The buttons of a preset dialog that open a preset (their Tag names it).</summary>
    Private Shared Function 预设按钮(ByVal 控件 As Control) As List(Of Button)
        Dim 结果 = 控件.Controls.OfType(Of Button).Where(Function(b) b.Tag IsNot Nothing).ToList()
        For Each 子 As Control In 控件.Controls
            结果.AddRange(预设按钮(子))
        Next
        Return 结果
    End Function

    <Fact>
    Public Sub 公文参数_预设按钮打开格式对话框()
        打开("正文")
        Dim 密级框文字 = ""
        Dim 脚本 = New 对话框脚本().
            然后("公文_文件模板", Sub(f)
                                  对话框脚本.点击(f, "公文_密级Button")
                                  密级框文字 = 对话框脚本.控件(Of CheckBox)(f, "公文_密级CheckBox").Text
                                  对话框脚本.点击(f, "公文_数字括号123Button")
                                  f.Close()
                              End Sub).
            然后("ClsStyle", Sub(f) 对话框脚本.改特征字符(f, "绝密★")).
            然后("ClsStyle", Sub(f)
                                 对话框脚本.控件(Of TextBox)(f, "自定义文本框TextBox").Text = "不存"
                                 对话框脚本.点击(f, "Cancel_Button")
                             End Sub)
        主窗口._officeParamMenu.PerformClick()

        脚本.确认完成()
        Assert.Equal("绝密★", 密级框文字)
        For Each 设置 In {SharedState.ClassSettings, 重新加载()}
            Assert.Equal("绝密★", 设置.公文_密级.Str_特征字符串)
            Assert.NotEqual("不存", 设置.公文_数字括号123.Str_特征字符串)
        Next
    End Sub

    <Fact>
    Public Sub 格式板修复特殊符号_分隔符和表格标题选项()
        打开("正文")
        Dim 标题 = ""
        Dim 脚本 = New 对话框脚本().
            然后("格式板_修复特殊符号", Sub(f)
                                      对话框脚本.点击(f, "默认Button")
                                      对话框脚本.控件(Of CheckBox)(f, "格式板_修复特殊符号1CheckBox").Checked = False
                                      对话框脚本.控件(Of TextBox)(f, "格式板_修复特殊符号5ASCWTextBox").Text = "9733"
                                      对话框脚本.点击(f, "OK_Button")
                                  End Sub)
        点击(主窗口._formatPanelFixSymbolButton)
        脚本.确认完成()
        With Global.My.MySettings.Default
            Assert.False(.VS_格式板_修复特殊符号1)
            Assert.True(.VS_格式板_修复特殊符号2)
            Assert.Equal("9733", .VS_格式板_修复特殊符号5ASCW)
        End With

        脚本 = New 对话框脚本().
            然后("预处理_查找或清除分隔符", Sub(f)
                                         标题 = f.Text
                                         对话框脚本.点击(f, "默认Button")
                                         对话框脚本.控件(Of CheckBox)(f, "分页符CheckBox").Checked = False
                                         对话框脚本.控件(Of CheckBox)(f, "换行符CheckBox").Checked = True
                                         对话框脚本.点击(f, "OK_Button")
                                     End Sub)
        主窗口._clearSeparatorMenu1.PerformClick()
        脚本.确认完成()
        Assert.Equal("批量清除分隔符", 标题)

        脚本 = New 对话框脚本().
            然后("表格工具_表格标题和制表", Sub(f)
                                         对话框脚本.控件(Of RadioButton)(f, "单位所在栏对齐_前部标题居中RadioButton").Checked = True
                                         对话框脚本.控件(Of CheckBox)(f, "表格_制表栏CheckBox").Checked = False
                                         对话框脚本.点击(f, "OK_Button")
                                     End Sub)
        主窗口._tableTitleTabMenu.PerformClick()
        脚本.确认完成()

        For Each 设置 In {SharedState.ClassSettings, 重新加载()}
            Assert.True(设置.C_企业化设置.分隔符处理_分节符)
            Assert.False(设置.C_企业化设置.分隔符处理_分页符)
            Assert.True(设置.C_企业化设置.分隔符处理_换行符)
            Assert.Equal("标题居中", 设置.C_表格与图形处理.表格单位对齐方式)
            Assert.False(设置.C_表格与图形处理.Bol_表格制表处理)
        Next
    End Sub

    <Fact>
    Public Sub 论文页眉页脚_关键字和页眉页脚开关存入设置()
        打开("正文")
        SharedState.ClassSettings.页眉页脚_第1章.页脚设置 = True
        Dim 章页脚 As Boolean
        Dim 脚本 = New 对话框脚本().
            然后("自动排版_论文通用页眉页脚处理", Sub(f)
                                             章页脚 = 对话框脚本.控件(Of CheckBox)(f, "第X章页脚_是否处理CheckBox").Checked
                                             对话框脚本.控件(Of TextBox)(f, "首部节1_关键字TextBox").Text = "摘要"
                                             对话框脚本.控件(Of CheckBox)(f, "首部节1页眉_是否处理CheckBox").Checked = True
                                             对话框脚本.控件(Of TextBox)(f, "第X章_关键字TextBox").Text = "第*章"
                                             对话框脚本.控件(Of CheckBox)(f, "尾部节6页脚_是否处理CheckBox").Checked = True
                                             对话框脚本.点击(f, "OK_Button")
                                         End Sub)
        主窗口._paperHeaderFooterMenu.PerformClick()
        脚本.确认完成()
        ' OK ran the section job (refused here: the server stand-in answers no rules)
        Assert.True(DirectCast(SharedState.ClassSettings.mController, Background.Controller).WaitIdle(20000))
        Assert.Contains(主窗口._gListView1.Items.Cast(Of ListViewItem)(), Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Any(Function(x) x.Text.Contains("■■错误0")))
        Assert.True(章页脚)
        With SharedState.ClassSettings
            Assert.Equal("摘要", .页眉页脚_首部节1.关键字)
            Assert.True(.页眉页脚_首部节1.页眉设置)
            Assert.Equal("第*章", .页眉页脚_第1章.关键字)
            Assert.Equal("第*章", .页眉页脚_第2到X章.关键字)
            Assert.True(.页眉页脚_非特定节尾部.页脚设置)
        End With
    End Sub

    <Fact>
    Public Sub 手动快速处理设置_默认特殊符号确定和取消()
        打开("正文")
        Global.My.MySettings.Default.VS_格式板_修复特殊符号4 = True
        Dim 脚本 = New 对话框脚本().
            然后("格式_手动快速处理设置", Sub(f)
                                        对话框脚本.控件(Of TabControl)(f, "TabControl1").SelectedIndex = 1
                                        对话框脚本.点击(f, "默认特殊符号Button")
                                        对话框脚本.控件(Of TextBox)(f, "格式板_修复特殊符号2ASCWTextBox").Text = "8230"
                                        对话框脚本.点击(f, "OK_Button")
                                    End Sub).
            然后("格式_手动快速处理设置", Sub(f)
                                        对话框脚本.控件(Of CheckBox)(f, "格式板_修复特殊符号3CheckBox").Checked = False
                                        对话框脚本.点击(f, "Cancel_Button")
                                    End Sub)
        点击(主窗口._quickBrowseBarButton)
        点击(主窗口._quickBrowseBarButton)
        脚本.确认完成()
        With Global.My.MySettings.Default
            Assert.False(.VS_格式板_修复特殊符号4)
            Assert.True(.VS_格式板_修复特殊符号3)
            Assert.Equal("8230", .VS_格式板_修复特殊符号2ASCW)
        End With
    End Sub

End Class

''' <summary>The progress sink the settings loaders report to; nothing is shown in these tests.</summary>
Friend Class 空控制器
    Implements Background.IController
    Public Property Running As Boolean = True Implements Background.IController.Running
    Public Sub Display(text As String) Implements Background.IController.Display
    End Sub
    Public Sub SetPercent(percent As Double) Implements Background.IController.SetPercent
    End Sub
    Public Sub 设置总完成量(text As String) Implements Background.IController.设置总完成量
    End Sub
    Public Sub Completed(cancelled As Boolean) Implements Background.IController.Completed
    End Sub
    Public Sub Failed(ex As Exception) Implements Background.IController.Failed
    End Sub
    Public Sub 排版ListView(ByRef 序号 As Integer, 项目 As String, 页码 As Object, 内容 As String, 说明 As String, Optional 结果 As String = "", Optional 图标 As Integer = 0, Optional 颜色 As Color = Nothing) Implements Background.IController.排版ListView
    End Sub
    Public Sub 段落ListView(ByRef 序号 As Integer, 项目 As String, 页码 As Object, 内容 As String, 说明 As String, 结果 As String, 颜色 As Color) Implements Background.IController.段落ListView
    End Sub
    Public Sub 表格ListView(ByRef 序号 As Integer, 项目 As String, 页码 As Object, 内容 As String, 说明 As String, 结果 As String, 图标 As Integer, 颜色 As Color) Implements Background.IController.表格ListView
    End Sub
    Public Sub ExcelListView(ByRef 序号 As Integer, 项目 As String, 位置 As Object, 图层 As String, 对象 As String, 结果 As String, 图标 As Integer, 颜色 As Color) Implements Background.IController.ExcelListView
    End Sub
    Public Sub 批量处理ListView(ByRef 序号 As Integer, 项目 As String, 序列 As String, 文件 As String, 结果 As String, 图标 As Integer, 颜色 As Color) Implements Background.IController.批量处理ListView
    End Sub
    Public Sub 后台控制主窗口(模式 As Integer, 显示 As Boolean, Optional 文本1 As String = "", Optional 文本2 As String = "", Optional 时间 As Integer = 0) Implements Background.IController.后台控制主窗口
    End Sub
End Class
