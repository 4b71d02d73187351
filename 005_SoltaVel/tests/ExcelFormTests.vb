Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' The two Excel forms as the main window opens them: 启动界面 with the shared settings, whose oXL is the
''' Excel the program's start made (CreateObject with OFFICE_STANDIN_EXCEL_FILES naming the test's workbook).
''' While the form is shown, a timer inside its modal loop works its controls, then clicks 退出.
''' </summary>
Public Class Excel窗体测试
    Implements IDisposable
    Private ReadOnly 目录 As String = Path.Combine(Path.GetTempPath(), "soltavel-xl-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly WFS As New WdFlySet.ClsSet
    Private Shared ReadOnly 设置 As Configuration.ApplicationSettingsBase = CType(GetType(SoltaVel.Tools).Assembly.GetType("SoltaVel.My.MySettings").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)

    Public Sub New()
        Dim 中文 As New Globalization.CultureInfo("zh-CN")
        Globalization.CultureInfo.DefaultThreadCurrentCulture = 中文
        Threading.Thread.CurrentThread.CurrentCulture = 中文
        Directory.CreateDirectory(目录)
        ' The forms' options as a first run leaves them.
        For Each 名称 In {"VT_行高列宽_行号表", "VT_行高列宽_行距表", "VT_行高列宽_列号表", "VT_行高列宽_列距表"}
            Dim 表 As New Specialized.StringCollection
            表.AddRange(Enumerable.Repeat("", 10).ToArray())
            设置(名称) = 表
        Next
        设置("VT_行高列宽_处理隐藏的行或列") = False
        设置("VT_行高列宽_行调整幅度磅") = 2D : 设置("VT_行高列宽_行调整幅度百分比") = 10D
        设置("VT_行高列宽_列调整幅度磅") = 2D : 设置("VT_行高列宽_列调整幅度百分比") = 10D
        设置("VT_行优先_空行合并到上一行") = True : 设置("VT_行优先_空行合并到下一行") = False : 设置("VT_行优先_空行不处理") = False
        设置("VT_列优先_空列合并到左侧") = True : 设置("VT_列优先_空列合并到右侧") = False : 设置("VT_列优先_空列不处理") = False
        For Each 名称 In {"VT_行优先_垂直居中", "VT_行优先_水平居中", "VT_行优先_所有框线", "VT_列优先_垂直居中", "VT_列优先_水平居中", "VT_列优先_所有框线"}
            设置(名称) = True
        Next
    End Sub

    ''' <summary>Writes the workbook (rows of tab-separated cells and the stand-in's sheet lines) and starts Excel on it.</summary>
    Private Function 打开(ParamArray 行 As String()) As Excel.Worksheet
        Dim 文件 = Path.Combine(目录, "book.txt")
        File.WriteAllLines(文件, 行, New Text.UTF8Encoding(False))
        Environment.SetEnvironmentVariable("OFFICE_STANDIN_EXCEL_FILES", 文件)
        WFS.oXL = CreateObject("Excel.Application")
        Return WFS.oXL.ActiveSheet
    End Function

    ''' <summary>Shows the form through its 启动界面 and works it: 操作 runs inside the modal loop, then 退出 is clicked.
    ''' A message box that the form shows meanwhile is closed by a second timer (a timer does not tick again while
    ''' its own Tick runs), and fails the test unless 消息 collects its text.</summary>
    Private Shared Sub 操作窗体(打开窗体 As Action, 操作 As Action(Of Form), Optional 消息 As List(Of String) = Nothing)
        Dim 错误 As Exception = Nothing, 已操作 = False
        Dim 定时器 As New Timer With {.Interval = 50}, 消息框定时器 As New Timer With {.Interval = 50}
        AddHandler 消息框定时器.Tick, Sub()
                                       For Each 消息框 In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.GetType().Name.Contains("MessageBox")).ToList()
                                           Dim 内容 = CStr(消息框.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(消息框))
                                           If 消息 IsNot Nothing Then
                                               消息.Add(内容)
                                           ElseIf 错误 Is Nothing Then
                                               错误 = New Exception("窗体显示了消息框：" & 内容)
                                           End If
                                           消息框.Close()
                                       Next
                                   End Sub
        AddHandler 定时器.Tick, Sub()
                                 Dim 窗体 = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso f.GetType().Namespace = "SoltaVel")
                                 If 窗体 Is Nothing Then Exit Sub
                                 定时器.Stop()
                                 Try
                                     操作(窗体)
                                 Catch ex As Exception
                                     If 错误 Is Nothing Then 错误 = ex
                                 End Try
                                 已操作 = True
                                 控件(Of Button)(窗体, "Cancel_Button").PerformClick()
                             End Sub
        定时器.Start() : 消息框定时器.Start()
        Try
            打开窗体()
        Finally
            定时器.Dispose() : 消息框定时器.Dispose()
        End Try
        If 错误 IsNot Nothing Then Throw New Exception("窗体操作失败", 错误)
        Assert.True(已操作)
    End Sub

    Private Shared Function 控件(Of T As Control)(窗体 As Form, 名称 As String) As T
        Return CType(窗体.Controls.Find(名称, True)(0), T)
    End Function

    Private Shared Sub 点(窗体 As Form, 名称 As String)
        控件(Of Button)(窗体, 名称).PerformClick()
    End Sub

    ''' <summary>Clicks an item of the list's right-click menu.</summary>
    Private Shared Sub 菜单(窗体 As Form, 列表 As String, 项 As String)
        控件(Of ComboBox)(窗体, 列表).ContextMenuStrip.Items(项).PerformClick()
    End Sub

    Private Shared Function 文本(窗体 As Form, 名称 As String) As String
        Return 窗体.Controls.Find(名称, True)(0).Text
    End Function

    Private Shared Sub 设幅度(窗体 As Form, 单位 As String, 幅度 As Decimal, 行或列 As String)
        控件(Of ComboBox)(窗体, 行或列 & "距单位ComboBox").Text = 单位
        控件(Of NumericUpDown)(窗体, 行或列 & "调整幅度NumericUpDown").Value = 幅度
    End Sub

    Private Function 合并区域(表 As Excel.Worksheet) As String()
        Dim 全部 = 表.UsedRange
        Return 全部.Cast(Of Excel.Range)().Where(Function(c) c.MergeCells = True AndAlso c.MergeArea.Row = c.Row AndAlso c.MergeArea.Column = c.Column).
            Select(Function(c) c.MergeArea.Address(False, False)).OrderBy(Function(a) a, StringComparer.Ordinal).ToArray()
    End Function

    <Fact>
    Public Sub 调整行高列宽_选中的行按磅加高再按百分比减小_隐藏行不动()
        Dim 表 = 打开("甲" & vbTab & "乙", "1", "2", "3", "4", "<row 3 height=0>", "<select A2:B4>")
        操作窗体(Sub() Call New SoltaVel.Form_Excel调整行高列宽().启动界面(WFS),
                 Sub(f)
                     Assert.Equal("$A$2:$B$4", 文本(f, "选中地址TextBox"))
                     Assert.Equal({"2:4", "3", "A:B", "2"}, {文本(f, "行号表ComboBox"), 文本(f, "选中行数TextBox"), 文本(f, "列号表ComboBox"), 文本(f, "选中列数TextBox")})
                     设幅度(f, "磅", 3, "行")
                     点(f, "加行距Button")
                     Assert.Equal({13.5, 16.5, 0, 16.5, 13.5}, {1, 2, 3, 4, 5}.Select(Function(r) CDbl(表.Rows(r).RowHeight)).ToArray())
                     设幅度(f, "%", 10, "行")
                     点(f, "减行距Button")
                     Assert.Equal(14.85, CDbl(表.Rows(2).RowHeight), 3)
                     Assert.Equal(0.0, CDbl(表.Rows(3).RowHeight))
                     Assert.Equal({"0", "14.85"}, {文本(f, "最小行高TextBox"), 文本(f, "最大行高TextBox")})
                 End Sub)
        ' 退出 keeps the unit's step for the next time.
        Assert.Equal(10D, CDec(设置("VT_行高列宽_行调整幅度百分比")))
        Assert.Equal("%", CStr(设置("VT_行高列宽_行调整单位")))
    End Sub

    <Fact>
    Public Sub 调整行高列宽_两个区域的列按列表设宽_提取_均布_按百分比加宽()
        Dim 表 = 打开("a" & vbTab & "b" & vbTab & "c" & vbTab & "d" & vbTab & "e", "<select B1:C2,E1:E2>")
        操作窗体(Sub() Call New SoltaVel.Form_Excel调整行高列宽().启动界面(WFS),
                 Sub(f)
                     Assert.Equal({"B:C;E", "3"}, {文本(f, "列号表ComboBox"), 文本(f, "选中列数TextBox")})
                     控件(Of ComboBox)(f, "列距表ComboBox").Text = "10;20"
                     点(f, "调列距Button")
                     Assert.Equal({8.38, 10, 20, 8.38, 10}, {"A", "B", "C", "D", "E"}.Select(Function(c) CDbl(表.Columns(c).ColumnWidth)).ToArray())
                     控件(Of ComboBox)(f, "列距表ComboBox").Text = ""
                     点(f, "提取列距Button")
                     Assert.Equal({"10;20;10", "10", "20"}, {文本(f, "列距表ComboBox"), 文本(f, "最小列宽TextBox"), 文本(f, "最大列宽TextBox")})
                     点(f, "均布列距Button")
                     Assert.Equal(40 / 3, CDbl(表.Columns("C").ColumnWidth), 3)
                     设幅度(f, "%", 30, "列")
                     点(f, "加列距Button")
                     Assert.Equal(40 / 3 * 1.3, CDbl(表.Columns("E").ColumnWidth), 3)
                     Assert.Equal(8.38, CDbl(表.Columns("D").ColumnWidth))
                 End Sub)
    End Sub

    <Fact>
    Public Sub 调整行高列宽_列号表末尾多一个分号_均布列距按列数平分()
        Dim 表 = 打开("a" & vbTab & "b" & vbTab & "c", "<column 2 width=10>", "<column 3 width=20>", "<select B1:C1>")
        操作窗体(Sub() Call New SoltaVel.Form_Excel调整行高列宽().启动界面(WFS),
                 Sub(f)
                     控件(Of ComboBox)(f, "列号表ComboBox").Text = "B;C;"
                     点(f, "均布列距Button")
                     Assert.Equal({15.0, 15.0}, {"B", "C"}.Select(Function(c) CDbl(表.Columns(c).ColumnWidth)).ToArray())
                 End Sub)
    End Sub

    <Fact>
    Public Sub 调整行高列宽_右键保存和清空列表_再次打开时列表来自设置()
        打开("x", "<select A1>")
        操作窗体(Sub() Call New SoltaVel.Form_Excel调整行高列宽().启动界面(WFS),
                 Sub(f)
                     控件(Of ComboBox)(f, "行号表ComboBox").Text = "1:3;5"
                     菜单(f, "行号表ComboBox", "保存行号ToolStripMenuItem")
                     控件(Of ComboBox)(f, "行号表ComboBox").Text = "7"
                     菜单(f, "行号表ComboBox", "保存行号ToolStripMenuItem")
                     菜单(f, "列距表ComboBox", "清空列距ToolStripMenuItem")
                 End Sub)
        Dim 行号表 = CType(设置("VT_行高列宽_行号表"), Specialized.StringCollection)
        Assert.Equal({"7", "1:3;5", ""}, {行号表(0), 行号表(1), 行号表(2)})
        Assert.Equal(Enumerable.Range(11, 10).Select(Function(i) CStr(i)), CType(设置("VT_行高列宽_列距表"), Specialized.StringCollection).Cast(Of String)())
        操作窗体(Sub() Call New SoltaVel.Form_Excel调整行高列宽().启动界面(WFS),
                 Sub(f) Assert.Equal({"7", "1:3;5"}, 控件(Of ComboBox)(f, "行号表ComboBox").Items.Cast(Of Object)().Take(2).Select(Function(i) CStr(i))))
    End Sub

    <Fact>
    Public Sub 合并单元批量处理_行合并优先_两个区域_再分解()
        Dim 表 = 打开("项目" & vbTab & vbTab & vbTab & "数量" & vbTab,
                      "名称" & vbTab & "规格" & vbTab & "单位" & vbTab & "计划" & vbTab & "实际",
                      "", "", "",
                      vbTab & "合计" & vbTab,
                      "<pagebreak column 4>", "<select A1:E3,A6:C6>")
        操作窗体(Sub() Call New SoltaVel.Form_Excel合并单元批量处理().启动界面(WFS),
                 Sub(f)
                     Assert.Equal({"$A$1:$E$3,$A$6:$C$6 共:18单元", "A列_1", "C列_3"}, {文本(f, "选中地址TextBox"), 文本(f, "开始列号ComboBox"), 文本(f, "结束列号ComboBox")})
                     点(f, "行合并优先批量合并选中单元Button")
                     Assert.Equal({"A1:C1", "A2:A3", "A6:C6", "B2:B3", "C2:C3", "D1:E1", "D2:D3", "E2:E3"}, 合并区域(表))
                     Assert.Equal({"项目", "数量", "合计"}, {CStr(表.Range("A1").Value), CStr(表.Range("D1").Value), CStr(表.Range("A6").Value)})
                     Assert.Equal(CInt(Excel.XlHAlign.xlHAlignCenter), CInt(表.Range("A1:E3").HorizontalAlignment))
                     Assert.Equal(CInt(Excel.XlLineStyle.xlContinuous), CInt(表.Range("C2").Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle))
                     Assert.Equal(CInt(Excel.XlLineStyle.xlContinuous), CInt(表.Range("A3").Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle))
                     Assert.Equal(CInt(Excel.XlLineStyle.xlLineStyleNone), CInt(表.Range("A5").Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle))
                     表.Range("A1:B2").Select()
                     点(f, "行合并优先批量分解合并单元Button")
                     Assert.Equal({"A6:C6", "C2:C3", "D1:E1", "D2:D3", "E2:E3"}, 合并区域(表))
                     控件(Of RadioButton)(f, "空行不处理RadioButton").Checked = True
                 End Sub)
        Assert.True(CBool(设置("VT_行优先_空行不处理")))
        Assert.False(CBool(设置("VT_行优先_空行合并到上一行")))
    End Sub

    <Fact>
    Public Sub 合并单元批量处理_列合并优先_两个区域_空列并入左侧_复制到同样大小的区域()
        Dim 表 = 打开("甲" & vbTab & vbTab, vbTab & vbTab & "丙", "乙", "", "<select A1:A4,C1:D4>")
        操作窗体(Sub() Call New SoltaVel.Form_Excel合并单元批量处理().启动界面(WFS),
                 Sub(f)
                     控件(Of TabControl)(f, "行或列合并单元处理TabControl").SelectedIndex = 1
                     点(f, "列合并优先批量合并选中单元Button")
                     Assert.Equal({"A1:A2", "A3:A4", "C1:D4"}, 合并区域(表))
                     Assert.Equal(CInt(Excel.XlVAlign.xlVAlignCenter), CInt(表.Range("C1").VerticalAlignment))
                     表.Range("A1:A4").Select()
                     Environment.SetEnvironmentVariable("OFFICE_STANDIN_EXCEL_INPUTBOX", "F1:F4")
                     点(f, "列合并优先手工复制合并单元Button")
                     Assert.Equal({"A1:A2", "A3:A4", "C1:D4", "F1:F2", "F3:F4"}, 合并区域(表))
                     Assert.Equal({"甲", "乙"}, {CStr(表.Range("F1").Value), CStr(表.Range("F3").Value)})
                 End Sub)
    End Sub

    <Fact>
    Public Sub 合并单元批量处理_超过256个单元时不合并并提示()
        Dim 表 = 打开("甲", "<select A1:P17>")
        Dim 消息 As New List(Of String)
        操作窗体(Sub() Call New SoltaVel.Form_Excel合并单元批量处理().启动界面(WFS),
                 Sub(f) 点(f, "行合并优先批量合并选中单元Button"), 消息)
        Assert.Empty(合并区域(表))
        Assert.Contains(消息, Function(m) m.Contains("256"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WFS.oXL?.Quit()
        Environment.SetEnvironmentVariable("OFFICE_STANDIN_EXCEL_FILES", Nothing)
        Environment.SetEnvironmentVariable("OFFICE_STANDIN_EXCEL_INPUTBOX", Nothing)
        Try
            Directory.Delete(目录, True)
        Catch
        End Try
    End Sub
End Class
