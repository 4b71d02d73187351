Namespace TelvaNix
Partial Class 自动排版_段落排版
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Before the parameters are saved: the paragraph texts that the dialog shows for the current
    ''' position and selection are cleared.
    ''' </summary>
    Private Sub 清零()
        _currentParagraphTextBox.Text = ""
        限于选定区域段落内容TextBox.Text = ""
    End Sub

    ''' <summary>
    ''' The part, chapter and section marks and the body text: each opens the font and paragraph
    ''' dialog on its preset, as the level buttons do, and its box then shows the preset.
    ''' </summary>
    Private Sub OnChinesePartClick(ByVal sender As Object, ByVal e As EventArgs) Handles _chinesePartButton.Click
        显示格式(App.Workspace.SharedState.ClassSettings.中文_第X篇, 中文_第X篇CheckBox)
    End Sub
    Private Sub OnChineseChapterClick(ByVal sender As Object, ByVal e As EventArgs) Handles _chineseChapterButton.Click
        显示格式(App.Workspace.SharedState.ClassSettings.中文_第X章, 中文_第X章CheckBox)
    End Sub
    Private Sub OnChineseSectionClick(ByVal sender As Object, ByVal e As EventArgs) Handles _chineseSectionButton.Click
        显示格式(App.Workspace.SharedState.ClassSettings.中文_第X节, 中文_第X节CheckBox)
    End Sub
    Private Sub OnBodyTextClick(ByVal sender As Object, ByVal e As EventArgs) Handles 正文文本Button.Click
        显示格式(App.Workspace.SharedState.ClassSettings.正文处理, Nothing)
    End Sub

    Private Sub 显示格式(ByVal 格式 As WdFlySet.Struct_自定义格式, ByVal TPh As CheckBox)
        With App.Workspace.SharedState.ClassSettings
            .Public_当前使用的格式 = 格式
            Dim a = New WdFlySet.ClsStyle
            a.字体和段落格式(App.Workspace.SharedState.ClassSettings, App.Workspace.SharedState.TextValue3)
            If TPh Is Nothing Then Exit Sub
            TPh.Font = .Public_当前使用的格式.Font_中文字体
            TPh.ForeColor = .Public_当前使用的格式.Color_颜色
            TPh.CheckState = CheckState.Unchecked
            TPh.Checked = .Public_当前使用的格式.Boolean_是否处理
            If .Public_当前使用的格式.Boolean_忽略处理 Or .Public_当前使用的格式.Boolean_模糊处理 Then TPh.CheckState = CheckState.Indeterminate
        End With
    End Sub

    Private Sub OnBatchEditClick(ByVal sender As Object, ByVal e As EventArgs) Handles _batchEditMenuItem.Click
        Dim 框 = New 格式_批量设置
        框.ShowDialog()
        框.Dispose()
    End Sub

    Private Sub OnExitClick(ByVal sender As Object, ByVal e As EventArgs) Handles _exitToolButton.Click
        Me.Close()
    End Sub

End Class
End Namespace
