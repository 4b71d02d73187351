' Windows Forms dialog that edits the separator-handling options (section, page, column and line
' breaks, table regions, and two keep flags) stored in the shared enterprise settings object. On
' load it copies those settings into the checkboxes and adjusts the title or labels according to a
' user setting. OK writes the boxes back, saves them and closes with OK. Cancel closes without
' writing anything. Default changes only the checkboxes, so nothing is stored until OK.
Imports office = Microsoft.Office.Core
Imports Word = Microsoft.Office.Interop.Word
Imports App.Workspace
Namespace TelvaNix
Partial Public Class 预处理_查找或清除分隔符

    Private Sub 确定(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The selection flag is written before the two calls below, which receive the same
        ' settings object.
        SharedState.ClassSettings.Chk_限于选定区域 = 限于选定区域CheckBox.Checked
        WdFlySet.Win32Api.C_选择区域_Sections(SharedState.ClassSettings)
        WdFlySet.Win32Api.C_选择区域_Tables(SharedState.ClassSettings)

        With SharedState.ClassSettings
            .C_企业化设置.分隔符处理_分节符 = Me.分节符CheckBox.Checked
            .C_企业化设置.分隔符处理_分页符 = Me.分页符CheckBox.Checked
            .C_企业化设置.分隔符处理_分栏符 = Me.分栏符CheckBox.Checked
            .C_企业化设置.分隔符处理_换行符 = Me.换行符CheckBox.Checked
            .C_企业化设置.分隔符处理_表格 = Me.包括表格区域CheckBox.Checked
            .C_企业化设置.分隔符处理_不清除标题前合理的分隔符 = Me.保留标题前合理的分隔符CheckBox.Checked
            .C_企业化设置.分隔符处理_不清除断开续前节的分隔符 = Me.保留断开续前节的分隔符CheckBox.Checked

            ' Runs only after all seven fields above are assigned, so the values saved are the
            ' ones currently shown.
            .DB3保存参数_企业化设置(SharedState.TextValue3)
        End With

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub 预处理_查找或清除分隔符_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Controls.Add(WdFlySet.Win32Api.addline(Me, 100))
        限于选定区域CheckBox.Enabled = SharedState.ClassSettings.C_企业化设置.Boolean_是否开启选定区域
        With SharedState.ClassSettings
            Me.分节符CheckBox.Checked = .C_企业化设置.分隔符处理_分节符
            Me.分页符CheckBox.Checked = .C_企业化设置.分隔符处理_分页符
            Me.分栏符CheckBox.Checked = .C_企业化设置.分隔符处理_分栏符
            Me.换行符CheckBox.Checked = .C_企业化设置.分隔符处理_换行符
            Me.包括表格区域CheckBox.Checked = .C_企业化设置.分隔符处理_表格
            Me.保留标题前合理的分隔符CheckBox.Checked = .C_企业化设置.分隔符处理_不清除标题前合理的分隔符
            Me.保留断开续前节的分隔符CheckBox.Checked = .C_企业化设置.分隔符处理_不清除断开续前节的分隔符

            ' When false, the line-break box is relabelled and both keep options are hidden. OK
            ' still saves their checked values.
            If My.Settings.VS_预处理_清除分隔符 Then
                Me.Text = "批量清除分隔符"
            Else
                Me.换行符CheckBox.Text = "段落编号分行符(&R)"
                Me.保留标题前合理的分隔符CheckBox.Visible = False
                Me.保留断开续前节的分隔符CheckBox.Visible = False
            End If
        End With
    End Sub

    Private Sub 默认(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 默认Button.Click
        分节符CheckBox.Checked = True
        分页符CheckBox.Checked = True
        分栏符CheckBox.Checked = False
        换行符CheckBox.Checked = False
        包括表格区域CheckBox.Checked = False
        保留标题前合理的分隔符CheckBox.Checked = True
        保留断开续前节的分隔符CheckBox.Checked = True
    End Sub

    Private Sub 取消(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
End Namespace
