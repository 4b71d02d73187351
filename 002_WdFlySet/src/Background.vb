Namespace Global.Background

    ''' <summary>
    ''' The progress sink a long job reports to: its status text, percent, row logs in the main
    ''' window's list views, and whether it may keep running (Running turns False on cancel).
    ''' The main window's Background.Controller implements it.
    ''' </summary>
    Public Interface IController
        Property Running As Boolean
        Sub Display(ByVal text As String)
        Sub SetPercent(ByVal percent As Double)
        Sub 设置总完成量(ByVal text As String)
        Sub Completed(ByVal cancelled As Boolean)
        Sub Failed(ByVal ex As Exception)
        ''' <summary>Each ListView call adds one row and counts it in 序号 (排版ListView may leave out 结果).</summary>
        Sub 排版ListView(ByRef 序号 As Integer, ByVal 项目 As String, ByVal 页码 As Object, ByVal 内容 As String, ByVal 说明 As String, Optional ByVal 结果 As String = "", Optional ByVal 图标 As Integer = 0, Optional ByVal 颜色 As Color = Nothing)
        Sub 段落ListView(ByRef 序号 As Integer, ByVal 项目 As String, ByVal 页码 As Object, ByVal 内容 As String, ByVal 说明 As String, ByVal 结果 As String, ByVal 颜色 As Color)
        Sub 表格ListView(ByRef 序号 As Integer, ByVal 项目 As String, ByVal 页码 As Object, ByVal 内容 As String, ByVal 说明 As String, ByVal 结果 As String, ByVal 图标 As Integer, ByVal 颜色 As Color)
        Sub ExcelListView(ByRef 序号 As Integer, ByVal 项目 As String, ByVal 位置 As Object, ByVal 图层 As String, ByVal 对象 As String, ByVal 结果 As String, ByVal 图标 As Integer, ByVal 颜色 As Color)
        Sub 批量处理ListView(ByRef 序号 As Integer, ByVal 项目 As String, ByVal 序列 As String, ByVal 文件 As String, ByVal 结果 As String, ByVal 图标 As Integer, ByVal 颜色 As Color)
        ''' <summary>Sets the main window's state while a job runs: a mode code, whether it is shown, two texts and a time in ms.</summary>
        Sub 后台控制主窗口(ByVal 模式 As Integer, ByVal 显示 As Boolean, Optional ByVal 文本1 As String = "", Optional ByVal 文本2 As String = "", Optional ByVal 时间 As Integer = 0)
    End Interface

End Namespace
