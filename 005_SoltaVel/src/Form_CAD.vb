' Holds the designer half of a settings form: the control fields, the form's disposal, and a
' constructor that builds the controls. The fields are Friend WithEvents, so Handles clauses in
' this class can bind to their events and other code in the assembly can reach them. Disposal runs
' through the components container before the base form is released.
Imports LaMarvin.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_CAD
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' Managed components are released only on an explicit Dispose (disposing True), never
            ' from the finalizer; the Nothing check covers a container that was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form releases its own handle and child controls here, so this call must
            ' come last.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_50箭头边长 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_600箭头边长 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_450箭头边长 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_300箭头边长 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_225箭头边长 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_25箭头边长 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_150箭头边长 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_100箭头边长 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_75箭头边长 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents 应用CAD背景颜色Button As System.Windows.Forms.Button
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Button_默认 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents ColorPicker_CAD背景颜色 As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents ColorPicker_CAD鼠标颜色 As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Checking one of these clears the other only while both share the same parent container.
    ''' </summary>
    Friend WithEvents 转化Excel表格RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents 转化Excel图形RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' As a Boolean field it starts as False until something sets it.
    ''' </summary>
    Private show_help As Boolean

    ''' <summary>
    ''' The fields have no initializers, so every control reference stays Nothing until
    ''' InitializeComponent assigns it.
    ''' </summary>
    Public Sub New()

        ' Add any initialization after the InitializeComponent() call.
        InitializeComponent()
    End Sub
End Class
