Imports DynamicPluginDll.JSDynamicDllClass
Imports TelvaNix
Imports WdFlyBox.DocBasicFun
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports WdFlyBox.DocSectionHeaderFooter
Namespace TelvaNix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class 自动排版_论文通用页眉页脚处理
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are declared WithEvents so that Handles clauses can bind to them. Renaming a
    ''' field breaks every Handles clause that names it. Assigning a different control to a field
    ''' moves those handlers onto the new control.
    ''' </summary>
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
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
    Friend WithEvents 封面页眉结构_主页Button As System.Windows.Forms.Button
    Friend WithEvents 封面页眉结构_偶数页Button As System.Windows.Forms.Button
    Friend WithEvents 封面页脚结构_首页Button As System.Windows.Forms.Button
    Friend WithEvents 封面页脚结构_偶数页Button As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents 首部节1页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节2页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节3页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 第X章页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节5页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节6页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节1页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节2页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节3页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 第X章页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节5页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 首部节6页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 封面_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 第X章_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 首部节1页眉结构_主页Button As System.Windows.Forms.Button
    Friend WithEvents 首部节2页眉结构_主页Button As System.Windows.Forms.Button
    Friend WithEvents 首部节5页眉结构_主页Button As System.Windows.Forms.Button
    Friend WithEvents 第X章页眉结构_主页Button As System.Windows.Forms.Button
    Friend WithEvents 尾部节1页眉结构_主页Button As System.Windows.Forms.Button
    Friend WithEvents 首部节3页眉结构_主页Button As System.Windows.Forms.Button
    Friend WithEvents 首部节4页眉结构_主页Button As System.Windows.Forms.Button
    Friend WithEvents 首部节6页眉结构_主页Button As System.Windows.Forms.Button
    Friend WithEvents 尾部节3页眉结构_主页Button As System.Windows.Forms.Button
    Friend WithEvents 首部分节1页脚结构Button As System.Windows.Forms.Button
    Friend WithEvents 目录页脚结构Button As System.Windows.Forms.Button
    Friend WithEvents 第X章页脚结构Button As System.Windows.Forms.Button
    Friend WithEvents 首部分节2页脚结构Button As System.Windows.Forms.Button
    Friend WithEvents 尾部分节1页脚结构Button As System.Windows.Forms.Button
    Friend WithEvents 尾部节2页眉结构_主页Button As System.Windows.Forms.Button
    Friend WithEvents 尾部节4页眉结构_主页Button As System.Windows.Forms.Button
    Friend WithEvents 尾部节6页眉结构_主页Button As System.Windows.Forms.Button
    Friend WithEvents 尾部节5页眉结构_主页Button As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents 首部节2_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 首部节4_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 首部节6_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 尾部节3_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 尾部节4_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 尾部节5_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 尾部节6_关键字TextBox As System.Windows.Forms.TextBox
    Friend WithEvents 封面页眉结构_首页Button As System.Windows.Forms.Button
    Friend WithEvents 封面页脚结构_主页Button As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents 首部节4页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节1页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节2页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节3页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节4页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节5页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节6页眉_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents 首部节4页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节1页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节2页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节3页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节4页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节5页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 尾部节6页脚_是否处理CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Button55 As System.Windows.Forms.Button
    Friend WithEvents Button56 As System.Windows.Forms.Button
    Friend WithEvents Button57 As System.Windows.Forms.Button
    Friend WithEvents Button58 As System.Windows.Forms.Button
    Friend WithEvents Button59 As System.Windows.Forms.Button
    Friend WithEvents Button60 As System.Windows.Forms.Button
    Friend WithEvents Button61 As System.Windows.Forms.Button
    Friend WithEvents Button68 As System.Windows.Forms.Button
    Friend WithEvents Button69 As System.Windows.Forms.Button
    Friend WithEvents Button70 As System.Windows.Forms.Button
    Friend WithEvents Button71 As System.Windows.Forms.Button
    Friend WithEvents Button72 As System.Windows.Forms.Button
    Friend WithEvents Button73 As System.Windows.Forms.Button
    Friend WithEvents Button74 As System.Windows.Forms.Button
    Friend WithEvents Button81 As System.Windows.Forms.Button
    Friend WithEvents Button82 As System.Windows.Forms.Button
    Friend WithEvents Button83 As System.Windows.Forms.Button
    Friend WithEvents Button84 As System.Windows.Forms.Button
    Friend WithEvents Button85 As System.Windows.Forms.Button
    Friend WithEvents Button86 As System.Windows.Forms.Button
    Friend WithEvents Button87 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents 快捷配置ListBox As System.Windows.Forms.ListBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents 自选参数TextBox As System.Windows.Forms.TextBox

    ''' <summary>
    ''' As a Boolean field this starts as False for every new instance of the form, and the
    ''' constructor here never sets it.
    ''' </summary>
    Dim B_First_Load As Boolean

    ''' <summary>
    ''' Every control field above stays Nothing until InitializeComponent runs. Any code that reads
    ''' or wires a control must therefore come after that call in the constructor.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form is disposed even if disposing the components
        ' throws. Without it, an exception there would leave the form's window handle and child
        ' controls alive.
        Try
            ' components is Nothing when the form holds no container-hosted components, so it is
            ' checked before use. The disposing test keeps managed objects from being touched when
            ' Dispose is reached with disposing set to False, as it is from a finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs on every path, including when components.Dispose fails, and passes
            ' disposing through unchanged so the base class applies the same managed or unmanaged
            ' split.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
