' Lets the user pick one of three paragraph-selection modes, a paragraph length limit and a
' table-content flag, all kept in user settings. 启动界面 stores the ClsSet and shows the form
' modally. The Load handler reads the settings into the controls, and OK writes them back and
' saves them, while Cancel closes without saving.
Imports WdFlySet
Public Class 图形工具_选中嵌入式图形或周边段落
    Dim WFS As ClsSet
    Public Sub 启动界面(ByVal WFS1 As ClsSet)
        ' This must be assigned before ShowDialog, because the Load handler reads WFS.C_企业化设置.
        WFS = WFS1
        Me.ShowDialog()
        ' A form shown with ShowDialog is not disposed by Close, so it is disposed here after the
        ' dialog returns.
        Me.Dispose()
    End Sub
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim 设置 As My.MySettings = My.Settings
        ' If no radio button is checked, the stored type string keeps its previous value.
        If (选中嵌入式图形所在段落RadioButton.Checked = True) Then 设置.VS_图形工具_选中嵌入式图形或周边段落类型 = "选中嵌入式图形所在段落"
        If (选中嵌入式图形前1段落RadioButton.Checked = True) Then 设置.VS_图形工具_选中嵌入式图形或周边段落类型 = "选中嵌入式图形前1段落"
        If (选中嵌入式图形后1段落RadioButton.Checked = True) Then 设置.VS_图形工具_选中嵌入式图形或周边段落类型 = "选中嵌入式图形后1段落"
        设置.VS_图形工具_选中嵌入式图形或周边段落长度限制 = CInt(段落长度限制NumericUpDown.Value)
        设置.VS_图形工具_选中嵌入式图形或周边段落包括表格内容 = 包括表格内容CheckBox.Checked
        设置.Save()
        设置 = Nothing

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub 图形工具_选中嵌入式图形或周边段落_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Controls.Add(Win32Api.addline(Me, 100))
        限于选定区域CheckBox.Enabled = WFS.C_企业化设置.Boolean_是否开启选定区域
        Dim 设置 As My.MySettings = My.Settings
        选中嵌入式图形所在段落RadioButton.Checked = False
        选中嵌入式图形前1段落RadioButton.Checked = False
        选中嵌入式图形后1段落RadioButton.Checked = False
        ' An empty or unrecognised stored string falls to Case Else and checks the first radio
        ' button.
        Select Case 设置.VS_图形工具_选中嵌入式图形或周边段落类型
            Case "选中嵌入式图形前1段落"
                选中嵌入式图形前1段落RadioButton.Checked = True

            Case "选中嵌入式图形后1段落"
                选中嵌入式图形后1段落RadioButton.Checked = True
            Case Else
                选中嵌入式图形所在段落RadioButton.Checked = True
        End Select
        段落长度限制NumericUpDown.Value = 设置.VS_图形工具_选中嵌入式图形或周边段落长度限制
        包括表格内容CheckBox.Checked = 设置.VS_图形工具_选中嵌入式图形或周边段落包括表格内容
        设置 = Nothing
    End Sub
End Class
