Imports App.Workspace
Namespace TelvaNix
Partial Class 格式_页面设置
    Inherits System.Windows.Forms.Form

    ''' <summary>The boxes of each tab and the C_页面设置 field each shows (after the tab's prefix).</summary>
    Private Shared ReadOnly 框与字段 As String(,) = {{"纸张宽度", "纸张宽度"}, {"纸张高度", "纸张高度"}, {"上边距", "页面上边距"}, {"下边距", "页面下边距"}, {"左边距", "页面左边距"}, {"右边距", "页面右边距"}, {"页眉", "页眉边距"}, {"页脚", "页脚边距"}, {"装订线边距", "装订线边距"}, {"文档行网格", "文档行网格"}, {"文档字符网格", "文档字符网格"}, {"分栏间距", "分栏间距"}}

    Private Function 字段(ByVal 名称 As String) As System.Reflection.FieldInfo
        Return GetType(WdFlySet.Struct_页面设置).GetField(名称)
    End Function

    Private Sub 格式_页面设置_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim 设置 As ValueType = SharedState.ClassSettings.C_页面设置
        For Each 页 As TabPage In TabControl1.TabPages
            Dim 前缀 = 页.Text & "_"
            For i = 0 To 框与字段.GetUpperBound(0)
                Dim 框 = CType(Controls.Find(前缀 & 框与字段(i, 0) & "NumericUpDown", True)(0), NumericUpDown)
                框.Value = Math.Min(框.Maximum, Math.Max(框.Minimum, CDec(字段(前缀 & 框与字段(i, 1)).GetValue(设置))))
            Next
            For Each 名称 In {"使用页面设置", "使用文档行网格", "使用文档字符网格", "使用分栏间距"}
                CType(Controls.Find(前缀 & 名称 & "CheckBox", True)(0), CheckBox).Checked = 字段(前缀 & 名称).GetValue(设置)
            Next
        Next
    End Sub

    ''' <summary>Stores every tab in C_页面设置 and saves it in the Page table of the config .db3.</summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        ' ValueType, not Object: VB copies a boxed structure passed from an Object variable.
        Dim 设置 As ValueType = SharedState.ClassSettings.C_页面设置
        For Each 页 As TabPage In TabControl1.TabPages
            Dim 前缀 = 页.Text & "_"
            For i = 0 To 框与字段.GetUpperBound(0)
                Dim 目标 = 字段(前缀 & 框与字段(i, 1))
                目标.SetValue(设置, Convert.ChangeType(CType(Controls.Find(前缀 & 框与字段(i, 0) & "NumericUpDown", True)(0), NumericUpDown).Value, 目标.FieldType))
            Next
            For Each 名称 In {"使用页面设置", "使用文档行网格", "使用文档字符网格", "使用分栏间距"}
                字段(前缀 & 名称).SetValue(设置, CType(Controls.Find(前缀 & 名称 & "CheckBox", True)(0), CheckBox).Checked)
            Next
        Next
        SharedState.ClassSettings.C_页面设置 = 设置
        SharedState.ClassSettings.DB3保存参数_页面设置(SharedState.TextValue3)
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>
    ''' Takes the page of the document's first section into the open tab: sizes and margins from
    ''' points to mm, the grid, and the column spacing.
    ''' </summary>
    Private Sub 文中提取Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 文中提取Button.Click
        Dim 前缀 = TabControl1.SelectedTab.Text & "_"
        Dim 毫米 = Function(磅 As Single) CDec(Math.Round(磅 / 72.0 * 25.4, 1))
        With SharedState.ClassSettings.W0.Sections(1).PageSetup
            Dim 值 = New Dictionary(Of String, Decimal) From {
                {"纸张宽度", 毫米(.PageWidth)}, {"纸张高度", 毫米(.PageHeight)}, {"上边距", 毫米(.TopMargin)}, {"下边距", 毫米(.BottomMargin)},
                {"左边距", 毫米(.LeftMargin)}, {"右边距", 毫米(.RightMargin)}, {"页眉", 毫米(.HeaderDistance)}, {"页脚", 毫米(.FooterDistance)},
                {"装订线边距", 毫米(.Gutter)}, {"文档行网格", CDec(.LinesPage)}, {"文档字符网格", CDec(.CharsLine)}, {"分栏间距", 毫米(.TextColumns.Spacing)}}
            For Each 项 In 值
                CType(Controls.Find(前缀 & 项.Key & "NumericUpDown", True)(0), NumericUpDown).Value = 项.Value
            Next
        End With
    End Sub

End Class
End Namespace
