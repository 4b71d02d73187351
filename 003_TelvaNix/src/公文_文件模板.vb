Imports App.Workspace
Namespace TelvaNix
Partial Class 公文_文件模板
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each button makes its official-document preset the current format and opens the font and
    ''' paragraph dialog on it, as the custom heading buttons do; its box, where there is one, then
    ''' shows the preset's font, colour, feature text and state.
    ''' </summary>
    Private Sub 公文_正文文本Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 公文_正文文本Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.公文_正文文本
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
        显示格式(公文_正文文本CheckBox)
    End Sub
    Private Sub 公文_密级Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 公文_密级Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.公文_密级
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
        显示格式(公文_密级CheckBox)
    End Sub
    Private Sub 公文_发文机关Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 公文_发文机关Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.公文_发文机关
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
        显示格式(公文_发文机关CheckBox)
    End Sub
    Private Sub 公文_文件标题Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 公文_文件标题Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.公文_文件标题
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
        显示格式(公文_文件标题CheckBox)
    End Sub
    Private Sub 公文_主送单位Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 公文_主送单位Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.公文_主送单位
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
        显示格式(公文_主送单位CheckBox)
    End Sub
    Private Sub 公文_摘要Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 公文_摘要Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.公文_摘要
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
        显示格式(公文_摘要CheckBox)
    End Sub
    Private Sub 公文_中文一二三Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 公文_中文一二三Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.公文_中文一二三
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
        显示格式(公文_中文一二三CheckBox)
    End Sub
    Private Sub 公文_数字123Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 公文_数字123Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.公文_数字123
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
        显示格式(公文_数字123CheckBox)
    End Sub
    Private Sub 公文_数字括号123Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 公文_数字括号123Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.公文_数字括号123
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
    End Sub
    Private Sub 公文_附件目录Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 公文_附件目录Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.公文_附件目录
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
        显示格式(公文_附件目录CheckBox)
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
