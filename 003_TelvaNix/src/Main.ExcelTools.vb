Imports App.Workspace

Namespace TelvaNix

    Partial Class Main

        ''' <summary>The Excel tab's tools menu: Excel to AutoCAD through Form_CAD.</summary>
        Private Sub InitializeExcelTools()
            Me._excelToCadMenu = New System.Windows.Forms.ToolStripMenuItem With {.Name = "_excelToCadMenu", .Text = "Excel转CAD"}
            Me._excelToolsDropDown.DropDownItems.Add(Me._excelToCadMenu)
            AddHandler Me._excelToCadMenu.Click, AddressOf ExcelToCad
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
