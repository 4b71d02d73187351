Imports System.Reflection
Imports App.Workspace
Namespace TelvaNix
''' <summary>
''' What the format dialogs that 自动排版_段落排版 opens have in common, in 格式_自定义标题's pattern:
''' a button for each ClsSet preset the dialog's name covers, which opens the font and paragraph
''' dialog (ClsStyle) on it, and, for a dialog that also covers a settings group of ClsSet, a box
''' for each of that group's fields. OK stores the fields in the group and saves it through the
''' group's DB3 method at SharedState.TextValue3; the presets are saved by ClsStyle itself.
''' </summary>
Public Class 预设格式对话框
    Inherits Form

    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Private ReadOnly 参数组 As String
    Private ReadOnly 参数控件 As New List(Of Control)

    ''' <param name="参数组1">The name of a ClsSet settings group (a field such as C_表格与图形处理), or Nothing.</param>
    ''' <param name="字段条件">Which of the group's fields the dialog shows, by name; all when Nothing.</param>
    Public Sub New(ByVal 标题 As String, ByVal 预设() As String, Optional ByVal 参数组1 As String = Nothing, Optional ByVal 字段条件 As Func(Of String, Boolean) = Nothing)
        参数组 = 参数组1
        Dim 面板 As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
        For Each 名称 In 预设
            Dim 按钮 As New Button With {.Name = 名称 & "Button", .Text = 名称, .AutoSize = True, .Tag = 名称}
            AddHandler 按钮.Click, AddressOf 预设Button_Click
            面板.Controls.Add(按钮)
        Next
        If 参数组 IsNot Nothing Then
            Dim 组 As Object = GetType(WdFlySet.ClsSet).GetField(参数组).GetValue(SharedState.ClassSettings)
            For Each 字段 In 组.GetType().GetFields()
                If 字段条件 IsNot Nothing AndAlso Not 字段条件(字段.Name) Then Continue For
                Dim 值 = 字段.GetValue(组)
                Dim 控件 As Control
                If 字段.FieldType Is GetType(Boolean) Then
                    控件 = New CheckBox With {.Name = 字段.Name & "CheckBox", .Text = 字段.Name, .Checked = CBool(值), .AutoSize = True}
                ElseIf 字段.FieldType Is GetType(Integer) OrElse 字段.FieldType Is GetType(Single) Then
                    控件 = New NumericUpDown With {.Name = 字段.Name & "NumericUpDown", .Minimum = -100000, .Maximum = 100000,
                        .DecimalPlaces = If(字段.FieldType Is GetType(Single), 2, 0), .Value = Math.Min(100000D, Math.Max(-100000D, CDec(值)))}
                ElseIf 字段.FieldType Is GetType(String) Then
                    控件 = New TextBox With {.Name = 字段.Name & "TextBox", .Text = CStr(值), .Width = 240}
                Else
                    Continue For
                End If
                If TypeOf 控件 Is CheckBox Then
                    面板.Controls.Add(控件)
                Else
                    Dim 行 As New FlowLayoutPanel With {.AutoSize = True, .WrapContents = False}
                    行.Controls.Add(New Label With {.Text = 字段.Name, .AutoSize = True})
                    行.Controls.Add(控件)
                    面板.Controls.Add(行)
                End If
                控件.Tag = 字段
                参数控件.Add(控件)
            Next
        End If
        OK_Button = New Button With {.Name = "OK_Button", .Text = "确定", .DialogResult = DialogResult.None}
        Cancel_Button = New Button With {.Name = "Cancel_Button", .Text = "取消", .DialogResult = DialogResult.Cancel}
        Dim 按钮栏 As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
        按钮栏.Controls.Add(Cancel_Button)
        按钮栏.Controls.Add(OK_Button)
        Controls.Add(面板)
        Controls.Add(按钮栏)
        AcceptButton = OK_Button
        CancelButton = Cancel_Button
        ClientSize = New Size(480, 520)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Text = 标题
    End Sub

    Private Sub 预设Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        打开预设(CStr(CType(sender, Button).Tag))
    End Sub

    ''' <summary>Makes the ClsSet preset of that name the current format and opens ClsStyle on it.</summary>
    Friend Shared Sub 打开预设(ByVal 预设 As String)
        SharedState.ClassSettings.Public_当前使用的格式 = GetType(WdFlySet.ClsSet).GetField(预设).GetValue(SharedState.ClassSettings)
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        If 参数组 IsNot Nothing Then
            Dim 组字段 = GetType(WdFlySet.ClsSet).GetField(参数组)
            ' Held as ValueType: a boxed structure in an Object variable is copied when passed on, so
            ' SetValue would change the copy.
            Dim 组 As ValueType = 组字段.GetValue(SharedState.ClassSettings)
            For Each 控件 In 参数控件
                Dim 字段 = CType(控件.Tag, FieldInfo)
                If TypeOf 控件 Is CheckBox Then
                    字段.SetValue(组, CType(控件, CheckBox).Checked)
                ElseIf TypeOf 控件 Is TextBox Then
                    字段.SetValue(组, 控件.Text)
                Else
                    字段.SetValue(组, Convert.ChangeType(CType(控件, NumericUpDown).Value, 字段.FieldType))
                End If
            Next
            组字段.SetValue(SharedState.ClassSettings, 组)
            With SharedState.ClassSettings
                Select Case 参数组
                    Case "C_表格与图形处理" : .DB3保存参数_表格与图形(SharedState.TextValue3)
                    Case "C_章与节", "C_歧义编号" : .DB3保存参数_章与节(SharedState.TextValue3)
                    Case "C_企业化设置" : .DB3保存参数_企业化设置(SharedState.TextValue3)
                End Select
            End With
        End If
        DialogResult = DialogResult.OK
        Close()
    End Sub

End Class
End Namespace
