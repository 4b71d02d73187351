' A modal dialog that restores the row-first and column-first merge options from user settings and
' lets the user step through the pages of the active Excel sheet to fill in a start and end column
' or a start and end row. 启动界面 copies the settings into the controls, shows the dialog and
' disposes it once it closes. Load and the refresh button read the current selection and reset
' both page pickers. Each page NumericUpDown and its scroll bar keep each other in step, and the
' scroll-bar handlers turn the chosen page number into a range. PRV_当前表格 holds the sheet read by
' the refresh methods, and the scroll handlers do nothing until it is set.
Partial Public Class Form_Excel合并单元批量处理
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WFS must be assigned before ShowDialog, because the Load handler reads WFS.oXL.
    ''' </summary>
    Public Sub 启动界面(ByVal WFS1 As WdFlySet.ClsSet)
        WFS = WFS1
        With My.Settings
            空行合并到上一行RadioButton.Checked = .VT_行优先_空行合并到上一行
            空行合并到下一行RadioButton.Checked = .VT_行优先_空行合并到下一行
            空行不处理RadioButton.Checked = .VT_行优先_空行不处理
            行合并优先垂直居中CheckBox.Checked = .VT_行优先_垂直居中
            行合并优先水平居中CheckBox.Checked = .VT_行优先_水平居中
            行合并优先所有框线CheckBox.Checked = .VT_行优先_所有框线

            空列合并到左侧RadioButton.Checked = .VT_列优先_空列合并到左侧
            空列合并到右侧RadioButton.Checked = .VT_列优先_空列合并到右侧
            空列不处理RadioButton.Checked = .VT_列优先_空列不处理
            列合并优先垂直居中CheckBox.Checked = .VT_列优先_垂直居中
            列合并优先水平居中CheckBox.Checked = .VT_列优先_水平居中
            列合并优先所有框线CheckBox.Checked = .VT_列优先_所有框线
        End With
        ' ShowDialog blocks until the form closes, so Dispose runs only after the user has
        ' finished with it.
        Me.ShowDialog()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Even on cancel, the current option states are written back to the settings, so the choices
    ''' are kept for the next time the dialog opens.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        With My.Settings
            .VT_行优先_空行合并到上一行 = 空行合并到上一行RadioButton.Checked
            .VT_行优先_空行合并到下一行 = 空行合并到下一行RadioButton.Checked
            .VT_行优先_空行不处理 = 空行不处理RadioButton.Checked
            .VT_行优先_垂直居中 = 行合并优先垂直居中CheckBox.Checked
            .VT_行优先_水平居中 = 行合并优先水平居中CheckBox.Checked
            .VT_行优先_所有框线 = 行合并优先所有框线CheckBox.Checked

            .VT_列优先_空列合并到左侧 = 空列合并到左侧RadioButton.Checked
            .VT_列优先_空列合并到右侧 = 空列合并到右侧RadioButton.Checked
            .VT_列优先_空列不处理 = 空列不处理RadioButton.Checked
            .VT_列优先_垂直居中 = 列合并优先垂直居中CheckBox.Checked
            .VT_列优先_水平居中 = 列合并优先水平居中CheckBox.Checked
            .VT_列优先_所有框线 = 列合并优先所有框线CheckBox.Checked
            ' Without Save, the assigned values would last only for the current session.
            .Save()
        End With

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Also bound to the refresh button, so the user can re-read the selection and page breaks
    ''' after changing the sheet.
    ''' </summary>
    Private Sub Form_Excel合并单元批量处理_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load, 刷新标题数据区域Button.Click
        ' Any COM error, such as a selection that is not a Range, is skipped, so the page pickers
        ' are still refreshed.
        On Error Resume Next
        With CType(WFS.oXL.Selection, Microsoft.Office.Interop.Excel.Range)
            选中地址TextBox.Text = .Address & " 共:" & .Cells.Count & "单元"
        End With
        刷新水平分页符_列合并优先()
        刷新垂直分页符_行合并优先()
    End Sub
    ''' <summary>
    ''' Vertical breaks split the sheet into columns of pages, and n breaks give n+1 pages. For
    ''' example, 2 breaks allow pages 1 to 3. With no breaks, both pickers are capped at 1 and
    ''' disabled.
    ''' </summary>
    Private Sub 刷新垂直分页符_行合并优先()
        PRV_当前表格 = WFS.oXL.ActiveSheet
        垂直分页HScrollBar.Enabled = True
        垂直分页NumericUpDown.Enabled = True
        With PRV_当前表格
            Dim iMax As Integer = .VPageBreaks.Count
            If iMax > 0 Then
                垂直分页NumericUpDown.Maximum = iMax + 1
                垂直分页HScrollBar.Maximum = iMax + 1

                开始列号ComboBox.Text = 数字列号转化为复合列号(1)
                结束列号ComboBox.Text = 数字列号转化为复合列号(.VPageBreaks(1).Location.Column - 1)
            Else
                垂直分页HScrollBar.Maximum = 1
                垂直分页HScrollBar.Enabled = False
                垂直分页NumericUpDown.Maximum = 1
                垂直分页NumericUpDown.Enabled = False
            End If
        End With
    End Sub
    ''' <summary>
    ''' Row counterpart of the vertical refresh, driven by horizontal page breaks.
    ''' </summary>
    Private Sub 刷新水平分页符_列合并优先()
        PRV_当前表格 = WFS.oXL.ActiveSheet
        水平分页VScrollBar.Enabled = True
        水平分页NumericUpDown.Enabled = True
        With PRV_当前表格
            Dim iMax As Integer = .HPageBreaks.Count
            If iMax > 0 Then
                水平分页NumericUpDown.Maximum = iMax + 1
                水平分页VScrollBar.Maximum = iMax + 1

                开始行号NumericUpDown.Value = 1
                结束行号NumericUpDown.Value = .HPageBreaks(1).Location.Row - 1
            Else
                水平分页VScrollBar.Maximum = 1
                水平分页VScrollBar.Enabled = False
                水平分页NumericUpDown.Maximum = 1
                水平分页NumericUpDown.Enabled = False
            End If
        End With
    End Sub


    ''' <summary>
    ''' The two ValueChanged handlers set each other. The loop stops because assigning an unchanged
    ''' value raises no further event.
    ''' </summary>
    Private Sub 垂直分页NumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 垂直分页NumericUpDown.ValueChanged
        垂直分页HScrollBar.Value = 垂直分页NumericUpDown.Value
    End Sub

    Private Sub 水平分页NumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 水平分页NumericUpDown.ValueChanged
        水平分页VScrollBar.Value = 水平分页NumericUpDown.Value
    End Sub

    Private Sub 垂直分页HScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 垂直分页HScrollBar.ValueChanged
        ' Mono raises ValueChanged when InitializeComponent sets Minimum, before Load has read the sheet.
        If PRV_当前表格 Is Nothing Then Exit Sub
        With PRV_当前表格
            垂直分页NumericUpDown.Value = 垂直分页HScrollBar.Value
            ' The break count is read again on every scroll, so any break beyond it selects the
            ' last, open-ended page.
            Dim iMax As Integer = .VPageBreaks.Count

            ' Page v runs from the column of break v-1 to the column before break v. With breaks
            ' at 8 and 15, page 2 spans 8 to 14. Page iMax+1 starts at the column of break iMax
            ' and ends at the used range's column count.
            If 垂直分页HScrollBar.Value = 1 Then
                开始列号ComboBox.Text = 数字列号转化为复合列号(1)
                结束列号ComboBox.Text = 数字列号转化为复合列号(.VPageBreaks(垂直分页HScrollBar.Value).Location.Column - 1)
            ElseIf 垂直分页HScrollBar.Value <= iMax Then
                开始列号ComboBox.Text = 数字列号转化为复合列号(.VPageBreaks(垂直分页HScrollBar.Value - 1).Location.Column)
                结束列号ComboBox.Text = 数字列号转化为复合列号(.VPageBreaks(垂直分页HScrollBar.Value).Location.Column - 1)
            Else
                开始列号ComboBox.Text = 数字列号转化为复合列号(.VPageBreaks(iMax).Location.Column)
                结束列号ComboBox.Text = 数字列号转化为复合列号(.UsedRange.Columns.Count)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Works like the column handler, but fills row numbers. With breaks at rows 41 and 81, page 2
    ''' is rows 41 to 80, and page 3 starts at 81 and ends at the used range's row count.
    ''' </summary>
    Private Sub 水平分页符VScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles 水平分页VScrollBar.ValueChanged
        ' Mono raises ValueChanged when InitializeComponent sets Minimum, before Load has read the sheet.
        If PRV_当前表格 Is Nothing Then Exit Sub
        With PRV_当前表格
            水平分页NumericUpDown.Value = 水平分页VScrollBar.Value
            Dim iMax As Integer = .HPageBreaks.Count

            If 水平分页VScrollBar.Value = 1 Then
                开始行号NumericUpDown.Value = 1
                结束行号NumericUpDown.Value = .HPageBreaks(水平分页VScrollBar.Value).Location.Row - 1
            ElseIf 水平分页VScrollBar.Value <= iMax Then
                开始行号NumericUpDown.Value = .HPageBreaks(水平分页VScrollBar.Value - 1).Location.Row
                结束行号NumericUpDown.Value = .HPageBreaks(水平分页VScrollBar.Value).Location.Row - 1
            Else
                开始行号NumericUpDown.Value = .HPageBreaks(iMax).Location.Row
                结束行号NumericUpDown.Value = .UsedRange.Rows.Count
            End If
        End With
    End Sub


End Class
