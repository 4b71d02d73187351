Namespace TelvaNix
''' <summary>
''' Letters and circled characters: the ClsSet presets 英文_*ABC, 特殊字符_圈123 and 特殊字符_罗马123 (ClsSet neither loads nor
''' saves its 英文_小写*abc, so they are not offered).
''' </summary>
Public Class 格式_字母和圈字
    Inherits 预设格式对话框

    Public Sub New()
        MyBase.New("字母和圈字格式", {"英文_ABC", "英文_单圆括号ABC", "英文_双圆括号ABC", "英文_双方括号ABC", "特殊字符_圈123", "特殊字符_罗马123"})
    End Sub
End Class
End Namespace
