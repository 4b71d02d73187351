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
