Namespace TelvaNix
''' <summary>
''' The formats of notes, examples, dates, data, authors, figures, headers and footers: the ClsSet presets of those names.
''' </summary>
Public Class 格式_附注图页眉页脚等样式
    Inherits 预设格式对话框

    Public Sub New()
        MyBase.New("附注、图、页眉页脚等样式", {"中文_注注释", "中文_例示例", "中文_日期", "中文_资料数据", "中文_作者", "中文_无编号中文短段落", "中文_公式", "中文_页眉", "中文_页脚"})
    End Sub
End Class
End Namespace
