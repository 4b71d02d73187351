Imports System.Data.SQLite
Imports App.Workspace
Imports TelvaNix
Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' Answers a chain of modal dialogs: a timer running in the dialogs' modal loops waits for the
''' newest modal form whose step is not running, checks that it is the one the next step names (by
''' its type), and runs the step, which sets controls and clicks buttons (a button that opens a
''' further dialog runs the next step from inside that dialog's loop). After 20 seconds every open
''' dialog is aborted so a failing test ends.
''' </summary>
Friend Class 对话框脚本
    Private ReadOnly 步骤 As New List(Of Tuple(Of String, Action(Of Form)))
    Private ReadOnly 正在执行 As New HashSet(Of Form)
    Private ReadOnly 已见 As New HashSet(Of Form)
    Private WithEvents 定时器 As New Timer With {.Interval = 50}
    Private 计时 As Integer
    Friend 完成步数 As Integer

    Friend Function 然后(ByVal 窗体类型 As String, ByVal 动作 As Action(Of Form)) As 对话框脚本
        步骤.Add(Tuple.Create(窗体类型, 动作))
        定时器.Start()
        Return Me
    End Function

    Private Sub 定时器_Tick(sender As Object, e As EventArgs) Handles 定时器.Tick
        计时 += 1
        If 计时 > 400 Then
            For Each 窗体 In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                If 窗体.Modal Then 窗体.DialogResult = DialogResult.Abort
            Next
            Exit Sub
        End If
        Dim 最新 = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If 最新 Is Nothing OrElse 正在执行.Contains(最新) OrElse 完成步数 >= 步骤.Count Then Exit Sub
        ' A form is answered from the tick after the one that first sees it: a dialog whose Load
        ' calls DoEvents (ClsStyle) can meet a tick before its controls are filled.
        If 已见.Add(最新) Then Exit Sub
        If 最新.GetType().Name <> 步骤(完成步数).Item1 Then Exit Sub
        正在执行.Add(最新)
        Dim 动作 = 步骤(完成步数).Item2
        完成步数 += 1
        ' Run after this Tick returns: Mono's timer does not tick again while a Tick handler runs.
        最新.BeginInvoke(New Action(Sub()
                                      Try
                                          动作(最新)
                                      Finally
                                          正在执行.Remove(最新)
                                      End Try
                                  End Sub))
    End Sub

    Friend Shared Function 控件(Of T As Control)(ByVal 窗体 As Form, ByVal 名称 As String) As T
        Return CType(窗体.Controls.Find(名称, True)(0), T)
    End Function

    Friend Shared Sub 点击(ByVal 窗体 As Form, ByVal 名称 As String)
        控件(Of Button)(窗体, 名称).PerformClick()
    End Sub

    ''' <summary>Sets the preset's feature text in the font and paragraph dialog and answers OK.</summary>
    Friend Shared Sub 改特征字符(ByVal 窗体 As Form, ByVal 文字 As String)
        控件(Of TextBox)(窗体, "自定义文本框TextBox").Text = 文字
        点击(窗体, "OK_Button")
    End Sub
End Class

''' <summary>
''' The dialogs of A6 and A10, each opened from its caller, changed through its controls and
''' answered, on settings made by DB3创建默认配置 and a Word stand-in document; the settings are read
''' back from ClsSet and, reloaded, from the .db3.
''' </summary>
Public Class DialogTests
    Implements IDisposable

    Private ReadOnly 配置文件 As String = IO.Path.Combine(IO.Path.GetTempPath(), "DialogTests_" & Guid.NewGuid().ToString("N") & ".db3")

    Public Sub New()
        Harness.UseChineseCulture()
        SharedState.ClassSettings = New WdFlySet.ClsSet With {.mController = New 空控制器}
        With SharedState.ClassSettings
            .oWORD = New Word.Application
            .W0 = .oWORD.Documents.Add()
            .W0.Content.Text = "第一章 总则" & vbCr & "正文" & vbCr
        End With
        SharedState.TextValue3 = 配置文件
        SharedState.ClassSettings.DB3创建默认配置(配置文件)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        SQLiteConnection.ClearAllPools()
        IO.File.Delete(配置文件)
    End Sub

    ''' <summary>A settings object loaded from the .db3 as the next start loads it.</summary>
    Private Function 重新加载() As WdFlySet.ClsSet
        Dim 设置 As New WdFlySet.ClsSet With {.mController = New 空控制器}
        设置.DB3读取参数_企业化设置(配置文件)
        设置.DB3读取参数_章与节(配置文件, 设置)
        设置.DB3读取参数_页面设置(配置文件)
        设置.DB3读取参数_表格与图形(配置文件)
        设置.最快DB3所有字体段落格式加载(配置文件)
        Return 设置
    End Function

    Private Shared Function 设置值(ByVal 名称 As String) As Object
        Dim 类型 = GetType(格式板_修复特殊符号).Assembly.GetType("My.MySettings")
        Dim 实例 = 类型.GetProperty("Default").GetValue(Nothing)
        Return 类型.GetProperty(名称).GetValue(实例)
    End Function

    <Fact>
    Public Sub 段落排版_级别按钮和自定义标题按钮打开格式对话框()
        Dim 级别框 As CheckState = CheckState.Indeterminate, 扩展12框文字 = ""
        Dim 脚本 = New 对话框脚本().
            然后("自动排版_段落排版", Sub(f) 对话框脚本.点击(f, "数字_2JiButton")).
            然后("ClsStyle", Sub(f) 对话框脚本.改特征字符(f, "1.1级")).
            然后("自动排版_段落排版", Sub(f)
                                     级别框 = 对话框脚本.控件(Of CheckBox)(f, "数字_2JiCheckBox").CheckState
                                     对话框脚本.点击(f, "_customButton")
                                     f.Close()
                                 End Sub).
            然后("格式_自定义标题", Sub(f)
                                  对话框脚本.点击(f, "自定义扩展7Button")
                                  对话框脚本.点击(f, "自定义扩展12Button")
                                  扩展12框文字 = 对话框脚本.控件(Of CheckBox)(f, "自定义扩展12CheckBox").Text
                                  f.Close()
                              End Sub).
            然后("ClsStyle", Sub(f) 对话框脚本.改特征字符(f, "扩展七")).
            然后("ClsStyle", Sub(f) 对话框脚本.改特征字符(f, "扩展十二"))
        Using 段落排版 As New 自动排版_段落排版
            段落排版.ShowDialog()
        End Using

        Assert.Equal(6, 脚本.完成步数)
        Assert.Equal(If(SharedState.ClassSettings.数字_2Ji.Boolean_是否处理, CheckState.Checked, CheckState.Unchecked), 级别框)
        Assert.Equal("扩展十二", 扩展12框文字)
        For Each 设置 In {SharedState.ClassSettings, 重新加载()}
            Assert.Equal("1.1级", 设置.数字_2Ji.Str_特征字符串)
            Assert.Equal("扩展七", 设置.自定义扩展7.Str_特征字符串)
            Assert.Equal("扩展十二", 设置.自定义扩展12.Str_特征字符串)
        Next
    End Sub

End Class

''' <summary>The progress sink the settings loaders report to; nothing is shown in these tests.</summary>
Friend Class 空控制器
    Implements Background.IController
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
    End Sub
    Public Sub 排版ListView(ByRef 序号 As Integer, 项目 As String, 页码 As Object, 内容 As String, 说明 As String, Optional 结果 As String = "", Optional 图标 As Integer = 0, Optional 颜色 As Color = Nothing) Implements Background.IController.排版ListView
    End Sub
    Public Sub 段落ListView(ByRef 序号 As Integer, 项目 As String, 页码 As Object, 内容 As String, 说明 As String, 结果 As String, 颜色 As Color) Implements Background.IController.段落ListView
    End Sub
    Public Sub 表格ListView(ByRef 序号 As Integer, 项目 As String, 页码 As Object, 内容 As String, 说明 As String, 结果 As String, 图标 As Integer, 颜色 As Color) Implements Background.IController.表格ListView
    End Sub
    Public Sub ExcelListView(ByRef 序号 As Integer, 项目 As String, 位置 As Object, 图层 As String, 对象 As String, 结果 As String, 图标 As Integer, 颜色 As Color) Implements Background.IController.ExcelListView
    End Sub
    Public Sub 批量处理ListView(ByRef 序号 As Integer, 项目 As String, 序列 As String, 文件 As String, 结果 As String, 图标 As Integer, 颜色 As Color) Implements Background.IController.批量处理ListView
    End Sub
    Public Sub 后台控制主窗口(模式 As Integer, 显示 As Boolean, Optional 文本1 As String = "", Optional 文本2 As String = "", Optional 时间 As Integer = 0) Implements Background.IController.后台控制主窗口
    End Sub
End Class
