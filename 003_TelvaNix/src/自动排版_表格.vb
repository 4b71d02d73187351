Namespace TelvaNix
''' <summary>
''' Table layout: the 表格_ presets of ClsSet and the table and cell fields of C_表格与图形处理 other than the titles.
''' </summary>
Public Class 自动排版_表格
    Inherits 预设格式对话框

    Public Sub New()
        MyBase.New("表格排版", {"表格_首行", "表格_内容", "表格_副标题栏1", "表格_副标题栏2", "表格_单位", "表格_制表栏", "表格_续上表"}, "C_表格与图形处理", Function(名称) (名称.Contains("表格") OrElse 名称.Contains("单元格")) AndAlso Not 名称.Contains("标题"))
    End Sub
End Class
End Namespace
