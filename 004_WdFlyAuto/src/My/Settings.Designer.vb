Option Strict On
Option Explicit On

' The settings of this library that the VS_ option fields of OneKey and Getready are named after.
' The public wrappers (OneKey.EntryPoints.vb, Getready.EntryPoints.vb) copy them into the fields before a job runs.

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property VS_格式_段落处理方式() As Integer
            Get
                Return CType(Me("VS_格式_段落处理方式"),Integer)
            End Get
            Set
                Me("VS_格式_段落处理方式") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property VS_格式_文档整体格式设置方式() As Integer
            Get
                Return CType(Me("VS_格式_文档整体格式设置方式"),Integer)
            End Get
            Set
                Me("VS_格式_文档整体格式设置方式") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_表格分页_设置与下段同页() As Boolean
            Get
                Return CType(Me("VS_表格分页_设置与下段同页"),Boolean)
            End Get
            Set
                Me("VS_表格分页_设置与下段同页") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property VS_查找清除空段落_限制段落字符数() As Integer
            Get
                Return CType(Me("VS_查找清除空段落_限制段落字符数"),Integer)
            End Get
            Set
                Me("VS_查找清除空段落_限制段落字符数") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_突出显示查找到的域() As Boolean
            Get
                Return CType(Me("VS_突出显示查找到的域"),Boolean)
            End Get
            Set
                Me("VS_突出显示查找到的域") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_图形分析_显示嵌入式图形分析结果() As Boolean
            Get
                Return CType(Me("VS_图形分析_显示嵌入式图形分析结果"),Boolean)
            End Get
            Set
                Me("VS_图形分析_显示嵌入式图形分析结果") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_图形分析_显示浮动式图形分析结果() As Boolean
            Get
                Return CType(Me("VS_图形分析_显示浮动式图形分析结果"),Boolean)
            End Get
            Set
                Me("VS_图形分析_显示浮动式图形分析结果") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_图形分析_只显示有疑问嵌入式图形分析结果() As Boolean
            Get
                Return CType(Me("VS_图形分析_只显示有疑问嵌入式图形分析结果"),Boolean)
            End Get
            Set
                Me("VS_图形分析_只显示有疑问嵌入式图形分析结果") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property VS_表格边框及填充_表格外边框颜色() As Global.System.Drawing.Color
            Get
                Return CType(Me("VS_表格边框及填充_表格外边框颜色"),Global.System.Drawing.Color)
            End Get
            Set
                Me("VS_表格边框及填充_表格外边框颜色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Black")>  _
        Public Property VS_表格边框及填充_表格内边框颜色() As Global.System.Drawing.Color
            Get
                Return CType(Me("VS_表格边框及填充_表格内边框颜色"),Global.System.Drawing.Color)
            End Get
            Set
                Me("VS_表格边框及填充_表格内边框颜色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property VS_表格边框及填充_表格首行填充颜色() As Global.System.Drawing.Color
            Get
                Return CType(Me("VS_表格边框及填充_表格首行填充颜色"),Global.System.Drawing.Color)
            End Get
            Set
                Me("VS_表格边框及填充_表格首行填充颜色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property VS_表格边框及填充_表格首列填充颜色() As Global.System.Drawing.Color
            Get
                Return CType(Me("VS_表格边框及填充_表格首列填充颜色"),Global.System.Drawing.Color)
            End Get
            Set
                Me("VS_表格边框及填充_表格首列填充颜色") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("White")>  _
        Public Property VS_表格边框及填充_表格内容填充颜色() As Global.System.Drawing.Color
            Get
                Return CType(Me("VS_表格边框及填充_表格内容填充颜色"),Global.System.Drawing.Color)
            End Get
            Set
                Me("VS_表格边框及填充_表格内容填充颜色") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.WdFlyAuto.My.MySettings
            Get
                Return Global.WdFlyAuto.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
