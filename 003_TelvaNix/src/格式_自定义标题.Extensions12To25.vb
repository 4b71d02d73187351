' Handles the clicks on the buttons for custom extension formats 12 through 25; each handler makes
' one numbered format the current one, applies it and previews it. Every handler runs the same
' three steps in a fixed order. It points SharedState.ClassSettings.Public_当前使用的格式 at the matching
' 自定义扩展 format, then passes ClassSettings and SharedState.TextValue3 to a new WdFlySet.ClsStyle
' through 字体和段落格式, then repaints the checkbox with the same number from that current format. The
' current-format field lives in shared state, so a click here changes what any later code reading
' ClassSettings sees as the current format.
Imports App.Workspace
Namespace TelvaNix
Partial Public Class 格式_自定义标题
    Inherits Form

    ''' <summary>
    ''' Selects format 12 and previews it on 自定义扩展12CheckBox. The thirteen handlers below differ
    ''' from this one only in that number, so a change to these steps has to be repeated in all
    ''' fourteen. The button, the 自定义扩展 format and the checkbox must carry the same number, and
    ''' nothing here checks that they match.
    ''' </summary>
    Private Sub SelectFormat12(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展12Button.Click


        ' The selection is stored in ClassSettings before 字体和段落格式 is called, because that call is
        ' given only ClassSettings and TextValue3.
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展12
        Dim Cls As New WdFlySet.ClsStyle
        ' A new ClsStyle is created for each click and is not kept after the handler returns.
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)

        ' The checkbox is refreshed only after 字体和段落格式 returns, so it shows the current format as
        ' it stands after that call.
        With 自定义扩展12CheckBox
            ' The checkbox works as a preview: its text is the format's 特征字符串, drawn in the
            ' format's 中文字体 font and colour.
            .Font = SharedState.ClassSettings.Public_当前使用的格式.Font_中文字体
            .ForeColor = SharedState.ClassSettings.Public_当前使用的格式.Color_颜色
            .Text = SharedState.ClassSettings.Public_当前使用的格式.Str_特征字符串
            ' The reset to Unchecked is needed because a WinForms CheckBox reports Checked as True
            ' while it is Indeterminate. Without it, assigning Checked = True to a box left
            ' Indeterminate by an earlier click would change nothing, and the box would stay
            ' Indeterminate.
            .CheckState = CheckState.Unchecked
            ' Moves the state to Checked or Unchecked from 是否处理. For example, 是否处理 = True with
            ' both flags below False ends as Checked.
            .Checked = SharedState.ClassSettings.Public_当前使用的格式.Boolean_是否处理
            ' Either flag overrides the result above. 是否处理 = False with 模糊处理 = True ends as
            ' Indeterminate, and so does 是否处理 = True with 忽略处理 = True. Or evaluates both flags.
            If SharedState.ClassSettings.Public_当前使用的格式.Boolean_忽略处理 Or _
                SharedState.ClassSettings.Public_当前使用的格式.Boolean_模糊处理 Then
                .CheckState = CheckState.Indeterminate
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same steps as the format 12 handler, applied to 自定义扩展13 and 自定义扩展13CheckBox.
    ''' </summary>
    Private Sub SelectFormat13(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展13Button.Click


        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展13

        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)

        With 自定义扩展13CheckBox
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
    ''' <summary>
    ''' Same steps as the format 12 handler, applied to 自定义扩展14 and 自定义扩展14CheckBox.
    ''' </summary>
    Private Sub SelectFormat14(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展14Button.Click


        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展14

        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)

        With 自定义扩展14CheckBox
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
    ''' <summary>
    ''' Same steps as the format 12 handler, applied to 自定义扩展15 and 自定义扩展15CheckBox.
    ''' </summary>
    Private Sub SelectFormat15(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展15Button.Click


        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展15

        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)

        With 自定义扩展15CheckBox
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
    ''' <summary>
    ''' Same steps as the format 12 handler, applied to 自定义扩展16 and 自定义扩展16CheckBox. Only the
    ''' checkbox with the clicked number is repainted; the other numbered checkboxes keep whatever
    ''' they showed before.
    ''' </summary>
    Private Sub SelectFormat16(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展16Button.Click


        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展16

        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)

        With 自定义扩展16CheckBox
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
    ''' <summary>
    ''' Same steps as the format 12 handler, applied to 自定义扩展17 and 自定义扩展17CheckBox.
    ''' </summary>
    Private Sub SelectFormat17(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展17Button.Click


        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展17

        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)

        With 自定义扩展17CheckBox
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
    ''' <summary>
    ''' Same steps as the format 12 handler, applied to 自定义扩展18 and 自定义扩展18CheckBox.
    ''' </summary>
    Private Sub SelectFormat18(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展18Button.Click


        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展18

        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)

        With 自定义扩展18CheckBox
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
    ''' <summary>
    ''' Same steps as the format 12 handler, applied to 自定义扩展19 and 自定义扩展19CheckBox.
    ''' </summary>
    Private Sub SelectFormat19(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展19Button.Click


        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展19

        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)

        With 自定义扩展19CheckBox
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
    ''' <summary>
    ''' Same steps as the format 12 handler, applied to 自定义扩展20 and 自定义扩展20CheckBox. Each handler
    ''' overwrites Public_当前使用的格式, so after clicking 20 and then 14, the current format is 自定义扩展14.
    ''' </summary>
    Private Sub SelectFormat20(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展20Button.Click


        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展20

        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)

        With 自定义扩展20CheckBox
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
    ''' <summary>
    ''' Same steps as the format 12 handler, applied to 自定义扩展21 and 自定义扩展21CheckBox.
    ''' </summary>
    Private Sub SelectFormat21(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展21Button.Click


        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展21

        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)

        With 自定义扩展21CheckBox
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
    ''' <summary>
    ''' Same steps as the format 12 handler, applied to 自定义扩展22 and 自定义扩展22CheckBox.
    ''' </summary>
    Private Sub SelectFormat22(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展22Button.Click


        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展22

        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)

        With 自定义扩展22CheckBox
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
    ''' <summary>
    ''' Same steps as the format 12 handler, applied to 自定义扩展23 and 自定义扩展23CheckBox.
    ''' </summary>
    Private Sub SelectFormat23(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展23Button.Click


        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展23

        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)

        With 自定义扩展23CheckBox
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
    ''' <summary>
    ''' Same steps as the format 12 handler, applied to 自定义扩展24 and 自定义扩展24CheckBox.
    ''' </summary>
    Private Sub SelectFormat24(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展24Button.Click


        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展24

        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)

        With 自定义扩展24CheckBox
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
    ''' <summary>
    ''' Same steps as the format 12 handler, applied to 自定义扩展25 and 自定义扩展25CheckBox.
    ''' </summary>
    Private Sub SelectFormat25(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义扩展25Button.Click


        ' A second click on the same button assigns the same format again and calls 字体和段落格式 again;
        ' no check skips a selection that has not changed.
        SharedState.ClassSettings.Public_当前使用的格式 = SharedState.ClassSettings.自定义扩展25

        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)

        With 自定义扩展25CheckBox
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
