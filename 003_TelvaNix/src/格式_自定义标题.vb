Imports App.Workspace
Namespace TelvaNix
Partial Public Class 格式_自定义标题
    Inherits Form

    ''' <summary>
    ''' Extensions 5 through 11 have a button and no preview box: each opens the font and paragraph
    ''' dialog on its own preset (the field of ClsSet that the button names), as 12–30 do.
    ''' </summary>
    Private Sub SelectFormat5To11(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        自定义扩展5Button.Click, 自定义扩展6Button.Click, 自定义扩展7Button.Click, 自定义扩展8Button.Click,
        自定义扩展9Button.Click, 自定义扩展10Button.Click, 自定义扩展11Button.Click
        预设格式对话框.打开预设(CType(sender, Button).Name.Replace("Button", ""))
    End Sub

End Class
End Namespace
