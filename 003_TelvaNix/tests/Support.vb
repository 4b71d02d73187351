Imports System.Diagnostics
Imports System.Threading
Imports App.Workspace
Imports TelvaNix

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The server stand-in (stubs/Server, Server.exe in this output folder) run as a separate process on the
''' port of this project's hostIp; Dispose stops it.
''' </summary>
Friend NotInheritable Class 服务器进程
    Implements IDisposable
    Private ReadOnly 进程 As Process

    Friend Sub New()
        Dim 地址 = Configuration.ConfigurationManager.AppSettings("hostIp")
        Dim 端口 = 地址.Substring(地址.LastIndexOf(":"c) + 1)
        Dim 程序 = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Server.exe")
        Dim 启动 As New ProcessStartInfo("mono", """" & 程序 & """ --port " & 端口) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        进程 = Process.Start(启动)
        Dim 行 = 进程.StandardOutput.ReadLine()
        If 行 Is Nothing OrElse Not 行.StartsWith("listening") Then
            Dim 错误 = 进程.StandardError.ReadToEnd()
            Dispose()
            Throw New InvalidOperationException("server stand-in did not start on port " & 端口 & ": " & 错误)
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not 进程.HasExited Then 进程.Kill()
        进程.WaitForExit()
        进程.Dispose()
    End Sub
End Class

''' <summary>
''' The program as it runs after sign-in, on a test document: the Word stand-in opens the document file
''' (OFFICE_STANDIN_WORD_FILES), the config .db3 is a new file of the test's own, the signed-in user is
''' unpaid, and the main window is shown (its Load attaches it all).
''' </summary>
Public MustInherit Class 程序测试
    Implements IDisposable
    Protected ReadOnly 目录 As String = Path.Combine(Path.GetTempPath(), "telvanix-" & Guid.NewGuid().ToString("N"))
    Friend 主窗口 As Main

    Protected Sub New()
        UseChineseCulture()
        Directory.CreateDirectory(目录)
        SharedState.TextValue3 = Path.Combine(目录, "config.db3")
        SharedState.ClassSettings.C_用户 = New WdFlySet.Struct_User
        SharedState.ClassSettings.Chk_Run = False
        SharedState.ClassSettings.Str_文件队列 = Nothing
    End Sub

    ''' <summary>Writes the document (one paragraph per line) and opens the main window on it.</summary>
    Friend Function 打开(ParamArray 段落 As String()) As Word.Document
        Dim 文件 = Path.Combine(目录, "doc.txt")
        File.WriteAllLines(文件, 段落, New Text.UTF8Encoding(False))
        Environment.SetEnvironmentVariable("OFFICE_STANDIN_WORD_FILES", 文件)
        主窗口 = New Main()
        主窗口.Show()
        Application.DoEvents()
        Return SharedState.ClassSettings.W0
    End Function

    ''' <summary>Clicks a control of the main window as a user does: its tab pages are brought to the front first.</summary>
    Friend Sub 点击(ByVal 控件 As Control)
        Dim 上级 = 控件.Parent
        While 上级 IsNot Nothing
            Dim 页 = TryCast(上级, TabPage)
            If 页 IsNot Nothing Then CType(页.Parent, TabControl).SelectedTab = 页
            上级 = 上级.Parent
        End While
        Application.DoEvents()
        CType(控件, Button).PerformClick()
        Application.DoEvents()
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        If 主窗口 IsNot Nothing Then 主窗口.Dispose()
        Environment.SetEnvironmentVariable("OFFICE_STANDIN_WORD_FILES", Nothing)
        SharedState.TextValue3 = Nothing
        Try
            Directory.Delete(目录, True)
        Catch ex As IOException
        End Try
    End Sub
End Class

''' <summary>
''' Answers the message boxes a click opens: a timer running inside the box's modal loop records its
''' title and closes it.
''' </summary>
Friend Class 消息框应答
    Implements IDisposable
    Private WithEvents 定时器 As New System.Windows.Forms.Timer With {.Interval = 50}
    Friend ReadOnly 标题 As New List(Of String)

    Friend Sub New()
        定时器.Start()
    End Sub

    Private Sub 定时器_Tick(sender As Object, e As EventArgs) Handles 定时器.Tick
        For Each 窗体 As Form In Application.OpenForms.Cast(Of Form).ToList()
            If 窗体.Modal AndAlso 窗体.Visible Then
                标题.Add(窗体.Text)
                窗体.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        定时器.Dispose()
    End Sub
End Class
