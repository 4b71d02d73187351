' A settings dialog for fixing special symbols, covering five numbered symbol groups plus a
' Western and a Chinese entry. Each entry has an on/off check box and a font chosen from the
' installed font families, and the five numbered groups also have a list of character codes. On
' load, My.Settings fills the controls, and 显示例子 draws each group's codes as sample characters in
' that group's preview box using the chosen font. OK writes every control back to My.Settings and
' saves, Cancel discards the edits, and 默认 only refills the controls.
Imports System.Drawing.Text
Namespace TelvaNix
Public Class 格式板_修复特殊符号
    ''' <summary>
    ''' Font combo boxes are stored by their Text, so a typed name that isn't in the installed list
    ''' is saved unchanged. Save makes the values persist beyond this run, and the OK result tells
    ''' the ShowDialog caller that the settings changed.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        My.Settings.VS_格式板_修复特殊符号1 = 格式板_修复特殊符号1CheckBox.Checked
        My.Settings.VS_格式板_修复特殊符号2 = 格式板_修复特殊符号2CheckBox.Checked
        My.Settings.VS_格式板_修复特殊符号3 = 格式板_修复特殊符号3CheckBox.Checked
        My.Settings.VS_格式板_修复特殊符号4 = 格式板_修复特殊符号4CheckBox.Checked
        My.Settings.VS_格式板_修复特殊符号5 = 格式板_修复特殊符号5CheckBox.Checked
        My.Settings.VS_格式板_修复特殊符号西文 = 格式板_修复特殊符号西文CheckBox.Checked
        My.Settings.VS_格式板_修复特殊符号中文 = 格式板_修复特殊符号中文CheckBox.Checked

        My.Settings.VS_格式板_修复特殊符号1字体 = 格式板_修复特殊符号1字体ComboBox.Text
        My.Settings.VS_格式板_修复特殊符号2字体 = 格式板_修复特殊符号2字体ComboBox.Text
        My.Settings.VS_格式板_修复特殊符号3字体 = 格式板_修复特殊符号3字体ComboBox.Text
        My.Settings.VS_格式板_修复特殊符号4字体 = 格式板_修复特殊符号4字体ComboBox.Text
        My.Settings.VS_格式板_修复特殊符号5字体 = 格式板_修复特殊符号5字体ComboBox.Text
        My.Settings.VS_格式板_修复特殊符号西文字体 = 格式板_修复特殊符号西文字体ComboBox.Text
        My.Settings.VS_格式板_修复特殊符号中文字体 = 格式板_修复特殊符号中文字体ComboBox.Text

        My.Settings.VS_格式板_修复特殊符号1ASCW = 格式板_修复特殊符号1ASCWTextBox.Text
        My.Settings.VS_格式板_修复特殊符号2ASCW = 格式板_修复特殊符号2ASCWTextBox.Text
        My.Settings.VS_格式板_修复特殊符号3ASCW = 格式板_修复特殊符号3ASCWTextBox.Text
        My.Settings.VS_格式板_修复特殊符号4ASCW = 格式板_修复特殊符号4ASCWTextBox.Text
        My.Settings.VS_格式板_修复特殊符号5ASCW = 格式板_修复特殊符号5ASCWTextBox.Text

        My.Settings.Save()
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    '窗体取消
    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        ' My.Settings is left untouched, so any edits made on the form are lost.
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The order matters here: check boxes, then font binding, then code text, and the previews
    ''' come last because 显示例子 reads both the code text and the combo text just set. Only the five
    ''' numbered groups get a preview.
    ''' </summary>
    Private Sub 格式板_修复特殊符号_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Controls.Add(WdFlySet.Win32Api.addline(Me, 100))

        ' Each font combo is bound to the installed families with DisplayMember "Name", and the
        ' saved name is assigned to Text only after binding so the binding doesn't replace it.
        Dim fonts As New InstalledFontCollection
        Dim ifs1 = fonts.Families
        Dim ifs2 = fonts.Families
        Dim ifs3 = fonts.Families
        Dim ifs4 = fonts.Families
        Dim ifs5 = fonts.Families
        Dim ifxw = fonts.Families
        Dim ifzw = fonts.Families

        格式板_修复特殊符号1CheckBox.Checked = My.Settings.VS_格式板_修复特殊符号1
        格式板_修复特殊符号2CheckBox.Checked = My.Settings.VS_格式板_修复特殊符号2
        格式板_修复特殊符号3CheckBox.Checked = My.Settings.VS_格式板_修复特殊符号3
        格式板_修复特殊符号4CheckBox.Checked = My.Settings.VS_格式板_修复特殊符号4
        格式板_修复特殊符号5CheckBox.Checked = My.Settings.VS_格式板_修复特殊符号5
        格式板_修复特殊符号西文CheckBox.Checked = My.Settings.VS_格式板_修复特殊符号西文
        格式板_修复特殊符号中文CheckBox.Checked = My.Settings.VS_格式板_修复特殊符号中文

        格式板_修复特殊符号1字体ComboBox.DataSource = ifs1
        格式板_修复特殊符号1字体ComboBox.DisplayMember = "Name"
        格式板_修复特殊符号1字体ComboBox.Text = My.Settings.VS_格式板_修复特殊符号1字体
        格式板_修复特殊符号2字体ComboBox.DataSource = ifs2
        格式板_修复特殊符号2字体ComboBox.DisplayMember = "Name"
        格式板_修复特殊符号2字体ComboBox.Text = My.Settings.VS_格式板_修复特殊符号2字体
        格式板_修复特殊符号3字体ComboBox.DataSource = ifs3
        格式板_修复特殊符号3字体ComboBox.DisplayMember = "Name"
        格式板_修复特殊符号3字体ComboBox.Text = My.Settings.VS_格式板_修复特殊符号3字体
        格式板_修复特殊符号4字体ComboBox.DataSource = ifs4
        格式板_修复特殊符号4字体ComboBox.DisplayMember = "Name"
        格式板_修复特殊符号4字体ComboBox.Text = My.Settings.VS_格式板_修复特殊符号4字体
        格式板_修复特殊符号5字体ComboBox.DataSource = ifs5
        格式板_修复特殊符号5字体ComboBox.DisplayMember = "Name"
        格式板_修复特殊符号5字体ComboBox.Text = My.Settings.VS_格式板_修复特殊符号5字体
        格式板_修复特殊符号西文字体ComboBox.DataSource = ifxw
        格式板_修复特殊符号西文字体ComboBox.DisplayMember = "Name"
        格式板_修复特殊符号西文字体ComboBox.Text = My.Settings.VS_格式板_修复特殊符号西文字体
        格式板_修复特殊符号中文字体ComboBox.DataSource = ifzw
        格式板_修复特殊符号中文字体ComboBox.DisplayMember = "Name"
        格式板_修复特殊符号中文字体ComboBox.Text = My.Settings.VS_格式板_修复特殊符号中文字体

        格式板_修复特殊符号1ASCWTextBox.Text = My.Settings.VS_格式板_修复特殊符号1ASCW
        格式板_修复特殊符号2ASCWTextBox.Text = My.Settings.VS_格式板_修复特殊符号2ASCW
        格式板_修复特殊符号3ASCWTextBox.Text = My.Settings.VS_格式板_修复特殊符号3ASCW
        格式板_修复特殊符号4ASCWTextBox.Text = My.Settings.VS_格式板_修复特殊符号4ASCW
        格式板_修复特殊符号5ASCWTextBox.Text = My.Settings.VS_格式板_修复特殊符号5ASCW

        显示例子(格式板_修复特殊符号1ASCWTextBox, 格式板_修复特殊符号1例子TextBox, 格式板_修复特殊符号1字体ComboBox.Text)
        显示例子(格式板_修复特殊符号2ASCWTextBox, 格式板_修复特殊符号2例子TextBox, 格式板_修复特殊符号2字体ComboBox.Text)
        显示例子(格式板_修复特殊符号3ASCWTextBox, 格式板_修复特殊符号3例子TextBox, 格式板_修复特殊符号3字体ComboBox.Text)
        显示例子(格式板_修复特殊符号4ASCWTextBox, 格式板_修复特殊符号4例子TextBox, 格式板_修复特殊符号4字体ComboBox.Text)
        显示例子(格式板_修复特殊符号5ASCWTextBox, 格式板_修复特殊符号5例子TextBox, 格式板_修复特殊符号5字体ComboBox.Text)
    End Sub

    ''' <summary>
    ''' Parses one group's code list, appends the character for each numeric code to the preview
    ''' box, then sets that box's font to the given family at size 20. The ByRef text boxes are only
    ''' read and updated, never replaced.
    ''' </summary>
    Private Sub 显示例子(ByRef zs符号TextBox As System.Windows.Forms.TextBox, ByRef lz例子TextBox As System.Windows.Forms.TextBox, ByVal zt As String)
        Try

            Dim ss As String
            ' Normalizing these separators lets the user separate codes with full-width or ASCII
            ' punctuation. Only the ends of the whole string are trimmed.
            ss = Replace(zs符号TextBox.Text.Trim, "，", ",") 'ChrW(65292) To ChrW(44)
            ss = Replace(ss, "　", ",") 'ChrW(12288) To ChrW(44)
            ss = Replace(ss, "；", ",") 'ChrW(65307) To ChrW(44)
            ' Example: "59,65307" splits into two items and the preview shows ";" followed by "；".
            ' An empty box yields one empty item and an empty preview.
            Dim sf() As String = Split(ss, ",")

            Dim nc As Integer = UBound(sf)

            lz例子TextBox.Text = ""
            Dim a(nc) As Integer
            For n = 0 To UBound(sf)
                ' Non-numeric items, such as the empty entry between doubled commas, add nothing
                ' to the preview.
                If IsNumeric(sf(n)) Then
                    a(n) = CInt(sf(n))
                    ' Characters are appended one at a time, so if ChrW throws on a code outside
                    ' its range, the characters already drawn stay visible.
                    lz例子TextBox.Text = lz例子TextBox.Text & ChrW(CInt(sf(n)))
                Else
                    a(n) = 0
                End If
            Next

            Dim converter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(Font))

            ' The Font converter parses "name;20" as a family name and a size of 20, for example
            ' "黑体;20".
            lz例子TextBox.Font = converter.ConvertFromString(zt & ";20")
        Catch ex As Exception
            ' Errors are reported in a system-modal box instead of propagating, so loading goes on
            ' to the next group.
            MsgBox(ex.Message, MsgBoxStyle.SystemModal)
        End Try
    End Sub

    ''' <summary>
    ''' Only the preview font is refreshed here. The sample characters keep what was drawn at load,
    ''' so edits to the code box are not redrawn.
    ''' </summary>
    Private Sub 格式板_修复特殊符号1字体ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 格式板_修复特殊符号1字体ComboBox.SelectedIndexChanged
        Dim converter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(Font))
        格式板_修复特殊符号1例子TextBox.Font = converter.ConvertFromString(格式板_修复特殊符号1字体ComboBox.Text & ";20")
    End Sub

    ''' <summary>
    ''' Same as group 1's handler, for group 2.
    ''' </summary>
    Private Sub 格式板_修复特殊符号2字体ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 格式板_修复特殊符号2字体ComboBox.SelectedIndexChanged
        Dim converter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(Font))
        格式板_修复特殊符号2例子TextBox.Font = converter.ConvertFromString(格式板_修复特殊符号2字体ComboBox.Text & ";20")
    End Sub

    ''' <summary>
    ''' Same as group 1's handler, for group 3.
    ''' </summary>
    Private Sub 格式板_修复特殊符号3字体ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 格式板_修复特殊符号3字体ComboBox.SelectedIndexChanged
        Dim converter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(Font))
        格式板_修复特殊符号3例子TextBox.Font = converter.ConvertFromString(格式板_修复特殊符号3字体ComboBox.Text & ";20")
    End Sub

    ''' <summary>
    ''' Same as group 1's handler, for group 4.
    ''' </summary>
    Private Sub 格式板_修复特殊符号4字体ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 格式板_修复特殊符号4字体ComboBox.SelectedIndexChanged
        Dim converter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(Font))
        格式板_修复特殊符号4例子TextBox.Font = converter.ConvertFromString(格式板_修复特殊符号4字体ComboBox.Text & ";20")
    End Sub

    ''' <summary>
    ''' Same as group 1's handler, for group 5. The Western and Chinese font combos have no preview
    ''' and no such handler.
    ''' </summary>
    Private Sub 格式板_修复特殊符号5字体ComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 格式板_修复特殊符号5字体ComboBox.SelectedIndexChanged
        Dim converter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(Font))
        格式板_修复特殊符号5例子TextBox.Font = converter.ConvertFromString(格式板_修复特殊符号5字体ComboBox.Text & ";20")
    End Sub

    ''' <summary>
    ''' Refills the controls with fixed defaults but saves nothing until OK is pressed. Groups 1 to
    ''' 3 are turned on, group 5 gets no codes, and the Chinese font is left blank. This method does
    ''' not redraw the preview characters.
    ''' </summary>
    Private Sub 默认Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 默认Button.Click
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
