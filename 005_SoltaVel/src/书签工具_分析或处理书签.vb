' A modal dialog for choosing how bookmarks are handled: 启动界面 stores the shared ClsSet and shows
' the form, Load restores the mode and prefix options from My.Settings, and OK writes them back,
' saves, and closes. Cancel closes without saving.
Imports WdFlySet
Public Class 书签工具_分析或处理书签
    Dim WFS As ClsSet
    Public Sub 启动界面(ByVal WFS1 As ClsSet)
        WFS = WFS1
        ' WFS must be set before this line, because Load reads it.
        ShowDialog()
        Dispose()
    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        With My.Settings
            WFS.Chk_限于选定区域 = 限于选定区域CheckBox.Checked
            ' The mode is saved as one of three fixed strings, and Load matches the same strings.
            If 浏览书签RadioButton.Checked = True Then .VS_书签_分析或处理书签 = "浏览书签"
            If 选择书签RadioButton.Checked = True Then .VS_书签_分析或处理书签 = "选择书签"
            If 删除书签RadioButton.Checked = True Then .VS_书签_分析或处理书签 = "删除书签"
            .VS_书签_处理时限于特定前缀名称 = 处理时限于特定前缀名称CheckBox.Checked
            .VS_书签_书签前缀名称 = 书签前缀名称ComboBox.Text
            .Save()
        End With
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub 书签工具_分析或处理书签_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Controls.Add(Win32Api.addline(Me, 100))
        ' The checkbox is enabled only when this ClsSet flag is True.
        Me.限于选定区域CheckBox.Enabled = WFS.C_企业化设置.Boolean_是否开启选定区域
        With My.Settings
            ' A saved value matching none of the three strings leaves the radio buttons in their
            ' default state.
            If .VS_书签_分析或处理书签 = "浏览书签" Then 浏览书签RadioButton.Checked = True
            If .VS_书签_分析或处理书签 = "选择书签" Then 选择书签RadioButton.Checked = True
            If .VS_书签_分析或处理书签 = "删除书签" Then 删除书签RadioButton.Checked = True
            处理时限于特定前缀名称CheckBox.Checked = .VS_书签_处理时限于特定前缀名称
            书签前缀名称ComboBox.Text = .VS_书签_书签前缀名称
        End With
    End Sub
End Class
