Namespace TelvaNix
''' <summary>
''' Figure and table titles: the presets 中文_图标题, 英文_Fig, 中文_表标题, 英文_Tab and the title fields of C_表格与图形处理.
''' </summary>
Public Class 格式_图表标题处理
    Inherits 预设格式对话框

    Public Sub New()
        MyBase.New("图表标题处理", {"中文_图标题", "英文_Fig", "中文_表标题", "英文_Tab"}, "C_表格与图形处理", Function(名称) 名称.Contains("标题"))
    End Sub
End Class
End Namespace
