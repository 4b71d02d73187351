Namespace Background

    ''' <summary>
    ''' The window that shows a controller's progress (the main window): its list views by the name of the
    ''' IController call that fills them, its status texts and its progress. The controller calls it on the
    ''' window's own thread.
    ''' </summary>
    Public Interface IClient
        ''' <summary>The list view of 排版ListView, 段落ListView, 表格ListView, ExcelListView or 批量处理ListView.</summary>
        Function 列表视图(ByVal 名称 As String) As ListView
        Sub Display(ByVal text As String)
        Sub SetPercent(ByVal percent As Double)
        Sub 设置总完成量(ByVal text As String)
        Sub 后台控制主窗口(ByVal 模式 As Integer, ByVal 显示 As Boolean, ByVal 文本1 As String, ByVal 文本2 As String, ByVal 时间 As Integer)
    End Interface

End Namespace
