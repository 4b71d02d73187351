Imports App.Workspace
Imports Word = Microsoft.Office.Interop.Word
Namespace TelvaNix
Partial Public Class 格式_批量设置
    Inherits System.Windows.Forms.Form

    ''' <summary>The heading presets of the paragraph layout dialog, by their ClsSet names.</summary>
    Private Shared ReadOnly 标题格式 As String() = {"数字_2Ji", "数字_3Ji", "数字_4Ji", "数字_123", "数字_单圆括号123", "数字_双圆括号123", "数字_双方括号123",
        "中文_一二三", "中文_单圆括号一二三", "中文_双圆括号一二三", "中文_双方括号一二三", "中文_第X篇", "中文_第X章", "中文_第X节"}

    Private Sub 格式_批量设置_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        批量设置格式_选择标题CheckedListBox.Items.AddRange(标题格式)
    End Sub

    Private Sub 全选CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles 全选CheckBox.CheckedChanged
        For i = 0 To 批量设置格式_选择标题CheckedListBox.Items.Count - 1
            批量设置格式_选择标题CheckedListBox.SetItemChecked(i, 全选CheckBox.Checked)
        Next
    End Sub

    ''' <summary>
    ''' Sets each switched-on property in every checked preset (font, size, style and colour in its
    ''' font and Word font; spacing, line spacing and outline level in its paragraph format), then
    ''' saves all presets in the Style table of the config .db3.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        With SharedState.ClassSettings
            For Each 名称 As String In 批量设置格式_选择标题CheckedListBox.CheckedItems
                Dim 字段 = GetType(WdFlySet.ClsSet).GetField(名称)
                Dim 格式 As WdFlySet.Struct_自定义格式 = 字段.GetValue(SharedState.ClassSettings)
                Dim 字体 As Font = If(格式.Font_中文字体, New Font("宋体", 12))
                Dim 字体名 = If(批量设置格式_中文字体CheckBox.Checked, 中文字体ComboBox.Text, 字体.Name)
                Dim 字号 = If(批量设置格式_字体字号CheckBox.Checked, CSng(Val(中文字号ComboBox.Text)), 字体.Size)
                Dim 字形 = 字体.Style
                If 批量设置格式_字体加粗CheckBox.Checked Then 字形 = If(字体加粗CheckBox.Checked, 字形 Or FontStyle.Bold, 字形 And Not FontStyle.Bold)
                If 批量设置格式_字体倾斜CheckBox.Checked Then 字形 = If(字体倾斜CheckBox.Checked, 字形 Or FontStyle.Italic, 字形 And Not FontStyle.Italic)
                If 批量设置格式_字体下划线CheckBox.Checked Then 字形 = If(字体下划线CheckBox.Checked, 字形 Or FontStyle.Underline, 字形 And Not FontStyle.Underline)
                格式.Font_中文字体 = New Font(字体名, 字号, 字形)
                If 批量设置格式_西文字体CheckBox.Checked Then 格式.Str_Font_西文字体 = 西文字体ComboBox.Text
                If 批量设置格式_字体颜色CheckBox.Checked Then 格式.Color_颜色 = 颜色ColorPicker.Color
                格式.Word_Font = .读取Word字体格式(格式.Font_中文字体, 格式.Color_颜色, 格式.Str_Font_西文字体, 格式)
                If 格式.Word_Paragraphs Is Nothing Then 格式.Word_Paragraphs = New Word.ParagraphFormat
                With 格式.Word_Paragraphs
                    If 批量设置格式_段前间距CheckBox.Checked Then
                        If 段前距ComboBox.Text = "行" Then .LineUnitBefore = 段前距_NumericUpDown.Value Else .SpaceBefore = 段前距_NumericUpDown.Value
                    End If
                    If 批量设置格式_段后间距CheckBox.Checked Then
                        If 段后距ComboBox.Text = "行" Then .LineUnitAfter = 段后距_NumericUpDown.Value Else .SpaceAfter = 段后距_NumericUpDown.Value
                    End If
                    If 批量设置格式_段间距CheckBox.Checked Then
                        Select Case 行距_ComboBox.Text
                            Case "固定值" : .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceExactly : .LineSpacing = 行距_NumericUpDown.Value
                            Case "最小值" : .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceAtLeast : .LineSpacing = 行距_NumericUpDown.Value
                            Case "单倍行距" : .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceSingle
                            Case "1.5倍行距" : .LineSpacingRule = Word.WdLineSpacing.wdLineSpace1pt5
                            Case "2倍行距" : .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceDouble
                            Case "多倍行距" : .LineSpacingRule = Word.WdLineSpacing.wdLineSpaceMultiple : .LineSpacing = 行距_NumericUpDown.Value * 12
                        End Select
                    End If
                    If 批量设置格式_大纲级别CheckBox.Checked Then .OutlineLevel = 大纲级别ComboBox.SelectedIndex + 1
                End With
                字段.SetValue(SharedState.ClassSettings, 格式)
            Next
            .DB3所有字体段落格式保存(SharedState.TextValue3)
        End With
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

End Class
End Namespace
