Imports App.Workspace
Imports TelvaNix

''' <summary>The main window's own jobs on the Word stand-in, started from their controls.</summary>
Public Class MainJobTests
    Inherits 程序测试

    <Fact>
    Public Sub Crop_by_the_amount_to_the_smallest_picture_and_refusals()
        Dim 文档 = 打开("图片{{pic 200 120}}{{pic 180 90}}", "单图{{pic 100 80}}")
        Dim 甲 = 文档.InlineShapes(1), 乙 = 文档.InlineShapes(2), 丙 = 文档.InlineShapes(3)
        文档.Paragraphs(1).Range.Select()
        主窗口.图形裁剪尺寸NumericUpDown.Value = 0.5D
        点击(主窗口._cropTopButton)
        Dim 量 = SharedState.ClassSettings.oWORD.CentimetersToPoints(0.5)
        Assert.Equal(量, 甲.PictureFormat.CropTop, 2)
        Assert.Equal(120 - 量, 甲.Height, 2)
        Assert.Equal(90 - 量, 乙.Height, 2)
        Assert.Equal(0.5F, Global.My.MySettings.Default.VS_格式快速设置_图形裁剪尺寸)
        Assert.False(SharedState.ClassSettings.Chk_Run)

        ' the smallest width is the reference of a left crop: the wider picture is cropped to it
        主窗口._cropBySmallRadio.Checked = True
        点击(主窗口._cropLeftButton)
        Assert.Equal(180.0F, 甲.Width, 2)
        Assert.Equal(20.0F, 甲.PictureFormat.CropLeft, 2)
        Assert.Equal(180.0F, 乙.Width, 2)

        ' one picture under the cursor cannot give a smallest one: refused, nothing cropped
        文档.Range(文档.Paragraphs(2).Range.Start, 文档.Paragraphs(2).Range.Start).Select()
        Using 应答 As New 消息框应答()
            点击(主窗口._cropBottomButton)
            Assert.Equal({"VB.Net提示您"}, 应答.标题.ToArray())
        End Using
        Assert.Equal(0.0F, 丙.PictureFormat.CropBottom)
        Assert.False(SharedState.ClassSettings.Chk_Run)

        ' a job already running (Chk_Run) refuses a second one
        主窗口._cropSingleRadio.Checked = True
        SharedState.ClassSettings.Chk_Run = True
        点击(主窗口._cropRightButton)
        Assert.Equal(100.0F, 丙.Width)
        Assert.True(SharedState.ClassSettings.Chk_Run)
    End Sub

    <Fact>
    Public Sub Border_applied_with_style_width_and_colour_then_cleared()
        Dim 文档 = 打开("图片{{pic 200 120}}")
        文档.Paragraphs(1).Range.Select()
        主窗口._shapeBorderStyleCombo.SelectedItem = "双线"
        Assert.DoesNotContain("1 磅", 主窗口.图形边框粗细ComboBox.Items.Cast(Of String))
        主窗口.图形边框粗细ComboBox.SelectedItem = "1.5 磅"
        主窗口._shapeBorderColorButton.BackColor = Color.Red
        点击(主窗口._shapeSetBorderButton)
        Dim 边框 = 文档.InlineShapes(1).Borders
        Assert.Equal(Word.WdLineStyle.wdLineStyleDouble, 边框.OutsideLineStyle)
        Assert.Equal(Word.WdLineWidth.wdLineWidth150pt, 边框.OutsideLineWidth)
        Assert.Equal(Word.WdColor.wdColorRed, 边框.OutsideColor)

        点击(主窗口._shapeDeleteBorderButton)
        Assert.Equal(Word.WdLineStyle.wdLineStyleNone, 文档.InlineShapes(1).Borders.OutsideLineStyle)
    End Sub

    <Fact>
    Public Sub Choice_tab_stops_only_for_a_licensed_user()
        Dim 文档 = 打开("1．下列正确的是", "A．甲" & vbTab & "B．乙" & vbTab & "C．丙" & vbTab & "D．丁", "说明文字")
        文档.Content.Select()
        主窗口._choiceAdjustTabTextBox.Text = "2#4.5"

        ' the unpaid user of the server stand-in is refused: nothing changes
        点击(主窗口._choiceAdjustTabButton)
        Assert.Equal(0, 文档.Paragraphs(2).TabStops.Count)

        SharedState.ClassSettings.C_用户.UserType = 2
        文档.Content.Select()
        点击(主窗口._choiceAdjustTabButton)
        Dim 制表位 = 文档.Paragraphs(2).TabStops
        Assert.Equal(2, 制表位.Count)
        Assert.Equal(SharedState.ClassSettings.oWORD.CentimetersToPoints(2), 制表位(1).Position, 2)
        Assert.Equal(SharedState.ClassSettings.oWORD.CentimetersToPoints(4.5), 制表位(2).Position, 2)
        Assert.Equal("A．甲" & vbTab & "B．乙" & vbTab & "C．丙" & vbTab & "D．丁" & vbCr, 文档.Paragraphs(2).Range.Text)
        Assert.Equal(0, 文档.Paragraphs(1).TabStops.Count)
        Assert.Equal(0, 文档.Paragraphs(3).TabStops.Count)
        Assert.Equal("制表位设置为：2#4.5", 主窗口.总进程ToolStripStatusLabel.Text)
        Assert.Equal("2#4.5", Global.My.MySettings.Default.VS_试卷_选择题调整段落制表位)
        Assert.False(SharedState.ClassSettings.Chk_Run)
    End Sub

    <Fact>
    Public Sub Preset_button_formats_the_selected_paragraph_in_the_chosen_mode()
        Dim 文档 = 打开("<header>页眉", "一、总则", "正文")
        文档.Range(0, 2).Font.Italic = True
        文档.Range(1, 2).Select()
        SharedState.ClassSettings.公文_中文一二三.Word_Font = New Word.Font With {.NameFarEast = "黑体", .Size = 16}
        主窗口._formatManualModeCombo.SelectedItem = WdFlySet.E_快速设置模式.清除模式
        点击(主窗口._officeChineseOneTwoThreeButton)
        Assert.Equal("黑体", 文档.Paragraphs(1).Range.Font.NameFarEast)
        Assert.Equal(16.0F, 文档.Paragraphs(1).Range.Font.Size)
        Assert.Equal(SharedState.ClassSettings.公文_中文一二三.Word_Paragraphs.Alignment, 文档.Paragraphs(1).Alignment)
        Assert.Equal(0, 文档.Range(1, 2).Font.Italic)
        Assert.NotEqual("黑体", 文档.Paragraphs(2).Range.Font.NameFarEast)

        ' a selection outside the main text is refused with its message
        Dim 页眉 = 文档.Sections(1).Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range
        页眉.Select()
        Using 应答 As New 消息框应答()
            点击(主窗口._officeChineseOneTwoThreeButton)
            Assert.Single(应答.标题)
        End Using
        Assert.NotEqual("黑体", 页眉.Font.NameFarEast)
    End Sub
End Class
