'------------------------------------------------------------------------------
' The program's user settings (My.Settings): the main window's picture crop size and the
' choice-question tab stop options. Names and types follow their use in Main.vb and Main.ChoiceTabStops.vb.
'------------------------------------------------------------------------------

Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.0.0.0"),
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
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

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>
        Public Property VS_格式快速设置_图形裁剪尺寸() As Single
            Get
                Return CType(Me("VS_格式快速设置_图形裁剪尺寸"), Single)
            End Get
            Set
                Me("VS_格式快速设置_图形裁剪尺寸") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property VS_试卷_选择题调整段落制表位() As String
            Get
                Return CType(Me("VS_试卷_选择题调整段落制表位"), String)
            End Get
            Set
                Me("VS_试卷_选择题调整段落制表位") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property VS_试卷_选择题制表位统一() As Integer
            Get
                Return CType(Me("VS_试卷_选择题制表位统一"), Integer)
            End Get
            Set
                Me("VS_试卷_选择题制表位统一") = Value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public Property VS_试卷_选择题制表位修正首行缩进字符() As Boolean
            Get
                Return CType(Me("VS_试卷_选择题制表位修正首行缩进字符"), Boolean)
            End Get
            Set
                Me("VS_试卷_选择题制表位修正首行缩进字符") = Value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.My.MySettings
            Get
                Return Global.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
