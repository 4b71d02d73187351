Imports Autodesk.AutoCAD.Interop
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' Excel to AutoCAD as the main window runs it: the shared settings hold the Excel stand-in (oXL) with the
''' test's workbook, SoltaVel's settings are as Form_CAD leaves them, and CAD.Init_Excel转CAD draws into a fresh drawing
''' of the running AutoCAD stand-in, which the test reads back from the list the drawing writes.
''' </summary>
Public Class CadTests
    Implements IDisposable
    Private ReadOnly 目录 As String = Path.Combine(Path.GetTempPath(), "soltavel-cad-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly WFS As New WdFlySet.ClsSet
    Private ReadOnly 记录 As New 记录控制器
    Private ReadOnly 工具 As New SoltaVel.CAD
    Private ReadOnly 图纸 As AcadDocument
    Private Shared ReadOnly 设置 As Configuration.ApplicationSettingsBase = CType(GetType(SoltaVel.CAD).Assembly.GetType("SoltaVel.My.MySettings").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)

    Public Sub New()
        Dim 中文 As New Globalization.CultureInfo("zh-CN")
        Globalization.CultureInfo.DefaultThreadCurrentCulture = 中文
        Threading.Thread.CurrentThread.CurrentCulture = 中文
        Directory.CreateDirectory(目录)
        Environment.SetEnvironmentVariable("AUTOCAD_STANDIN_FOLDER", 目录)
        Environment.SetEnvironmentVariable("OFFICE_STANDIN_EXCEL_FILES", Nothing)
        Dim 运行的CAD As AcadApplication = GetObject(, "AutoCAD.Application")
        图纸 = 运行的CAD.Documents.Add()
        WFS.oXL = New Excel.Application
        WFS.mController = 记录
        设置.Reset()
        设置("CAD_输出比例") = 1D : 设置("CAD_输出坐标X") = 0D : 设置("CAD_输出坐标Y") = 0D
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WFS.oXL.Quit()
        Try
            Directory.Delete(目录, True)
        Catch
        End Try
    End Sub

    ''' <summary>The lines of the drawing's list that start with the kind given (AcDbPolyline, AcDbMText, layer, ...).</summary>
    Private Function 图元(种类 As String) As List(Of String)
        Dim 文件 = Path.Combine(目录, 图纸.Name & ".txt")
        If Not File.Exists(文件) Then Return New List(Of String)
        Return File.ReadAllLines(文件).Where(Function(l) l.StartsWith(种类 & " ")).ToList()
    End Function

    ''' <summary>A workbook file of the lines given, opened; its active sheet.</summary>
    Private Function 工作簿(ParamArray 行 As String()) As Excel.Worksheet
        Dim 文件 = Path.Combine(目录, "book.txt")
        File.WriteAllLines(文件, 行)
        Return WFS.oXL.Workbooks.Open(文件).ActiveSheet
    End Function

    ''' <summary>A workbook: title 标题 merged over A1:B1, filled yellow and centred; 1 and 2 in A2:B2; thin borders round all, B2's bottom dashed.</summary>
    Private Function 表格() As Excel.Worksheet
        Dim 表 = WFS.oXL.Workbooks.Add().ActiveSheet
        表.Range("A1").Value = "标题"
        表.Range("A2").Value = 1
        表.Range("B2").Value = 2
        With 表.Range("A1:B1")
            .Merge()
            .Interior.Color = RGB(255, 255, 0)
            .Interior.ColorIndex = 6
            .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
            .VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
        End With
        表.Range("A1:B2").Borders.LineStyle = Excel.XlLineStyle.xlContinuous
        表.Range("A1:B2").Borders.Weight = Excel.XlBorderWeight.xlThin
        表.Range("B2").Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Excel.XlLineStyle.xlDash
        Return 表
    End Function

    <Fact>
    Public Sub 表格画入图纸_边框填充合并与文字按比例和偏移()
        表格()
        设置("CAD_转化Excel表格") = True : 设置("CAD_限于选定区域") = False
        设置("CAD_输出比例") = 2D : 设置("CAD_输出坐标X") = 100D : 设置("CAD_输出坐标Y") = 50D
        设置("CAD_短划线_图层开启") = False

        工具.Init_Excel转CAD(WFS)

        Dim 线 = 图元("AcDbPolyline")
        ' The merged title A1:B1 is one cell 2 × 50.28 wide and 13.5 high, scaled 2 and moved by (100, 50).
        Assert.Contains(线, Function(l) l.Contains("layer=Excel_实线 linetype=ByLayer lineweight=25 ltscale=20") AndAlso l.EndsWith("points=(100,50) (301.12,50)"))
        Assert.Contains(线, Function(l) l.EndsWith("points=(100,23) (301.12,23)"))
        ' B2's dashed bottom: with the dash layer off, the line itself takes the dashed line type.
        Assert.Contains(线, Function(l) l.Contains("layer=0 linetype=HIDDEN lineweight=25 ltscale=20") AndAlso l.EndsWith("points=(200.56,-4) (301.12,-4)"))
        Assert.Equal(9, 线.Count)
        Dim 填充 = Assert.Single(图元("AcDbSolid"))
        Assert.Contains("layer=Excel_单元格", 填充)
        Assert.Contains("color=RGB(255,255,0) points=(100.125,49.875) (100.125,23.125) (300.995,49.875) (300.995,23.125)", 填充)
        ' The title is centred in its cell (box centre at the cell's centre, 200.56, 36.5), at (11 - 3) × 2 high.
        Dim 文字 = 图元("AcDbMText")
        Assert.Equal(3, 文字.Count)
        Assert.Contains(文字, Function(l) l.Contains("attachment=MiddleCenter width=201.12 height=16 style=SongTi box=(184.56,28.5)-(216.56,44.5) text=""标题"""))
        ' 1 and 2 keep Excel's default alignment, bottom left, and sit the padding (a quarter of the height) inside the cell.
        Assert.Contains(文字, Function(l) l.Contains("layer=Excel_单元格") AndAlso l.Contains("attachment=BottomLeft") AndAlso l.Contains("box=(104,0)-(112,16) text=""1"""))
        ' The drawing got the line types, text styles and layers the job uses.
        Assert.Equal(15, 图元("linetype").Count)
        Assert.Contains(图元("textstyle"), Function(l) l.StartsWith("textstyle SongTi font=""宋体"""))
        Assert.Contains(图元("layer"), Function(l) l = "layer Excel_短划线点 linetype=DASHDOT2 lineweight=25")
        Assert.Null(记录.失败)
    End Sub

    <Fact>
    Public Sub 限于选定区域_只画选中的单元格及其外边_或选中的图形()
        Dim 表 = 表格()
        表.Range("B2").Select()
        设置("CAD_转化Excel表格") = True : 设置("CAD_限于选定区域") = True

        工具.Init_Excel转CAD(WFS)

        Dim 文字 = Assert.Single(图元("AcDbMText"))
        Assert.Contains("text=""2""", 文字)
        ' Bottom and right of the cell, then the top and left edges of the selected area.
        Dim 线 = 图元("AcDbPolyline")
        Assert.Equal({"(50.28,-27) (100.56,-27)", "(100.56,-13.5) (100.56,-27)", "(50.28,-13.5) (100.56,-13.5)", "(50.28,-13.5) (50.28,-27)"}, 线.Select(Function(l) l.Substring(l.IndexOf("points=") + 7)).ToArray())

        ' Shapes of a workbook file that selects the oval of the two: only it is drawn (its fill and outline), and no cell again.
        工作簿("<shape Rectangle 10 60 40 20>", "<shape Oval 60 60 40 20 name=椭圆>", "<select shapes 椭圆>")
        设置("CAD_转化Excel表格") = False

        工具.Init_Excel转CAD(WFS)

        Assert.Single(图元("AcDbEllipse"))
        Assert.Single(图元("AcDbHatch"))
        Assert.Single(图元("AcDbMText"))
        Assert.Equal(4, 图元("AcDbPolyline").Count)
    End Sub

    <Fact>
    Public Sub 限于选定区域_选中的隐藏行之后的单元格照画()
        工作簿("a" & vbTab & "b", "c" & vbTab & "d", "e" & vbTab & "f", "<row 2 height=0>", "<select A1:B3>")
        设置("CAD_转化Excel表格") = True : 设置("CAD_限于选定区域") = True

        工具.Init_Excel转CAD(WFS)

        Dim 文字 = 图元("AcDbMText").Select(Function(l) l.Substring(l.IndexOf("text=") + 5)).ToArray()
        Assert.Equal({"""a""", """b""", """e""", """f"""}, 文字)
    End Sub

    <Fact>
    Public Sub 图形画入图纸_矩形椭圆箭头线文本框和组合()
        Dim 表 = 工作簿("<shape Rectangle 10 20 100 50>", "<shape Oval 150 20 80 40 fill=none>", "<shape line 10 150 110 100 line=1.5 end=Triangle>",
                       "<shape textbox 250 20 120 40 text=说明文字>", "<shape Rectangle 10 200 40 30 name=甲>", "<shape Rectangle 60 200 40 30 name=乙>",
                       "<shape group name=组合 items=甲,乙>", "<shape Mixed 10 250 100 50 end=Triangle>")
        设置("CAD_转化Excel表格") = False : 设置("CAD_限于选定区域") = False
        设置("CAD_输出比例") = 2D : 设置("CAD_输出坐标X") = 100D : 设置("CAD_输出坐标Y") = 50D

        工具.Init_Excel转CAD(WFS)

        ' Everything at scale 2, moved by (100, 50). Rectangle: a solid white hatch inside its closed outline, the outline
        ' on the solid-line layer.
        Dim 线 = 图元("AcDbPolyline")
        Dim 外框 = 线.Single(Function(l) l.EndsWith("closed=True points=(120,-90) (320,-90) (320,10) (120,10)"))
        Assert.Contains("layer=Excel_实线 linetype=ByLayer lineweight=25", 外框)
        Dim 句柄 = 外框.Split(" "c)(1).Substring(7)
        Assert.Contains(图元("AcDbHatch"), Function(l) l.Contains("color=RGB(255,255,255) pattern=solid") AndAlso l.EndsWith("loops=" & 句柄))
        ' Oval without fill: an ellipse only.
        Assert.Contains(图元("AcDbEllipse"), Function(l) l.Contains("layer=Excel_实线") AndAlso l.EndsWith("center=(480,-30) majoraxis=(80,0) ratio=0.5"))
        ' Line drawn up to the right with an end arrow: the line (1.5 pt → weight 50) runs from its start and is pulled
        ' back into a solid triangle whose tip is its end.
        Assert.Contains(线, Function(l) l.Contains("lineweight=50") AndAlso l.Contains("closed=False points=(120,-250) (3"))
        Assert.Contains(图元("AcDbSolid"), Function(l) l.Contains(" (320,-150) "))
        ' A line shape without nodes is drawn across its box from bottom right to top left, scaled and moved the same way,
        ' with its end arrow at the top left.
        Assert.Contains(线, Function(l) l.Contains("closed=False points=(320,-550) (1"))
        Assert.Contains(图元("AcDbSolid"), Function(l) l.Contains(" (120,-450) "))
        ' Text box: its fill, frame and text on the text-box layer.
        Assert.Contains(图元("AcDbMText"), Function(l) l.Contains("layer=Excel_文本框") AndAlso l.Contains("insertion=(604,6) attachment=TopLeft width=240 height=16") AndAlso l.EndsWith("text=""说明文字"""))
        ' The group's two rectangles are drawn, and the group is put back together on the sheet.
        Assert.Contains(线, Function(l) l.EndsWith("points=(120,-410) (200,-410) (200,-350) (120,-350)"))
        Assert.Contains(线, Function(l) l.EndsWith("points=(220,-410) (300,-410) (300,-350) (220,-350)"))
        Assert.Equal(6, 表.Shapes.Count)
        Assert.Equal(2, 表.Shapes.Item("组合").GroupItems.Count)
    End Sub

    <Fact>
    Public Sub 设置对话框_应用背景颜色_选定区域的表格答Retry()
        Dim 结果 As DialogResult
        Using 对话框 As New SoltaVel.Form_CAD
            Dim 应答 As New 对话框应答(
                Sub(窗体)
                    对话框应答.控件(Of LaMarvin.Windows.Forms.ColorPicker)(窗体, "ColorPicker_CAD背景颜色").Color = Color.FromArgb(30, 40, 50)
                    对话框应答.控件(Of LaMarvin.Windows.Forms.ColorPicker)(窗体, "ColorPicker_CAD鼠标颜色").Color = Color.FromArgb(200, 0, 0)
                    Dim 按钮 = 对话框应答.控件(Of Button)(窗体, "应用CAD背景颜色Button")
                    Dim 页 As Control = 按钮
                    Do Until TypeOf 页 Is TabPage : 页 = 页.Parent : Loop
                    CType(页.Parent, TabControl).SelectedTab = CType(页, TabPage)
                    按钮.PerformClick()
                    对话框应答.控件(Of RadioButton)(窗体, "转化Excel表格RadioButton").Checked = True
                    对话框应答.控件(Of CheckBox)(窗体, "限于选定区域CheckBox").Checked = True
                End Sub)
            结果 = 对话框.ShowDialog()
        End Using
        Dim 显示 = CType(GetObject(, "AutoCAD.Application"), AcadApplication).Preferences.Display
        Assert.Equal(RGB(30, 40, 50), 显示.GraphicsWinModelBackgrndColor)
        Assert.Equal(RGB(200, 0, 0), 显示.ModelCrosshairColor)
        Assert.Equal(DialogResult.Retry, 结果)
        Assert.True(设置("CAD_限于选定区域"))
        Assert.Equal(Color.FromArgb(30, 40, 50).ToArgb(), CType(设置("CAD_背景颜色"), Color).ToArgb())
    End Sub

    ''' <summary>Mono's Save wrote each string setting not yet set, and not yet in user.config, as "" (in user.config and in memory).
    ''' In a domain of its own with a user.config of the test's own, the settings start from the code's defaults.</summary>
    <Fact>
    Public Sub 设置保存后_未读的文字设置不变()
        Dim 原值 = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", 目录)
        Dim 域 = AppDomain.CreateDomain("设置", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            域.DoCallBack(AddressOf 保存后读出)
            Assert.Equal("Excel_单元格 25", 域.GetData("读出"))
        Finally
            AppDomain.Unload(域)
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", 原值)
        End Try
    End Sub

    Private Shared Sub 保存后读出()
        设置("CAD_输出比例") = 2D
        设置.Save() : 设置.Reload()
        AppDomain.CurrentDomain.SetData("读出", 设置("CAD_单元格_图层名称") & " " & 设置("CAD_标准边框线条宽度"))
    End Sub

    <Fact>
    Public Sub 没有打开的工作簿_提示后不画()
        设置("CAD_转化Excel表格") = True : 设置("CAD_限于选定区域") = False
        Dim 提示 As New 消息框应答

        工具.Init_Excel转CAD(WFS)

        Assert.True(提示.已关闭)
        图纸.Regen(Common.AcRegenType.acAllViewports)
        Assert.Empty(图元("AcDbPolyline"))
        Assert.Empty(图元("AcDbMText"))
    End Sub

End Class

''' <summary>Closes the message box the code shows (MsgBox) from inside its modal loop.</summary>
Friend Class 消息框应答
    Private WithEvents 定时器 As New Timer With {.Interval = 50}
    Friend 已关闭 As Boolean

    Friend Sub New()
        定时器.Start()
    End Sub

    Private Sub 定时器_Tick(sender As Object, e As EventArgs) Handles 定时器.Tick
        For Each 窗体 As Form In Application.OpenForms
            If 窗体.Visible AndAlso 窗体.Modal Then
                定时器.Stop()
                窗体.Close()
                已关闭 = True
                Exit Sub
            End If
        Next
    End Sub
End Class
