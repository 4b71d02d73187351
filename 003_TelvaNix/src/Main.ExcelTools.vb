Imports App.Workspace

Namespace TelvaNix

    Partial Class Main

        ''' <summary>The Excel tab's tools menu: row heights and column widths, batch merging of header cells, Excel to AutoCAD.</summary>
        Private Sub InitializeExcelTools()
            Me._excelToCadMenu = New System.Windows.Forms.ToolStripMenuItem With {.Name = "_excelToCadMenu", .Text = "Excel转CAD"}
            Me._excelToolsDropDown.DropDownItems.Add(Me._excelToCadMenu)
            AddHandler Me._excelToCadMenu.Click, AddressOf ExcelToCad
            Me._excelAdjustRowColMenu = New System.Windows.Forms.ToolStripMenuItem With {.Name = "_excelAdjustRowColMenu", .Text = "调整行高列宽"}
            Me._excelMergeCellsBatchMenu = New System.Windows.Forms.ToolStripMenuItem With {.Name = "_excelMergeCellsBatchMenu", .Text = "合并单元批量处理"}
            Me._excelToolsDropDown.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._excelAdjustRowColMenu, Me._excelMergeCellsBatchMenu})
            AddHandler Me._excelAdjustRowColMenu.Click, Sub() Call New SoltaVel.Form_Excel调整行高列宽().启动界面(SharedState.ClassSettings)
            AddHandler Me._excelMergeCellsBatchMenu.Click, Sub() Call New SoltaVel.Form_Excel合并单元批量处理().启动界面(SharedState.ClassSettings)
        End Sub

        ''' <summary>Form_CAD's OK (or Retry, for the selected range) draws the sheet into AutoCAD through the controller.</summary>
        Private Sub ExcelToCad(ByVal sender As Object, ByVal e As EventArgs)
            Using 对话框 As New SoltaVel.Form_CAD
                Dim 结果 = 对话框.ShowDialog(Me)
                If 结果 = DialogResult.OK OrElse 结果 = DialogResult.Retry Then
                    _backgroundController.Run(Sub(w) SharedState.CadTools.Init_Excel转CAD(SharedState.ClassSettings))
                End If
            End Using
        End Sub

    End Class

End Namespace
