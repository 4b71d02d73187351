' Declares the controls and per-run state of a Windows Forms dialog that works against an Excel
' worksheet through the Office interop library. The state is a reference to the worksheet being
' handled and a flag telling whether processing is under way. The constructor builds the controls
' before anything else can use them. Dispose releases the component container before the base form
' frees its own resources. The Imports line lets the interop type be written as Excel.Worksheet.
Imports Microsoft.Office.Interop
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Excel合并单元批量处理
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets Handles clauses in the partial class bind to their
    ''' events, and assigning a different control to one of these fields moves those handlers to the
    ''' new instance automatically.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 提示窗口TextBox As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents 垂直分页HScrollBar As System.Windows.Forms.HScrollBar
    Friend WithEvents 开始列号ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 行合并优先手工复制合并单元Button As System.Windows.Forms.Button
    Friend WithEvents 结束列号ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 垂直分页NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents 选中地址TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 行合并优先批量分解合并单元Button As System.Windows.Forms.Button
    Friend WithEvents 行或列合并单元处理TabControl As System.Windows.Forms.TabControl
    Friend WithEvents 行合并单元优先TabPage As System.Windows.Forms.TabPage
    Friend WithEvents 列合并单元优先TabPage As System.Windows.Forms.TabPage
    Friend WithEvents 刷新标题数据区域Button As System.Windows.Forms.Button
    Friend WithEvents 行合并优先批量合并选中单元Button As System.Windows.Forms.Button
    Friend WithEvents 行合并优先水平居中CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 行合并优先垂直居中CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 空行合并到上一行RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 空行合并到下一行RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 空行不处理RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 行合并优先所有框线CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 批量分解选中单元2Button As System.Windows.Forms.Button
    Friend WithEvents 列合并优先手工复制合并单元Button As System.Windows.Forms.Button
    Friend WithEvents 列合并优先批量合并选中单元Button As System.Windows.Forms.Button
    Friend WithEvents 水平分页NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents 空列合并到左侧RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 空列合并到右侧RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 空列不处理RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 列合并优先垂直居中CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 列合并优先水平居中CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 列合并优先所有框线CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 开始行号NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents 结束行号NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents 水平分页VScrollBar As System.Windows.Forms.VScrollBar

    ''' <summary>
    ''' 识别文件为Ini文件，便于获取ini所在文件路径
    ''' </summary>
    ''' <remarks></remarks>
    Dim WFS As WdFlySet.ClsSet
    ''' <summary>
    ''' 记录当前运行时处理的表格
    ''' </summary>
    ''' <remarks></remarks>
    Private PRV_当前表格 As Excel.Worksheet
    ''' <summary>
    ''' 记录本程序是否正在处理合并单元
    ''' </summary>
    ''' <remarks></remarks>
    Dim PRV_正在运行 As Boolean

    ''' <summary>
    ''' InitializeComponent has to run before any other code touches the controls, since until then
    ''' every control field is still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Standard disposal pattern: when disposing is False the call comes from the finalizer,
        ' and managed objects such as the component container must not be touched.
        Try
            ' The components container can be Nothing when no designer component needed one, so
            ' AndAlso checks it before Dispose is called.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if releasing the component
            ' container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
