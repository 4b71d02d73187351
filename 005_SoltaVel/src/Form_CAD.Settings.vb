' Option Strict Off lets this dialog pass values between controls and My.Settings without explicit
' conversions, such as the integer literals assigned to ComboBox.Text in Button_默认_Click.
' Form_CAD_Load fills every control from My.Settings and binds the font list to the installed font
' families. OK_Button_Click writes every control back and calls Save. It then closes with Retry or
' OK, so the caller can tell whether table conversion is limited to the selected region. Cancel
' and the defaults button write nothing to the settings, so reset values persist only if OK is
' pressed afterwards.
Option Strict Off

Partial Public Class Form_CAD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 确定
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Works on the shared My.Settings instance, so every assignment below changes the live
        ' settings object even before Save.
        Dim F设置 As My.MySettings = My.Settings
        F设置.CAD_转化Excel表格 = 转化Excel表格RadioButton.Checked
        F设置.CAD_转化Excel图形 = 转化Excel图形RadioButton.Checked
        ' The same checkbox is also written to CAD_限于选定区域的图形 further down, so after OK both
        ' settings hold the same value.
        F设置.CAD_限于选定区域 = 限于选定区域CheckBox.Checked
        F设置.CAD_实线_图层名称 = ComboBox_图层实线.Text
        F设置.CAD_圆点_图层名称 = ComboBox_图层圆点.Text
        F设置.CAD_方点_图层名称 = ComboBox_图层方点.Text
        F设置.CAD_短划线_图层名称 = ComboBox_图层短划线.Text
        F设置.CAD_短划线点_图层名称 = ComboBox_图层短划线点.Text
        F设置.CAD_长划线_图层名称 = ComboBox_图层长划线.Text
        F设置.CAD_长划线点_图层名称 = ComboBox_图层长划线点.Text
        F设置.CAD_长划线点点_图层名称 = ComboBox_图层长划线点点.Text
        F设置.CAD_实线_图层开启 = CheckBox_图层实线.Checked
        F设置.CAD_圆点_图层开启 = CheckBox_图层圆点.Checked
        F设置.CAD_方点_图层开启 = CheckBox_图层方点.Checked
        F设置.CAD_短划线_图层开启 = CheckBox_图层短划线.Checked
        F设置.CAD_短划线点_图层开启 = CheckBox_图层短划线点.Checked
        F设置.CAD_长划线_图层开启 = CheckBox_图层长划线.Checked
        F设置.CAD_长划线点_图层开启 = CheckBox_图层长划线点.Checked
        F设置.CAD_长划线点点_图层开启 = CheckBox_图层长划线点点.Checked
        F设置.CAD_文本框_图层开启 = CheckBox_图层文本框文字.Checked
        ' NumericUpDown.Value is Decimal, and it is assigned to each setting here without a cast.
        F设置.CAD_实线_线型比例 = NumericUpDown_线形比例实线.Value
        F设置.CAD_圆点_线型比例 = NumericUpDown_线形比例圆点.Value
        F设置.CAD_方点_线型比例 = NumericUpDown_线形比例方点.Value
        F设置.CAD_短划线_线型比例 = NumericUpDown_线形比例短划线.Value
        F设置.CAD_短划线点_线型比例 = NumericUpDown_线形比例短划线点.Value
        F设置.CAD_长划线_线型比例 = NumericUpDown_线形比例长划线.Value
        F设置.CAD_长划线点_线型比例 = NumericUpDown_线形比例长划线点.Value
        F设置.CAD_长划线点点_线型比例 = NumericUpDown_线形比例长划线点点.Value

        F设置.CAD_25线条宽度 = ComboBox_25线条宽度.Text
        F设置.CAD_50线条宽度 = ComboBox_50线条宽度.Text
        F设置.CAD_75线条宽度 = ComboBox_75线条宽度.Text
        F设置.CAD_100线条宽度 = ComboBox_100线条宽度.Text
        F设置.CAD_150线条宽度 = ComboBox_150线条宽度.Text
        F设置.CAD_225线条宽度 = ComboBox_225线条宽度.Text
        F设置.CAD_300线条宽度 = ComboBox_300线条宽度.Text
        F设置.CAD_450线条宽度 = ComboBox_450线条宽度.Text
        F设置.CAD_600线条宽度 = ComboBox_600线条宽度.Text
        F设置.CAD_25箭头边长 = NumericUpDown_25箭头边长.Value
        F设置.CAD_50箭头边长 = NumericUpDown_50箭头边长.Value
        F设置.CAD_75箭头边长 = NumericUpDown_75箭头边长.Value
        F设置.CAD_100箭头边长 = NumericUpDown_100箭头边长.Value
        F设置.CAD_150箭头边长 = NumericUpDown_150箭头边长.Value
        F设置.CAD_225箭头边长 = NumericUpDown_225箭头边长.Value
        F设置.CAD_300箭头边长 = NumericUpDown_300箭头边长.Value
        F设置.CAD_450箭头边长 = NumericUpDown_450箭头边长.Value
        F设置.CAD_600箭头边长 = NumericUpDown_600箭头边长.Value
        F设置.CAD_文本框内使用默认字体 = CheckBox_文本框内使用默认字体.Checked
        F设置.CAD_自选图形使用默认字体 = CheckBox_自选图形使用默认字体.Checked
        F设置.CAD_文本框边界按照字号修正 = CheckBox_文本框边界按照字号修正.Checked
        ' Stores the combo's Font, not its Text, so the saved font is whatever the selection
        ' handler or load last assigned, for example the chosen family at size 10.
        F设置.CAD_默认字体 = ComboBox_默认字体.Font
        F设置.CAD_箭头夹角 = NumericUpDown_CAD箭头夹角.Value
        F设置.CAD_自选图形字号修正 = NumericUpDown_自选图形字号修正.Value
        F设置.CAD_文本框内字号修正 = NumericUpDown_文本框内字号修正.Value
        F设置.CAD_文本框边界修正 = NumericUpDown_文本框边界修正.Value
        F设置.CAD_输出比例 = NumericUpDown_输出比例.Value
        F设置.CAD_填充比例 = NumericUpDown_填充比例.Value
        F设置.CAD_输出坐标X = NumericUpDown_输出坐标X.Value
        F设置.CAD_输出坐标Y = NumericUpDown_输出坐标Y.Value
        F设置.CAD_限于选定区域的图形 = 限于选定区域CheckBox.Checked
        F设置.CAD_背景颜色 = ColorPicker_CAD背景颜色.Color
        F设置.CAD_鼠标颜色 = ColorPicker_CAD鼠标颜色.Color

        ' Without Save the changes would live only in memory for the current session.
        F设置.Save()
        ' Clearing the local reference does not discard anything, because My.Settings still holds
        ' the saved values.
        F设置 = Nothing

        '转化Excel表格 并 选中区域输出,执行RERTY，
        If 转化Excel表格RadioButton.Checked = True And 限于选定区域CheckBox.Checked = True Then
            Me.DialogResult = Windows.Forms.DialogResult.Retry
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
        Me.Close()

    End Sub


    ''' <summary>
    ''' 取消
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Nothing is written back, so the settings keep the values they had when the form loaded.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' 默认字体的设置
    ''' </summary>
    Private Sub 默认字体ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_默认字体.SelectedIndexChanged
        ' Guards against an empty selection, because building a Font from a missing family would
        ' throw.
        If Me.ComboBox_默认字体.SelectedItem Is Nothing Then Exit Sub
        ' Items are FontFamily objects because DataSource is the installed families array, so the
        ' cast holds; the preview size is fixed at 10.
        Me.ComboBox_默认字体.Font = New Font(CType(Me.ComboBox_默认字体.SelectedItem, FontFamily), 10)
    End Sub


    ''' <summary>
    ''' 窗口载入
    ''' </summary>
    Private Sub Form_CAD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Offset passed to WdFlySet.Win32Api.addline; the control it returns is added to this
        ' form.
        Dim lineOffset As Integer = 100

        Me.Controls.Add(WdFlySet.Win32Api.addline(Me, lineOffset))

        Dim F设置 As My.MySettings = My.Settings
        Dim installedFonts As Drawing.Text.InstalledFontCollection = New Drawing.Text.InstalledFontCollection
        Dim fontFamilies As FontFamily() = installedFonts.Families
        ' Binding happens before the saved font is applied below, so the saved font replaces
        ' whatever the binding selected first.
        Me.ComboBox_默认字体.DataSource = fontFamilies
        Me.ComboBox_默认字体.DisplayMember = "Name"

        '--- 转化方式
        转化Excel表格RadioButton.Checked = F设置.CAD_转化Excel表格
        转化Excel图形RadioButton.Checked = F设置.CAD_转化Excel图形
        限于选定区域CheckBox.Checked = F设置.CAD_限于选定区域
        ' Layer names go into the combo Text, so a saved name need not exist in the drop-down
        ' list.
        ComboBox_图层实线.Text = F设置.CAD_实线_图层名称
        ComboBox_图层圆点.Text = F设置.CAD_圆点_图层名称
        ComboBox_图层方点.Text = F设置.CAD_方点_图层名称
        ComboBox_图层短划线.Text = F设置.CAD_短划线_图层名称
        ComboBox_图层短划线点.Text = F设置.CAD_短划线点_图层名称
        ComboBox_图层长划线.Text = F设置.CAD_长划线_图层名称
        ComboBox_图层长划线点.Text = F设置.CAD_长划线点_图层名称
        ComboBox_图层长划线点点.Text = F设置.CAD_长划线点点_图层名称
        CheckBox_图层实线.Checked = F设置.CAD_实线_图层开启
        CheckBox_图层圆点.Checked = F设置.CAD_圆点_图层开启
        CheckBox_图层方点.Checked = F设置.CAD_方点_图层开启
        CheckBox_图层短划线.Checked = F设置.CAD_短划线_图层开启
        CheckBox_图层短划线点.Checked = F设置.CAD_短划线点_图层开启
        CheckBox_图层长划线.Checked = F设置.CAD_长划线_图层开启
        CheckBox_图层长划线点.Checked = F设置.CAD_长划线点_图层开启
        CheckBox_图层长划线点点.Checked = F设置.CAD_长划线点点_图层开启
        CheckBox_图层文本框文字.Checked = F设置.CAD_文本框_图层开启
        NumericUpDown_线形比例实线.Value = F设置.CAD_实线_线型比例
        NumericUpDown_线形比例圆点.Value = F设置.CAD_圆点_线型比例
        NumericUpDown_线形比例方点.Value = F设置.CAD_方点_线型比例
        NumericUpDown_线形比例短划线.Value = F设置.CAD_短划线_线型比例
        NumericUpDown_线形比例短划线点.Value = F设置.CAD_短划线点_线型比例
        NumericUpDown_线形比例长划线.Value = F设置.CAD_长划线_线型比例
        NumericUpDown_线形比例长划线点.Value = F设置.CAD_长划线点_线型比例
        NumericUpDown_线形比例长划线点点.Value = F设置.CAD_长划线点点_线型比例

        '--- 线条宽度
        ComboBox_25线条宽度.Text = F设置.CAD_25线条宽度
        ComboBox_50线条宽度.Text = F设置.CAD_50线条宽度
        ComboBox_75线条宽度.Text = F设置.CAD_75线条宽度
        ComboBox_100线条宽度.Text = F设置.CAD_100线条宽度
        ComboBox_150线条宽度.Text = F设置.CAD_150线条宽度
        ComboBox_225线条宽度.Text = F设置.CAD_225线条宽度
        ComboBox_300线条宽度.Text = F设置.CAD_300线条宽度
        ComboBox_450线条宽度.Text = F设置.CAD_450线条宽度
        ComboBox_600线条宽度.Text = F设置.CAD_600线条宽度
        NumericUpDown_25箭头边长.Value = F设置.CAD_25箭头边长
        NumericUpDown_50箭头边长.Value = F设置.CAD_50箭头边长
        NumericUpDown_75箭头边长.Value = F设置.CAD_75箭头边长
        NumericUpDown_100箭头边长.Value = F设置.CAD_100箭头边长
        NumericUpDown_150箭头边长.Value = F设置.CAD_150箭头边长
        NumericUpDown_225箭头边长.Value = F设置.CAD_225箭头边长
        NumericUpDown_300箭头边长.Value = F设置.CAD_300箭头边长
        NumericUpDown_450箭头边长.Value = F设置.CAD_450箭头边长
        NumericUpDown_600箭头边长.Value = F设置.CAD_600箭头边长
        CheckBox_文本框内使用默认字体.Checked = F设置.CAD_文本框内使用默认字体
        CheckBox_自选图形使用默认字体.Checked = F设置.CAD_自选图形使用默认字体
        CheckBox_文本框边界按照字号修正.Checked = F设置.CAD_文本框边界按照字号修正
        ' If the name matches a list item, that item is selected and the selection handler resets
        ' Font to that family at size 10. The next line then restores the saved font with its own
        ' size and style.
        ComboBox_默认字体.Text = F设置.CAD_默认字体.Name
        ComboBox_默认字体.Font = F设置.CAD_默认字体
        NumericUpDown_CAD箭头夹角.Value = F设置.CAD_箭头夹角
        NumericUpDown_自选图形字号修正.Value = F设置.CAD_自选图形字号修正
        NumericUpDown_文本框内字号修正.Value = F设置.CAD_文本框内字号修正
        NumericUpDown_文本框边界修正.Value = F设置.CAD_文本框边界修正
        NumericUpDown_输出比例.Value = F设置.CAD_输出比例
        NumericUpDown_填充比例.Value = F设置.CAD_填充比例
        NumericUpDown_输出坐标X.Value = F设置.CAD_输出坐标X
        NumericUpDown_输出坐标Y.Value = F设置.CAD_输出坐标Y
        限于选定区域CheckBox.Checked = F设置.CAD_限于选定区域的图形
        ColorPicker_CAD背景颜色.Color = F设置.CAD_背景颜色
        ColorPicker_CAD鼠标颜色.Color = F设置.CAD_鼠标颜色


        F设置 = Nothing
    End Sub

    ''' <summary>
    ''' Resets controls only; F设置 is used solely to re-read the saved font, and nothing reaches the
    ''' settings until OK.
    ''' </summary>
    Private Sub Button_默认_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_默认.Click
        Dim F设置 As My.MySettings = My.Settings
        '--- 转化方式
        转化Excel表格RadioButton.Checked = True
        转化Excel图形RadioButton.Checked = False
        限于选定区域CheckBox.Checked = False
        ' Default layer names for the eight line styles; only the square-dot line scale below
        ' differs from the others (2 against 20).
        ComboBox_图层实线.Text = "Excel_实线"
        ComboBox_图层圆点.Text = "Excel_圆点"
        ComboBox_图层方点.Text = "Excel_方点"
        ComboBox_图层短划线.Text = "Excel_短划线"
        ComboBox_图层短划线点.Text = "Excel_短划线点"
        ComboBox_图层长划线.Text = "Excel_长划线"
        ComboBox_图层长划线点.Text = "Excel_长划线点"
        ComboBox_图层长划线点点.Text = "Excel_长划线点点"
        CheckBox_图层实线.Checked = True
        CheckBox_图层圆点.Checked = True
        CheckBox_图层方点.Checked = True
        CheckBox_图层短划线.Checked = True
        CheckBox_图层短划线点.Checked = True
        CheckBox_图层长划线.Checked = True
        CheckBox_图层长划线点.Checked = True
        CheckBox_图层长划线点点.Checked = True
        CheckBox_图层文本框文字.Checked = True
        NumericUpDown_线形比例实线.Value = 20
        NumericUpDown_线形比例圆点.Value = 20
        NumericUpDown_线形比例方点.Value = 2
        NumericUpDown_线形比例短划线.Value = 20
        NumericUpDown_线形比例短划线点.Value = 20
        NumericUpDown_线形比例长划线.Value = 20
        NumericUpDown_线形比例长划线点.Value = 20
        NumericUpDown_线形比例长划线点点.Value = 20

        '--- 线条宽度
        ComboBox_25线条宽度.Text = 15
        ' These integers become text under Option Strict Off, for example 25 becomes "25", which
        ' OK then stores as the width setting.
        ComboBox_50线条宽度.Text = 25
        ComboBox_75线条宽度.Text = 25
        ComboBox_100线条宽度.Text = 30
        ComboBox_150线条宽度.Text = 50
        ComboBox_225线条宽度.Text = 60
        ComboBox_300线条宽度.Text = 100
        ComboBox_450线条宽度.Text = 140
        ComboBox_600线条宽度.Text = 200
        ' The D suffix makes Decimal literals to match NumericUpDown.Value; integer literals such
        ' as 4 widen to Decimal implicitly.
        NumericUpDown_25箭头边长.Value = 2.5D
        NumericUpDown_50箭头边长.Value = 4
        NumericUpDown_75箭头边长.Value = 5
        NumericUpDown_100箭头边长.Value = 6.25D
        NumericUpDown_150箭头边长.Value = 7.5D
        NumericUpDown_225箭头边长.Value = 8
        NumericUpDown_300箭头边长.Value = 10
        NumericUpDown_450箭头边长.Value = 11
        NumericUpDown_600箭头边长.Value = 12.5D
        CheckBox_文本框内使用默认字体.Checked = False
        CheckBox_自选图形使用默认字体.Checked = False
        CheckBox_文本框边界按照字号修正.Checked = True
        ' The font is not reset to a fixed default: it takes the last saved font, and the combo
        ' Text is left as it was, so the shown name and the preview font can differ.
        ComboBox_默认字体.Font = F设置.CAD_默认字体
        NumericUpDown_CAD箭头夹角.Value = 0.4D
        NumericUpDown_自选图形字号修正.Value = -2
        NumericUpDown_文本框内字号修正.Value = -3
        NumericUpDown_文本框边界修正.Value = 1.5D
        NumericUpDown_输出比例.Value = 1
        NumericUpDown_填充比例.Value = 0.5D
        NumericUpDown_输出坐标X.Value = 0
        NumericUpDown_输出坐标Y.Value = 0
        限于选定区域CheckBox.Checked = False
        ' Both colors are written through ColorPicker.Color and saved only by OK.
        ColorPicker_CAD背景颜色.Color = Color.Black
        ColorPicker_CAD鼠标颜色.Color = Color.White

        F设置 = Nothing
    End Sub

    ''' <summary>
    ''' Fires only when the checked state actually changes, including when Load or the defaults
    ''' button sets it. So the manual border spin box is disabled exactly while the font-size-based
    ''' border correction is on.
    ''' </summary>
    Private Sub CheckBox_文本框边界按照字号修正_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_文本框边界按照字号修正.CheckedChanged
        If CheckBox_文本框边界按照字号修正.Checked = True Then
            NumericUpDown_文本框边界修正.Enabled = False
        Else
            NumericUpDown_文本框边界修正.Enabled = True
        End If
    End Sub

End Class
