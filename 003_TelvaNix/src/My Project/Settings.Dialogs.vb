' The settings of the dialogs: the special-symbol fix of the format panel
' (格式板_修复特殊符号, also on a tab of 格式_手动快速处理设置) and the separator dialog's mode. Defaults
' are those of the dialogs' own 默认 buttons. The other part of this class, My Project/Settings.Designer.vb,
' holds the Default instance.
Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property VS_格式板_修复特殊符号1() As Boolean
            Get
                Return CType(Me("VS_格式板_修复特殊符号1"), Boolean)
            End Get
            Set
                Me("VS_格式板_修复特殊符号1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property VS_格式板_修复特殊符号2() As Boolean
            Get
                Return CType(Me("VS_格式板_修复特殊符号2"), Boolean)
            End Get
            Set
                Me("VS_格式板_修复特殊符号2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property VS_格式板_修复特殊符号3() As Boolean
            Get
                Return CType(Me("VS_格式板_修复特殊符号3"), Boolean)
            End Get
            Set
                Me("VS_格式板_修复特殊符号3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property VS_格式板_修复特殊符号4() As Boolean
            Get
                Return CType(Me("VS_格式板_修复特殊符号4"), Boolean)
            End Get
            Set
                Me("VS_格式板_修复特殊符号4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property VS_格式板_修复特殊符号5() As Boolean
            Get
                Return CType(Me("VS_格式板_修复特殊符号5"), Boolean)
            End Get
            Set
                Me("VS_格式板_修复特殊符号5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property VS_格式板_修复特殊符号西文() As Boolean
            Get
                Return CType(Me("VS_格式板_修复特殊符号西文"), Boolean)
            End Get
            Set
                Me("VS_格式板_修复特殊符号西文") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property VS_格式板_修复特殊符号中文() As Boolean
            Get
                Return CType(Me("VS_格式板_修复特殊符号中文"), Boolean)
            End Get
            Set
                Me("VS_格式板_修复特殊符号中文") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("宋体")>
        Public Property VS_格式板_修复特殊符号1字体() As String
            Get
                Return CType(Me("VS_格式板_修复特殊符号1字体"), String)
            End Get
            Set
                Me("VS_格式板_修复特殊符号1字体") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("微软雅黑")>
        Public Property VS_格式板_修复特殊符号2字体() As String
            Get
                Return CType(Me("VS_格式板_修复特殊符号2字体"), String)
            End Get
            Set
                Me("VS_格式板_修复特殊符号2字体") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("黑体")>
        Public Property VS_格式板_修复特殊符号3字体() As String
            Get
                Return CType(Me("VS_格式板_修复特殊符号3字体"), String)
            End Get
            Set
                Me("VS_格式板_修复特殊符号3字体") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("黑体")>
        Public Property VS_格式板_修复特殊符号4字体() As String
            Get
                Return CType(Me("VS_格式板_修复特殊符号4字体"), String)
            End Get
            Set
                Me("VS_格式板_修复特殊符号4字体") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("楷体")>
        Public Property VS_格式板_修复特殊符号5字体() As String
            Get
                Return CType(Me("VS_格式板_修复特殊符号5字体"), String)
            End Get
            Set
                Me("VS_格式板_修复特殊符号5字体") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("楷体")>
        Public Property VS_格式板_修复特殊符号西文字体() As String
            Get
                Return CType(Me("VS_格式板_修复特殊符号西文字体"), String)
            End Get
            Set
                Me("VS_格式板_修复特殊符号西文字体") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property VS_格式板_修复特殊符号中文字体() As String
            Get
                Return CType(Me("VS_格式板_修复特殊符号中文字体"), String)
            End Get
            Set
                Me("VS_格式板_修复特殊符号中文字体") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("44,12288,65292")>
        Public Property VS_格式板_修复特殊符号1ASCW() As String
            Get
                Return CType(Me("VS_格式板_修复特殊符号1ASCW"), String)
            End Get
            Set
                Me("VS_格式板_修复特殊符号1ASCW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("59,65307")>
        Public Property VS_格式板_修复特殊符号2ASCW() As String
            Get
                Return CType(Me("VS_格式板_修复特殊符号2ASCW"), String)
            End Get
            Set
                Me("VS_格式板_修复特殊符号2ASCW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("65281,65306")>
        Public Property VS_格式板_修复特殊符号3ASCW() As String
            Get
                Return CType(Me("VS_格式板_修复特殊符号3ASCW"), String)
            End Get
            Set
                Me("VS_格式板_修复特殊符号3ASCW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("65311,65310,65308")>
        Public Property VS_格式板_修复特殊符号4ASCW() As String
            Get
                Return CType(Me("VS_格式板_修复特殊符号4ASCW"), String)
            End Get
            Set
                Me("VS_格式板_修复特殊符号4ASCW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property VS_格式板_修复特殊符号5ASCW() As String
            Get
                Return CType(Me("VS_格式板_修复特殊符号5ASCW"), String)
            End Get
            Set
                Me("VS_格式板_修复特殊符号5ASCW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public Property VS_预处理_清除分隔符() As Boolean
            Get
                Return CType(Me("VS_预处理_清除分隔符"), Boolean)
            End Get
            Set
                Me("VS_预处理_清除分隔符") = value
            End Set
        End Property

    End Class
End Namespace
