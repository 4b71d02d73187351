Namespace TelvaNix
''' <summary>
''' Inline graphics layout: the preset 嵌入式图形 and the 嵌入式图形_ fields of C_表格与图形处理.
''' </summary>
Public Class 自动排版_嵌入式图形排版
    Inherits 预设格式对话框

    Public Sub New()
        MyBase.New("嵌入式图形排版", {"嵌入式图形"}, "C_表格与图形处理", Function(名称) 名称.StartsWith("嵌入式图形_"))
    End Sub
End Class
End Namespace
