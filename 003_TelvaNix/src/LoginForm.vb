Imports App.Workspace
Imports DAO
Imports DAO.Model

Namespace TelvaNix
''' <summary>
''' The sign-in window, the program's first window: signs in through DAO at the server (user/login), keeps
''' the user's token, name, type and balance as the server gives them, and opens the main window. An empty
''' field, a refusal or a failed request is shown here and the window stays.
''' </summary>
Public Class LoginForm

    ''' <summary>The main window opened by the last sign-in.</summary>
    Friend 主窗口 As Main

    Private Sub 登录Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 登录Button.Click
        If 账号TextBox.Text.Trim() = "" OrElse 密码TextBox.Text = "" Then
            提示Label.Text = "请输入账号和密码。"
            Exit Sub
        End If
        提示Label.Text = "正在登录……"
        提示Label.Refresh()
        Dim 表单 As New Dictionary(Of String, String) From {{"account", 账号TextBox.Text.Trim()}, {"password", 密码TextBox.Text}}
        Dim 应答 = HttpRequest.SendPostRequest("user/login", 表单)
        Dim 内容 = CType(应答("extra"), Dictionary(Of String, Object))
        If Not CBool(应答("status")) Then
            提示Label.Text = "登录失败：" & If(内容.ContainsKey("message"), CStr(内容("message")), "")
            Exit Sub
        End If

        UserInfo.Token = CStr(内容("token"))
        UserInfo.UserName = CStr(内容("account"))
        Call New UserInfo().loadFromServer(CSng(内容("balance")), CInt(内容("type")))
        WdFlySet.Service.Function.CoreService.Token = UserInfo.Token
        With SharedState.ClassSettings.C_用户
            .UserName = UserInfo.UserName
            .UserType = UserInfo.Type
            .LtdMoney = CSng(UserInfo.Balance)
        End With
        提示Label.Text = ""

        主窗口 = New Main()
        AddHandler 主窗口.FormClosed, Sub() Me.Close()
        主窗口.Show()
        Me.Hide()
    End Sub

    Private Sub 取消Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 取消Button.Click
        Me.Close()
    End Sub
End Class
End Namespace
