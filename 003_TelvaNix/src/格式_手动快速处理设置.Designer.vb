Namespace TelvaNix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 格式_手动快速处理设置
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 域范围RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 域段落RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 列表范围RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 列表段落RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 突出显示颜色Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 突显范围RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 突显段落RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 替换为新突出显示RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 节首段落RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 节首RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 表首行RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 全表RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 表首列RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 表最后1行RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 表前1行RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 表后1行RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 表选中部位加突出显示CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents 浮动式图形RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents 图前1行RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 嵌入式图形RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 图后1行RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 嵌入式图形所在段落RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 表非首行RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 自定义查找表达式TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 自定义类型CheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents 表最后1列RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents 段落大于等于设定字号值NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents 段落小于等于设定字号值NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents 段落大于等于设定字号不处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 段落居中对齐不处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 段落小于等于设定字号不处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 保留上标CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 颜色不同CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 保留下标CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 保留斜体CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 保留加粗CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 保留下划线CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 字号不同CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 中文不同CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 保留删除线CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 西文符号CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 对齐方式CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 大纲级别CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 格式板_修复特殊符号1CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 格式板_修复特殊符号1ASCWTextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号1例子TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents 格式板_修复特殊符号1字体ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents 格式板_修复特殊符号2ASCWTextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号3ASCWTextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号4ASCWTextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号2CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 格式板_修复特殊符号3CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 格式板_修复特殊符号4CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 格式板_修复特殊符号5CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 格式板_修复特殊符号5ASCWTextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号2例子TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号3例子TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号4例子TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号5例子TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 格式板_修复特殊符号2字体ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 格式板_修复特殊符号3字体ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 格式板_修复特殊符号4字体ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 格式板_修复特殊符号5字体ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 格式板_修复特殊符号西文CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 格式板_修复特殊符号中文CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 格式板_修复特殊符号西文字体ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 格式板_修复特殊符号中文字体ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents 默认特殊符号Button As System.Windows.Forms.Button
    Friend WithEvents 段落缩进CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents 域选中部位加突出显示CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 列表选中部位加突出显示CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义加突出显示CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义加格式CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义名称Label As System.Windows.Forms.Label

    Private _savedFormatName As String

End Class
End Namespace
