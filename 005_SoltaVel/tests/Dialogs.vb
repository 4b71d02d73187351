''' <summary>
''' Answers the option dialogs the tools open with ShowDialog: a timer running inside the dialog's
''' modal loop sets the controls the test names, then clicks the dialog's OK button.
''' </summary>
Friend Class 对话框应答
    Private ReadOnly 设置 As Action(Of Form)
    Private WithEvents 定时器 As New Timer With {.Interval = 50}
    Friend 已应答 As Boolean

    Friend Sub New(Optional ByVal 设置1 As Action(Of Form) = Nothing)
        设置 = 设置1
        定时器.Start()
    End Sub

    Private Sub 定时器_Tick(sender As Object, e As EventArgs) Handles 定时器.Tick
        For Each 窗体 As Form In Application.OpenForms
            If 窗体.Modal AndAlso 窗体.Visible Then
                定时器.Stop()
                If 设置 IsNot Nothing Then 设置(窗体)
                CType(窗体.Controls.Find("OK_Button", True)(0), Button).PerformClick()
                已应答 = True
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>The control of the given name on the dialog.</summary>
    Friend Shared Function 控件(Of T As Control)(ByVal 窗体 As Form, ByVal 名称 As String) As T
        Return CType(窗体.Controls.Find(名称, True)(0), T)
    End Function
End Class
