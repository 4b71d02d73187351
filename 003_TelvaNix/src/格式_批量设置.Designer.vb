Imports WdFlySet
Namespace TelvaNix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class 格式_批量设置
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Handles clauses need WithEvents fields, and renaming a field breaks every handler bound to
    ''' it.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents 批量设置格式_选择标题CheckedListBox As System.Windows.Forms.CheckedListBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 全选CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 批量设置格式_中文字体CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 批量设置格式_西文字体CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 批量设置格式_字体字号CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 批量设置格式_字体颜色CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 批量设置格式_段前间距CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 批量设置格式_段后间距CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 批量设置格式_段间距CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 西文字体ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 批量设置格式_大纲级别CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 大纲级别ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 颜色ColorPicker As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents 段后距ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 段前距ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 段后距_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents 段前距_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents 行距_NumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents 行距_ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 中文字体ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 中文字号ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 复制参数CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 批量设置格式_字体加粗CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 批量设置格式_字体倾斜CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 批量设置格式_字体下划线CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 字体加粗CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 字体倾斜CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 字体下划线CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 完成提示Label As System.Windows.Forms.Label
    Friend WithEvents 复制参数ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents 示例格式Label As System.Windows.Forms.Label
    Friend WithEvents 从其它模板复制参数CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 参数文件路径TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 选择参数文件Button As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Its DoWork handler runs off the UI thread, so controls must be updated from there through
    ''' ReportProgress or Invoke.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents 进度Label As System.Windows.Forms.Label
    Friend WithEvents 批量设置格式_保留局部加粗下划线等CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 保留局部加粗下划线等CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 特殊格式恢复默认CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents 西文使用中文字体CheckBox As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' One instance per form, created before the constructor body runs, so it already exists during
    ''' InitializeComponent.
    ''' </summary>
    Dim setobj As New WdFlySet.ClsSet

    ''' <summary>
    ''' Controls are Nothing until InitializeComponent returns, so any setup that reads them belongs
    ''' after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when no designer component needed a container. When
            ' disposing is False the call comes from the finalizer, and other managed objects must
            ' not be touched then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form still releases its handle and child controls even
            ' when disposing a component throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
