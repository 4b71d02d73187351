Option Strict On
Option Explicit On

' The settings the worker reads: the extraction passes of ApplyFormattingPasses (VS_文中提取_*), the options
' of 任意序号处理 and of the batch text replacement and printing.

Namespace My

    Partial Friend NotInheritable Class MySettings

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_文中提取_页面设置() As Boolean
            Get
                Return CType(Me("VS_文中提取_页面设置"),Boolean)
            End Get
            Set
                Me("VS_文中提取_页面设置") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_文中提取_目录格式() As Boolean
            Get
                Return CType(Me("VS_文中提取_目录格式"),Boolean)
            End Get
            Set
                Me("VS_文中提取_目录格式") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_文中提取_页眉页脚() As Boolean
            Get
                Return CType(Me("VS_文中提取_页眉页脚"),Boolean)
            End Get
            Set
                Me("VS_文中提取_页眉页脚") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_文中提取_脚注尾注() As Boolean
            Get
                Return CType(Me("VS_文中提取_脚注尾注"),Boolean)
            End Get
            Set
                Me("VS_文中提取_脚注尾注") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_文中提取_表格首行和内容() As Boolean
            Get
                Return CType(Me("VS_文中提取_表格首行和内容"),Boolean)
            End Get
            Set
                Me("VS_文中提取_表格首行和内容") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_文中提取_表格格式() As Boolean
            Get
                Return CType(Me("VS_文中提取_表格格式"),Boolean)
            End Get
            Set
                Me("VS_文中提取_表格格式") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_文中提取_表X和图X标题() As Boolean
            Get
                Return CType(Me("VS_文中提取_表X和图X标题"),Boolean)
            End Get
            Set
                Me("VS_文中提取_表X和图X标题") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_文中提取_关闭未使用的标题() As Boolean
            Get
                Return CType(Me("VS_文中提取_关闭未使用的标题"),Boolean)
            End Get
            Set
                Me("VS_文中提取_关闭未使用的标题") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_文中提取_主要标题格式() As Boolean
            Get
                Return CType(Me("VS_文中提取_主要标题格式"),Boolean)
            End Get
            Set
                Me("VS_文中提取_主要标题格式") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_文中提取_论文标题格式() As Boolean
            Get
                Return CType(Me("VS_文中提取_论文标题格式"),Boolean)
            End Get
            Set
                Me("VS_文中提取_论文标题格式") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_任意序号处理_限制_段尾无标点() As Boolean
            Get
                Return CType(Me("VS_任意序号处理_限制_段尾无标点"),Boolean)
            End Get
            Set
                Me("VS_任意序号处理_限制_段尾无标点") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_任意序号处理_分割字自定义通配符() As Boolean
            Get
                Return CType(Me("VS_任意序号处理_分割字自定义通配符"),Boolean)
            End Get
            Set
                Me("VS_任意序号处理_分割字自定义通配符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_任意序号处理_范围_包括表格() As Boolean
            Get
                Return CType(Me("VS_任意序号处理_范围_包括表格"),Boolean)
            End Get
            Set
                Me("VS_任意序号处理_范围_包括表格") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property VS_任意序号处理_范围_包括正文() As Boolean
            Get
                Return CType(Me("VS_任意序号处理_范围_包括正文"),Boolean)
            End Get
            Set
                Me("VS_任意序号处理_范围_包括正文") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_任意序号处理_首字符完全匹配() As Boolean
            Get
                Return CType(Me("VS_任意序号处理_首字符完全匹配"),Boolean)
            End Get
            Set
                Me("VS_任意序号处理_首字符完全匹配") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_任意序号处理_限制_首字符长度() As Boolean
            Get
                Return CType(Me("VS_任意序号处理_限制_首字符长度"),Boolean)
            End Get
            Set
                Me("VS_任意序号处理_限制_首字符长度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_任意序号处理_限制_分隔字符长度() As Boolean
            Get
                Return CType(Me("VS_任意序号处理_限制_分隔字符长度"),Boolean)
            End Get
            Set
                Me("VS_任意序号处理_限制_分隔字符长度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property VS_任意序号处理_数值_首字符长度() As Integer
            Get
                Return CType(Me("VS_任意序号处理_数值_首字符长度"),Integer)
            End Get
            Set
                Me("VS_任意序号处理_数值_首字符长度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property VS_任意序号处理_数值_分隔字符长度() As Integer
            Get
                Return CType(Me("VS_任意序号处理_数值_分隔字符长度"),Integer)
            End Get
            Set
                Me("VS_任意序号处理_数值_分隔字符长度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property VS_任意序号处理_数值_特征字符长度() As Integer
            Get
                Return CType(Me("VS_任意序号处理_数值_特征字符长度"),Integer)
            End Get
            Set
                Me("VS_任意序号处理_数值_特征字符长度") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1234567890")>  _
        Public Property VS_任意序号处理_首字符() As String
            Get
                Return CType(Me("VS_任意序号处理_首字符"),String)
            End Get
            Set
                Me("VS_任意序号处理_首字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute(".")>  _
        Public Property VS_任意序号处理_分割字符() As String
            Get
                Return CType(Me("VS_任意序号处理_分割字符"),String)
            End Get
            Set
                Me("VS_任意序号处理_分割字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property VS_任意序号处理_特征字符() As String
            Get
                Return CType(Me("VS_任意序号处理_特征字符"),String)
            End Get
            Set
                Me("VS_任意序号处理_特征字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_批量处理_文本模式替换区分大小写() As Boolean
            Get
                Return CType(Me("VS_批量处理_文本模式替换区分大小写"),Boolean)
            End Get
            Set
                Me("VS_批量处理_文本模式替换区分大小写") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_批量处理_文本模式替换整字匹配() As Boolean
            Get
                Return CType(Me("VS_批量处理_文本模式替换整字匹配"),Boolean)
            End Get
            Set
                Me("VS_批量处理_文本模式替换整字匹配") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property VS_批量处理_文本模式替换区分半全角() As Boolean
            Get
                Return CType(Me("VS_批量处理_文本模式替换区分半全角"),Boolean)
            End Get
            Set
                Me("VS_批量处理_文本模式替换区分半全角") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property VS_批量处理_文本模式替换原字符() As String
            Get
                Return CType(Me("VS_批量处理_文本模式替换原字符"),String)
            End Get
            Set
                Me("VS_批量处理_文本模式替换原字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property VS_批量处理_文本模式替换新字符() As String
            Get
                Return CType(Me("VS_批量处理_文本模式替换新字符"),String)
            End Get
            Set
                Me("VS_批量处理_文本模式替换新字符") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property VS_批量处理_打印份数() As Integer
            Get
                Return CType(Me("VS_批量处理_打印份数"),Integer)
            End Get
            Set
                Me("VS_批量处理_打印份数") = value
            End Set
        End Property

    End Class
End Namespace
