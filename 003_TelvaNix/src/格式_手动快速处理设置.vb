Namespace TelvaNix
Partial Class 格式_手动快速处理设置
    Inherits System.Windows.Forms.Form

    ''' <summary>The special-symbol settings, which this dialog shares with 格式板_修复特殊符号.</summary>
    Private Sub 格式_手动快速处理设置_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        格式板_修复特殊符号1CheckBox.Checked = My.Settings.VS_格式板_修复特殊符号1
        格式板_修复特殊符号1字体ComboBox.Text = My.Settings.VS_格式板_修复特殊符号1字体
        格式板_修复特殊符号2CheckBox.Checked = My.Settings.VS_格式板_修复特殊符号2
        格式板_修复特殊符号2字体ComboBox.Text = My.Settings.VS_格式板_修复特殊符号2字体
        格式板_修复特殊符号3CheckBox.Checked = My.Settings.VS_格式板_修复特殊符号3
        格式板_修复特殊符号3字体ComboBox.Text = My.Settings.VS_格式板_修复特殊符号3字体
        格式板_修复特殊符号4CheckBox.Checked = My.Settings.VS_格式板_修复特殊符号4
        格式板_修复特殊符号4字体ComboBox.Text = My.Settings.VS_格式板_修复特殊符号4字体
        格式板_修复特殊符号5CheckBox.Checked = My.Settings.VS_格式板_修复特殊符号5
        格式板_修复特殊符号5字体ComboBox.Text = My.Settings.VS_格式板_修复特殊符号5字体
        格式板_修复特殊符号西文CheckBox.Checked = My.Settings.VS_格式板_修复特殊符号西文
        格式板_修复特殊符号西文字体ComboBox.Text = My.Settings.VS_格式板_修复特殊符号西文字体
        格式板_修复特殊符号中文CheckBox.Checked = My.Settings.VS_格式板_修复特殊符号中文
        格式板_修复特殊符号中文字体ComboBox.Text = My.Settings.VS_格式板_修复特殊符号中文字体
        格式板_修复特殊符号1ASCWTextBox.Text = My.Settings.VS_格式板_修复特殊符号1ASCW
        格式板_修复特殊符号2ASCWTextBox.Text = My.Settings.VS_格式板_修复特殊符号2ASCW
        格式板_修复特殊符号3ASCWTextBox.Text = My.Settings.VS_格式板_修复特殊符号3ASCW
        格式板_修复特殊符号4ASCWTextBox.Text = My.Settings.VS_格式板_修复特殊符号4ASCW
        格式板_修复特殊符号5ASCWTextBox.Text = My.Settings.VS_格式板_修复特殊符号5ASCW
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        My.Settings.VS_格式板_修复特殊符号1 = 格式板_修复特殊符号1CheckBox.Checked
        My.Settings.VS_格式板_修复特殊符号1字体 = 格式板_修复特殊符号1字体ComboBox.Text
        My.Settings.VS_格式板_修复特殊符号2 = 格式板_修复特殊符号2CheckBox.Checked
        My.Settings.VS_格式板_修复特殊符号2字体 = 格式板_修复特殊符号2字体ComboBox.Text
        My.Settings.VS_格式板_修复特殊符号3 = 格式板_修复特殊符号3CheckBox.Checked
        My.Settings.VS_格式板_修复特殊符号3字体 = 格式板_修复特殊符号3字体ComboBox.Text
        My.Settings.VS_格式板_修复特殊符号4 = 格式板_修复特殊符号4CheckBox.Checked
        My.Settings.VS_格式板_修复特殊符号4字体 = 格式板_修复特殊符号4字体ComboBox.Text
        My.Settings.VS_格式板_修复特殊符号5 = 格式板_修复特殊符号5CheckBox.Checked
        My.Settings.VS_格式板_修复特殊符号5字体 = 格式板_修复特殊符号5字体ComboBox.Text
        My.Settings.VS_格式板_修复特殊符号西文 = 格式板_修复特殊符号西文CheckBox.Checked
        My.Settings.VS_格式板_修复特殊符号西文字体 = 格式板_修复特殊符号西文字体ComboBox.Text
        My.Settings.VS_格式板_修复特殊符号中文 = 格式板_修复特殊符号中文CheckBox.Checked
        My.Settings.VS_格式板_修复特殊符号中文字体 = 格式板_修复特殊符号中文字体ComboBox.Text
        My.Settings.VS_格式板_修复特殊符号1ASCW = 格式板_修复特殊符号1ASCWTextBox.Text
        My.Settings.VS_格式板_修复特殊符号2ASCW = 格式板_修复特殊符号2ASCWTextBox.Text
        My.Settings.VS_格式板_修复特殊符号3ASCW = 格式板_修复特殊符号3ASCWTextBox.Text
        My.Settings.VS_格式板_修复特殊符号4ASCW = 格式板_修复特殊符号4ASCWTextBox.Text
        My.Settings.VS_格式板_修复特殊符号5ASCW = 格式板_修复特殊符号5ASCWTextBox.Text
        My.Settings.Save()
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    ''' <summary>Picks the highlight colour, which the button shows as its own.</summary>
    Private Sub 突出显示颜色Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 突出显示颜色Button.Click
        Using 对话框 As New ColorDialog With {.Color = 突出显示颜色Button.BackColor}
            If 对话框.ShowDialog() = DialogResult.OK Then 突出显示颜色Button.BackColor = 对话框.Color
        End Using
    End Sub

    ''' <summary>The defaults of 格式板_修复特殊符号's 默认 button; nothing is stored until OK.</summary>
    Private Sub 默认特殊符号Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 默认特殊符号Button.Click
        格式板_修复特殊符号1CheckBox.Checked = True
        格式板_修复特殊符号2CheckBox.Checked = True
        格式板_修复特殊符号3CheckBox.Checked = True
        格式板_修复特殊符号4CheckBox.Checked = False
        格式板_修复特殊符号5CheckBox.Checked = False
        格式板_修复特殊符号西文CheckBox.Checked = False
        格式板_修复特殊符号中文CheckBox.Checked = False
        格式板_修复特殊符号1ASCWTextBox.Text = "44,12288,65292"
        格式板_修复特殊符号2ASCWTextBox.Text = "59,65307"
        格式板_修复特殊符号3ASCWTextBox.Text = "65281,65306"
        格式板_修复特殊符号4ASCWTextBox.Text = "65311,65310,65308"
        格式板_修复特殊符号5ASCWTextBox.Text = ""
        格式板_修复特殊符号1字体ComboBox.Text = "宋体"
        格式板_修复特殊符号2字体ComboBox.Text = "微软雅黑"
        格式板_修复特殊符号3字体ComboBox.Text = "黑体"
        格式板_修复特殊符号4字体ComboBox.Text = "黑体"
        格式板_修复特殊符号5字体ComboBox.Text = "楷体"
        格式板_修复特殊符号西文字体ComboBox.Text = "楷体"
        格式板_修复特殊符号中文字体ComboBox.Text = ""
    End Sub

End Class
End Namespace
