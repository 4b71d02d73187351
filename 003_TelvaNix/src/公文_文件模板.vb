Imports App.Workspace
Namespace TelvaNix
Partial Class 公文_文件模板
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each button makes its official-document preset (the field of ClsSet that the button names) the
    ''' current format and opens the font and paragraph dialog on it, as the custom heading buttons do;
    ''' its box, where there is one, then shows the preset's font, colour, feature text and state.
    ''' </summary>
    Private Sub 公文预设Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        公文_正文文本Button.Click, 公文_密级Button.Click, 公文_发文机关Button.Click, 公文_文件标题Button.Click,
        公文_主送单位Button.Click, 公文_摘要Button.Click,
        公文_中文一二三Button.Click, 公文_数字123Button.Click, 公文_数字括号123Button.Click, 公文_附件目录Button.Click
        Dim 预设 As String = CType(sender, Button).Name.Replace("Button", "")
        预设格式对话框.打开预设(预设)
        Dim 框 = Controls.Find(预设 & "CheckBox", True)
        If 框.Length > 0 Then 显示格式(CType(框(0), CheckBox))
    End Sub

    Private Sub 显示格式(ByVal 框 As CheckBox)
        With 框
            .Font = SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
            .ForeColor = SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
            .Text = SharedState.ClassSettings.Public_当前使用的格式.Str_特征字符串
            .CheckState = CheckState.Unchecked
            .Checked = SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
            If SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or _
                SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then
                .CheckState = CheckState.Indeterminate
            End If
        End With
    End Sub

End Class
End Namespace
