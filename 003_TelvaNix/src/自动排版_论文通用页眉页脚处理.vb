Imports App.Workspace
Namespace TelvaNix
Partial Public Class 自动排版_论文通用页眉页脚处理
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each row of the dialog (its keyword box, its header and footer boxes by name) and the ClsSet
    ''' header/footer settings it edits; the chapter row edits chapter 1 and chapters 2 onward, the
    ''' sixth front and closing rows the other front and closing sections.
    ''' </summary>
    Private Shared ReadOnly 节设置 As String(,) = {{"封面", "封面页眉", "封面页脚", "页眉页脚_封面"}, {"首部节1", "首部节1页眉", "首部节1页脚", "页眉页脚_首部节1"}, {"首部节2", "首部节2页眉", "首部节2页脚", "页眉页脚_首部节2"}, {"首部节3", "首部节3页眉", "首部节3页脚", "页眉页脚_首部节3"}, {"首部节4", "首部节4页眉", "首部节4页脚", "页眉页脚_首部节4"}, {"首部节5", "首部节5页眉", "首部节5页脚", "页眉页脚_首部节5"}, {"首部节6", "首部节6页眉", "首部节6页脚", "页眉页脚_非特定节前部"}, {"第X章", "第X章页眉", "第X章页脚", "页眉页脚_第1章,页眉页脚_第2到X章"}, {"尾部节1", "尾部节1页眉", "尾部节1页脚", "页眉页脚_尾部节1"}, {"尾部节2", "尾部节2页眉", "尾部节2页脚", "页眉页脚_尾部节2"}, {"尾部节3", "尾部节3页眉", "尾部节3页脚", "页眉页脚_尾部节3"}, {"尾部节4", "尾部节4页眉", "尾部节4页脚", "页眉页脚_尾部节4"}, {"尾部节5", "尾部节5页眉", "尾部节5页脚", "页眉页脚_尾部节5"}, {"尾部节6", "尾部节6页眉", "尾部节6页脚", "页眉页脚_非特定节尾部"}}

    Private Sub 自动排版_论文通用页眉页脚处理_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        For i = 0 To 节设置.GetUpperBound(0)
            Dim 设置 As WdFlySet.Struct_页眉页脚 = GetType(WdFlySet.ClsSet).GetField(节设置(i, 3).Split(","c)(0)).GetValue(SharedState.ClassSettings)
            Controls.Find(节设置(i, 0) & "_关键字TextBox", True)(0).Text = 设置.关键字
            CType(Controls.Find(节设置(i, 1) & "_是否处理CheckBox", True)(0), CheckBox).Checked = 设置.页眉设置
            CType(Controls.Find(节设置(i, 2) & "_是否处理CheckBox", True)(0), CheckBox).Checked = 设置.页脚设置
        Next
    End Sub

    ''' <summary>Stores the rows in the settings; the caller then runs the section header job.</summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        For i = 0 To 节设置.GetUpperBound(0)
            For Each 名称 In 节设置(i, 3).Split(","c)
                Dim 字段 = GetType(WdFlySet.ClsSet).GetField(名称)
                Dim 设置 As WdFlySet.Struct_页眉页脚 = 字段.GetValue(SharedState.ClassSettings)
                设置.关键字 = Controls.Find(节设置(i, 0) & "_关键字TextBox", True)(0).Text
                设置.页眉设置 = CType(Controls.Find(节设置(i, 1) & "_是否处理CheckBox", True)(0), CheckBox).Checked
                设置.页脚设置 = CType(Controls.Find(节设置(i, 2) & "_是否处理CheckBox", True)(0), CheckBox).Checked
                字段.SetValue(SharedState.ClassSettings, 设置)
            Next
        Next
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

End Class
End Namespace
