Namespace TelvaNix
''' <summary>
''' The footnote and endnote formats: ClsSet's presets 中文_脚注 and 中文_尾注.
''' </summary>
Public Class 格式_脚注尾注
    Inherits 预设格式对话框

    Public Sub New()
        MyBase.New("脚注尾注格式", {"中文_脚注", "中文_尾注"})
    End Sub
End Class
End Namespace
