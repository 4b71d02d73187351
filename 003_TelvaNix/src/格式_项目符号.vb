Namespace TelvaNix
''' <summary>
''' The bullet formats: ClsSet's presets 项目符号1 to 项目符号12.
''' </summary>
Public Class 格式_项目符号
    Inherits 预设格式对话框

    Public Sub New()
        MyBase.New("项目符号格式", Enumerable.Range(1, 12).Select(Function(i) "项目符号" & i).ToArray())
    End Sub
End Class
End Namespace
