' Region holds one enum whose three modes are numbered 0, 1 and 2.
#Region "变量定义"
Public Enum E_格式_全文格式设置方式
    安全模式_风险低 = 0
    全文直接设置正文格式_风险中 = 1
    全文清除后设置正文格式_风险高 = 2
End Enum
#End Region
