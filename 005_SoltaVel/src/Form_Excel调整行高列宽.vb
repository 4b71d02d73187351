' Modal dialog with paired row and column controls (range, step size, unit, saved-list combos)
' that is opened and disposed through 启动界面. On cancel it writes the hidden-rows option and each
' step size back to My.Settings, then closes the dialog with a Cancel result.
Imports System
Imports Microsoft.Office.Interop
Imports System.Math
Imports WdFlySet.SetClass

Partial Public Class Form_Excel调整行高列宽
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls are declared WithEvents so that Handles clauses, such as the one on
    ''' Cancel_Button_Click, can attach their event handlers to them.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents 提示窗口TextBox As TextBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents 手动表格4TableLayoutPanel As TableLayoutPanel
    Friend WithEvents Label6 As Label
    Friend WithEvents 行调整幅度NumericUpDown As NumericUpDown
    Friend WithEvents Label8 As Label
    Friend WithEvents 加行距Button As Button
    Friend WithEvents 减行距Button As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents 刷新行范围Button As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents 最小行高TextBox As TextBox
    Friend WithEvents 最大行高TextBox As TextBox
    Friend WithEvents 选中行数TextBox As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents 提取行距Button As Button
    Friend WithEvents 调行距Button As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents 均布行距Button As Button
    Friend WithEvents 行号表ComboBox As ComboBox
    Friend WithEvents 行距单位ComboBox As ComboBox
    Friend WithEvents 保存列号ContextMenuStrip As ContextMenuStrip
    Friend WithEvents 保存列号ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 清空列号ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 行距表ComboBox As ComboBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents 列距表ComboBox As ComboBox
    Friend WithEvents 列距单位ComboBox As ComboBox
    Friend WithEvents 列号表ComboBox As ComboBox
    Friend WithEvents 最小列宽TextBox As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents 最大列宽TextBox As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents 刷新列范围Button As Button
    Friend WithEvents 加列距Button As Button
    Friend WithEvents 减列距Button As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents 选中列数TextBox As TextBox
    Friend WithEvents 列调整幅度NumericUpDown As NumericUpDown
    Friend WithEvents 均布列距Button As Button
    Friend WithEvents 调列距Button As Button
    Friend WithEvents 提取列距Button As Button
    Friend WithEvents 选中地址TextBox As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents 保存行距ContextMenuStrip As ContextMenuStrip
    Friend WithEvents 保存行距ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 清空行距ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 保存行号ContextMenuStrip As ContextMenuStrip
    Friend WithEvents 保存行号ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 清空行号ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 保存列距ContextMenuStrip As ContextMenuStrip
    Friend WithEvents 保存列距ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 清空列距ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 处理隐藏的行或列CheckBox As CheckBox

    ''' <summary>
    ''' Stores the passed object in WFS, then blocks on ShowDialog until the form closes, and
    ''' disposes the form afterwards, so each instance can be shown only once through this method.
    ''' </summary>
    Public Sub 启动界面(ByVal WFS1 As WdFlySet.ClsSet)
        WFS = WFS1
        Me.ShowDialog()
        Me.Dispose()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Clears the running flag before the settings are saved and the form closes.
        PRV_正在运行 = False
        With My.Settings

            .VT_行高列宽_处理隐藏的行或列 = Me.处理隐藏的行或列CheckBox.Checked

            ' InStr searches for the unit text inside "%％", so a unit of "%" or full-width "％"
            ' returns a position of 1 or more and the step is saved as the percent setting; a unit
            ' such as "磅" returns 0 and the step goes to the points setting, so each unit
            ' remembers its own step.
            If InStr("%％", Me.行距单位ComboBox.Text) Then
                .VT_行高列宽_行调整幅度百分比 = 行调整幅度NumericUpDown.Value
            Else
                .VT_行高列宽_行调整幅度磅 = 行调整幅度NumericUpDown.Value
            End If

            ' The column step uses the same unit test as the row step, but its value is converted
            ' with CStr before it is stored.
            If InStr("%％", Me.列距单位ComboBox.Text) Then
                .VT_行高列宽_列调整幅度百分比 = CStr(列调整幅度NumericUpDown.Value)
            Else
                .VT_行高列宽_列调整幅度磅 = CStr(列调整幅度NumericUpDown.Value)
            End If
        End With
        ' Setting DialogResult before Close makes ShowDialog in 启动界面 return Cancel, after which
        ' that method disposes the form.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
