Imports App.Workspace
Namespace TelvaNix
''' <summary>
''' The main window's controls that open dialogs, and what the main window does with their answers:
''' the paragraph layout parameters (save, load, extract, export by SharedState.ParamSaveMode), the
''' official-document presets, the format panel's special-symbol fix, the quick browse bar's
''' settings, the separator options, the
''' table title options and the thesis header/footer job.
''' </summary>
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>The extraction of formats from the document (Worker ApplyFormattingPasses).</summary>
    Partial Private Sub ExtractFormats()
    End Sub

    ''' <summary>The section header/footer job (Worker ProcessSectionHeaders).</summary>
    Partial Private Sub RunSectionHeaders()
    End Sub

    Private Sub InitializeDialogs()
        Me.参数设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem With {.Name = "参数设置ToolStripMenuItem", .Text = "参数设置"}
        Me._officeParamMenu = New System.Windows.Forms.ToolStripMenuItem With {.Name = "_officeParamMenu", .Text = "公文参数"}
        Me._settingsDropDown.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.参数设置ToolStripMenuItem, Me._officeParamMenu})
        Me._clearSeparatorMenu1 = New System.Windows.Forms.ToolStripMenuItem With {.Name = "_clearSeparatorMenu1", .Text = "清除分隔符"}
        Me._tableTitleTabMenu = New System.Windows.Forms.ToolStripMenuItem With {.Name = "_tableTitleTabMenu", .Text = "表格标题和制表"}
        Me._paperHeaderFooterMenu = New System.Windows.Forms.ToolStripMenuItem With {.Name = "_paperHeaderFooterMenu", .Text = "论文页眉页脚"}
        Me._stepDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._clearSeparatorMenu1, Me._tableTitleTabMenu, Me._paperHeaderFooterMenu})
        Me._formatPanelFixSymbolButton = New System.Windows.Forms.Button With {.Name = "_formatPanelFixSymbolButton", .Text = "修复特殊符号", .AutoSize = True}
        Me._formatPanelTableLayout.Controls.Add(Me._formatPanelFixSymbolButton)
        Me._quickBrowseBarButton = New System.Windows.Forms.Button With {.Name = "_quickBrowseBarButton", .Text = "快捷浏览条设置", .AutoSize = True}
        Me._quickLocateLayout.Controls.Add(Me._quickBrowseBarButton)
        Me._openFileDialogValue = New System.Windows.Forms.OpenFileDialog With {.Filter = "参数文件|*.db3"}
        Me._saveFileDialog = New System.Windows.Forms.SaveFileDialog With {.Filter = "参数文件|*.db3", .DefaultExt = "db3"}
    End Sub

    ''' <summary>
    ''' Opens the paragraph layout parameters. Its parameter menu closes it with Retry and names in
    ''' ParamSaveMode what to do: save the settings in the config .db3, load them from a parameter
    ''' file (and keep them in the config), extract them from the document, or export them to a file.
    ''' </summary>
    Private Sub 参数设置ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 参数设置ToolStripMenuItem.Click
        Dim 框 As New 自动排版_段落排版
        Dim 结果 = 框.ShowDialog(Me)
        框.Dispose()
        If 结果 <> DialogResult.Retry Then Exit Sub
        Select Case SharedState.ParamSaveMode
            Case WdFlySet.E_参数保存方式.保存
                SharedState.ClassSettings.DB3保存全部参数(SharedState.TextValue3)
            Case WdFlySet.E_参数保存方式.加载
                If _openFileDialogValue.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                SharedState.ClassSettings.DB3读取全部参数(_openFileDialogValue.FileName)
                SharedState.ClassSettings.DB3保存全部参数(SharedState.TextValue3)
            Case WdFlySet.E_参数保存方式.提取
                ExtractFormats()
            Case WdFlySet.E_参数保存方式.输出
                If _saveFileDialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
                SharedState.ClassSettings.DB3保存全部参数(_saveFileDialog.FileName)
        End Select
    End Sub

    Private Sub _officeParamMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _officeParamMenu.Click
        Dim 框 As New 公文_文件模板
        框.ShowDialog(Me)
        框.Dispose()
    End Sub

    Private Sub _formatPanelFixSymbolButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _formatPanelFixSymbolButton.Click
        Dim 框 As New 格式板_修复特殊符号
        框.ShowDialog(Me)
        框.Dispose()
    End Sub

    ''' <summary>
    ''' The settings of the manual tab's quick browse bar (格式_手动快速处理设置: its options are those of
    ''' WdFlySet's Struct_快捷浏览条定位方式) and of the special-symbol fix.
    ''' </summary>
    Private Sub _quickBrowseBarButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _quickBrowseBarButton.Click
        Dim 框 As New 格式_手动快速处理设置
        框.ShowDialog(Me)
        框.Dispose()
    End Sub

    ''' <summary>The separator options in their clearing form (the dialog's title and options follow the setting); OK runs the separator step on them, on its region.</summary>
    Private Sub _clearSeparatorMenu1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _clearSeparatorMenu1.Click
        My.Settings.VS_预处理_清除分隔符 = True
        Dim 框 As New 预处理_查找或清除分隔符
        Dim 结果 = 框.ShowDialog(Me)
        框.Dispose()
        If 结果 <> DialogResult.OK Then Exit Sub
        SharedState.ClassSettings.设置选择区域()
        运行命令(Sub(w) w.ClearSeparators(My.Settings.VS_预处理_清除分隔符))
    End Sub

    Private Sub _tableTitleTabMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _tableTitleTabMenu.Click
        Dim 框 As New 表格工具_表格标题和制表
        框.ShowDialog(Me)
        框.Dispose()
    End Sub

    ''' <summary>The thesis header/footer settings; OK runs the section header job on them.</summary>
    Private Sub _paperHeaderFooterMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _paperHeaderFooterMenu.Click
        Dim 框 As New 自动排版_论文通用页眉页脚处理
        Dim 结果 = 框.ShowDialog(Me)
        框.Dispose()
        If 结果 = DialogResult.OK Then RunSectionHeaders()
    End Sub

End Class
End Namespace
