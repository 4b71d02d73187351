' Event handlers of the style-settings form keep its controls consistent with each other and pull
' values from Word and from other stored formats. They all work on the shared WFS object, whose
' Public_当前使用的格式 is the format being edited. The copy buttons overwrite that format with a stored
' one and reload the form. The 自定义13/14/15 and 正文文本 buttons swap it out for a moment, open a
' nested ClsStyle on another format, then put it back. Linked check boxes work by each handler
' setting the others; when those re-raise CheckedChanged, nothing further happens. Colour pick-up
' reads the first character of Word's current selection.
Imports System.ComponentModel
Imports Microsoft.Office.Interop

Partial Public Class ClsStyle
    Inherits System.Windows.Forms.Form

    '所选段落正文的默认特殊格式度量值

    '复制
    Private Sub 从自定义3提取Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从自定义3导入Button.Click
        ' The name, characteristic string and style index of the current format are saved first,
        ' so they survive the overwrite below.
        Dim B_M1 As String
        Dim B_M2 As String
        Dim E_M3 As E_StyleIndex

        With WFS
            B_M1 = .Public_当前使用的格式.Name
            B_M2 = .Public_当前使用的格式.Str_特征字符串
            E_M3 = .Public_当前使用的格式.Style_Index

            ' The whole current format is replaced by 自定义15, so every font and paragraph setting
            ' is taken from it.
            WFS.Public_当前使用的格式 = WFS.自定义15

            ' The three saved fields are written back, so the entry keeps its own identity and
            ' only the formatting is copied. 设置加载界面 runs after this, so it sees the restored
            ' fields.
            .Public_当前使用的格式.Name = B_M1
            .Public_当前使用的格式.Str_特征字符串 = B_M2
            .Public_当前使用的格式.Style_Index = E_M3
        End With

        设置加载界面()
    End Sub

    '复制
    Private Sub 从正文文本导入Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从正文文本导入Button.Click
        ' Same save, overwrite and restore sequence as the 自定义15 import, but it copies the
        ' formatting of 正文处理.
        Dim B_M1 As String
        Dim B_M2 As String
        Dim E_M3 As E_StyleIndex

        With WFS
            B_M1 = .Public_当前使用的格式.Name
            B_M2 = .Public_当前使用的格式.Str_特征字符串
            E_M3 = .Public_当前使用的格式.Style_Index

            WFS.Public_当前使用的格式 = WFS.正文处理

            .Public_当前使用的格式.Name = B_M1
            .Public_当前使用的格式.Str_特征字符串 = B_M2
            .Public_当前使用的格式.Style_Index = E_M3

        End With

        设置加载界面()
    End Sub

    '自定义
    Private Sub 修改特征字符Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改特征字符Button.Click
        Dim sInput As String '暂存用户的输入值
        ' The form is minimised while the input box is open and restored afterwards.
        Me.WindowState = FormWindowState.Minimized
        ' The current characteristic string is offered as the default text.
        sInput = InputBox("请输入该格式新特征字符,至少包含2个字符（限管理员）：", "程序提示", WFS.Public_当前使用的格式.Str_特征字符串)
        Me.WindowState = FormWindowState.Normal
        ' Cancel makes InputBox return an empty string, so it falls under the length check and the
        ' text box is left unchanged.
        If sInput.Length >= 2 Then '至少2个，修改时不至于修改为正文，当然设成1也没什么大影响，不算个错
            自定义文本框TextBox.Text = sInput
        End If
    End Sub

    '自定义
    Private Sub 字体_FontPicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 中文字体FontPicker.ValueChanged
        示例_Label.Font = 中文字体FontPicker.Value

        ' Font sizes are rounded to two decimals before comparing, so values such as 14.2499 still
        ' match 14.25.
        Dim tFont_temp As Font = CType(中文字体FontPicker.Value, Font)
        Dim tFontSize As Single = CType(Math.Round(tFont_temp.Size, 2), Single)
        '当字体为AA.25或BB.75时，自动加磅值到字体串后，否则FromString后会变成(XX.5 or YY.0) 
        If tFontSize = 14.25 Or tFontSize = 15.75 Or tFontSize = 21.75 Then
            ' For 14.25, 15.75 and 21.75 the font is rebuilt from a descriptor string through the
            ' Font TypeConverter. Example: a bold, italic 15.75 font becomes "Name, 16pt,
            ' style=Bold, Italic".
            Dim converter As TypeConverter = TypeDescriptor.GetConverter(GetType(Font))
            Dim pName As String = 中文字体FontPicker.Value.Name '获取字体中文名
            Select Case tFontSize
                Case 14.25
                    pName += ", 14pt"
                Case 15.75
                    pName += ", 16pt"
                Case 21.75
                    pName += ", 22pt"
            End Select
            ' The first style flag added writes "style="; later flags are appended as ", Italic"
            ' or ", Underline". Example: italic plus underline without bold gives "Name, 14pt,
            ' style=Italic, Underline".
            If tFont_temp.Bold Then
                pName += ", style=Bold"
            End If
            If InStr(pName, "style=") > 0 Then
                If tFont_temp.Italic Then
                    pName += ", Italic"
                End If
            Else
                If tFont_temp.Italic Then
                    pName += ", style=Italic"
                End If
            End If
            If InStr(pName, "style=") > 0 Then
                If tFont_temp.Underline Then
                    pName += ", Underline"
                End If
            Else
                If tFont_temp.Underline Then
                    pName += ", style=Underline"
                End If
            End If
            中文字体FontPicker.Value = converter.ConvertFromString(pName)
        End If

        ' The new size is 14, 16 or 22, which is not among the three tested values. So if setting
        ' Value raises ValueChanged again, this branch does not run a second time.
        tFont_temp = Nothing
    End Sub

    '自定义
    Private Sub 序号中文字体FontPicker_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 序号中文字体FontPicker.ValueChanged
        ' Same size correction as the main Chinese font picker, applied to the numbering font
        ' picker. This handler does not update the sample label.
        Dim tFont_temp As Font = CType(序号中文字体FontPicker.Value, Font)
        Dim tFontSize As Single = CType(Math.Round(tFont_temp.Size, 2), Single)
        '当字体为AA.25或BB.75时，自动加磅值到字体串后，否则FromString后会变成(XX.5 or YY.0) 
        If tFontSize = 14.25 Or tFontSize = 15.75 Or tFontSize = 21.75 Then
            Dim converter As TypeConverter = TypeDescriptor.GetConverter(GetType(Font))
            Dim pName As String = 序号中文字体FontPicker.Value.Name '获取字体中文名
            Select Case tFontSize
                Case 14.25
                    pName += ", 14pt"
                Case 15.75
                    pName += ", 16pt"
                Case 21.75
                    pName += ", 22pt"
            End Select
            If tFont_temp.Bold Then
                pName += ", style=Bold"
            End If
            If InStr(pName, "style=") > 0 Then
                If tFont_temp.Italic Then
                    pName += ", Italic"
                End If
            Else
                If tFont_temp.Italic Then
                    pName += ", style=Italic"
                End If
            End If
            If InStr(pName, "style=") > 0 Then
                If tFont_temp.Underline Then
                    pName += ", Underline"
                End If
            Else
                If tFont_temp.Underline Then
                    pName += ", style=Underline"
                End If
            End If
            序号中文字体FontPicker.Value = converter.ConvertFromString(pName)
        End If

        tFont_temp = Nothing
    End Sub

    '自定义
    Private Sub 段前前插入分节符号CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 段前前插入分节符号CheckBox.CheckedChanged
        '段前前和文档的首个编号前仅选其一
        If 段前前插入分节符号CheckBox.Checked Then
            ' Unchecking the other box raises its CheckedChanged. That handler does nothing
            ' because its box is now unchecked, so the pair never loops. Both boxes may be
            ' unchecked together.
            If 首个编号前插入分节符号CheckBox.Checked Then
                首个编号前插入分节符号CheckBox.Checked = False
            End If
        End If
    End Sub

    '自定义
    Private Sub 首个编号前插入分节符号CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 首个编号前插入分节符号CheckBox.CheckedChanged
        '段前前和文档的首个编号前仅选其一
        If 首个编号前插入分节符号CheckBox.Checked Then
            If 段前前插入分节符号CheckBox.Checked Then
                段前前插入分节符号CheckBox.Checked = False
            End If
        End If
    End Sub

    '自定义
    Private Sub 自定义文本框TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义文本框TextBox.TextChanged
        ' Asc and AscW read only the first character. Example: text "AB" shows "Asc=65|AscW=65".
        ' Empty text is skipped entirely.
        On Error Resume Next
        If Len(自定义文本框TextBox.Text) > 0 Then
            示例_Label.Text = 自定义文本框TextBox.Text
            修改特征字符Label.Text = 自定义文本框TextBox.Text
            自定义字符首字ASCLabel.Text = "Asc=" & Asc(自定义文本框TextBox.Text) & "|AscW=" & AscW(自定义文本框TextBox.Text)
        End If
    End Sub

    '自定义
    Private Sub 颜色_ColorPicker_ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 颜色ColorPicker.ColorChanged
        示例_Label.ForeColor = 颜色ColorPicker.Color
        中文字体FontPicker.ForeColor = 颜色ColorPicker.Color
        西文字体ComboBox.ForeColor = 颜色ColorPicker.Color
    End Sub

    '自定义
    Private Sub 对齐方式_ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 对齐方式ComboBox.SelectedValueChanged
        ' Text that matches none of the five cases leaves the sample label's alignment unchanged.
        Select Case 对齐方式ComboBox.Text
            Case "左对齐", "两端对齐"
                示例_Label.TextAlign = ContentAlignment.MiddleLeft
            Case "居中"
                示例_Label.TextAlign = ContentAlignment.MiddleCenter
            Case "右对齐"
                示例_Label.TextAlign = ContentAlignment.MiddleRight
            Case "分散对齐"
                示例_Label.TextAlign = ContentAlignment.BottomCenter
        End Select
    End Sub

    Private Sub 特殊格式_ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 特殊格式ComboBox.SelectedIndexChanged
        ' "无缩进" forces the measure to zero and locks it. Any other choice restores the default
        ' measure held in 特殊格式度量值.
        If 特殊格式ComboBox.Text = "无缩进" Then
            特殊格式NumericUpDown.Value = Decimal.Zero
            特殊格式NumericUpDown.Enabled = False
        Else
            特殊格式NumericUpDown.Value = 特殊格式度量值
            特殊格式NumericUpDown.Enabled = True
        End If
    End Sub

    '自定义
    Private Sub 序号部份单独处理_CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 序号部份单独处理_CheckBox.CheckedChanged
        序号中文字体FontPicker.Enabled = 序号部份单独处理_CheckBox.Checked
        序号西文字体ComboBox.Enabled = 序号部份单独处理_CheckBox.Checked
    End Sub

    '自定义
    Private Sub 序号中文字体Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 序号中文字体Label.Click
        序号中文字体FontPicker.Text = 中文字体FontPicker.Text
    End Sub

    '自定义
    Private Sub 序号西文字体Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 序号西文字体Label.Click
        序号西文字体ComboBox.Text = 西文字体ComboBox.Text
    End Sub

    ''' <summary>
    ''' The space type and space count are editable only while automatic correction is on.
    ''' </summary>
    Private Sub 自动修正序号后的空格CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自动修正序号后的空格CheckBox.CheckedChanged
        序号后空格类型ComboBox.Enabled = 自动修正序号后的空格CheckBox.Checked
        序号后空格的数量NumericUpDown.Enabled = 自动修正序号后的空格CheckBox.Checked
    End Sub

    Private Sub 行距_ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 行距ComboBox.SelectedIndexChanged
        ' Minimum and Maximum are set before Value so the new default always lies inside the
        ' range. Example: going from 固定值 (27) to 单倍行距, setting Maximum 8 first clamps the value to
        ' 8, then Value becomes 1. Fixed and minimum modes are in points, 0–1200; the multiple
        ' modes take 0.5–8 lines.
        Select Case 行距ComboBox.SelectedItem.ToString
            Case "固定值"
                多倍或固定行距Label.Text = "磅"
                行距NumericUpDown.Minimum = Decimal.Zero
                行距NumericUpDown.Maximum = 1200D
                行距NumericUpDown.Value = 27D
            Case "最小值"
                多倍或固定行距Label.Text = "磅"
                行距NumericUpDown.Minimum = Decimal.Zero
                行距NumericUpDown.Maximum = 1200D
                行距NumericUpDown.Value = 20D
            Case "单倍行距"
                多倍或固定行距Label.Text = "倍行"
                行距NumericUpDown.Minimum = 0.5D
                行距NumericUpDown.Maximum = 8D
                行距NumericUpDown.Value = 1D
            Case "1.5倍行距"
                多倍或固定行距Label.Text = "倍行"
                行距NumericUpDown.Minimum = 0.5D
                行距NumericUpDown.Maximum = 8D
                行距NumericUpDown.Value = 1.5D
            Case "2倍行距"
                多倍或固定行距Label.Text = "倍行"
                行距NumericUpDown.Minimum = 0.5D
                行距NumericUpDown.Maximum = 8D
                行距NumericUpDown.Value = 2D
            ' Any other item is treated as a custom multiple, with a default of 1.5 lines.
            Case Else '多倍
                多倍或固定行距Label.Text = "倍行"
                行距NumericUpDown.Minimum = 0.5D
                行距NumericUpDown.Maximum = 8D
                行距NumericUpDown.Value = 1.5D
        End Select
    End Sub

    Private Sub 保留加粗CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保留加粗CheckBox.CheckedChanged
        ' Bold, underline and strikethrough retention move together. Setting 保留下划线 here raises its
        ' handler, which assigns 保留加粗 the value it already has, so the cascade stops.
        If 保留加粗CheckBox.Checked Then
            保留下划线CheckBox.Checked = True
            保留删除线CheckBox.Checked = True
        Else
            保留下划线CheckBox.Checked = False
            保留删除线CheckBox.Checked = False
        End If
    End Sub

    Private Sub 保留下划线CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保留下划线CheckBox.CheckedChanged
        ' Mirror of the bold handler. It keeps 保留加粗 and 保留删除线 equal to this box.
        If 保留下划线CheckBox.Checked Then
            保留加粗CheckBox.Checked = True
            保留删除线CheckBox.Checked = True
        Else
            保留加粗CheckBox.Checked = False
            保留删除线CheckBox.Checked = False
        End If
    End Sub

    ' Runs once each time the page is entered (selected): Mono raises the page's Enter again whenever focus moves inside it,
    ' which set the style picked in 选定样式ComboBox back before 从样式导入 read it.
    Private Sub 复制TabPage_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 格式设置TabControl.Selected
        ' Selection of any other tab is ignored.
        If 格式设置TabControl.SelectedTab IsNot 复制转移TabPage Then Exit Sub
        自定义13Button.Font = WFS.自定义13.Font_中文字体
        自定义13Button.ForeColor = WFS.自定义13.Color_颜色
        自定义14Button.Font = WFS.自定义14.Font_中文字体
        自定义14Button.ForeColor = WFS.自定义14.Color_颜色
        自定义15Button.Font = WFS.自定义15.Font_中文字体
        自定义15Button.ForeColor = WFS.自定义15.Color_颜色
        正文文本Button.Font = WFS.正文处理.Font_中文字体
        正文文本Button.ForeColor = WFS.正文处理.Color_颜色

        ' Item 0 of the combo box names the format currently being edited: "正文" for the body
        ' format, otherwise the format name with a "Wd_" prefix.
        If WFS.Public_当前使用的格式.Style_Index = E_StyleIndex.正文处理 Then
            选定样式ComboBox.Items(0) = "正文"
            选定样式ComboBox.Text = "正文"
        Else
            选定样式ComboBox.Items(0) = "Wd_" & WFS.Public_当前使用的格式.Name
            选定样式ComboBox.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' The handler is bound to several radio buttons, so it runs for the one being unchecked as
    ''' well as the one being checked. The three-state box ends up reflecting whichever option is
    ''' checked: Checked, Unchecked or Indeterminate.
    ''' </summary>
    Private Sub 设定格式RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 设定格式RadioButton.CheckedChanged, 模糊处理RadioButton.CheckedChanged, 忽略处理RadioButton.CheckedChanged
        If 设定格式RadioButton.Checked Then
            处理状态CheckBox.CheckState = CheckState.Checked
        End If

        If 正文处理RadioButton.Checked Then
            处理状态CheckBox.CheckState = CheckState.Unchecked
        End If

        If 忽略处理RadioButton.Checked Then
            处理状态CheckBox.CheckState = CheckState.Indeterminate
        End If
    End Sub

    ''' <summary>
    ''' The choice-question options can be edited only while the paragraph is marked as a choice
    ''' question.
    ''' </summary>
    Private Sub 段落为选择题类型CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 段落为选择题类型CheckBox.CheckedChanged
        选择题选项GroupBox.Enabled = 段落为选择题类型CheckBox.Checked
    End Sub

    ''' <summary>
    ''' The three layout options for choice questions exclude each other. A cleared box raises its
    ''' own handler, which does nothing, and all three may be off at once.
    ''' </summary>
    Private Sub 选择题强制为一行排列CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 选择题强制为一行排列CheckBox.CheckedChanged
        If 选择题强制为一行排列CheckBox.Checked Then
            选择题强制为一列排列CheckBox.Checked = False
            选择题按长度自动排列CheckBox.Checked = False
        End If
    End Sub

    Private Sub 选择题强制为一列排列CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 选择题强制为一列排列CheckBox.CheckedChanged
        If 选择题强制为一列排列CheckBox.Checked Then
            选择题强制为一行排列CheckBox.Checked = False
            选择题按长度自动排列CheckBox.Checked = False
        End If
    End Sub

    Private Sub 选择题按长度自动排列CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 选择题按长度自动排列CheckBox.CheckedChanged
        If 选择题按长度自动排列CheckBox.Checked Then
            选择题强制为一行排列CheckBox.Checked = False
            选择题强制为一列排列CheckBox.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The selector values 1–4 pick font colour, highlight, shading background and shading
    ''' foreground in 子函数_提取颜色.
    ''' </summary>
    Private Sub 字体颜色ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 字体颜色ToolStripMenuItem.Click
        颜色ColorPicker.Color = 子函数_提取颜色(1)
    End Sub

    Private Sub 提取突出显示颜色ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 提取突出显示颜色ToolStripMenuItem.Click
        颜色ColorPicker.Color = 子函数_提取颜色(2)
    End Sub

    Private Sub 提取底纹背景色ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 提取底纹背景色ToolStripMenuItem.Click
        颜色ColorPicker.Color = 子函数_提取颜色(3)
    End Sub

    Private Sub 提取底纹前景色ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 提取底纹前景色ToolStripMenuItem.Click
        颜色ColorPicker.Color = 子函数_提取颜色(4)
    End Sub

    ''' <summary>
    ''' Returns the chosen colour of the first character in Word's selection.
    ''' </summary>
    Private Function 子函数_提取颜色(ByVal 提取部位 As Integer) As Color
        Try
            Dim 最终颜色 As New Color
            With WFS.oWORD.Selection
                ' Outside the main text story the user is warned and Nothing is returned, which is
                ' the default Color value, Color.Empty.
                If .StoryType <> Word.WdStoryType.wdMainTextStory Then
                    MsgBox("选择的位置必须在正文中！", MsgBoxStyle.SystemModal, "提示")
                    Return Nothing
                End If

                Select Case 提取部位
                    Case 1
                        最终颜色 = ColorTranslator.FromWin32(.Characters.First.Font.Color) '本地window，否则不正确，使用自定义win32api获取的不正确
                    Case 2
                        最终颜色 = Win32Api.ColorIndexToRGB(.Characters.First.HighlightColorIndex) '此段使用自定义win32api，否则获取的由8种颜色外的只算白色
                    Case 3
                        最终颜色 = ColorTranslator.FromWin32(.Characters.First.Shading.BackgroundPatternColor)
                    Case 4
                        最终颜色 = ColorTranslator.FromWin32(.Characters.First.Shading.ForegroundPatternColor)
                End Select

                ' A result equal to Color.Black is replaced with Color.White.
                If 最终颜色 = Color.Black Then 最终颜色 = Color.White
                Return 最终颜色
            End With
        Catch ex As Exception
            ' Any failure reading from Word is shown, and the picker keeps its current colour.
            MsgBox(ex.Message, MsgBoxStyle.SystemModal, "提示")
            Return 颜色ColorPicker.Color
        End Try
    End Function

    Private Sub 自定义13Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义13Button.Click
        ' The format being edited is saved, so the nested dialog can work on the stored format and
        ' this form gets its own format back.
        Dim TempFormat As Struct_自定义格式 = WFS.Public_当前使用的格式

        WFS.Public_当前使用的格式 = WFS.自定义13

        ' A second ClsStyle edits 自定义13 through the shared WFS. The button is refreshed from the
        ' current format only when that dialog ends with OK.
        Dim Cls_Style As New ClsStyle
        Cls_Style.字体和段落格式(WFS, Pub_Path_ConfigDB3)
        If Cls_Style.DialogResult = Windows.Forms.DialogResult.OK Then
            自定义13Button.Font = WFS.Public_当前使用的格式.Font_中文字体
            自定义13Button.ForeColor = WFS.Public_当前使用的格式.Color_颜色
        End If

        ' The restore must come last; the button refresh above reads Public_当前使用的格式 while it still
        ' holds 自定义13.
        WFS.Public_当前使用的格式 = TempFormat
    End Sub

    Private Sub 自定义14Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义14Button.Click
        ' Same temporary swap as the 自定义13 button, applied to 自定义14.
        Dim TempFormat As Struct_自定义格式 = WFS.Public_当前使用的格式

        WFS.Public_当前使用的格式 = WFS.自定义14

        Dim Cls_Style As New ClsStyle
        Cls_Style.字体和段落格式(WFS, Pub_Path_ConfigDB3)
        If Cls_Style.DialogResult = Windows.Forms.DialogResult.OK Then
            自定义14Button.Font = WFS.Public_当前使用的格式.Font_中文字体
            自定义14Button.ForeColor = WFS.Public_当前使用的格式.Color_颜色
        End If

        WFS.Public_当前使用的格式 = TempFormat
    End Sub

    Private Sub 自定义15Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自定义15Button.Click
        ' Same temporary swap as the 自定义13 button, applied to 自定义15.
        Dim TempFormat As Struct_自定义格式 = WFS.Public_当前使用的格式

        WFS.Public_当前使用的格式 = WFS.自定义15

        Dim Cls_Style As New ClsStyle
        Cls_Style.字体和段落格式(WFS, Pub_Path_ConfigDB3)
        If Cls_Style.DialogResult = Windows.Forms.DialogResult.OK Then
            自定义15Button.Font = WFS.Public_当前使用的格式.Font_中文字体
            自定义15Button.ForeColor = WFS.Public_当前使用的格式.Color_颜色
        End If

        WFS.Public_当前使用的格式 = TempFormat
    End Sub

    Private Sub 正文文本Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 正文文本Button.Click
        ' Same temporary swap as the 自定义13 button, applied to the body-text format 正文处理.
        Dim TempFormat As Struct_自定义格式 = WFS.Public_当前使用的格式

        WFS.Public_当前使用的格式 = WFS.正文处理

        Dim Cls_Style As New ClsStyle
        Cls_Style.字体和段落格式(WFS, Pub_Path_ConfigDB3)
        If Cls_Style.DialogResult = Windows.Forms.DialogResult.OK Then
            正文文本Button.Font = WFS.Public_当前使用的格式.Font_中文字体
            正文文本Button.ForeColor = WFS.Public_当前使用的格式.Color_颜色
        End If

        WFS.Public_当前使用的格式 = TempFormat
    End Sub

    Private Sub 段前距ComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 段前距ComboBox.TextChanged
        ' The "auto" entry disables the numeric space-before field; any other text re-enables it.
        If 段前距ComboBox.Text = "段前自动" Then
            段前距NumericUpDown.Enabled = False
        Else
            段前距NumericUpDown.Enabled = True
        End If
    End Sub

    Private Sub 段后距ComboBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 段后距ComboBox.TextChanged
        ' Same rule as space-before, applied to the space-after field.
        If 段后距ComboBox.Text = "段后自动" Then
            段后距NumericUpDown.Enabled = False
        Else
            段后距NumericUpDown.Enabled = True
        End If
    End Sub

    '自定义
    Private Sub 选择题制表位统一ComboBox_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 选择题制表位统一ComboBox.SelectionChangeCommitted, 选择题制表位修正首行缩进2字符CheckBox.CheckedChanged
        ' This runs when a tab-division choice is committed and when the first-line-indent box
        ' changes. If no item is selected yet, SelectedItem.ToString throws, the message is shown,
        ' and the text box keeps its old value.
        Try
            选择题调整段落制表位TextBox.Text = Win32Api.获取版心制表位等分位置(WFS, 选择题制表位统一ComboBox.SelectedItem.ToString, 选择题制表位修正首行缩进2字符CheckBox.Checked)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.SystemModal, "提示")
        End Try
    End Sub
End Class
