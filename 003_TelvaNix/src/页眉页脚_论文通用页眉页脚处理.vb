' Declares a Windows Forms dialog built from layout panels, OK and Cancel buttons, and a grid of
' settings controls. Each section it offers (the cover, 首部节1 to 首部节5, 第X章, and 尾部节1 to 尾部节5) gets
' the same three controls: a keyword TextBox, a header CheckBox and a footer CheckBox. That makes
' twelve of each kind. A 快捷配置ListBox, a free-form 可选参数TextBox and two font buttons sit beside this
' grid. All controls are Friend WithEvents fields, so Handles clauses in any part of this partial
' class can bind to them, and other code in the same assembly can read them.
Namespace TelvaNix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 页眉页脚_论文通用页眉页脚处理
    Inherits System.Windows.Forms.Form

    Dim fadeIn As Boolean
    Dim oInstance As Object

    ''' <summary>
    ''' InitializeComponent has to run first because every control field stays Nothing until it
    ''' creates them. Any setup that touches a TextBox or CheckBox must go after this call, or it
    ''' throws a NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form still releases its window handle and child
        ' controls even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, and managed objects must
            ' not be touched there. The Nothing check covers a form that never created a component
            ' container.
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
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' The cover's two switches belong with 封面_关键字TextBox. Every other section repeats this pattern
    ''' of a keyword box, a header switch and a footer switch, joined only by the shared section
    ''' prefix in their names.
    ''' </summary>
    Friend WithEvents 封面页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 封面页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents 首部节5_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents 首部节3_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 尾部节1_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 尾部节2_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 首部节1_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents 首部节1页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节2页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节3页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The 第X章 pair goes with 第X章_关键字TextBox and sits between the 首部节 and 尾部节 groups.
    ''' </summary>
    Friend WithEvents 第X章页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节5页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节1页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节2页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节3页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 第X章页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节5页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 封面_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 第X章_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 首部节2_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 首部节4_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 尾部节3_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 尾部节4_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 尾部节5_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 首部节4页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节1页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节2页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节3页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节4页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节5页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节4页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节1页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节2页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节3页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节4页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节5页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    ''' <summary>
    ''' The quick-configuration list is a separate input from the per-section grid. Its selection is
    ''' delivered only through events bound to this WithEvents field.
    ''' </summary>
    Friend WithEvents 快捷配置ListBox As System.Windows.Forms.ListBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents 可选参数TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' The footer and header font buttons are declared as a pair and get separate Click events, so
    ''' each one can set its own font independently of the other.
    ''' </summary>
    Friend WithEvents 页脚字体Button As System.Windows.Forms.Button
    Friend WithEvents 页眉字体Button As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
End Namespace
