Imports App.Workspace

''' <summary>The Excel tab's tools menu on a workbook that the Excel stand-in opens: each item opens its form.</summary>
Public Class Excel菜单测试
    Inherits 程序测试

    <Fact>
    Public Sub Each_Excel_menu_opens_its_form_and_CAD_draws_the_sheet()
        Dim 工作簿 = Path.Combine(目录, "book.txt")
        File.WriteAllLines(工作簿, {"标题" & vbTab & "说明", "1" & vbTab & "2"}, New Text.UTF8Encoding(False))
        Environment.SetEnvironmentVariable("OFFICE_STANDIN_EXCEL_FILES", 工作簿)
        Environment.SetEnvironmentVariable("AUTOCAD_STANDIN_FOLDER", 目录)
        Try
            打开("正文")
            Dim 窗体名 As New List(Of String)
            Dim 定时器 As New Timer With {.Interval = 50}
            AddHandler 定时器.Tick, Sub()
                                     Dim 窗体 = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                     If 窗体 Is Nothing OrElse 窗体名.Contains(窗体.Name) Then Exit Sub
                                     窗体名.Add(窗体.Name)
                                     Dim 按钮 = If(TypeOf 窗体 Is SoltaVel.Form_CAD, "OK_Button", "Cancel_Button")
                                     CType(窗体.Controls.Find(按钮, True)(0), Button).PerformClick()
                                 End Sub
            定时器.Start()
            主窗口._excelAdjustRowColMenu.PerformClick()
            主窗口._excelMergeCellsBatchMenu.PerformClick()
            主窗口._excelToCadMenu.PerformClick()
            定时器.Dispose()
            Assert.Equal({"Form_Excel调整行高列宽", "Form_Excel合并单元批量处理", "Form_CAD"}, 窗体名.ToArray())
            Assert.True(CType(SharedState.ClassSettings.mController, Background.Controller).WaitIdle(20000))
            Assert.Contains(Directory.GetFiles(目录, "*.txt"), Function(f) File.ReadAllText(f).Contains("AcDbMText"))
        Finally
            SharedState.ClassSettings.oXL.Quit()
            Environment.SetEnvironmentVariable("OFFICE_STANDIN_EXCEL_FILES", Nothing)
        End Try
    End Sub

End Class
