' Five button handlers, for custom extension slots 26 through 30, each follow the same path. Each
' one assigns its slot's entry from SharedState.ClassSettings to Public_当前使用的格式. It then passes
' the shared settings and SharedState.TextValue3 to a fresh WdFlySet.ClsStyle and mirrors the
' chosen entry onto the slot's checkbox. Public_当前使用的格式 is shared state, so the last button
' clicked decides which entry it holds for any later reader. The handlers differ only in the slot
' number of the button, settings entry and checkbox they use.
Imports App.Workspace

Namespace TelvaNix
Partial Public Class 格式_自定义标题
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slot 26 handler. The assignment comes first so that ClassSettings already holds entry 26 as
    ''' Public_当前使用的格式 when it is handed to the ClsStyle call below.
    ''' </summary>
    Private Sub ApplyCustomFormat26(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展26Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展26
        ' A new ClsStyle is created on every click and is not kept once the handler returns.
        Dim clsstyle As New WdFlySet.ClsStyle
        clsstyle.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
        With 自定义扩展26CheckBox
            .Font = SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
            .ForeColor = SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
            .Text = SharedState.ClassSettings.Public_当前使用的格式.Str_特征字符串
            ' The reset to Unchecked is needed because in WinForms Checked reads True while the
            ' box is Indeterminate, so assigning Checked = True would leave an earlier
            ' Indeterminate state in place.
            .CheckState = CheckState.Unchecked
            .Checked = SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
            ' Either flag overrides the plain checked state. For example, 是否处理 True with 模糊处理 True
            ' ends Indeterminate, while 是否处理 False with both flags False ends Unchecked.
            If SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then
                .CheckState = CheckState.Indeterminate
            End If
        End With
    End Sub


    ''' <summary>
    ''' Same order as slot 26, using the slot 27 button, entry and checkbox.
    ''' </summary>
    Private Sub ApplyCustomFormat27(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展27Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展27
        Dim clsstyle As New WdFlySet.ClsStyle
        clsstyle.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
        With 自定义扩展27CheckBox
            .Font = SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
            .ForeColor = SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
            .Text = SharedState.ClassSettings.Public_当前使用的格式.Str_特征字符串
            .CheckState = CheckState.Unchecked
            .Checked = SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
            If SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then
                .CheckState = CheckState.Indeterminate
            End If
        End With
    End Sub


    ''' <summary>
    ''' Slot 28 variant; only the button, settings entry and checkbox differ.
    ''' </summary>
    Private Sub ApplyCustomFormat28(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展28Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展28
        Dim clsstyle As New WdFlySet.ClsStyle
        clsstyle.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
        With 自定义扩展28CheckBox
            .Font = SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
            .ForeColor = SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
            .Text = SharedState.ClassSettings.Public_当前使用的格式.Str_特征字符串
            .CheckState = CheckState.Unchecked
            .Checked = SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
            If SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then
                .CheckState = CheckState.Indeterminate
            End If
        End With
    End Sub

    ''' <summary>
    ''' Slot 29 variant of the same select, style, then mirror sequence.
    ''' </summary>
    Private Sub ApplyCustomFormat29(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展29Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展29
        Dim clsstyle As New WdFlySet.ClsStyle
        clsstyle.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
        With 自定义扩展29CheckBox
            .Font = SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
            .ForeColor = SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
            .Text = SharedState.ClassSettings.Public_当前使用的格式.Str_特征字符串
            .CheckState = CheckState.Unchecked
            .Checked = SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
            If SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then
                .CheckState = CheckState.Indeterminate
            End If
        End With
    End Sub

    ''' <summary>
    ''' Slot 30 variant; after it runs, Public_当前使用的格式 stays on entry 30 until another handler
    ''' replaces it.
    ''' </summary>
    Private Sub ApplyCustomFormat30(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展30Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展30
        Dim clsstyle As New WdFlySet.ClsStyle
        clsstyle.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
        With 自定义扩展30CheckBox
            .Font = SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
            .ForeColor = SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
            .Text = SharedState.ClassSettings.Public_当前使用的格式.Str_特征字符串
            .CheckState = CheckState.Unchecked
            .Checked = SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
            If SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then
                .CheckState = CheckState.Indeterminate
            End If
        End With
    End Sub
End Class
End Namespace
