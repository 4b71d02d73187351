Imports Word = Microsoft.Office.Interop.Word

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the program's progress sink receives: each list-view line (项目, 内容, 说明) and whether a run
''' was completed or failed. Running stays True, as while the worker runs a command.
''' </summary>
Friend Class 记录控制器
    Implements Background.IController
    Friend ReadOnly 行 As New List(Of String())
    Friend 失败 As Exception

    Public Property Running As Boolean = True Implements Background.IController.Running
    Public Sub Display(text As String) Implements Background.IController.Display
    End Sub
    Public Sub SetPercent(percent As Double) Implements Background.IController.SetPercent
    End Sub
    Public Sub 设置总完成量(text As String) Implements Background.IController.设置总完成量
    End Sub
    Public Sub Completed(cancelled As Boolean) Implements Background.IController.Completed
    End Sub
    Public Sub Failed(ex As Exception) Implements Background.IController.Failed
        失败 = ex
    End Sub
    Public Sub 排版ListView(ByRef 序号 As Integer, 项目 As String, 页码 As Object, 内容 As String, 说明 As String, Optional 结果 As String = "", Optional 图标 As Integer = 0, Optional 颜色 As Color = Nothing) Implements Background.IController.排版ListView
        行.Add({项目, 内容, 说明})
    End Sub
    Public Sub 段落ListView(ByRef 序号 As Integer, 项目 As String, 页码 As Object, 内容 As String, 说明 As String, 结果 As String, 颜色 As Color) Implements Background.IController.段落ListView
    End Sub
    Public Sub 表格ListView(ByRef 序号 As Integer, 项目 As String, 页码 As Object, 内容 As String, 说明 As String, 结果 As String, 图标 As Integer, 颜色 As Color) Implements Background.IController.表格ListView
        行.Add({项目, 内容, 说明})
    End Sub
    Public Sub ExcelListView(ByRef 序号 As Integer, 项目 As String, 位置 As Object, 图层 As String, 对象 As String, 结果 As String, 图标 As Integer, 颜色 As Color) Implements Background.IController.ExcelListView
    End Sub
    Public Sub 批量处理ListView(ByRef 序号 As Integer, 项目 As String, 序列 As String, 文件 As String, 结果 As String, 图标 As Integer, 颜色 As Color) Implements Background.IController.批量处理ListView
        行.Add({项目, 文件, 结果})
    End Sub
    Public Sub 后台控制主窗口(模式 As Integer, 显示 As Boolean, Optional 文本1 As String = "", Optional 文本2 As String = "", Optional 时间 As Integer = 0) Implements Background.IController.后台控制主窗口
    End Sub

    Friend Function 有(项目 As String) As Boolean
        Return 行.Any(Function(r) r(0) = 项目)
    End Function
End Class

''' <summary>
''' A run of a tool as the worker starts it: the shared settings attached to a Word stand-in holding
''' the test's document (locked as W0, the cursor at its start), and the tool box. The process runs
''' under a Chinese locale, as the program does (its text uses code page 936 through Chr and Asc).
''' </summary>
Public MustInherit Class 工具测试
    Implements IDisposable
    Protected ReadOnly 目录 As String = Path.Combine(Path.GetTempPath(), "soltavel-" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly WFS As New WdFlySet.ClsSet
    Friend ReadOnly 记录 As New 记录控制器
    Protected ReadOnly 工具 As New SoltaVel.Tools
    ''' <summary>SoltaVel's own settings (My.Settings), as the option dialogs leave them.</summary>
    Protected Shared ReadOnly 设置 As Configuration.ApplicationSettingsBase = CType(GetType(SoltaVel.Tools).Assembly.GetType("SoltaVel.My.MySettings").GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)

    Protected Sub New()
        Dim 中文 As New Globalization.CultureInfo("zh-CN")
        Globalization.CultureInfo.DefaultThreadCurrentCulture = 中文
        Threading.Thread.CurrentThread.CurrentCulture = 中文
        Directory.CreateDirectory(目录)
        Environment.SetEnvironmentVariable("OFFICE_STANDIN_WORD_PRINTS", 目录)
        WFS.oWORD = New Word.Application
        WFS.mController = 记录
        WFS.Chk_限于选定区域 = False
        WFS.Chk_Run = True
    End Sub

    ''' <summary>Writes a document file (one paragraph per line) into the test folder.</summary>
    Protected Function 文件(名称 As String, ParamArray 段落 As String()) As String
        Dim p = Path.Combine(目录, 名称)
        File.WriteAllLines(p, 段落, New Text.UTF8Encoding(False))
        Return p
    End Function

    ''' <summary>Opens the document and locks it as the one the tools work on.</summary>
    Protected Function 打开(ParamArray 段落 As String()) As Word.Document
        WFS.W0 = WFS.oWORD.Documents.Open(文件("doc.txt", 段落))
        WFS.W0.Range(0, 0).Select()
        Return WFS.W0
    End Function

    Protected ReadOnly Property 正文 As String
        Get
            Return WFS.W0.Content.Text
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        WFS.oWORD.Quit(Word.WdSaveOptions.wdDoNotSaveChanges)
        Try
            Directory.Delete(目录, True)
        Catch
        End Try
    End Sub
End Class

''' <summary>A tool test whose settings are the program's defaults, loaded from a config .db3 made as the program makes it.</summary>
Public MustInherit Class 带配置的工具测试
    Inherits 工具测试

    Protected Sub New()
        Dim 配置 = Path.Combine(目录, "config.db3")
        WFS.DB3创建默认配置(配置)
        WFS.DB3读取参数_章与节(配置, WFS)
        WFS.最快DB3所有字体段落格式加载(配置)
        WFS.Pub_Path_ConfigDB3 = 配置
    End Sub
End Class
