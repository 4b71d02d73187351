' Declares the controls of a Windows Forms dialog as Friend WithEvents fields, along with a few
' form-level values, the designer constructor and the Dispose override. WithEvents lets handlers
' in this class attach to the controls through Handles clauses, and Friend lets other code in the
' same assembly reach them. The constructor runs InitializeComponent first, so every control field
' stays Nothing until that call returns. Dispose releases the components container only when
' called with disposing True, then always passes control to the base Form.
Imports System.ComponentModel
Imports Microsoft.Office.Interop.Word

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ClsStyle
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The control fields start out Nothing. Because they are WithEvents, assigning a new control
    ''' to one moves any Handles-bound handlers onto the new instance.
    ''' </summary>
    Friend WithEvents 处理模式TabPage As System.Windows.Forms.TabPage
    Friend WithEvents 段尾标点TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 段尾有标点时处理格式CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 序号后空格的数量NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents 序号后空格类型ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 序号连续出现时处理格式CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 至少包含一个分割符号才自动修正序号后的符号CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自动修正序号后的空格CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 序号西文字体ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 序号西文字体Label As System.Windows.Forms.Label
    Friend WithEvents 序号中文字体Label As System.Windows.Forms.Label
    ''' <summary>
    ''' This picker is not a standard Windows Forms control. It is declared from the
    ''' Com.Windows.Forms namespace, so that library must be referenced for the form to build.
    ''' </summary>
    Friend WithEvents 序号中文字体FontPicker As Com.Windows.Forms.FontPicker
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents 序号部份单独处理_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 特殊格式TabPage As System.Windows.Forms.TabPage
    Friend WithEvents 需要整段保留的局部特殊格式GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents 保留删除线CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 保留加粗CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 保留下划线CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 保留斜体CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 保留下标CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 保留上标CheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A single ToolTip component can hold tip text for many controls on the form.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 首个编号前插入分节符号CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents 颜色不同CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 中文不同CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 字号不同CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 复制到自定义3Button As System.Windows.Forms.Button
    Friend WithEvents 复制到自定义2Button As System.Windows.Forms.Button
    Friend WithEvents 复制到自定义1Button As System.Windows.Forms.Button
    Friend WithEvents 修改特征字符Button As System.Windows.Forms.Button
    Friend WithEvents 段落右对齐不处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 段落小于等于设定字号不处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 段落居中对齐不处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 段落包含1至2级大纲不处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 段落大于等于设定字号不处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 复制转移TabPage As System.Windows.Forms.TabPage
    Friend WithEvents 从自定义1导入Button As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' PowerPacks line shapes draw only inside a ShapeContainer, so each LineShape on this form
    ''' needs a container like this one as its parent.
    ''' </summary>
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 从自定义3导入Button As System.Windows.Forms.Button
    Friend WithEvents 从自定义2导入Button As System.Windows.Forms.Button
    Friend WithEvents LineShape13 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents 行距ComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' NumericUpDown exposes its Value as Decimal, so reading this threshold gives a Decimal rather
    ''' than an integer.
    ''' </summary>
    Friend WithEvents 段落大于等于设定字号值NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents 段落小于等于设定字号值NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents 复制格式TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 自定义13Button As System.Windows.Forms.Button
    Friend WithEvents 自定义14Button As System.Windows.Forms.Button
    Friend WithEvents 自定义15Button As System.Windows.Forms.Button
    Friend WithEvents 正文文本Button As System.Windows.Forms.Button
    Friend WithEvents 从正文文本导入Button As System.Windows.Forms.Button
    Friend WithEvents 修改特征字符Label As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents 判断条件TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 正文处理RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 设定格式RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 模糊处理RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 忽略处理RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 处理模式TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' This context menu has no effect until it is assigned to a control's ContextMenuStrip
    ''' property or shown from code.
    ''' </summary>
    Friend WithEvents 提取颜色ContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 字体颜色ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 提取突出显示颜色ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 提取底纹背景色ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 提取底纹前景色ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 段落超过长度时处理格式ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 段尾有标点时处理格式ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 序号连续出现时处理格式ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 段落包含域时处理格式ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 段落添加制表位CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 段落制表位对齐ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 段落为选择题类型CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 选择题强制为一列排列CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 选择题强制为一行排列CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 选择题按长度自动排列CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 选择题修正制表位CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 选择题选项GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents 章节识别首字Label As System.Windows.Forms.Label
    Friend WithEvents 章节识别次字Label As System.Windows.Forms.Label
    Friend WithEvents 章节识别首字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 章节识别次字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 章节识别关键字TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 处理状态CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 自定义字符TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 自定义字符首字ASCLabel As System.Windows.Forms.Label
    Friend WithEvents 选定样式ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 从样式导入Button As System.Windows.Forms.Button
    Friend WithEvents 复制到样式Button As System.Windows.Forms.Button
    Friend WithEvents 西文符号CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' This is a second ShapeContainer, for line shapes hosted on a different parent surface than
    ''' the first container.
    ''' </summary>
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape14 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents 选择题制表位统一ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 选择题调整段落制表位TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 选择题制表位修正首行缩进2字符CheckBox As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' This is a form-level Decimal, so it keeps its value between event handlers for the life of
    ''' the form instance.
    ''' </summary>
    Dim 特殊格式度量值 As Decimal
    ''' <summary>
    ''' This field holds a reference to a ClsSet instance. It stays Nothing until something assigns
    ''' it.
    ''' </summary>
    Dim WFS As ClsSet
    ''' <summary>
    ''' Const makes this limit a compile-time constant of 300, shared by all instances of the form
    ''' and not changeable at run time.
    ''' </summary>
    Const Const_段落格式上限 As Int32 = 300

    ''' <summary>
    ''' The path field is Nothing until it is assigned, so code that reads it before then gets
    ''' Nothing rather than an empty string.
    ''' </summary>
    Dim Pub_Path_ConfigDB3 As String
    ''' <summary>
    ''' The flag starts False on every new form instance. Code can test it to tell whether the setup
    ''' step has finished before reacting to control events.
    ''' </summary>
    Private bol参数加载完毕 As Boolean = False

    ''' <summary>
    ''' InitializeComponent must come first, because any code placed after it in this constructor
    ''' would otherwise find the control fields still Nothing.
    ''' </summary>
    Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally pair makes sure the base Form still disposes even if releasing the
        ' components container throws.
        Try
            ' components is Nothing when the form creates nothing that registers with it, and
            ' AndAlso skips the call in that case. When disposing is False, managed components are
            ' left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' MyBase.Dispose releases the form's own handle and its child controls, so it must run
            ' on every call, whatever the value of disposing.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
