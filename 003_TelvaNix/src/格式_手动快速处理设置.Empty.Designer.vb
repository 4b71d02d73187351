Namespace TelvaNix
Partial Class 格式_手动快速处理设置
    Inherits System.Windows.Forms.Form

End Class
End Namespace
