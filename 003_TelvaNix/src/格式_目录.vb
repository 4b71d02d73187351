Namespace TelvaNix
''' <summary>
''' Tables of contents: the 目录 presets of ClsSet and the 插入目录_ fields of C_企业化设置.
''' </summary>
Public Class 格式_目录
    Inherits 预设格式对话框

    Public Sub New()
        MyBase.New("目录格式", {"中文_目录", "英文_Contents", "目录_主目录1级", "目录_主目录2级", "目录_主目录3级", "目录_图表标题", "目录_图表目录1级", "目录_英文1级", "目录_英文2级", "目录_英文3级"}, "C_企业化设置", Function(名称) 名称.StartsWith("插入目录_"))
    End Sub
End Class
End Namespace
