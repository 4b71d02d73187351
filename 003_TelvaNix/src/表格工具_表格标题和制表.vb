Imports App.Workspace
Namespace TelvaNix
Partial Public Class 表格工具_表格标题和制表
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each title line: its preset, the name of its alignment radio buttons, and the
    ''' C_表格与图形处理 fields of its alignment and switch.
    ''' </summary>
    Private Shared ReadOnly 标题行 As String(,) = {{"中文_表标题", "主标题栏对齐", "表格主标题对齐方式", "Bol_表格主标题处理"}, {"表格_副标题栏1", "副标题1对齐", "表格副标题1对齐方式", "Bol_表格副标题1处理"}, {"表格_副标题栏2", "副标题2对齐", "表格副标题2对齐方式", "Bol_表格副标题2处理"}, {"表格_单位", "单位所在栏对齐", "表格单位对齐方式", "Bol_表格单位处理"}, {"表格_制表栏", "制表栏对齐", "表格制表对齐方式", "Bol_表格制表处理"}}

    ''' <summary>
    ''' The stored alignment of each radio button: the table layout (004 OneKey) centres the part
    ''' before the unit for "标题居中", so 前部标题居中 is stored under that name.
    ''' </summary>
    Private Shared Function 对齐值(ByVal 按钮 As String) As String
        Return If(按钮 = "前部标题居中", "标题居中", 按钮)
    End Function

    Private Function 字段(ByVal 名称 As String) As System.Reflection.FieldInfo
        Return GetType(WdFlySet.Struct_表格与图形处理).GetField(名称)
    End Function

    Private Sub 显示预设文字()
        For Each 预设 In {"中文_表标题", "表格_副标题栏1", "表格_副标题栏2", "表格_单位", "表格_制表栏", "表格_续上表"}
            Dim 格式 As WdFlySet.Struct_自定义格式 = GetType(WdFlySet.ClsSet).GetField(预设).GetValue(SharedState.ClassSettings)
            Controls.Find(预设 & "TextBox", True)(0).Text = 格式.Str_特征字符串
        Next
        表格_续上表CheckBox.Checked = SharedState.ClassSettings.表格_续上表.Boolean_是否处理
    End Sub

    Private Sub 表格工具_表格标题和制表_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim 设置 As ValueType = SharedState.ClassSettings.C_表格与图形处理
        For i = 0 To 标题行.GetUpperBound(0)
            CType(Controls.Find(标题行(i, 0) & "CheckBox", True)(0), CheckBox).Checked = 字段(标题行(i, 3)).GetValue(设置)
            Dim 值 = CStr(字段(标题行(i, 2)).GetValue(设置))
            For Each 按钮 In {"整行对齐", "前部标题居中", "后部标题居中", "不处理"}
                CType(Controls.Find(标题行(i, 1) & "_" & 按钮 & "RadioButton", True)(0), RadioButton).Checked = (值 = 对齐值(按钮) OrElse 值 = 按钮)
            Next
        Next
        主标题以表结尾时强制居中CheckBox.Checked = SharedState.ClassSettings.C_表格与图形处理.主标题以表结尾时强制居中
        表格主标题支持模糊判断CheckBox.Checked = SharedState.ClassSettings.C_表格与图形处理.表格主标题支持模糊判断
        显示预设文字()
    End Sub

    ''' <summary>Opens the font and paragraph dialog on the preset its button names.</summary>
    Private Sub 预设Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 中文_表标题Button.Click, 表格_副标题栏1Button.Click, 表格_副标题栏2Button.Click, 表格_单位Button.Click, 表格_制表栏Button.Click, 表格_续上表Button.Click
        SharedState.ClassSettings.Public_当前使用的格式 = GetType(WdFlySet.ClsSet).GetField(CType(sender, Button).Text).GetValue(SharedState.ClassSettings)
        Dim Cls As New WdFlySet.ClsStyle
        Cls.字体和段落格式(SharedState.ClassSettings, SharedState.TextValue3)
        显示预设文字()
    End Sub

    ''' <summary>
    ''' Stores the switches and alignments in C_表格与图形处理 and saves it in the TandF table; the
    ''' 续上表 switch is its preset's 是否处理, saved with the preset.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        ' ValueType, not Object: VB copies a boxed structure passed from an Object variable.
        Dim 设置 As ValueType = SharedState.ClassSettings.C_表格与图形处理
        For i = 0 To 标题行.GetUpperBound(0)
            字段(标题行(i, 3)).SetValue(设置, CType(Controls.Find(标题行(i, 0) & "CheckBox", True)(0), CheckBox).Checked)
            For Each 按钮 In {"整行对齐", "前部标题居中", "后部标题居中", "不处理"}
                If CType(Controls.Find(标题行(i, 1) & "_" & 按钮 & "RadioButton", True)(0), RadioButton).Checked Then 字段(标题行(i, 2)).SetValue(设置, 对齐值(按钮))
            Next
        Next
        字段("主标题以表结尾时强制居中").SetValue(设置, 主标题以表结尾时强制居中CheckBox.Checked)
        字段("表格主标题支持模糊判断").SetValue(设置, 表格主标题支持模糊判断CheckBox.Checked)
        With SharedState.ClassSettings
            .C_表格与图形处理 = 设置
            .DB3保存参数_表格与图形(SharedState.TextValue3)
            If .表格_续上表.Boolean_是否处理 <> 表格_续上表CheckBox.Checked Then
                .表格_续上表.Boolean_是否处理 = 表格_续上表CheckBox.Checked
                .Public_当前使用的格式 = .表格_续上表
                .DB3通过Public_当前使用的格式保存(SharedState.TextValue3, .Public_当前使用的格式)
            End If
        End With
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

End Class
End Namespace
