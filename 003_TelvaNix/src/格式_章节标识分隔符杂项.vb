Namespace TelvaNix
''' <summary>
''' Part, chapter and section marks, separators and the rest: the presets 中文_第X篇/章/节 and the settings group C_章与节.
''' </summary>
Public Class 格式_章节标识分隔符杂项
    Inherits 预设格式对话框

    Public Sub New()
        MyBase.New("章节标识、分隔符及杂项", {"中文_第X篇", "中文_第X章", "中文_第X节"}, "C_章与节")
    End Sub
End Class
End Namespace
