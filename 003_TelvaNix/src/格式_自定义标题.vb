Imports App.Workspace
Namespace TelvaNix
Partial Public Class 格式_自定义标题
    Inherits Form

    ''' <summary>
    ''' Extensions 5 through 11 have a button and no preview box: each opens the font and paragraph
    ''' dialog on its own preset, as 12–30 do.
    ''' </summary>
    Private Sub SelectFormat5(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展5Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展5
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
    End Sub
    Private Sub SelectFormat6(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展6Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展6
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
    End Sub
    Private Sub SelectFormat7(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展7Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展7
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
    End Sub
    Private Sub SelectFormat8(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展8Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展8
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
    End Sub
    Private Sub SelectFormat9(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展9Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展9
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
    End Sub
    Private Sub SelectFormat10(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展10Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展10
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
    End Sub
    Private Sub SelectFormat11(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展11Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展11
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
    End Sub

End Class
End Namespace
