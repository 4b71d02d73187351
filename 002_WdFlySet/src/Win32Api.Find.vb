Partial Public Class Win32Api

#Region "【Word文档对象——查找和替换的格式】"

    ''' <summary>
    ''' Sets the format to find (on Pri_Find_RangeObj.Find) from a format string; see 格式字符串应用到.
    ''' </summary>
    Private Shared Sub FindStyle(ByVal 格式字符串 As String)
        格式字符串应用到(Pri_Find_RangeObj.Find, 格式字符串)
    End Sub

    ''' <summary>
    ''' Sets the replacement format (on Pri_Find_RangeObj.Find.Replacement) from a format string.
    ''' </summary>
    Private Shared Sub ReplacementStyle(ByVal 格式字符串 As String)
        格式字符串应用到(Pri_Find_RangeObj.Find.Replacement, 格式字符串)
    End Sub

    ''' <summary>
    ''' Reads a format string with the parameter helpers above: 字体:name, 字号:size, 字体颜色:ARGB,
    ''' 样式:name, and the flags 加粗/非加粗, 倾斜/非倾斜, 下划线/无下划线, 上标/非上标, 下标/非下标,
    ''' 突出显示/无突出显示. A flag that the string does not name is left as it is.
    ''' </summary>
    Private Shared Sub 格式字符串应用到(ByVal 对象 As Object, ByVal 格式字符串 As String)
        Dim 名称 As String = 参数名称获取参数值(格式字符串, "字体:", True)
        If 名称.Length > 0 Then 对象.Font.Name = 名称
        Dim 字号 As String = 参数名称获取参数值(格式字符串, "字号:", True)
        If IsNumeric(字号) Then 对象.Font.Size = CSng(字号)
        Dim 颜色 As Color = 参数名称获取颜色值(格式字符串, "字体颜色:")
        If 颜色 <> Color.Transparent Then 对象.Font.Color = RGB(颜色.R, 颜色.G, 颜色.B)
        Dim 样式 As String = 参数名称获取参数值(格式字符串, "样式:", True)
        If 样式.Length > 0 Then 对象.Style = 样式

        Dim 状态 As CheckState
        状态 = 确认布尔参数是否存在(格式字符串, "非加粗", "")
        If 状态 = CheckState.Checked Then 对象.Font.Bold = False Else If 确认布尔参数是否存在(格式字符串, "加粗", "") = CheckState.Checked Then 对象.Font.Bold = True
        状态 = 确认布尔参数是否存在(格式字符串, "非倾斜", "")
        If 状态 = CheckState.Checked Then 对象.Font.Italic = False Else If 确认布尔参数是否存在(格式字符串, "倾斜", "") = CheckState.Checked Then 对象.Font.Italic = True
        状态 = 确认布尔参数是否存在(格式字符串, "无下划线", "")
        If 状态 = CheckState.Checked Then 对象.Font.Underline = Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone Else If 确认布尔参数是否存在(格式字符串, "下划线", "") = CheckState.Checked Then 对象.Font.Underline = Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineSingle
        状态 = 确认布尔参数是否存在(格式字符串, "非上标", "")
        If 状态 = CheckState.Checked Then 对象.Font.Superscript = False Else If 确认布尔参数是否存在(格式字符串, "上标", "") = CheckState.Checked Then 对象.Font.Superscript = True
        状态 = 确认布尔参数是否存在(格式字符串, "非下标", "")
        If 状态 = CheckState.Checked Then 对象.Font.Subscript = False Else If 确认布尔参数是否存在(格式字符串, "下标", "") = CheckState.Checked Then 对象.Font.Subscript = True
        状态 = 确认布尔参数是否存在(格式字符串, "无突出显示", "")
        If 状态 = CheckState.Checked Then 对象.Highlight = False Else If 确认布尔参数是否存在(格式字符串, "突出显示", "") = CheckState.Checked Then 对象.Highlight = True
    End Sub

#End Region

End Class
