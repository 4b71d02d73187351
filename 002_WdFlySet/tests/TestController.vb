''' <summary>
''' The progress sink for tests: counts the list-view rows as the main window's controller does
''' and keeps the last status text; Running stays True unless a test cancels.
''' </summary>
Public Class TestController
    Implements Background.IController

    Public Property Running As Boolean = True Implements Background.IController.Running
    Public LastText As String = ""
    Public Rows As New List(Of String)

    Public Sub Display(text As String) Implements Background.IController.Display
        LastText = text
    End Sub
    Public Sub SetPercent(percent As Double) Implements Background.IController.SetPercent
    End Sub
    Public Sub 设置总完成量(text As String) Implements Background.IController.设置总完成量
    End Sub
    Public Sub Completed(cancelled As Boolean) Implements Background.IController.Completed
        Running = False
    End Sub
    Public Sub Failed(ex As Exception) Implements Background.IController.Failed
        Rows.Add("failed " & ex.Message)
    End Sub
    Public Sub 排版ListView(ByRef 序号 As Integer, 项目 As String, 页码 As Object, 内容 As String, 说明 As String, Optional 结果 As String = "", Optional 图标 As Integer = 0, Optional 颜色 As Color = Nothing) Implements Background.IController.排版ListView
        序号 += 1 : Rows.Add(项目 & "|" & 内容)
    End Sub
    Public Sub 段落ListView(ByRef 序号 As Integer, 项目 As String, 页码 As Object, 内容 As String, 说明 As String, 结果 As String, 颜色 As Color) Implements Background.IController.段落ListView
        序号 += 1 : Rows.Add(项目 & "|" & 内容)
    End Sub
    Public Sub 表格ListView(ByRef 序号 As Integer, 项目 As String, 页码 As Object, 内容 As String, 说明 As String, 结果 As String, 图标 As Integer, 颜色 As Color) Implements Background.IController.表格ListView
        序号 += 1 : Rows.Add(项目 & "|" & 内容)
    End Sub
    Public Sub ExcelListView(ByRef 序号 As Integer, 项目 As String, 位置 As Object, 图层 As String, 对象 As String, 结果 As String, 图标 As Integer, 颜色 As Color) Implements Background.IController.ExcelListView
        序号 += 1 : Rows.Add(项目 & "|" & 对象)
    End Sub
    Public Sub 批量处理ListView(ByRef 序号 As Integer, 项目 As String, 序列 As String, 文件 As String, 结果 As String, 图标 As Integer, 颜色 As Color) Implements Background.IController.批量处理ListView
        序号 += 1 : Rows.Add(项目 & "|" & 文件)
    End Sub
    Public Sub 后台控制主窗口(模式 As Integer, 显示 As Boolean, Optional 文本1 As String = "", Optional 文本2 As String = "", Optional 时间 As Integer = 0) Implements Background.IController.后台控制主窗口
    End Sub
End Class
