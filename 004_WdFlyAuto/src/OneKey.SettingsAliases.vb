Imports WdFlySet
Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' OneKey.RestoreHighlightsByName.vb and OneKey.RestoreHighlightsByFlags.vb were written against a base class that held the settings
''' itself; these names reach the same members of WFS. The VS_格式字体_ flags select which saved
''' formats 恢复突出显示保存的字体格式 restores.
''' </summary>
Partial Public Class OneKey

    Private VS_格式字体_上标 As Boolean
    Private VS_格式字体_下标 As Boolean
    Private VS_格式字体_斜体 As Boolean
    Private VS_格式字体_下划线 As Boolean
    Private VS_格式字体_加粗 As Boolean

    Private ReadOnly Property mController As Background.IController
        Get
            Return WFS.mController
        End Get
    End Property

    Private Property Cout_PB As Integer
        Get
            Return WFS.Cout_PB
        End Get
        Set(value As Integer)
            WFS.Cout_PB = value
        End Set
    End Property

    Private ReadOnly Property oWORD As Word.Application
        Get
            Return WFS.oWORD
        End Get
    End Property

    Private ReadOnly Property W0 As Word.Document
        Get
            Return WFS.W0
        End Get
    End Property

    Private ReadOnly Property Chk_Valid As Boolean
        Get
            Return WFS.Chk_Valid
        End Get
    End Property

    Private ReadOnly Property 数字_5Ji As Struct_自定义格式
        Get
            Return WFS.数字_5Ji
        End Get
    End Property

    Private ReadOnly Property Col_未处理颜色 As Color
        Get
            Return WFS.Col_未处理颜色
        End Get
    End Property

    Private ReadOnly Property Col_上标颜色 As Color
        Get
            Return WFS.Col_上标颜色
        End Get
    End Property

    Private ReadOnly Property Col_下标颜色 As Color
        Get
            Return WFS.Col_下标颜色
        End Get
    End Property

    Private ReadOnly Property Col_斜体颜色 As Color
        Get
            Return WFS.Col_斜体颜色
        End Get
    End Property

    Private ReadOnly Property Col_下划线颜色 As Color
        Get
            Return WFS.Col_下划线颜色
        End Get
    End Property

    Private ReadOnly Property Col_加粗颜色 As Color
        Get
            Return WFS.Col_加粗颜色
        End Get
    End Property

End Class
