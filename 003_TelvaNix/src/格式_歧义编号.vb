Namespace TelvaNix
''' <summary>
''' Ambiguous numbers: the lower-level presets 歧义编号* of ClsSet and the settings group C_歧义编号 (saved with the Section table).
''' </summary>
Public Class 格式_歧义编号
    Inherits 预设格式对话框

    Public Sub New()
        MyBase.New("歧义编号格式", {"歧义编号数字_123低级别", "歧义编号中文_一二三低级别", "歧义编号中文_双圆括号一二三低级别", "歧义编号低级别4", "歧义编号低级别5", "歧义编号低级别6", "歧义编号低级别7", "歧义编号低级别8", "歧义编号低级别9"}, "C_歧义编号")
    End Sub
End Class
End Namespace
