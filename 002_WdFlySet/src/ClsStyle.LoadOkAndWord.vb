Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word

Partial Public Class ClsStyle
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public_当前使用的格式 as it was when the dialog opened; put back when the dialog closes
    ''' without OK, so the import buttons' changes are dropped with the dialog.
    ''' </summary>
    Private 打开时的格式 As Struct_自定义格式

    Private Sub ClsStyle_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        打开时的格式 = WFS.Public_当前使用的格式
        设置加载界面()
        ' The keep-format flags are shown by the tab's Enter handler; running it here fills them
        ' before OK reads them back, whether or not the tab is opened.
        特殊格式TabPage_Enter(特殊格式TabPage, EventArgs.Empty)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            保存界面到当前使用的格式()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.SystemModal, "提示")
            Exit Sub
        End Try
        保存单一结构()
        WFS.DB3通过Public_当前使用的格式保存(Pub_Path_ConfigDB3, WFS.Public_当前使用的格式)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ClsStyle_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then
            WFS.Public_当前使用的格式 = 打开时的格式
        End If
    End Sub

    ''' <summary>
    ''' Takes every control back into Public_当前使用的格式, the reverse of 设置加载界面. The keep-format
    ''' flags are taken only while their group is open, since outline levels 1 to 3 lock it.
    ''' </summary>
    Private Sub 保存界面到当前使用的格式()
        With WFS.Public_当前使用的格式
            .Boolean_是否处理 = 设定格式RadioButton.Checked Or 模糊处理RadioButton.Checked
            .Boolean_忽略处理 = 忽略处理RadioButton.Checked
            .Boolean_模糊处理 = 模糊处理RadioButton.Checked
            .Font_中文字体 = 中文字体FontPicker.Value
            .Color_颜色 = 颜色ColorPicker.Color
            .Str_Font_西文字体 = 西文字体ComboBox.Text
            .Font_序号中文字体 = 序号中文字体FontPicker.Value
            .Str_Font_序号西文字体 = 序号西文字体ComboBox.Text
            .Len_判断长度 = 判断长度NumericUpDown.Value
            .Style_段落超过长度时处理格式 = [Enum].Parse(GetType(E_StyleIndex), 段落超过长度时处理格式ComboBox.Text)
            .Boolean_是否分节 = 段前前插入分节符号CheckBox.Checked
            .Boolean_段落包含域时处理格式 = 段落包含域时处理格式CheckBox.Checked
            .Style_段落包含域时处理格式 = [Enum].Parse(GetType(E_StyleIndex), 段落包含域时处理格式ComboBox.Text)
            .Boolean_与样式关联 = 与样式关联CheckBox.Checked
            .Str_特征字符串 = 自定义文本框TextBox.Text
            .Boolean_序号单独处理 = 序号部份单独处理_CheckBox.Checked
            .Boolean_自动修正序号后空格 = 自动修正序号后的空格CheckBox.Checked
            .Boolean_修正序号要求分隔符 = 至少包含一个分割符号才自动修正序号后的符号CheckBox.Checked
            .Boolean_序号连续出现时处理格式 = 序号连续出现时处理格式CheckBox.Checked
            .Style_序号连续出现时处理格式 = [Enum].Parse(GetType(E_StyleIndex), 序号连续出现时处理格式ComboBox.Text)
            .Boolean_段尾有标点时处理格式 = 段尾有标点时处理格式CheckBox.Checked
            .Str_段尾标点 = 段尾标点TextBox.Text
            .Style_段尾有标点时处理格式 = [Enum].Parse(GetType(E_StyleIndex), 段尾有标点时处理格式ComboBox.Text)
            If 需要整段保留的局部特殊格式GroupBox.Enabled Then
                .Boolean_保留上标 = 保留上标CheckBox.Checked
                .Boolean_保留下标 = 保留下标CheckBox.Checked
                .Boolean_保留斜体 = 保留斜体CheckBox.Checked
                .Boolean_保留下划线 = 保留下划线CheckBox.Checked
                .Boolean_保留加粗 = 保留加粗CheckBox.Checked
                .Boolean_保留删除线 = 保留删除线CheckBox.Checked
            End If
            .Boolean_首个编号分节 = 首个编号前插入分节符号CheckBox.Checked
            .Boolean_颜色不同 = 颜色不同CheckBox.Checked
            .Boolean_中文不同 = 中文不同CheckBox.Checked
            .Boolean_字号不同 = 字号不同CheckBox.Checked
            .Boolean_段落右对齐不处理 = 段落右对齐不处理CheckBox.Checked
            .Boolean_段落居中对齐不处理 = 段落居中对齐不处理CheckBox.Checked
            .Boolean_段落小于等于设定字号不处理 = 段落小于等于设定字号不处理CheckBox.Checked
            .Boolean_段落大于等于设定字号不处理 = 段落大于等于设定字号不处理CheckBox.Checked
            .Sng_段落小于等于设定字号值 = 段落小于等于设定字号值NumericUpDown.Value
            .Sng_段落大于等于设定字号值 = 段落大于等于设定字号值NumericUpDown.Value
            .Boolean_段落包含1至2级大纲不处理 = 段落包含1至2级大纲不处理CheckBox.Checked
            ' The reverse of the separator switch in 设置加载界面: the named kind repeated by the
            ' count; any other text is kept as typed.
            Select Case 序号后空格类型ComboBox.Text
                Case "不要任何符号" : .Str_序号后空格 = ""
                Case "全角空格" : .Str_序号后空格 = StrDup(CInt(序号后空格的数量NumericUpDown.Value), Chr(-24159))
                Case "制表符号" : .Str_序号后空格 = StrDup(CInt(序号后空格的数量NumericUpDown.Value), ControlChars.Tab)
                Case "半角空格" : .Str_序号后空格 = StrDup(CInt(序号后空格的数量NumericUpDown.Value), " "c)
                Case "全角点．" : .Str_序号后空格 = StrDup(CInt(序号后空格的数量NumericUpDown.Value), Chr(-23634))
                Case "半角点." : .Str_序号后空格 = StrDup(CInt(序号后空格的数量NumericUpDown.Value), "."c)
                Case "全角冒号：" : .Str_序号后空格 = StrDup(CInt(序号后空格的数量NumericUpDown.Value), Chr(-23622))
                Case "半角冒号:" : .Str_序号后空格 = StrDup(CInt(序号后空格的数量NumericUpDown.Value), ":"c)
                Case "顿号、" : .Str_序号后空格 = StrDup(CInt(序号后空格的数量NumericUpDown.Value), Chr(-24158))
                Case Else : .Str_序号后空格 = 序号后空格类型ComboBox.Text
            End Select
            .Str_段落制表位位置 = 选择题调整段落制表位TextBox.Text
            .Str_段落制表位对齐 = 段落制表位对齐ComboBox.Text
            .Boolean_段落添加制表位 = 段落添加制表位CheckBox.Checked
            .Boolean_段落为选择题类型 = 段落为选择题类型CheckBox.Checked
            .Boolean_序号前修正制表位 = 选择题修正制表位CheckBox.Checked
            .Boolean_选择题按长度自动排列 = 选择题按长度自动排列CheckBox.Checked
            .Boolean_选择题强制为一行排列 = 选择题强制为一行排列CheckBox.Checked
            .Boolean_选择题强制为一列排列 = 选择题强制为一列排列CheckBox.Checked
            .Word_Font = 保存界面字体格式(中文字体FontPicker.Value, 西文字体ComboBox.Text, 颜色ColorPicker.Color, WFS.Public_当前使用的格式)
            .Word_序号Font = 保存界面字体格式(序号中文字体FontPicker.Value, 序号西文字体ComboBox.Text, 颜色ColorPicker.Color, WFS.Public_当前使用的格式)
            .Word_Paragraphs = 保存界面段落格式()
        End With
    End Sub

    ''' <summary>
    ''' Puts a Word font and paragraph format into the controls: the other controls are taken into
    ''' the format first, so only the font, colour and paragraph settings change.
    ''' </summary>
    Private Sub 从Word格式导入(ByVal 字体 As Word.Font, ByVal 段落 As Word.ParagraphFormat)
        保存界面到当前使用的格式()
        With WFS.Public_当前使用的格式
            .Font_中文字体 = Win32Api.WordFont转系统Font(字体)
            .Str_Font_西文字体 = 字体.NameAscii
            .Color_颜色 = ColorTranslator.FromWin32(字体.Color)
            .Word_Paragraphs = 段落.Duplicate
        End With
        设置加载界面()
    End Sub

    Private Sub 文中提取Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 文中提取Button.Click
        Try
            With WFS.oWORD.Selection
                从Word格式导入(.Font, .ParagraphFormat)
            End With
        Catch ex As Exception
            MsgBox("请打开Word并将光标位于文字上！" + vbCrLf + ex.Message, MsgBoxStyle.SystemModal, "提示")
        End Try
    End Sub

    Private Sub 从样式导入Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 从样式导入Button.Click
        Try
            With WFS.oWORD.ActiveDocument.Styles(选定样式ComboBox.Text)
                从Word格式导入(.Font, .ParagraphFormat)
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.SystemModal, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' Sets the Word style named in 选定样式ComboBox to the font and paragraph format in the controls,
    ''' adding it as a paragraph style when the document has none of that name.
    ''' </summary>
    Private Sub 复制到样式Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制到样式Button.Click
        Try
            Dim 样式 As Word.Style
            With WFS.oWORD.ActiveDocument
                Try
                    样式 = .Styles(选定样式ComboBox.Text)
                Catch
                    样式 = .Styles.Add(选定样式ComboBox.Text, WdStyleType.wdStyleTypeParagraph)
                End Try
            End With
            样式.Font = 保存界面字体格式(中文字体FontPicker.Value, 西文字体ComboBox.Text, 颜色ColorPicker.Color, WFS.Public_当前使用的格式)
            样式.ParagraphFormat = 保存界面段落格式()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.SystemModal, "提示")
        End Try
    End Sub

End Class
