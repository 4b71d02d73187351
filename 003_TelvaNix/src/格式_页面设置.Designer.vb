Namespace TelvaNix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 格式_页面设置
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents A4竖向_页眉NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A4竖向_纸张高度NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents A4竖向_纸张宽度NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A4竖向_下边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A4竖向_上边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents A4竖向_左边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A4竖向_右边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A4竖向_页脚NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents A4竖向_文档行网格NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents 文中提取Button As System.Windows.Forms.Button
    Friend WithEvents 提示_ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents A4竖向_文档字符网格NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents A4竖向_装订线边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents A4竖向TabPage As System.Windows.Forms.TabPage
    Friend WithEvents A4横向TabPage As System.Windows.Forms.TabPage
    Friend WithEvents A3竖向TabPage As System.Windows.Forms.TabPage
    Friend WithEvents A3横向TabPage As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents A4竖向_分栏间距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents A4横向_页眉NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A4横向_纸张高度NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents A4横向_纸张宽度NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A4横向_下边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A4横向_上边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents A4横向_左边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A4横向_右边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A4横向_页脚NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents A4横向_文档行网格NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents A4横向_文档字符网格NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents A4横向_装订线边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents A4横向_分栏间距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents A3竖向_页眉NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A3竖向_纸张高度NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents A3竖向_纸张宽度NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A3竖向_下边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A3竖向_上边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents A3竖向_左边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A3竖向_右边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A3竖向_页脚NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents A3竖向_文档行网格NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents A3竖向_文档字符网格NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents A3竖向_装订线边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents A3竖向_分栏间距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents A3横向_页眉NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A3横向_纸张宽度NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents A3横向_纸张高度NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A3横向_下边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A3横向_上边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents A3横向_左边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A3横向_右边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents A3横向_页脚NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents A3横向_文档行网格NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents A3横向_文档字符网格NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents A3横向_装订线边距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents A3横向_分栏间距NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents 提取提示Label As System.Windows.Forms.Label
    Friend WithEvents A4竖向_使用页面设置CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A4竖向_使用文档行网格CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A4竖向_使用文档字符网格CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A4竖向_使用分栏间距CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A4横向_使用文档行网格CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A4横向_使用文档字符网格CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A4横向_使用页面设置CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A4横向_使用分栏间距CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3竖向_使用文档行网格CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3竖向_使用页面设置CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3竖向_使用分栏间距CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3竖向_使用文档字符网格CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3横向_使用文档行网格CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3横向_使用页面设置CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3横向_使用分栏间距CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents A3横向_使用文档字符网格CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 限于选定区域CheckBox As System.Windows.Forms.CheckBox

End Class
End Namespace
