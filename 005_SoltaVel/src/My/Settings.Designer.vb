'------------------------------------------------------------------------------
' SoltaVel's user settings (My.Settings): the options of the tools, the Excel forms and the
' Excel-to-AutoCAD job. Names and types follow their use in the code; defaults follow the
' dialogs' 默认 / 恢复默认 handlers and designer values where there are any.
'------------------------------------------------------------------------------

Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>Sets every setting to its own value first: Mono's Save writes a setting that is not set (and not yet
        ''' in user.config) as empty, and from then on it reads as empty.</summary>
        Public Overrides Sub Save()
            For Each p As Global.System.Configuration.SettingsProperty In Properties : Me(p.Name) = Me(p.Name) : Next
            MyBase.Save()
        End Sub

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6.25")>  _
        Public Property CAD_100箭头边长() As Decimal
            Get
                Return CType(Me("CAD_100箭头边长"), Decimal)
            End Get
            Set
                Me("CAD_100箭头边长") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("30")>  _
        Public Property CAD_100线条宽度() As String
            Get
                Return CType(Me("CAD_100线条宽度"), String)
            End Get
            Set
                Me("CAD_100线条宽度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7.5")>  _
        Public Property CAD_150箭头边长() As Decimal
            Get
                Return CType(Me("CAD_150箭头边长"), Decimal)
            End Get
            Set
                Me("CAD_150箭头边长") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property CAD_150线条宽度() As String
            Get
                Return CType(Me("CAD_150线条宽度"), String)
            End Get
            Set
                Me("CAD_150线条宽度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property CAD_225箭头边长() As Decimal
            Get
                Return CType(Me("CAD_225箭头边长"), Decimal)
            End Get
            Set
                Me("CAD_225箭头边长") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("60")>  _
        Public Property CAD_225线条宽度() As String
            Get
                Return CType(Me("CAD_225线条宽度"), String)
            End Get
            Set
                Me("CAD_225线条宽度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2.5")>  _
        Public Property CAD_25箭头边长() As Decimal
            Get
                Return CType(Me("CAD_25箭头边长"), Decimal)
            End Get
            Set
                Me("CAD_25箭头边长") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
        Public Property CAD_25线条宽度() As String
            Get
                Return CType(Me("CAD_25线条宽度"), String)
            End Get
            Set
                Me("CAD_25线条宽度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property CAD_300箭头边长() As Decimal
            Get
                Return CType(Me("CAD_300箭头边长"), Decimal)
            End Get
            Set
                Me("CAD_300箭头边长") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property CAD_300线条宽度() As String
            Get
                Return CType(Me("CAD_300线条宽度"), String)
            End Get
            Set
                Me("CAD_300线条宽度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("11")>  _
        Public Property CAD_450箭头边长() As Decimal
            Get
                Return CType(Me("CAD_450箭头边长"), Decimal)
            End Get
            Set
                Me("CAD_450箭头边长") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("140")>  _
        Public Property CAD_450线条宽度() As String
            Get
                Return CType(Me("CAD_450线条宽度"), String)
            End Get
            Set
                Me("CAD_450线条宽度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property CAD_50箭头边长() As Decimal
            Get
                Return CType(Me("CAD_50箭头边长"), Decimal)
            End Get
            Set
                Me("CAD_50箭头边长") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("25")>  _
        Public Property CAD_50线条宽度() As String
            Get
                Return CType(Me("CAD_50线条宽度"), String)
            End Get
            Set
                Me("CAD_50线条宽度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12.5")>  _
        Public Property CAD_600箭头边长() As Decimal
            Get
                Return CType(Me("CAD_600箭头边长"), Decimal)
            End Get
            Set
                Me("CAD_600箭头边长") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("200")>  _
        Public Property CAD_600线条宽度() As String
            Get
                Return CType(Me("CAD_600线条宽度"), String)
            End Get
            Set
                Me("CAD_600线条宽度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property CAD_75箭头边长() As Decimal
            Get
                Return CType(Me("CAD_75箭头边长"), Decimal)
            End Get
            Set
                Me("CAD_75箭头边长") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("25")>  _
        Public Property CAD_75线条宽度() As String
            Get
                Return CType(Me("CAD_75线条宽度"), String)
            End Get
            Set
                Me("CAD_75线条宽度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("50")>  _
        Public Property CAD_中边框线条宽度() As String
            Get
                Return CType(Me("CAD_中边框线条宽度"), String)
            End Get
            Set
                Me("CAD_中边框线条宽度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Excel_单元格")>  _
        Public Property CAD_单元格_图层名称() As String
            Get
                Return CType(Me("CAD_单元格_图层名称"), String)
            End Get
            Set
                Me("CAD_单元格_图层名称") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CAD_单元格_图层开启() As Boolean
            Get
                Return CType(Me("CAD_单元格_图层开启"), Boolean)
            End Get
            Set
                Me("CAD_单元格_图层开启") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CAD_单元格内使用默认字体() As Boolean
            Get
                Return CType(Me("CAD_单元格内使用默认字体"), Boolean)
            End Get
            Set
                Me("CAD_单元格内使用默认字体") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-3")>  _
        Public Property CAD_单元格内字号修正() As Decimal
            Get
                Return CType(Me("CAD_单元格内字号修正"), Decimal)
            End Get
            Set
                Me("CAD_单元格内字号修正") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1.5")>  _
        Public Property CAD_单元格边界修正() As Decimal
            Get
                Return CType(Me("CAD_单元格边界修正"), Decimal)
            End Get
            Set
                Me("CAD_单元格边界修正") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CAD_单元格边界按照字号修正() As Boolean
            Get
                Return CType(Me("CAD_单元格边界按照字号修正"), Boolean)
            End Get
            Set
                Me("CAD_单元格边界按照字号修正") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Excel_圆点")>  _
        Public Property CAD_圆点_图层名称() As String
            Get
                Return CType(Me("CAD_圆点_图层名称"), String)
            End Get
            Set
                Me("CAD_圆点_图层名称") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CAD_圆点_图层开启() As Boolean
            Get
                Return CType(Me("CAD_圆点_图层开启"), Boolean)
            End Get
            Set
                Me("CAD_圆点_图层开启") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property CAD_圆点_线型比例() As Decimal
            Get
                Return CType(Me("CAD_圆点_线型比例"), Decimal)
            End Get
            Set
                Me("CAD_圆点_线型比例") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public Property CAD_填充比例() As Decimal
            Get
                Return CType(Me("CAD_填充比例"), Decimal)
            End Get
            Set
                Me("CAD_填充比例") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Excel_实线")>  _
        Public Property CAD_实线_图层名称() As String
            Get
                Return CType(Me("CAD_实线_图层名称"), String)
            End Get
            Set
                Me("CAD_实线_图层名称") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CAD_实线_图层开启() As Boolean
            Get
                Return CType(Me("CAD_实线_图层开启"), Boolean)
            End Get
            Set
                Me("CAD_实线_图层开启") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property CAD_实线_线型比例() As Decimal
            Get
                Return CType(Me("CAD_实线_线型比例"), Decimal)
            End Get
            Set
                Me("CAD_实线_线型比例") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Excel_文本框")>  _
        Public Property CAD_文本框_图层名称() As String
            Get
                Return CType(Me("CAD_文本框_图层名称"), String)
            End Get
            Set
                Me("CAD_文本框_图层名称") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CAD_文本框_图层开启() As Boolean
            Get
                Return CType(Me("CAD_文本框_图层开启"), Boolean)
            End Get
            Set
                Me("CAD_文本框_图层开启") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CAD_文本框内使用默认字体() As Boolean
            Get
                Return CType(Me("CAD_文本框内使用默认字体"), Boolean)
            End Get
            Set
                Me("CAD_文本框内使用默认字体") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-3")>  _
        Public Property CAD_文本框内字号修正() As Decimal
            Get
                Return CType(Me("CAD_文本框内字号修正"), Decimal)
            End Get
            Set
                Me("CAD_文本框内字号修正") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1.5")>  _
        Public Property CAD_文本框边界修正() As Decimal
            Get
                Return CType(Me("CAD_文本框边界修正"), Decimal)
            End Get
            Set
                Me("CAD_文本框边界修正") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CAD_文本框边界按照字号修正() As Boolean
            Get
                Return CType(Me("CAD_文本框边界按照字号修正"), Boolean)
            End Get
            Set
                Me("CAD_文本框边界按照字号修正") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Excel_方点")>  _
        Public Property CAD_方点_图层名称() As String
            Get
                Return CType(Me("CAD_方点_图层名称"), String)
            End Get
            Set
                Me("CAD_方点_图层名称") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CAD_方点_图层开启() As Boolean
            Get
                Return CType(Me("CAD_方点_图层开启"), Boolean)
            End Get
            Set
                Me("CAD_方点_图层开启") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property CAD_方点_线型比例() As Decimal
            Get
                Return CType(Me("CAD_方点_线型比例"), Decimal)
            End Get
            Set
                Me("CAD_方点_线型比例") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("25")>  _
        Public Property CAD_标准边框线条宽度() As String
            Get
                Return CType(Me("CAD_标准边框线条宽度"), String)
            End Get
            Set
                Me("CAD_标准边框线条宽度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Excel_短划线")>  _
        Public Property CAD_短划线_图层名称() As String
            Get
                Return CType(Me("CAD_短划线_图层名称"), String)
            End Get
            Set
                Me("CAD_短划线_图层名称") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CAD_短划线_图层开启() As Boolean
            Get
                Return CType(Me("CAD_短划线_图层开启"), Boolean)
            End Get
            Set
                Me("CAD_短划线_图层开启") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property CAD_短划线_线型比例() As Decimal
            Get
                Return CType(Me("CAD_短划线_线型比例"), Decimal)
            End Get
            Set
                Me("CAD_短划线_线型比例") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Excel_短划线点")>  _
        Public Property CAD_短划线点_图层名称() As String
            Get
                Return CType(Me("CAD_短划线点_图层名称"), String)
            End Get
            Set
                Me("CAD_短划线点_图层名称") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CAD_短划线点_图层开启() As Boolean
            Get
                Return CType(Me("CAD_短划线点_图层开启"), Boolean)
            End Get
            Set
                Me("CAD_短划线点_图层开启") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property CAD_短划线点_线型比例() As Decimal
            Get
                Return CType(Me("CAD_短划线点_线型比例"), Decimal)
            End Get
            Set
                Me("CAD_短划线点_线型比例") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.4")>  _
        Public Property CAD_箭头夹角() As Decimal
            Get
                Return CType(Me("CAD_箭头夹角"), Decimal)
            End Get
            Set
                Me("CAD_箭头夹角") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property CAD_粗边框线条宽度() As String
            Get
                Return CType(Me("CAD_粗边框线条宽度"), String)
            End Get
            Set
                Me("CAD_粗边框线条宽度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("13")>  _
        Public Property CAD_细边框线条宽度() As String
            Get
                Return CType(Me("CAD_细边框线条宽度"), String)
            End Get
            Set
                Me("CAD_细边框线条宽度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property CAD_背景颜色() As Global.System.Drawing.Color
            Get
                Return CType(Me("CAD_背景颜色"), Global.System.Drawing.Color)
            End Get
            Set
                Me("CAD_背景颜色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CAD_自选图形使用默认字体() As Boolean
            Get
                Return CType(Me("CAD_自选图形使用默认字体"), Boolean)
            End Get
            Set
                Me("CAD_自选图形使用默认字体") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-2")>  _
        Public Property CAD_自选图形字号修正() As Decimal
            Get
                Return CType(Me("CAD_自选图形字号修正"), Decimal)
            End Get
            Set
                Me("CAD_自选图形字号修正") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CAD_转化Excel图形() As Boolean
            Get
                Return CType(Me("CAD_转化Excel图形"), Boolean)
            End Get
            Set
                Me("CAD_转化Excel图形") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CAD_转化Excel表格() As Boolean
            Get
                Return CType(Me("CAD_转化Excel表格"), Boolean)
            End Get
            Set
                Me("CAD_转化Excel表格") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property CAD_输出坐标X() As Decimal
            Get
                Return CType(Me("CAD_输出坐标X"), Decimal)
            End Get
            Set
                Me("CAD_输出坐标X") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property CAD_输出坐标Y() As Decimal
            Get
                Return CType(Me("CAD_输出坐标Y"), Decimal)
            End Get
            Set
                Me("CAD_输出坐标Y") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property CAD_输出比例() As Decimal
            Get
                Return CType(Me("CAD_输出比例"), Decimal)
            End Get
            Set
                Me("CAD_输出比例") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Excel_长划线")>  _
        Public Property CAD_长划线_图层名称() As String
            Get
                Return CType(Me("CAD_长划线_图层名称"), String)
            End Get
            Set
                Me("CAD_长划线_图层名称") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CAD_长划线_图层开启() As Boolean
            Get
                Return CType(Me("CAD_长划线_图层开启"), Boolean)
            End Get
            Set
                Me("CAD_长划线_图层开启") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property CAD_长划线_线型比例() As Decimal
            Get
                Return CType(Me("CAD_长划线_线型比例"), Decimal)
            End Get
            Set
                Me("CAD_长划线_线型比例") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Excel_长划线点")>  _
        Public Property CAD_长划线点_图层名称() As String
            Get
                Return CType(Me("CAD_长划线点_图层名称"), String)
            End Get
            Set
                Me("CAD_长划线点_图层名称") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CAD_长划线点_图层开启() As Boolean
            Get
                Return CType(Me("CAD_长划线点_图层开启"), Boolean)
            End Get
            Set
                Me("CAD_长划线点_图层开启") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property CAD_长划线点_线型比例() As Decimal
            Get
                Return CType(Me("CAD_长划线点_线型比例"), Decimal)
            End Get
            Set
                Me("CAD_长划线点_线型比例") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Excel_长划线点点")>  _
        Public Property CAD_长划线点点_图层名称() As String
            Get
                Return CType(Me("CAD_长划线点点_图层名称"), String)
            End Get
            Set
                Me("CAD_长划线点点_图层名称") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CAD_长划线点点_图层开启() As Boolean
            Get
                Return CType(Me("CAD_长划线点点_图层开启"), Boolean)
            End Get
            Set
                Me("CAD_长划线点点_图层开启") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property CAD_长划线点点_线型比例() As Decimal
            Get
                Return CType(Me("CAD_长划线点点_线型比例"), Decimal)
            End Get
            Set
                Me("CAD_长划线点点_线型比例") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CAD_限于选定区域() As Boolean
            Get
                Return CType(Me("CAD_限于选定区域"), Boolean)
            End Get
            Set
                Me("CAD_限于选定区域") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property CAD_限于选定区域的图形() As Boolean
            Get
                Return CType(Me("CAD_限于选定区域的图形"), Boolean)
            End Get
            Set
                Me("CAD_限于选定区域的图形") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("宋体, 10.5pt")>  _
        Public Property CAD_默认字体() As Global.System.Drawing.Font
            Get
                Return CType(Me("CAD_默认字体"), Global.System.Drawing.Font)
            End Get
            Set
                Me("CAD_默认字体") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property CAD_鼠标颜色() As Global.System.Drawing.Color
            Get
                Return CType(Me("CAD_鼠标颜色"), Global.System.Drawing.Color)
            End Get
            Set
                Me("CAD_鼠标颜色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("主123")>  _
        Public Property E_原数字编号() As Global.WdFlySet.E_数字编号互换
            Get
                Return CType(Me("E_原数字编号"), Global.WdFlySet.E_数字编号互换)
            End Get
            Set
                Me("E_原数字编号") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("主123点")>  _
        Public Property E_新数字编号() As Global.WdFlySet.E_数字编号互换
            Get
                Return CType(Me("E_新数字编号"), Global.WdFlySet.E_数字编号互换)
            End Get
            Set
                Me("E_新数字编号") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_上下标设置_上标处理() As Boolean
            Get
                Return CType(Me("VS_上下标设置_上标处理"), Boolean)
            End Get
            Set
                Me("VS_上下标设置_上标处理") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>m2,m3</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>m2</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>m3</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>m4</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>m5</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>m6</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>m7</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>m8</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>m9</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>m10</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "</ArrayOfString>")>  _
        Public Property VS_上下标设置_上标字符() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("VS_上下标设置_上标字符"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("VS_上下标设置_上标字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_上下标设置_下标处理() As Boolean
            Get
                Return CType(Me("VS_上下标设置_下标处理"), Boolean)
            End Get
            Set
                Me("VS_上下标设置_下标处理") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>CO2,H2,O2,SF6</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>CO2</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>CO3</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>CO4</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>CO5</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>CO6</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>CO7</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>CO8</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>CO9</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>CO10</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "</ArrayOfString>")>  _
        Public Property VS_上下标设置_下标字符() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("VS_上下标设置_下标字符"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("VS_上下标设置_下标字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property VS_上下标设置_专用文件() As String
            Get
                Return CType(Me("VS_上下标设置_专用文件"), String)
            End Get
            Set
                Me("VS_上下标设置_专用文件") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_上下标设置_专用文件处理() As Boolean
            Get
                Return CType(Me("VS_上下标设置_专用文件处理"), Boolean)
            End Get
            Set
                Me("VS_上下标设置_专用文件处理") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_上下标设置_区分全半角上标字符() As Boolean
            Get
                Return CType(Me("VS_上下标设置_区分全半角上标字符"), Boolean)
            End Get
            Set
                Me("VS_上下标设置_区分全半角上标字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_上下标设置_区分全半角下标字符() As Boolean
            Get
                Return CType(Me("VS_上下标设置_区分全半角下标字符"), Boolean)
            End Get
            Set
                Me("VS_上下标设置_区分全半角下标字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_上下标设置_区分全半角比对文件() As Boolean
            Get
                Return CType(Me("VS_上下标设置_区分全半角比对文件"), Boolean)
            End Get
            Set
                Me("VS_上下标设置_区分全半角比对文件") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_上下标设置_区分大小写上标字符() As Boolean
            Get
                Return CType(Me("VS_上下标设置_区分大小写上标字符"), Boolean)
            End Get
            Set
                Me("VS_上下标设置_区分大小写上标字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_上下标设置_区分大小写下标字符() As Boolean
            Get
                Return CType(Me("VS_上下标设置_区分大小写下标字符"), Boolean)
            End Get
            Set
                Me("VS_上下标设置_区分大小写下标字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_上下标设置_区分大小写比对文件() As Boolean
            Get
                Return CType(Me("VS_上下标设置_区分大小写比对文件"), Boolean)
            End Get
            Set
                Me("VS_上下标设置_区分大小写比对文件") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_上下标设置_参考文献数字处理() As Boolean
            Get
                Return CType(Me("VS_上下标设置_参考文献数字处理"), Boolean)
            End Get
            Set
                Me("VS_上下标设置_参考文献数字处理") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_中石化早期编号转化_三级() As Boolean
            Get
                Return CType(Me("VS_中石化早期编号转化_三级"), Boolean)
            End Get
            Set
                Me("VS_中石化早期编号转化_三级") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_中石化早期编号转化_二级() As Boolean
            Get
                Return CType(Me("VS_中石化早期编号转化_二级"), Boolean)
            End Get
            Set
                Me("VS_中石化早期编号转化_二级") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_中石化早期编号转化_四级() As Boolean
            Get
                Return CType(Me("VS_中石化早期编号转化_四级"), Boolean)
            End Get
            Set
                Me("VS_中石化早期编号转化_四级") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("格式_")>  _
        Public Property VS_书签_书签前缀名称() As String
            Get
                Return CType(Me("VS_书签_书签前缀名称"), String)
            End Get
            Set
                Me("VS_书签_书签前缀名称") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("浏览书签")>  _
        Public Property VS_书签_分析或处理书签() As String
            Get
                Return CType(Me("VS_书签_分析或处理书签"), String)
            End Get
            Set
                Me("VS_书签_分析或处理书签") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_书签_处理时限于特定前缀名称() As Boolean
            Get
                Return CType(Me("VS_书签_处理时限于特定前缀名称"), Boolean)
            End Get
            Set
                Me("VS_书签_处理时限于特定前缀名称") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_书签与格式_上标() As Boolean
            Get
                Return CType(Me("VS_书签与格式_上标"), Boolean)
            End Get
            Set
                Me("VS_书签与格式_上标") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_书签与格式_下划线() As Boolean
            Get
                Return CType(Me("VS_书签与格式_下划线"), Boolean)
            End Get
            Set
                Me("VS_书签与格式_下划线") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_书签与格式_下标() As Boolean
            Get
                Return CType(Me("VS_书签与格式_下标"), Boolean)
            End Get
            Set
                Me("VS_书签与格式_下标") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_书签与格式_加粗() As Boolean
            Get
                Return CType(Me("VS_书签与格式_加粗"), Boolean)
            End Get
            Set
                Me("VS_书签与格式_加粗") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_书签与格式_包括表格内容() As Boolean
            Get
                Return CType(Me("VS_书签与格式_包括表格内容"), Boolean)
            End Get
            Set
                Me("VS_书签与格式_包括表格内容") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_书签与格式_右对齐() As Boolean
            Get
                Return CType(Me("VS_书签与格式_右对齐"), Boolean)
            End Get
            Set
                Me("VS_书签与格式_右对齐") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_书签与格式_大纲() As Boolean
            Get
                Return CType(Me("VS_书签与格式_大纲"), Boolean)
            End Get
            Set
                Me("VS_书签与格式_大纲") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property VS_书签与格式_大纲开始值() As Integer
            Get
                Return CType(Me("VS_书签与格式_大纲开始值"), Integer)
            End Get
            Set
                Me("VS_书签与格式_大纲开始值") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("9")>  _
        Public Property VS_书签与格式_大纲结束值() As Integer
            Get
                Return CType(Me("VS_书签与格式_大纲结束值"), Integer)
            End Get
            Set
                Me("VS_书签与格式_大纲结束值") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_书签与格式_字体() As Boolean
            Get
                Return CType(Me("VS_书签与格式_字体"), Boolean)
            End Get
            Set
                Me("VS_书签与格式_字体") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("宋体")>  _
        Public Property VS_书签与格式_字体值() As String
            Get
                Return CType(Me("VS_书签与格式_字体值"), String)
            End Get
            Set
                Me("VS_书签与格式_字体值") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_书签与格式_字号() As Boolean
            Get
                Return CType(Me("VS_书签与格式_字号"), Boolean)
            End Get
            Set
                Me("VS_书签与格式_字号") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10.5")>  _
        Public Property VS_书签与格式_字号值() As Single
            Get
                Return CType(Me("VS_书签与格式_字号值"), Single)
            End Get
            Set
                Me("VS_书签与格式_字号值") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_书签与格式_居中对齐() As Boolean
            Get
                Return CType(Me("VS_书签与格式_居中对齐"), Boolean)
            End Get
            Set
                Me("VS_书签与格式_居中对齐") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_书签与格式_斜体() As Boolean
            Get
                Return CType(Me("VS_书签与格式_斜体"), Boolean)
            End Get
            Set
                Me("VS_书签与格式_斜体") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("格式区域定义书签")>  _
        Public Property VS_书签与格式_模式() As String
            Get
                Return CType(Me("VS_书签与格式_模式"), String)
            End Get
            Set
                Me("VS_书签与格式_模式") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_书签与格式_突出显示() As Boolean
            Get
                Return CType(Me("VS_书签与格式_突出显示"), Boolean)
            End Get
            Set
                Me("VS_书签与格式_突出显示") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("全部")>  _
        Public Property VS_书签与格式_突出显示文本() As String
            Get
                Return CType(Me("VS_书签与格式_突出显示文本"), String)
            End Get
            Set
                Me("VS_书签与格式_突出显示文本") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_书签与格式_颜色() As Boolean
            Get
                Return CType(Me("VS_书签与格式_颜色"), Boolean)
            End Get
            Set
                Me("VS_书签与格式_颜色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property VS_书签与格式_颜色值() As Global.System.Drawing.Color
            Get
                Return CType(Me("VS_书签与格式_颜色值"), Global.System.Drawing.Color)
            End Get
            Set
                Me("VS_书签与格式_颜色值") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("61623")>  _
        Public Property VS_修复符号_ASCW字符串() As String
            Get
                Return CType(Me("VS_修复符号_ASCW字符串"), String)
            End Get
            Set
                Me("VS_修复符号_ASCW字符串") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_修复符号_包括表格内容() As Boolean
            Get
                Return CType(Me("VS_修复符号_包括表格内容"), Boolean)
            End Get
            Set
                Me("VS_修复符号_包括表格内容") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_修复符号_是否限于段前字符() As Boolean
            Get
                Return CType(Me("VS_修复符号_是否限于段前字符"), Boolean)
            End Get
            Set
                Me("VS_修复符号_是否限于段前字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Times New Roman, 10.5pt")>  _
        Public Property VS_修复符号_西文字体() As Global.System.Drawing.Font
            Get
                Return CType(Me("VS_修复符号_西文字体"), Global.System.Drawing.Font)
            End Get
            Set
                Me("VS_修复符号_西文字体") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property VS_修复符号_限于段前字符() As Integer
            Get
                Return CType(Me("VS_修复符号_限于段前字符"), Integer)
            End Get
            Set
                Me("VS_修复符号_限于段前字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_图形工具_选中嵌入式图形或周边段落包括表格内容() As Boolean
            Get
                Return CType(Me("VS_图形工具_选中嵌入式图形或周边段落包括表格内容"), Boolean)
            End Get
            Set
                Me("VS_图形工具_选中嵌入式图形或周边段落包括表格内容") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("选中嵌入式图形所在段落")>  _
        Public Property VS_图形工具_选中嵌入式图形或周边段落类型() As String
            Get
                Return CType(Me("VS_图形工具_选中嵌入式图形或周边段落类型"), String)
            End Get
            Set
                Me("VS_图形工具_选中嵌入式图形或周边段落类型") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property VS_图形工具_选中嵌入式图形或周边段落长度限制() As Integer
            Get
                Return CType(Me("VS_图形工具_选中嵌入式图形或周边段落长度限制"), Integer)
            End Get
            Set
                Me("VS_图形工具_选中嵌入式图形或周边段落长度限制") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("75")>  _
        Public Property VS_图形裁剪_参与修正的最小图片比例() As Single
            Get
                Return CType(Me("VS_图形裁剪_参与修正的最小图片比例"), Single)
            End Get
            Set
                Me("VS_图形裁剪_参与修正的最小图片比例") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_图形裁剪_浮动式图形转嵌入式图形() As Boolean
            Get
                Return CType(Me("VS_图形裁剪_浮动式图形转嵌入式图形"), Boolean)
            End Get
            Set
                Me("VS_图形裁剪_浮动式图形转嵌入式图形") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_图形裁剪_自动修剪超大图片() As Boolean
            Get
                Return CType(Me("VS_图形裁剪_自动修剪超大图片"), Boolean)
            End Get
            Set
                Me("VS_图形裁剪_自动修剪超大图片") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property VS_图形裁剪_自动修剪超大图片比例() As Single
            Get
                Return CType(Me("VS_图形裁剪_自动修剪超大图片比例"), Single)
            End Get
            Set
                Me("VS_图形裁剪_自动修剪超大图片比例") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_图形裁剪_自动统一图形前后标题() As Boolean
            Get
                Return CType(Me("VS_图形裁剪_自动统一图形前后标题"), Boolean)
            End Get
            Set
                Me("VS_图形裁剪_自动统一图形前后标题") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_图形裁剪_自动调整表格内的图片() As Boolean
            Get
                Return CType(Me("VS_图形裁剪_自动调整表格内的图片"), Boolean)
            End Get
            Set
                Me("VS_图形裁剪_自动调整表格内的图片") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("99")>  _
        Public Property VS_图形裁剪_表格内图片修整比例() As Single
            Get
                Return CType(Me("VS_图形裁剪_表格内图片修整比例"), Single)
            End Get
            Set
                Me("VS_图形裁剪_表格内图片修整比例") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("宋体, 10.5pt")>  _
        Public Property VS_圈字修复_使用格式() As Global.System.Drawing.Font
            Get
                Return CType(Me("VS_圈字修复_使用格式"), Global.System.Drawing.Font)
            End Get
            Set
                Me("VS_圈字修复_使用格式") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_圈字修复_数字二十以下替换为特殊字符() As Boolean
            Get
                Return CType(Me("VS_圈字修复_数字二十以下替换为特殊字符"), Boolean)
            End Get
            Set
                Me("VS_圈字修复_数字二十以下替换为特殊字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_圈字修复_数字十以下替换为纯文本字符() As Boolean
            Get
                Return CType(Me("VS_圈字修复_数字十以下替换为纯文本字符"), Boolean)
            End Get
            Set
                Me("VS_圈字修复_数字十以下替换为纯文本字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_圈字修复_文字格式() As Boolean
            Get
                Return CType(Me("VS_圈字修复_文字格式"), Boolean)
            End Get
            Set
                Me("VS_圈字修复_文字格式") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("宋体")>  _
        Public Property VS_圈字修复_特殊字符() As String
            Get
                Return CType(Me("VS_圈字修复_特殊字符"), String)
            End Get
            Set
                Me("VS_圈字修复_特殊字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_圈字修复_缩小文字() As Boolean
            Get
                Return CType(Me("VS_圈字修复_缩小文字"), Boolean)
            End Get
            Set
                Me("VS_圈字修复_缩小文字") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property VS_批量替换_前1字符限制条件_文本() As String
            Get
                Return CType(Me("VS_批量替换_前1字符限制条件_文本"), String)
            End Get
            Set
                Me("VS_批量替换_前1字符限制条件_文本") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property VS_批量替换_前1字符限制条件_条件() As String
            Get
                Return CType(Me("VS_批量替换_前1字符限制条件_条件"), String)
            End Get
            Set
                Me("VS_批量替换_前1字符限制条件_条件") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_批量替换_前1字符限制条件_选中() As Boolean
            Get
                Return CType(Me("VS_批量替换_前1字符限制条件_选中"), Boolean)
            End Get
            Set
                Me("VS_批量替换_前1字符限制条件_选中") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_批量替换_包括表格内容() As Boolean
            Get
                Return CType(Me("VS_批量替换_包括表格内容"), Boolean)
            End Get
            Set
                Me("VS_批量替换_包括表格内容") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute(";,:()")>  _
        Public Property VS_批量替换_原字符串() As String
            Get
                Return CType(Me("VS_批量替换_原字符串"), String)
            End Get
            Set
                Me("VS_批量替换_原字符串") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property VS_批量替换_后1字符限制条件_文本() As String
            Get
                Return CType(Me("VS_批量替换_后1字符限制条件_文本"), String)
            End Get
            Set
                Me("VS_批量替换_后1字符限制条件_文本") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property VS_批量替换_后1字符限制条件_条件() As String
            Get
                Return CType(Me("VS_批量替换_后1字符限制条件_条件"), String)
            End Get
            Set
                Me("VS_批量替换_后1字符限制条件_条件") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_批量替换_后1字符限制条件_选中() As Boolean
            Get
                Return CType(Me("VS_批量替换_后1字符限制条件_选中"), Boolean)
            End Get
            Set
                Me("VS_批量替换_后1字符限制条件_选中") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("；，：（）")>  _
        Public Property VS_批量替换_替换字符串() As String
            Get
                Return CType(Me("VS_批量替换_替换字符串"), String)
            End Get
            Set
                Me("VS_批量替换_替换字符串") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property VS_批量替换_段前长度() As Integer
            Get
                Return CType(Me("VS_批量替换_段前长度"), Integer)
            End Get
            Set
                Me("VS_批量替换_段前长度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_批量替换_限于段前固定字符数以内() As Boolean
            Get
                Return CType(Me("VS_批量替换_限于段前固定字符数以内"), Boolean)
            End Get
            Set
                Me("VS_批量替换_限于段前固定字符数以内") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property VS_批量替换_颜色() As Global.System.Drawing.Color
            Get
                Return CType(Me("VS_批量替换_颜色"), Global.System.Drawing.Color)
            End Get
            Set
                Me("VS_批量替换_颜色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_批量替换模式_依次处理() As Boolean
            Get
                Return CType(Me("VS_批量替换模式_依次处理"), Boolean)
            End Get
            Set
                Me("VS_批量替换模式_依次处理") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_批量替换模式_原字符串不使用通配符() As Boolean
            Get
                Return CType(Me("VS_批量替换模式_原字符串不使用通配符"), Boolean)
            End Get
            Set
                Me("VS_批量替换模式_原字符串不使用通配符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_批量替换模式_字符串逐个处理() As Boolean
            Get
                Return CType(Me("VS_批量替换模式_字符串逐个处理"), Boolean)
            End Get
            Set
                Me("VS_批量替换模式_字符串逐个处理") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_批量替换模式_替换模式() As Boolean
            Get
                Return CType(Me("VS_批量替换模式_替换模式"), Boolean)
            End Get
            Set
                Me("VS_批量替换模式_替换模式") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_数字编号互换同时使用格式() As Boolean
            Get
                Return CType(Me("VS_数字编号互换同时使用格式"), Boolean)
            End Get
            Set
                Me("VS_数字编号互换同时使用格式") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property VS_纠错工具_最低大纲级别() As Integer
            Get
                Return CType(Me("VS_纠错工具_最低大纲级别"), Integer)
            End Get
            Set
                Me("VS_纠错工具_最低大纲级别") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property VS_纠错工具_最高大纲级别() As Integer
            Get
                Return CType(Me("VS_纠错工具_最高大纲级别"), Integer)
            End Get
            Set
                Me("VS_纠错工具_最高大纲级别") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_统一单位符号_处理() As Boolean
            Get
                Return CType(Me("VS_统一单位符号_处理"), Boolean)
            End Get
            Set
                Me("VS_统一单位符号_处理") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>kg,km,Pa,kPa,MPa,kW,kV,Hz</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>min,rad,mol,dB,tex,lx,Bq,Gy,Sv,Wb,Bq,eV</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>dB3</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>dB4</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>dB5</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>dB6</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>dB7</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>dB8</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>dB9</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string>dB10</string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "</ArrayOfString>")>  _
        Public Property VS_统一单位符号_字符() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("VS_统一单位符号_字符"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("VS_统一单位符号_字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property VS_编号处理_平移量() As Integer
            Get
                Return CType(Me("VS_编号处理_平移量"), Integer)
            End Get
            Set
                Me("VS_编号处理_平移量") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1.1")>  _
        Public Property VS_编号处理_开始平移() As String
            Get
                Return CType(Me("VS_编号处理_开始平移"), String)
            End Get
            Set
                Me("VS_编号处理_开始平移") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1.9")>  _
        Public Property VS_编号处理_终止平移() As String
            Get
                Return CType(Me("VS_编号处理_终止平移"), String)
            End Get
            Set
                Me("VS_编号处理_终止平移") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_编号检查_自动修正() As Boolean
            Get
                Return CType(Me("VS_编号检查_自动修正"), Boolean)
            End Get
            Set
                Me("VS_编号检查_自动修正") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_表格工具_选中表格或周边段落包括虚边框表格() As Boolean
            Get
                Return CType(Me("VS_表格工具_选中表格或周边段落包括虚边框表格"), Boolean)
            End Get
            Set
                Me("VS_表格工具_选中表格或周边段落包括虚边框表格") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("选中所有表格区域")>  _
        Public Property VS_表格工具_选中表格或周边段落类型() As String
            Get
                Return CType(Me("VS_表格工具_选中表格或周边段落类型"), String)
            End Get
            Set
                Me("VS_表格工具_选中表格或周边段落类型") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property VS_表格工具_选中表格或周边段落长度限制() As Integer
            Get
                Return CType(Me("VS_表格工具_选中表格或周边段落长度限制"), Integer)
            End Get
            Set
                Me("VS_表格工具_选中表格或周边段落长度限制") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_颜色替换_原目标为颜色() As Boolean
            Get
                Return CType(Me("VS_颜色替换_原目标为颜色"), Boolean)
            End Get
            Set
                Me("VS_颜色替换_原目标为颜色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property VS_颜色替换_原突出显示() As Integer
            Get
                Return CType(Me("VS_颜色替换_原突出显示"), Integer)
            End Get
            Set
                Me("VS_颜色替换_原突出显示") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property VS_颜色替换_原颜色() As Global.System.Drawing.Color
            Get
                Return CType(Me("VS_颜色替换_原颜色"), Global.System.Drawing.Color)
            End Get
            Set
                Me("VS_颜色替换_原颜色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_颜色替换_新目标为颜色() As Boolean
            Get
                Return CType(Me("VS_颜色替换_新目标为颜色"), Boolean)
            End Get
            Set
                Me("VS_颜色替换_新目标为颜色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property VS_颜色替换_新突出显示() As Integer
            Get
                Return CType(Me("VS_颜色替换_新突出显示"), Integer)
            End Get
            Set
                Me("VS_颜色替换_新突出显示") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property VS_颜色替换_新颜色() As Global.System.Drawing.Color
            Get
                Return CType(Me("VS_颜色替换_新颜色"), Global.System.Drawing.Color)
            End Get
            Set
                Me("VS_颜色替换_新颜色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VT_列优先_垂直居中() As Boolean
            Get
                Return CType(Me("VT_列优先_垂直居中"), Boolean)
            End Get
            Set
                Me("VT_列优先_垂直居中") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VT_列优先_所有框线() As Boolean
            Get
                Return CType(Me("VT_列优先_所有框线"), Boolean)
            End Get
            Set
                Me("VT_列优先_所有框线") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VT_列优先_水平居中() As Boolean
            Get
                Return CType(Me("VT_列优先_水平居中"), Boolean)
            End Get
            Set
                Me("VT_列优先_水平居中") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VT_列优先_空列不处理() As Boolean
            Get
                Return CType(Me("VT_列优先_空列不处理"), Boolean)
            End Get
            Set
                Me("VT_列优先_空列不处理") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VT_列优先_空列合并到右侧() As Boolean
            Get
                Return CType(Me("VT_列优先_空列合并到右侧"), Boolean)
            End Get
            Set
                Me("VT_列优先_空列合并到右侧") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VT_列优先_空列合并到左侧() As Boolean
            Get
                Return CType(Me("VT_列优先_空列合并到左侧"), Boolean)
            End Get
            Set
                Me("VT_列优先_空列合并到左侧") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VT_行优先_垂直居中() As Boolean
            Get
                Return CType(Me("VT_行优先_垂直居中"), Boolean)
            End Get
            Set
                Me("VT_行优先_垂直居中") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VT_行优先_所有框线() As Boolean
            Get
                Return CType(Me("VT_行优先_所有框线"), Boolean)
            End Get
            Set
                Me("VT_行优先_所有框线") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VT_行优先_水平居中() As Boolean
            Get
                Return CType(Me("VT_行优先_水平居中"), Boolean)
            End Get
            Set
                Me("VT_行优先_水平居中") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VT_行优先_空行不处理() As Boolean
            Get
                Return CType(Me("VT_行优先_空行不处理"), Boolean)
            End Get
            Set
                Me("VT_行优先_空行不处理") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VT_行优先_空行合并到上一行() As Boolean
            Get
                Return CType(Me("VT_行优先_空行合并到上一行"), Boolean)
            End Get
            Set
                Me("VT_行优先_空行合并到上一行") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VT_行优先_空行合并到下一行() As Boolean
            Get
                Return CType(Me("VT_行优先_空行合并到下一行"), Boolean)
            End Get
            Set
                Me("VT_行优先_空行合并到下一行") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "</ArrayOfString>")>  _
        Public Property VT_行高列宽_列号表() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("VT_行高列宽_列号表"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("VT_行高列宽_列号表") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("%")>  _
        Public Property VT_行高列宽_列调整单位() As String
            Get
                Return CType(Me("VT_行高列宽_列调整单位"), String)
            End Get
            Set
                Me("VT_行高列宽_列调整单位") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property VT_行高列宽_列调整幅度百分比() As Decimal
            Get
                Return CType(Me("VT_行高列宽_列调整幅度百分比"), Decimal)
            End Get
            Set
                Me("VT_行高列宽_列调整幅度百分比") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property VT_行高列宽_列调整幅度磅() As Decimal
            Get
                Return CType(Me("VT_行高列宽_列调整幅度磅"), Decimal)
            End Get
            Set
                Me("VT_行高列宽_列调整幅度磅") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "</ArrayOfString>")>  _
        Public Property VT_行高列宽_列距表() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("VT_行高列宽_列距表"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("VT_行高列宽_列距表") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VT_行高列宽_处理隐藏的行或列() As Boolean
            Get
                Return CType(Me("VT_行高列宽_处理隐藏的行或列"), Boolean)
            End Get
            Set
                Me("VT_行高列宽_处理隐藏的行或列") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "</ArrayOfString>")>  _
        Public Property VT_行高列宽_行号表() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("VT_行高列宽_行号表"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("VT_行高列宽_行号表") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("%")>  _
        Public Property VT_行高列宽_行调整单位() As String
            Get
                Return CType(Me("VT_行高列宽_行调整单位"), String)
            End Get
            Set
                Me("VT_行高列宽_行调整单位") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property VT_行高列宽_行调整幅度百分比() As Decimal
            Get
                Return CType(Me("VT_行高列宽_行调整幅度百分比"), Decimal)
            End Get
            Set
                Me("VT_行高列宽_行调整幅度百分比") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property VT_行高列宽_行调整幅度磅() As Decimal
            Get
                Return CType(Me("VT_行高列宽_行调整幅度磅"), Decimal)
            End Get
            Set
                Me("VT_行高列宽_行调整幅度磅") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("<?xml version=""1.0"" encoding=""utf-16""?>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "<ArrayOfString xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  <string></string>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "</ArrayOfString>")>  _
        Public Property VT_行高列宽_行距表() As Global.System.Collections.Specialized.StringCollection
            Get
                Return CType(Me("VT_行高列宽_行距表"), Global.System.Collections.Specialized.StringCollection)
            End Get
            Set
                Me("VT_行高列宽_行距表") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.SoltaVel.My.MySettings
            Get
                Return Global.SoltaVel.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
