Imports App.Workspace
Imports TelvaNix

''' <summary>The sign-in window signs in at the server stand-in and opens the main window, which attaches Word, the settings and the controller.</summary>
Public Class StartTests
    Inherits 程序测试

    Private Shared Sub 登录(ByVal 窗口 As LoginForm, ByVal 账号 As String, ByVal 密码 As String)
        窗口.账号TextBox.Text = 账号
        窗口.密码TextBox.Text = 密码
        窗口.登录Button.PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Sign_in_refuses_an_empty_field_then_signs_in_unpaid_and_opens_the_main_window()
        Dim 文件 = Path.Combine(目录, "doc.txt")
        File.WriteAllText(文件, "正文" & vbLf)
        Environment.SetEnvironmentVariable("OFFICE_STANDIN_WORD_FILES", 文件)
        Using 服务器 As New 服务器进程(), 窗口 As New LoginForm()
            窗口.Show()
            登录(窗口, "张三", "")
            Assert.Equal("请输入账号和密码。", 窗口.提示Label.Text)
            Assert.Null(窗口.主窗口)

            登录(窗口, "张三", "密码 1")
            主窗口 = 窗口.主窗口
            Assert.True(主窗口.Visible)
            Assert.False(窗口.Visible)
            Assert.Equal("张三", SharedState.ClassSettings.C_用户.UserName)
            Assert.Equal(0, SharedState.ClassSettings.C_用户.UserType)
            Assert.False(String.IsNullOrEmpty(WdFlySet.Service.Function.CoreService.Token))
            Assert.Equal(DAO.Model.UserInfo.Token, WdFlySet.Service.Function.CoreService.Token)
            Assert.False(SharedState.ClassSettings.Chk_Valid)

            主窗口.Close()
            Application.DoEvents()
            Assert.True(窗口.IsDisposed OrElse Not 窗口.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Sign_in_without_the_server_shows_the_failure_and_stays()
        Using 窗口 As New LoginForm()
            窗口.Show()
            登录(窗口, "张三", "密码")
            Assert.StartsWith("登录失败：", 窗口.提示Label.Text)
            Assert.Null(窗口.主窗口)
            Assert.True(窗口.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Main_load_attaches_Word_Excel_the_settings_and_its_controller()
        Dim 文档 = 打开("第一章 总则", "正文")
        Assert.Equal(Path.Combine(目录, "doc.txt"), 文档.FullName)
        Assert.Same(文档, SharedState.ClassSettings.oWORD.ActiveDocument)
        Assert.NotNull(SharedState.ClassSettings.oXL)
        Assert.IsType(Of Background.Controller)(SharedState.ClassSettings.mController)
        Assert.True(File.Exists(SharedState.TextValue3))
        Assert.False(String.IsNullOrEmpty(SharedState.ClassSettings.数字_2Ji.Name))
    End Sub

    <Fact>
    Public Sub Controller_runs_a_command_off_the_window_thread_logs_it_and_reports_failure_and_cancel()
        打开("正文")
        Dim 控制器 = CType(SharedState.ClassSettings.mController, Background.Controller)
        Dim 线程 As Integer
        控制器.Run(Sub(w)
                    线程 = Threading.Thread.CurrentThread.ManagedThreadId
                    SharedState.ClassSettings.mController.排版ListView(SharedState.ClassSettings.Cout_PB, "项目一", 1, "内容", "说明", "结果", 0, Color.Red)
                End Sub)
        Assert.True(控制器.WaitIdle(5000))
        Assert.NotEqual(Threading.Thread.CurrentThread.ManagedThreadId, 线程)
        Dim 行 = 主窗口._gListView1.Items(主窗口._gListView1.Items.Count - 1)
        Assert.Equal("项目一", 行.SubItems(1).Text)
        Assert.Equal(Color.Red, 行.ForeColor)
        Assert.Equal("完成", 主窗口._mainStatusLabel.Text)

        控制器.Run(Sub(w) Throw New InvalidOperationException("坏了"))
        Assert.True(控制器.WaitIdle(5000))
        Assert.Equal("出错：坏了", 主窗口._mainStatusLabel.Text)

        Dim 开始 As New Threading.ManualResetEventSlim
        控制器.Run(Sub(w)
                    开始.Set()
                    While SharedState.ClassSettings.mController.Running
                        Threading.Thread.Sleep(10)
                    End While
                End Sub)
        开始.Wait(5000)
        Assert.True(控制器.Busy)
        控制器.Cancel()
        Assert.True(控制器.WaitIdle(5000))
        Assert.Equal("已中止", 主窗口._mainStatusLabel.Text)
    End Sub
End Class
