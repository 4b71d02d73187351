Imports System.Threading

Namespace Background

    ''' <summary>
    ''' Runs the worker's commands off the window's thread, one at a time, and is their progress sink: what a
    ''' job reports (rows, status, percent) is shown by the client on the thread that made the controller.
    ''' Cancel turns Running False; the jobs poll it between their steps.
    ''' </summary>
    Public Class Controller
        Implements IController

        Private ReadOnly _client As IClient
        Private ReadOnly _context As SynchronizationContext
        Private ReadOnly _thread As Thread
        Private _busy As Integer

        Public Property Worker As IWorker
        ''' <summary>True while a command runs and not cancelled; the settings' Chk_Run, which the jobs' loops read, follows it.</summary>
        Public Property Running As Boolean Implements IController.Running
            Get
                Return App.Workspace.SharedState.ClassSettings.Chk_Run
            End Get
            Set(ByVal value As Boolean)
                App.Workspace.SharedState.ClassSettings.Chk_Run = value
            End Set
        End Property

        Public Sub New(ByVal client As IClient)
            _client = client
            _context = SynchronizationContext.Current
            _thread = Thread.CurrentThread
        End Sub

        ''' <summary>A command is running.</summary>
        Public ReadOnly Property Busy As Boolean
            Get
                Return _busy <> 0
            End Get
        End Property

        ''' <summary>Runs the command on a thread of its own with Running True and ends with Completed or Failed; ignored while one runs.</summary>
        Public Sub Run(ByVal command As Action(Of IWorker))
            If Interlocked.CompareExchange(_busy, 1, 0) <> 0 Then Return
            Running = True
            Dim t As New Thread(Sub()
                                    Try
                                        command(Worker)
                                        Completed(Not Running)
                                    Catch ex As Exception
                                        Failed(ex)
                                    Finally
                                        Running = False
                                        Interlocked.Exchange(_busy, 0)
                                    End Try
                                End Sub)
            t.SetApartmentState(ApartmentState.STA)
            t.IsBackground = True
            t.Start()
        End Sub

        Public Sub Cancel()
            Running = False
        End Sub

        ''' <summary>Waits until no command runs (showing what it reported, when called on the window's thread); False after timeoutMs.</summary>
        Public Function WaitIdle(ByVal timeoutMs As Integer) As Boolean
            Dim watch = Stopwatch.StartNew()
            Do
                If Thread.CurrentThread Is _thread Then Application.DoEvents()
                If Not Busy Then
                    If Thread.CurrentThread Is _thread Then Application.DoEvents()
                    Return True
                End If
                If watch.ElapsedMilliseconds > timeoutMs Then Return False
                Thread.Sleep(10)
            Loop
        End Function

        ''' <summary>Runs the action on the window's thread (at once when called there or when there is no window).</summary>
        Private Sub Show(ByVal action As Action)
            If _context Is Nothing OrElse Thread.CurrentThread Is _thread Then
                action()
            Else
                _context.Post(Sub(state) action(), Nothing)
            End If
        End Sub

        Private Sub AddRow(ByVal 列表 As String, ByVal 颜色 As Color, ByVal 图标 As Integer, ByVal ParamArray 单元 As Object())
            Dim item As New ListViewItem(Array.ConvertAll(单元, Function(x) If(x Is Nothing, "", x.ToString())), 图标)
            If Not 颜色.IsEmpty Then item.ForeColor = 颜色
            Show(Sub()
                     Dim view = _client.列表视图(列表)
                     view.Items.Add(item)
                     item.EnsureVisible()
                 End Sub)
        End Sub

        Public Sub Display(ByVal text As String) Implements IController.Display
            Show(Sub() _client.Display(text))
        End Sub

        Public Sub SetPercent(ByVal percent As Double) Implements IController.SetPercent
            Show(Sub() _client.SetPercent(percent))
        End Sub

        Public Sub 设置总完成量(ByVal text As String) Implements IController.设置总完成量
            Show(Sub() _client.设置总完成量(text))
        End Sub

        Public Sub Completed(ByVal cancelled As Boolean) Implements IController.Completed
            Display(If(cancelled, "已中止", "完成"))
        End Sub

        Public Sub Failed(ByVal ex As Exception) Implements IController.Failed
            Display("出错：" & ex.Message)
        End Sub

        Public Sub 排版ListView(ByRef 序号 As Integer, ByVal 项目 As String, ByVal 页码 As Object, ByVal 内容 As String, ByVal 说明 As String, Optional ByVal 结果 As String = "", Optional ByVal 图标 As Integer = 0, Optional ByVal 颜色 As Color = Nothing) Implements IController.排版ListView
            序号 += 1
            AddRow("排版ListView", 颜色, 图标, 序号, 项目, 页码, 内容, 说明, 结果)
        End Sub

        Public Sub 段落ListView(ByRef 序号 As Integer, ByVal 项目 As String, ByVal 页码 As Object, ByVal 内容 As String, ByVal 说明 As String, ByVal 结果 As String, ByVal 颜色 As Color) Implements IController.段落ListView
            序号 += 1
            AddRow("段落ListView", 颜色, 0, 序号, 项目, 页码, 内容, 说明, 结果)
        End Sub

        Public Sub 表格ListView(ByRef 序号 As Integer, ByVal 项目 As String, ByVal 页码 As Object, ByVal 内容 As String, ByVal 说明 As String, ByVal 结果 As String, ByVal 图标 As Integer, ByVal 颜色 As Color) Implements IController.表格ListView
            序号 += 1
            AddRow("表格ListView", 颜色, 图标, 序号, 项目, 页码, 内容, 说明, 结果)
        End Sub

        Public Sub ExcelListView(ByRef 序号 As Integer, ByVal 项目 As String, ByVal 位置 As Object, ByVal 图层 As String, ByVal 对象 As String, ByVal 结果 As String, ByVal 图标 As Integer, ByVal 颜色 As Color) Implements IController.ExcelListView
            序号 += 1
            AddRow("ExcelListView", 颜色, 图标, 序号, 项目, 位置, 图层, 对象, 结果)
        End Sub

        Public Sub 批量处理ListView(ByRef 序号 As Integer, ByVal 项目 As String, ByVal 序列 As String, ByVal 文件 As String, ByVal 结果 As String, ByVal 图标 As Integer, ByVal 颜色 As Color) Implements IController.批量处理ListView
            序号 += 1
            AddRow("批量处理ListView", 颜色, 图标, 序号, 项目, 序列, 文件, 结果)
        End Sub

        Public Sub 后台控制主窗口(ByVal 模式 As Integer, ByVal 显示 As Boolean, Optional ByVal 文本1 As String = "", Optional ByVal 文本2 As String = "", Optional ByVal 时间 As Integer = 0) Implements IController.后台控制主窗口
            Show(Sub() _client.后台控制主窗口(模式, 显示, 文本1, 文本2, 时间))
        End Sub
    End Class

End Namespace
