Namespace TelvaNix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class 表格工具_表格标题和制表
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
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents 中文_表标题TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 表格_副标题栏1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 表格_单位TextBox As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 表格_制表栏TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 表格_副标题栏1Button As System.Windows.Forms.Button
    Friend WithEvents 中文_表标题Button As System.Windows.Forms.Button
    Friend WithEvents 表格_单位Button As System.Windows.Forms.Button
    Friend WithEvents 表格_制表栏Button As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 主标题以表结尾时强制居中CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents 单位所在栏对齐_整行对齐RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 单位所在栏对齐_前部标题居中RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 单位所在栏对齐_不处理RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents 副标题1对齐_整行对齐RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 副标题1对齐_前部标题居中RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 副标题1对齐_不处理RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents 制表栏对齐_整行对齐RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 制表栏对齐_前部标题居中RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 制表栏对齐_不处理RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents 主标题栏对齐_整行对齐RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 主标题栏对齐_前部标题居中RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 主标题栏对齐_不处理RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ShapeContainer3 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents 主标题2RectangleShape As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents 主标题1RectangleShape As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents 单位2RectangleShape As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents 单位1RectangleShape As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer4 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents 副标题1_2RectangleShape As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents 副标题1_1RectangleShape As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ShapeContainer5 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents 制表2RectangleShape As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents 制表1RectangleShape As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 限于选定区域CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 表格_副标题栏2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 表格_副标题栏2Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents 副标题2对齐_整行对齐RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 副标题2对齐_前部标题居中RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 副标题2对齐_不处理RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents 副标题2_2RectangleShape As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents 副标题2_1RectangleShape As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents 中文_表标题CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 表格_副标题栏2CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 表格_副标题栏1CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 表格_单位CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 表格_制表栏CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 主标题栏对齐_后部标题居中RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 单位所在栏对齐_后部标题居中RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 副标题1对齐_后部标题居中RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 制表栏对齐_后部标题居中RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 副标题2对齐_后部标题居中RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 表格主标题支持模糊判断CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 表格_续上表Button As System.Windows.Forms.Button
    Friend WithEvents 表格_续上表CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 表格_续上表TextBox As System.Windows.Forms.TextBox

End Class
End Namespace
