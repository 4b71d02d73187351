' A modal options dialog for a table-selection command: it lets the user pick one selection mode,
' a paragraph length limit and whether to include 虚边框 tables, and stores them in My.Settings. Load
' fills the controls from the saved settings, and OK writes them back and saves. The caller passes
' a ClsSet through 启动界面, which shows the form and then disposes it.
Imports Microsoft.Office.Interop.Word
Imports WdFlySet
Imports WdFlySet.Win32Api
Imports WdFlySet.ClsSet.CApp
Imports WdFlySet.ClsSet.CDoc
Imports WdFlySet.ClsSet.CFont
Imports WdFlySet.ClsSet.CPublic
Imports WdFlySet.ClsSet


Public Class 表格工具_选中表格或周边段落
    Dim WFS As ClsSet
    ''' <summary>
    ''' WFS must be set before ShowDialog, because the Load handler reads WFS.C_企业化设置 and would
    ''' throw on Nothing. The form is disposed once the dialog returns, so each call needs a new
    ''' instance.
    ''' </summary>
    Public Sub 启动界面(ByVal WFS1 As ClsSet)
        WFS = WFS1
        Me.ShowDialog()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' The mode strings written here must match the Case labels in the Load handler exactly, or a
    ''' saved mode falls back to the default when the form is next opened.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        With My.Settings
            If 选中所有表格区域RadioButton.Checked = True Then .VS_表格工具_选中表格或周边段落类型 = "选中所有表格区域"
            If 选中所有非表格区域RadioButton.Checked = True Then .VS_表格工具_选中表格或周边段落类型 = "选中所有非表格区域"
            If 选中所有表格首行RadioButton.Checked = True Then .VS_表格工具_选中表格或周边段落类型 = "选中所有表格首行"
            If 选中所有表格非首行RadioButton.Checked = True Then .VS_表格工具_选中表格或周边段落类型 = "选中所有表格非首行"
            If 选中所有表格首列RadioButton.Checked = True Then .VS_表格工具_选中表格或周边段落类型 = "选中所有表格首列"
            If 选中所有表格最后1行RadioButton.Checked = True Then .VS_表格工具_选中表格或周边段落类型 = "选中所有表格最后1行"
            If 选中所有表格前1段落RadioButton.Checked = True Then .VS_表格工具_选中表格或周边段落类型 = "选中所有表格前1段落"
            If 选中所有表格后1段落RadioButton.Checked = True Then .VS_表格工具_选中表格或周边段落类型 = "选中所有表格后1段落"
            ' Convert.ToInt32 rounds the Decimal value to the nearest even integer, so 2.5 becomes
            ' 2.
            .VS_表格工具_选中表格或周边段落长度限制 = Convert.ToInt32(段落长度限制NumericUpDown.Value)
            .VS_表格工具_选中表格或周边段落包括虚边框表格 = 包括虚边框表格CheckBox.Checked
            ' Saving makes the choices persist, so the next Load restores them.
            .Save()
        End With
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub 表格工具_选中表格或周边段落_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Controls.Add(addline(Me, 100))
        限于选定区域CheckBox.Enabled = WFS.C_企业化设置.Boolean_是否开启选定区域
        With My.Settings
            选中所有表格区域RadioButton.Checked = False
            选中所有非表格区域RadioButton.Checked = False
            选中所有表格首行RadioButton.Checked = False
            选中所有表格非首行RadioButton.Checked = False
            选中所有表格首列RadioButton.Checked = False
            选中所有表格最后1行RadioButton.Checked = False
            选中所有表格前1段落RadioButton.Checked = False
            选中所有表格后1段落RadioButton.Checked = False
            ' Any saved value not listed, including an empty one, selects 选中所有表格区域 as the default.
            Select Case .VS_表格工具_选中表格或周边段落类型
                Case "选中所有非表格区域"
                    选中所有非表格区域RadioButton.Checked = True
                Case "选中所有表格首行"
                    选中所有表格首行RadioButton.Checked = True
                Case "选中所有表格非首行"
                    选中所有表格非首行RadioButton.Checked = True
                Case "选中所有表格首列"
                    选中所有表格首列RadioButton.Checked = True
                Case "选中所有表格最后1行"
                    选中所有表格最后1行RadioButton.Checked = True
                Case "选中所有表格前1段落"
                    选中所有表格前1段落RadioButton.Checked = True
                Case "选中所有表格后1段落"
                    选中所有表格后1段落RadioButton.Checked = True
                Case Else
                    选中所有表格区域RadioButton.Checked = True
            End Select
            段落长度限制NumericUpDown.Value = .VS_表格工具_选中表格或周边段落长度限制
            包括虚边框表格CheckBox.Checked = .VS_表格工具_选中表格或周边段落包括虚边框表格
        End With
    End Sub


End Class
