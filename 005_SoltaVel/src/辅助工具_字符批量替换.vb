' Collects the settings for a batch character replace or find over a Word document in a modal
' dialog and leaves them in My.Settings and in the shared ClsSet object. 启动界面 stores the ClsSet,
' shows the form and disposes it; Load copies saved settings into the controls, and
' OK_Button_Click copies them back, checks the original and replacement strings and saves. The
' preset list sets the mode radio buttons through 处理模式选择 and fills in search and replacement
' strings, most of them in Word wildcard syntax: ^13 is a paragraph mark, [!...] a negated set, @
' one or more, {n,m} a count and \1 a back reference. The change handlers keep the character-code
' readouts, the neighbour-character conditions and the enabled state of the range controls in step
' with what the user types or picks.
Imports WdFlySet
Imports System.text.RegularExpressions
Public Class 辅助工具_字符批量替换
    ''' <summary>
    ''' Shared settings object handed in by 启动界面. Load, the presets and the enable handler read it,
    ''' and OK writes the selection-range flag into it. Load dereferences it without a check, so it
    ''' must be assigned before the form loads.
    ''' </summary>
    Dim WFS As ClsSet
    ''' <summary>
    ''' Six named combinations of the four radio pairs: replace or find, per character or whole
    ''' string, sequential or one pass, and wildcards off or on. 处理模式选择 is the only consumer, and
    ''' the two find variants exist only with sequential processing.
    ''' </summary>
    Private Enum 处理模式
        字符串逐个依次
        字符串逐个一次性
        字符串整体依次
        字符串整体一次性
        查找_字符串逐个依次
        查找_字符串整体依次
    End Enum
    ''' <summary>
    ''' Modal entry point. WFS must be assigned before ShowDialog because Load reads WFS.C_企业化设置.Boolean_是否开启选定区域.
    ''' The form is disposed on return and cannot be shown again. Results are left in My.Settings
    ''' and WFS.Chk_限于选定区域.
    ''' </summary>
    Public Sub 启动界面(ByVal WFS1 As ClsSet)
        ' Must come before ShowDialog, because Load runs inside ShowDialog and reads WFS.C_企业化设置.
        WFS = WFS1
        Me.ShowDialog()
        ' Dispose follows the modal loop, so the instance cannot be shown again. Whatever the
        ' caller needs is by then in My.Settings or in WFS.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Copies every control into My.Settings, checks the strings, then saves. The check runs after
    ''' the first block of assignments. A rejected entry therefore still changes those in-memory
    ''' values, but Save is skipped and the dialog stays open.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            ' The selection-range flag just below goes into the shared ClsSet rather than
            ' My.Settings. It is kept even when the checks below reject the input.
            With My.Settings
                '赋值
                WFS.Chk_限于选定区域 = 限于选定区域CheckBox.Checked
                ' Each radio pair is stored as one Boolean for its first button. Load restores the
                ' partner button with Not, so these four values alone define the mode.
                .VS_批量替换模式_替换模式 = 替换模式RadioButton.Checked
                .VS_批量替换模式_字符串逐个处理 = 字符串逐个处理RadioButton.Checked
                .VS_批量替换模式_依次处理 = 依次处理RadioButton.Checked
                .VS_批量替换模式_原字符串不使用通配符 = 原字符串不使用通配符RadioButton.Checked

                .VS_批量替换_限于段前固定字符数以内 = 替换编号限于段前固定字符数以内CheckBox.Checked
                .VS_批量替换_段前长度 = 段前长度NumericUpDown.Value
                .VS_批量替换_包括表格内容 = 包括表格内容CheckBox.Checked
                .VS_批量替换_原字符串 = 原字符串ComboBox.Text '针对原字符串有效
                .VS_批量替换_替换字符串 = 替换字符串ComboBox.Text '针对原字符串有效
                .VS_批量替换_颜色 = 颜色_ColorPicker.Color
                ' Special case for two half-width double quotes. The replacement is overwritten
                ' with the two-character Chr(-24144) & Chr(-24143) pair whatever the replacement
                ' box holds, the same pairing 原字符串_SelectedIndexChanged offers.
                If 原字符串ComboBox.Text = """""" Then '由于直接输入”“影响分析因此采用中文的“"
                    .VS_批量替换_原字符串 = """"""
                    .VS_批量替换_替换字符串 = Chr(-24144) & Chr(-24143)
                End If
                '合法性判断
                If 原字符串ComboBox.Text.Length = 0 Then
                    MsgBox("要替换的对象不能为空！", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.SystemModal)
                    ' Leaving here skips both Save and Me.Close, so the dialog stays open for
                    ' correction, and DialogResult has not been set yet.
                    Exit Sub
                End If
                '如果原字符串和被替换对象字符串长度相等则确定
                If .VS_批量替换_原字符串.Length = .VS_批量替换_替换字符串.Length Then
                    ' Setting DialogResult on a modal form makes ShowDialog return OK once this
                    ' handler finishes.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                ' A one-character original, or '*' as the replacement, passes even with unequal
                ' lengths, e.g. the 50-character enclosed-number string paired with '*'.
                ElseIf .VS_批量替换_原字符串.Length = 1 Or .VS_批量替换_替换字符串 = "*" Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                ' Otherwise an original of at least one character, or a one-character replacement,
                ' is also accepted.
                ElseIf .VS_批量替换_原字符串.Length >= 1 Or .VS_批量替换_替换字符串.Length = 1 Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Else
                    MsgBox("原字符串和被替换字符串长度应匹配，否则原字符或替换字符只能输入一个！", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.SystemModal)
                    Exit Sub
                End If
                ' The neighbour-character conditions are written only after the length check
                ' passes, so a rejected entry keeps their previous values.
                .VS_批量替换_前1字符限制条件_选中 = 前1字符限制条件CheckBox.Checked
                .VS_批量替换_前1字符限制条件_文本 = 前1字符限制条件ComboBox.Text
                .VS_批量替换_前1字符限制条件_条件 = 前1字符限制条件TextBox.Text
                .VS_批量替换_后1字符限制条件_选中 = 后1字符限制条件CheckBox.Checked
                .VS_批量替换_后1字符限制条件_文本 = 后1字符限制条件ComboBox.Text
                .VS_批量替换_后1字符限制条件_条件 = 后1字符限制条件TextBox.Text

                '保存设置
                .Save()

            End With
        Catch ex As Exception
            ' The exception message is shown and execution falls through to Me.Close, so the form
            ' closes whether or not Save was reached.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.SystemModal)
        End Try
        ' Reached after a successful save or after an exception. The two Exit Sub paths above
        ' never get here.
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Nothing is written to My.Settings here. Values assigned by an earlier rejected OK click
        ' stay in the in-memory settings object.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Restores the controls from My.Settings. Runs inside ShowDialog, after 启动界面 has set WFS.
    ''' </summary>
    Private Sub 辅助工具_字符批量替换_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Controls.Add(WdFlySet.Win32Api.addline(Me, 100))
        ' Assigning the radio buttons below can raise their CheckedChanged events. The handler at
        ' the end of the file then recomputes the Enabled flags of the range controls, including
        ' the selection box set from WFS on the next line, from the restored one-pass setting.
        With My.Settings
            限于选定区域CheckBox.Enabled = WFS.C_企业化设置.Boolean_是否开启选定区域
            替换模式RadioButton.Checked = .VS_批量替换模式_替换模式
            查找模式RadioButton.Checked = Not .VS_批量替换模式_替换模式
            字符串逐个处理RadioButton.Checked = .VS_批量替换模式_字符串逐个处理
            字符串整体处理RadioButton.Checked = Not .VS_批量替换模式_字符串逐个处理
            依次处理RadioButton.Checked = .VS_批量替换模式_依次处理
            一次性处理RadioButton.Checked = Not .VS_批量替换模式_依次处理
            原字符串不使用通配符RadioButton.Checked = .VS_批量替换模式_原字符串不使用通配符
            原字符串使用通配符RadioButton.Checked = Not .VS_批量替换模式_原字符串不使用通配符

            替换编号限于段前固定字符数以内CheckBox.Checked = .VS_批量替换_限于段前固定字符数以内
            段前长度NumericUpDown.Value = .VS_批量替换_段前长度
            包括表格内容CheckBox.Checked = .VS_批量替换_包括表格内容
            原字符串ComboBox.Text = .VS_批量替换_原字符串
            替换字符串ComboBox.Text = .VS_批量替换_替换字符串
            颜色_ColorPicker.Color = .VS_批量替换_颜色

            前1字符限制条件CheckBox.Checked = .VS_批量替换_前1字符限制条件_选中
            前1字符限制条件ComboBox.Text = .VS_批量替换_前1字符限制条件_文本
            前1字符限制条件TextBox.Text = .VS_批量替换_前1字符限制条件_条件
            后1字符限制条件CheckBox.Checked = .VS_批量替换_后1字符限制条件_选中
            后1字符限制条件ComboBox.Text = .VS_批量替换_后1字符限制条件_文本
            后1字符限制条件TextBox.Text = .VS_批量替换_后1字符限制条件_条件
        End With
        '将ComboBox内容全选。全选后，按Delete键会删除所有文本。如果不想删除，可使用右方向键取消选定
        原字符串ComboBox.SelectAll()
        替换字符串ComboBox.SelectAll()
    End Sub

    ''' <summary>
    ''' Turns the numeric code into a character with Chr and replaces the whole original text with
    ''' it. Setting Text fires 原字符串ComboBoxTextChanged, which writes the code back from the new
    ''' first character.
    ''' </summary>
    Private Sub 原字符ASCNumericUpDown_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 原字符ASCNumericUpDown.Click
        原字符串ComboBox.Text = Chr(原字符ASCNumericUpDown.Value)
    End Sub

    ''' <summary>
    ''' Same as the handler above, for the replacement box. The TextChanged handler of that box then
    ''' refreshes its readouts and background colour.
    ''' </summary>
    Private Sub 替换字符串ASCNumericUpDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 替换字符串ASCNumericUpDown.Click
        替换字符串ComboBox.Text = Chr(替换字符串ASCNumericUpDown.Value)
    End Sub

    ''' <summary>
    ''' Switches both readouts between hex and decimal for the first character only, using AscW. For
    ''' example, 'A' shows 41 in hex and 65 in decimal. On Error Resume Next means a failure on one
    ''' box, such as AscW on empty text, skips only that line and the next line still runs.
    ''' </summary>
    Private Sub ASCWHEXCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ASCWHEXCheckBox.CheckedChanged
        On Error Resume Next
        If ASCWHEXCheckBox.Checked Then
            原字符HEXTextBox.Text = Hex(AscW(Mid(原字符串ComboBox.Text, 1, 1))).ToString
            替换字符HEXTextBox.Text = Hex(AscW(Mid(替换字符串ComboBox.Text, 1, 1))).ToString
        Else
            原字符HEXTextBox.Text = AscW(Mid(原字符串ComboBox.Text, 1, 1)).ToString
            替换字符HEXTextBox.Text = AscW(Mid(替换字符串ComboBox.Text, 1, 1)).ToString
        End If
    End Sub

    ''' <summary>
    ''' Keeps the code readouts in step with the first character of the original text. The spinner
    ''' gets Asc, the code-page value, while the text box gets AscW, the UTF-16 value, so the two
    ''' can differ for non-ASCII characters. Empty text makes Asc throw, and so does a value outside
    ''' the spinner's range; the catch then resets the spinner to 0 and clears the box.
    ''' </summary>
    Private Sub 原字符串ComboBoxTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 原字符串ComboBox.TextChanged
        Try
            原字符ASCNumericUpDown.Value = Asc(Mid(原字符串ComboBox.Text, 1, 1))
            If ASCWHEXCheckBox.Checked Then
                原字符HEXTextBox.Text = Hex(AscW(Mid(原字符串ComboBox.Text, 1, 1))).ToString
            Else
                原字符HEXTextBox.Text = AscW(Mid(原字符串ComboBox.Text, 1, 1)).ToString
            End If
        Catch ex As Exception
            原字符ASCNumericUpDown.Value = 0
            原字符HEXTextBox.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' Same as the handler above, for the replacement text. In addition, the box turns gray when
    ''' the replacement is exactly '*', the value OK accepts for any original length.
    ''' </summary>
    Private Sub 替换字符串ComboBoxTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 替换字符串ComboBox.TextChanged
        Try
            替换字符串ASCNumericUpDown.Value = Asc(Mid(替换字符串ComboBox.Text, 1, 1))
            If 替换字符串ComboBox.Text = "*" Then
                替换字符串ComboBox.BackColor = System.Drawing.Color.DarkGray
            Else
                替换字符串ComboBox.BackColor = System.Drawing.Color.FromName("Window")
            End If
            If ASCWHEXCheckBox.Checked Then
                替换字符HEXTextBox.Text = Hex(AscW(Mid(替换字符串ComboBox.Text, 1, 1))).ToString
            Else
                替换字符HEXTextBox.Text = AscW(Mid(替换字符串ComboBox.Text, 1, 1)).ToString
            End If
        Catch ex As Exception
            替换字符串ASCNumericUpDown.Value = 0
            替换字符HEXTextBox.Text = ""
        End Try
    End Sub
    ''' <summary>
    ''' Picking a listed original string fills in its counterpart, and most entries work in both
    ''' directions. Choosing ';,:()~' gives '；，：（）～', and choosing the full-width form gives the
    ''' half-width one. Text not listed leaves the replacement box unchanged.
    ''' </summary>
    Private Sub 原字符串_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 原字符串ComboBox.SelectedIndexChanged
        Select Case 原字符串ComboBox.Text
            Case ";,:()~"
                替换字符串ComboBox.Text = "；，：（）～"
            Case "；，：（）～"
                替换字符串ComboBox.Text = ";,:()~"
            Case "．"
                替换字符串ComboBox.Text = "."
            Case "."
                替换字符串ComboBox.Text = "．"
            Case "％"
                替换字符串ComboBox.Text = "%"
            Case "()"
                替换字符串ComboBox.Text = "（）"
            Case "（）"
                替换字符串ComboBox.Text = "()"
            Case ")"
                替换字符串ComboBox.Text = "）"
            Case "）"
                替换字符串ComboBox.Text = ")"
            Case """""" '二个半角双引号
                替换字符串ComboBox.Text = Chr(-24144) & Chr(-24143) '中文引号
            Case Chr(-24144) & Chr(-24143) '中文引号
                替换字符串ComboBox.Text = """""" '二个半角双引号
            Case Chr(-24144) & Chr(-24143) '中文引号
                替换字符串ComboBox.Text = """""" '二个半角双引号

            Case "[]"
                替换字符串ComboBox.Text = "【】"
            Case "【】"
                替换字符串ComboBox.Text = "[]"
            Case "~"
                替换字符串ComboBox.Text = "～"
            Case "～"
                替换字符串ComboBox.Text = "~"
            ' Digits and letters map position by position, so both sides have the same length and
            ' pass OK's length check.
            Case "０１２３４５６７８９"
                替换字符串ComboBox.Text = "0123456789"
            Case "0123456789"
                替换字符串ComboBox.Text = "０１２３４５６７８９"
            Case "ａｂｃｄｅｆｇｈｉｊｋｌｍｎｏｐｑｒｓｔｕｖｗｘｙｚＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺ"
                替换字符串ComboBox.Text = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ"
            Case "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ"
                替换字符串ComboBox.Text = "ａｂｃｄｅｆｇｈｉｊｋｌｍｎｏｐｑｒｓｔｕｖｗｘｙｚＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴＵＶＷＸＹＺ"
            ' Each enclosed-number set maps to '*', which OK accepts whatever the length of the
            ' original.
            Case "⒈⒉⒊⒋⒌⒍⒎⒏⒐⒑⒒⒓⒔⒕⒖⒗⒘⒙⒚⒛"
                替换字符串ComboBox.Text = "*"
            Case "⑴⑵⑶⑷⑸⑹⑺⑻⑼⑽⑾⑿⒀⒁⒂⒃⒄⒅⒆⒇"
                替换字符串ComboBox.Text = "*"
            Case "㈠㈡㈢㈣㈤㈥㈦㈧㈨㈩"
                替换字符串ComboBox.Text = "*"
            Case "㈠㈡㈢㈣㈤㈥㈦㈧㈨㈩⒈⒉⒊⒋⒌⒍⒎⒏⒐⒑⒒⒓⒔⒕⒖⒗⒘⒙⒚⒛⑴⑵⑶⑷⑸⑹⑺⑻⑼⑽⑾⑿⒀⒁⒂⒃⒄⒅⒆⒇"
                替换字符串ComboBox.Text = "*"
        End Select
    End Sub
    ''' <summary>
    ''' Builds the replacement by running StrConv on each character of the original separately and
    ''' joining the results. m is a Char, so only the first character of each StrConv result is
    ''' kept. ProperCase applied one character at a time upper-cases every letter, e.g. 'ab cd'
    ''' becomes 'AB CD'. An empty original leaves the replacement alone. Any exception, such as a
    ''' conversion the current locale rejects, is swallowed and the replacement box stays unchanged.
    ''' </summary>
    Private Sub 自动计算替换对象ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自动计算替换对象ComboBox.SelectedIndexChanged
        Try
            Dim str As String = String.Empty
            Dim i As Integer = 0
            Dim m As Char
            If Len(原字符串ComboBox.Text) >= 1 Then
                For i = 1 To Len(原字符串ComboBox.Text)
                    m = Mid(原字符串ComboBox.Text, i, 1)
                    ' A name not listed leaves each character as it is, so the replacement becomes
                    ' a copy of the original.
                    Select Case 自动计算替换对象ComboBox.Text
                        Case "全角Wide"
                            m = StrConv(m, VbStrConv.Wide)
                        Case "半角Narrow"
                            m = StrConv(m, VbStrConv.Narrow)
                        Case "大写UpperCase"
                            m = StrConv(m, VbStrConv.Uppercase)
                        Case "小写LowerCase"
                            m = StrConv(m, VbStrConv.Lowercase)
                        Case "简体SimplifiedChinese"
                            m = StrConv(m, VbStrConv.SimplifiedChinese)
                        ' The entry named '繁体SimplifiedChinese' converts with
                        ' VbStrConv.TraditionalChinese.
                        Case "繁体SimplifiedChinese"
                            m = StrConv(m, VbStrConv.TraditionalChinese)
                        Case "ProperCase"
                            m = StrConv(m, VbStrConv.ProperCase)
                        Case "Katakana"
                            m = StrConv(m, VbStrConv.Katakana)
                        Case "Hiragana"
                            m = StrConv(m, VbStrConv.Hiragana)
                        Case "LinguisticCasing"
                            m = StrConv(m, VbStrConv.LinguisticCasing)
                    End Select
                    str = str & m
                Next
                替换字符串ComboBox.Text = str
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Turns a named condition into a Word wildcard class for the character before the match. Names
    ''' starting with 非 give the same class negated with '!', e.g. 数字 gives [0-9] and 非数字 gives
    ''' [!0-9]. Any name not listed clears the condition box.
    ''' </summary>
    Private Sub 前1字符限制条件ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 前1字符限制条件ComboBox.SelectedIndexChanged
        Select Case 前1字符限制条件ComboBox.Text
            Case "数字"
                前1字符限制条件TextBox.Text = "[0-9]"
            Case "字母"
                前1字符限制条件TextBox.Text = "[a-zA-Z]"
            Case "数字和字母"
                前1字符限制条件TextBox.Text = "[0-9a-zA-Z]"
            ' ^32-^127 uses Word's ^n character-code notation, so the class covers codes 32
            ' through 127.
            Case "英文符号"
                前1字符限制条件TextBox.Text = "[^32-^127]"
            Case "中文一到十"
                前1字符限制条件TextBox.Text = "[〇一二三四五六七八九十]"
            Case "中文"
                前1字符限制条件TextBox.Text = "[一-﨩]"
            Case "前括弧（"
                前1字符限制条件TextBox.Text = "[（(]"
            Case "后括弧）"
                前1字符限制条件TextBox.Text = "[）)]"

            Case "非数字"
                前1字符限制条件TextBox.Text = "[!0-9]"
            Case "非字母"
                前1字符限制条件TextBox.Text = "[!a-zA-Z]"
            Case "非数字和字母"
                前1字符限制条件TextBox.Text = "[!0-9a-zA-Z]"
            Case "非英文符号"
                前1字符限制条件TextBox.Text = "[!^32-^127]"
            Case "非中文一到十"
                前1字符限制条件TextBox.Text = "[!〇一二三四五六七八九十]"
            Case "非中文"
                前1字符限制条件TextBox.Text = "[!一-﨩]"
            Case "非前括弧（"
                前1字符限制条件TextBox.Text = "[!（(]"
            Case "非后括弧）"
                前1字符限制条件TextBox.Text = "[!）)]"
            Case Else
                前1字符限制条件TextBox.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Mirror of the handler above, for the character after the match. Both tables hold the same
    ''' entries, so a name means the same class on either side.
    ''' </summary>
    Private Sub 后1字符限制条件ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 后1字符限制条件ComboBox.SelectedIndexChanged
        Select Case 后1字符限制条件ComboBox.Text
            Case "数字"
                后1字符限制条件TextBox.Text = "[0-9]"
            Case "字母"
                后1字符限制条件TextBox.Text = "[a-zA-Z]"
            Case "数字和字母"
                后1字符限制条件TextBox.Text = "[0-9a-zA-Z]"
            Case "英文符号"
                后1字符限制条件TextBox.Text = "[^32-^127]"
            Case "中文一到十"
                后1字符限制条件TextBox.Text = "[〇一二三四五六七八九十]"
            Case "中文"
                后1字符限制条件TextBox.Text = "[一-﨩]"
            Case "前括弧（"
                后1字符限制条件TextBox.Text = "[（(]"
            Case "后括弧）"
                后1字符限制条件TextBox.Text = "[）)]"

            Case "非数字"
                后1字符限制条件TextBox.Text = "[!0-9]"
            Case "非字母"
                后1字符限制条件TextBox.Text = "[!a-zA-Z]"
            Case "非数字和字母"
                后1字符限制条件TextBox.Text = "[!0-9a-zA-Z]"
            Case "非英文符号"
                后1字符限制条件TextBox.Text = "[!^32-^127]"
            Case "非中文一到十"
                后1字符限制条件TextBox.Text = "[!〇一二三四五六七八九十]"
            Case "非中文"
                后1字符限制条件TextBox.Text = "[!一-﨩]"
            Case "非前括弧（"
                后1字符限制条件TextBox.Text = "[!（(]"
            Case "非后括弧）"
                后1字符限制条件TextBox.Text = "[!）)]"
            Case Else
                后1字符限制条件TextBox.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Sets the four radio pairs for one preset. Changing 一次性处理RadioButton or 原字符串不使用通配符RadioButton
    ''' raises the enable handler at the end of the file, so a one-pass preset also disables the
    ''' paragraph-start, selection and table controls.
    ''' </summary>
    Private Sub 处理模式选择(ByVal 选择的模式 As 处理模式)
        Select Case 选择的模式
            Case 处理模式.字符串逐个依次
                替换模式RadioButton.Checked = True
                字符串逐个处理RadioButton.Checked = True
                依次处理RadioButton.Checked = True
                原字符串不使用通配符RadioButton.Checked = True
            Case 处理模式.字符串逐个一次性
                替换模式RadioButton.Checked = True
                字符串逐个处理RadioButton.Checked = True
                依次处理RadioButton.Checked = False
                一次性处理RadioButton.Checked = True
                原字符串不使用通配符RadioButton.Checked = True
            ' In every case here, whole-string modes come with wildcards on and per-character
            ' modes with wildcards off.
            Case 处理模式.字符串整体依次
                替换模式RadioButton.Checked = True
                字符串逐个处理RadioButton.Checked = False
                字符串整体处理RadioButton.Checked = True
                依次处理RadioButton.Checked = True
                原字符串不使用通配符RadioButton.Checked = False
                原字符串使用通配符RadioButton.Checked = True
            Case 处理模式.字符串整体一次性
                替换模式RadioButton.Checked = True
                字符串逐个处理RadioButton.Checked = False
                字符串整体处理RadioButton.Checked = True
                依次处理RadioButton.Checked = False
                一次性处理RadioButton.Checked = True
                原字符串不使用通配符RadioButton.Checked = False
                原字符串使用通配符RadioButton.Checked = True

                '查找模式（限于依次处理）
            Case 处理模式.查找_字符串逐个依次
                替换模式RadioButton.Checked = False
                查找模式RadioButton.Checked = True
                字符串逐个处理RadioButton.Checked = True
                依次处理RadioButton.Checked = True
                原字符串不使用通配符RadioButton.Checked = True
            Case 处理模式.查找_字符串整体依次
                替换模式RadioButton.Checked = False
                查找模式RadioButton.Checked = True
                字符串逐个处理RadioButton.Checked = False
                字符串整体处理RadioButton.Checked = True
                依次处理RadioButton.Checked = True
                原字符串不使用通配符RadioButton.Checked = False
                原字符串使用通配符RadioButton.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Applies a named preset. Each case first sets the mode through 处理模式选择, then the original and
    ''' replacement strings, the paragraph-start limit, and the neighbour and table flags. Cases
    ''' that leave the limit unchecked do not touch 段前长度NumericUpDown, so it keeps its earlier
    ''' value. Nothing is saved here; OK still has to be pressed.
    ''' </summary>
    Private Sub 快捷配置ListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 快捷配置ListBox.SelectedIndexChanged
        Select Case 快捷配置ListBox.SelectedItem.ToString
            ' The prompt texts go into the boxes as real text. Pressing OK without editing stores
            ' them as the strings.
            Case "Word查找模式"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "输入原字符串(支持通配符和Word相同)"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            Case "Word替换模式"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "输入原字符串(支持通配符和Word相同)"
                替换字符串ComboBox.Text = "输入新字符串(支持通配符和Word相同)"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            ' Per character and sequential: ';' becomes '；', ',' becomes '，', and so on position
            ' by position, while the full-width '％' becomes '%'. Both strings have 7 characters.
            Case "常用半角或全角符号统一(默认)"
                Me.处理模式选择(处理模式.字符串逐个依次)
                原字符串ComboBox.Text = ";,:()~％"
                替换字符串ComboBox.Text = "；，：（）～%"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            Case "常用全角符号统一为半角"
                Me.处理模式选择(处理模式.字符串逐个依次)
                原字符串ComboBox.Text = "；，：（）～％"
                替换字符串ComboBox.Text = ";,:()~%"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            ' The 50 enclosed-number characters are paired with '*', which OK accepts despite the
            ' length difference.
            Case "㈠→（一）/⒈→1．/⑴→（1）"
                Me.处理模式选择(处理模式.字符串逐个依次)
                原字符串ComboBox.Text = "㈠㈡㈢㈣㈤㈥㈦㈧㈨㈩⒈⒉⒊⒋⒌⒍⒎⒏⒐⒑⒒⒓⒔⒕⒖⒗⒘⒙⒚⒛⑴⑵⑶⑷⑸⑹⑺⑻⑼⑽⑾⑿⒀⒁⒂⒃⒄⒅⒆⒇"
                替换字符串ComboBox.Text = "*"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            ' Only tabs within the first 5 characters of a paragraph are replaced. The full-text
            ' variant below uses one-pass mode, which disables that limit.
            Case "制表符替换为半角空格(标题内)"
                Me.处理模式选择(处理模式.字符串逐个依次)
                原字符串ComboBox.Text = Chr(9)
                替换字符串ComboBox.Text = " "
                替换编号限于段前固定字符数以内CheckBox.Checked = True
                段前长度NumericUpDown.Value = 5
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            Case "制表符替换为半角空格(全文)"
                Me.处理模式选择(处理模式.字符串逐个一次性)
                原字符串ComboBox.Text = Chr(9)
                替换字符串ComboBox.Text = " "
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True

            ' The character set comes from WFS.KeyWords, so WFS must already be assigned. The same
            ' set is spliced into several patterns below.
            Case "常见空格统一替换为半角空格(全文)"
                Me.处理模式选择(处理模式.字符串逐个一次性)
                原字符串ComboBox.Text = WFS.KeyWords.Str_空格和制表符
                替换字符串ComboBox.Text = " "
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            Case "清除文中所有常见空格"
                Me.处理模式选择(处理模式.字符串逐个一次性)
                原字符串ComboBox.Text = WFS.KeyWords.Str_空格和制表符
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            ' The warning's MsgBox result is ignored, so the preset is applied whatever the user
            ' clicks.
            Case "手工换行→回车(^l→^p)"
                MsgBox("提示：如果使用自动编号该步骤可能会改变现有编号(建议先用预处理工具将自动编号转化为文本编号)！", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.SystemModal)
                Me.处理模式选择(处理模式.字符串逐个依次)
                原字符串ComboBox.Text = "^l"
                替换字符串ComboBox.Text = "^p"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            Case "手工换行→删除(^l删除)"
                Me.处理模式选择(处理模式.字符串逐个依次)
                原字符串ComboBox.Text = "^l"
                替换字符串ComboBox.Text = "  " '异体字空格,用于检测是否存在错误，避免误操作时十分不便
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            ' Matches a digit, letter or Chinese numeral followed by ')' or '）', then a character
            ' that is not a space. '\1 \2' puts a space between the two, e.g. '1)概述' becomes '1)
            ' 概述'. Only the first 8 characters of a paragraph are checked.
            Case "*)或(*) 标题后加空格"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "([0-9A-Za-z〇一二三四五六七八九十][)\）])" & "([!^s" & WFS.KeyWords.Str_空格和制表符 & "])"
                替换字符串ComboBox.Text = "\1 \2"
                替换编号限于段前固定字符数以内CheckBox.Checked = True
                段前长度NumericUpDown.Value = 8
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' Drops 1 to 5 space-type characters after the same marker, e.g. '1)   概述' becomes
            ' '1)概述'.
            Case "*)或(*) 标题后清除空格"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "([0-9A-Za-z〇一二三四五六七八九十][)\）])" & "[^s" & WFS.KeyWords.Str_空格和制表符 & "]{1,5}"
                替换字符串ComboBox.Text = "\1"
                替换编号限于段前固定字符数以内CheckBox.Checked = True
                段前长度NumericUpDown.Value = 8
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' '<' anchors at a word start. The pattern takes up to 4 characters from codes 48–122,
            ' Chinese numerals or dots, then either closing parenthesis, which '\1）' rewrites as
            ' full-width. For example, '12)' becomes '12）'.
            Case "*)→*）标题半括弧替换为全角"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "(<[^48-^122〇一二三四五六七八九十．.]{1,4})[)\）]"
                替换字符串ComboBox.Text = "\1）"
                替换编号限于段前固定字符数以内CheckBox.Checked = True
                段前长度NumericUpDown.Value = 5
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "*）→*)标题半括弧替换为半角"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "(<[^48-^122〇一二三四五六七八九十．.]{1,4})[)\）]"
                替换字符串ComboBox.Text = "\1)"
                替换编号限于段前固定字符数以内CheckBox.Checked = True
                段前长度NumericUpDown.Value = 5
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' Same core with an opening parenthesis of either width in front, e.g. '(3)' becomes
            ' '（3）' within the first 6 characters.
            Case "(*)→（*）标题两侧半括弧替换为全角"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "[(\（]([^48-^122〇一二三四五六七八九十．.]{1,4})[)\）]" '排除非限定字符组合，排除标题中有小数点的情况
                替换字符串ComboBox.Text = "（\1）"
                替换编号限于段前固定字符数以内CheckBox.Checked = True
                段前长度NumericUpDown.Value = 6
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "（*）→(*)标题两侧半括弧替换为半角"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "[(\（]([^48-^122〇一二三四五六七八九十．.]{1,4})[)\）]" '排除非限定字符组合，排除标题中有小数点的情况
                替换字符串ComboBox.Text = "(\1)"
                替换编号限于段前固定字符数以内CheckBox.Checked = True
                段前长度NumericUpDown.Value = 6
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False

            ' Group 1 also captures the character before the letter, anything but a dot or digit,
            ' so it is carried through \1. For example, a paragraph mark, 'A', one space and '概'
            ' become the mark, 'A．概'.
            Case "A  → A． (标题后必须带空格或点)"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "([!．.0-9][A-Za-z])" & "[.、。^s" & WFS.KeyWords.Str_空格和制表符 & "]{1,2}([!0-9A-Za-z])"
                替换字符串ComboBox.Text = "\1．\2"
                替换编号限于段前固定字符数以内CheckBox.Checked = True
                段前长度NumericUpDown.Value = 5
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "A  → A． (段首单字母后接中文，谨慎)"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "(^13[A-Za-z])([一-﨩])"
                替换字符串ComboBox.Text = "\1．\2"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' '@' allows a numeral run of any length, and 1 or 2 dots or spaces after it become
            ' '、'. For example, '三. 目标' becomes '三、目标'.
            Case "一 → 一、(标题后必须带空格或点)"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "(<[〇一二三四五六七八九十]@)" & "[．.。^s" & WFS.KeyWords.Str_空格和制表符 & "]{1,2}"
                替换字符串ComboBox.Text = "\1、"
                替换编号限于段前固定字符数以内CheckBox.Checked = True
                段前长度NumericUpDown.Value = 5
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' Needs a paragraph mark, 1 or 2 numerals, and a next character that is not a numeral,
            ' 年, 月, 日, punctuation or space. '三目标' gains '、', while '二月' is left alone.
            Case "一 → 一、(段首1-2个中文数字，谨慎)"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "(^13[〇一二三四五六七八九十]{1,2})(" & "[!〇一二三四五六七八九十年月日、．.。^s" & WFS.KeyWords.Str_空格和制表符 & "])"
                替换字符串ComboBox.Text = "\1、\2"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' The digits must follow a character that is not a dot or letter, and be followed by 1
            ' or 2 separators and a non-digit. For example, '3、第' becomes '3．第', with the
            ' preceding character kept through \1.
            Case "1  → 1． (标题后必须带空格或点)"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "([!．.a-zA-Z][0-9]@)" & "[.、。^s" & WFS.KeyWords.Str_空格和制表符 & "]{1,2}([!0-9])"
                替换字符串ComboBox.Text = "\1．\2"
                替换编号限于段前固定字符数以内CheckBox.Checked = True
                段前长度NumericUpDown.Value = 5
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' For example, a paragraph starting '2中' becomes '2．中'. With '123中' there is no match,
            ' because only 1 or 2 digits may sit between the mark and the Chinese character.
            Case "1  → 1． (段首1-2个数字后接中文，谨慎)"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "(^13[0-9]{1,2})([一-﨩])"
                替换字符串ComboBox.Text = "\1．\2"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "1. →　1．   数字标题后半角点到全角点"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "([0-9]).([!0-9])" '后括弧位置非数字字符避免日期被错误地识别
                替换字符串ComboBox.Text = "\1．\2"
                替换编号限于段前固定字符数以内CheckBox.Checked = True
                段前长度NumericUpDown.Value = 5
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' For example, '2．3' within the first 8 characters becomes '2.3'.
            Case "1．1 → 1.1  数字标题中间的全角点替换为半角点"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "([0-9])．([0-9])"
                替换字符串ComboBox.Text = "\1.\2"
                替换编号限于段前固定字符数以内CheckBox.Checked = True
                段前长度NumericUpDown.Value = 8
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' For example, '4。2' becomes '4.2'.
            Case "1。1 → 1.1  去除数字标题中间的句号"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "([0-9])。([0-9])"
                替换字符串ComboBox.Text = "\1.\2"
                替换编号限于段前固定字符数以内CheckBox.Checked = True
                段前长度NumericUpDown.Value = 5
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' '\*' escapes the asterisk, which is otherwise a wildcard. Both '3x4' and '3*4'
            ' become '3×4'.
            Case "1*1 → 1×1   数字间的*号或xX字母替换为乘号"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "([0-9])[\*xX]([0-9])"
                替换字符串ComboBox.Text = "\1×\2"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' Any of three colon forms between digits is rewritten, e.g. '1:2' becomes '1︰2'.
            Case "1：1 → 1︰1 数字间的冒号替换为比号"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "([0-9])[﹕：:]([0-9])"
                替换字符串ComboBox.Text = "\1︰\2"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' The character after the number must not be code 32–127, a non-breaking space, a
            ' full-width dot or a space-type character. For '1.2.3概述' the match is '2.3概', which
            ' gives '1.2.3 概述'. The window is 12 characters.
            Case "1.1 型数字标题后加空格(含1.1.1/1.1.1.1)"
                Me.处理模式选择(处理模式.字符串整体依次)
                '第一个点号全角用于突出编号定位，第二个点号半角表示小数点
                原字符串ComboBox.Text = "([0-9][．.][0-9]{1,2})" & "([!^32-^127^s．" & WFS.KeyWords.Str_空格和制表符 & "])"
                替换字符串ComboBox.Text = "\1 \2"
                替换编号限于段前固定字符数以内CheckBox.Checked = True
                段前长度NumericUpDown.Value = 12
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' Removes 1 to 5 space-type characters after such a number, within the first 12
            ' characters.
            Case "1.1 型数字标题后去除空格(含1.1.1/1.1.1.1)"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "([0-9][．.][0-9]{1,2})" & "[^s" & WFS.KeyWords.Str_空格和制表符 & "]{1,5}"
                替换字符串ComboBox.Text = "\1"
                替换编号限于段前固定字符数以内CheckBox.Checked = True
                段前长度NumericUpDown.Value = 12
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False

                '*******************************Word模式达到只查找段落****************************************
            Case "连续空段落"
                ' Find mode: two paragraph marks in a row, i.e. an empty paragraph. The
                ' replacement '\1' is filled in as well.
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13)\1"
                替换字符串ComboBox.Text = "\1"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' '?{1,}' is one or more arbitrary characters, so the group is a whole paragraph, and
            ' \1 requires the next paragraph to be identical.
            Case "连续非空重复段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(?{1,}^13)\1"
                替换字符串ComboBox.Text = "\1"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' '(*)' lets any text sit between a paragraph and its later repeat.
            Case "不连续非空重复段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "^13(?{1,}^13)(*)\1"
                替换字符串ComboBox.Text = "^13\1\2"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' Two punctuation marks in a row, e.g. '，。'.
            Case "重复标点符号"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "[,，;；:：.．。、！]([,，;；:：.．。、！])"
                替换字符串ComboBox.Text = "\1"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' A paragraph mark, 1 to 4 other characters and another mark, so a paragraph holding
            ' only '附录' matches.
            Case "段落长度小于等于N字符(N=4)"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "([^13][!^13]{1,4}[^13])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "段落长度小于等于N字符(N=4, 中文)"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "([^13][一-﨩]{1,4}[^13])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' '^1-^127' covers codes 1 through 127.
            Case "段落长度小于等于N字符(N=4, 英文符号)"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "([^13][^1-^127]{1,4}[^13])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' 40 or more non-mark characters before a mark. With no leading mark, the match can
            ' begin inside a long paragraph.
            Case "段落长度大于等于N字符(N=40)"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "([!^13]{40,}[^13])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "全英文或数字符号段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[^32-^127]@^13)"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "英文符号开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[^32-^127]{1,})"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "字母开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[A-Za-z]@)"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' '>' anchors at a word end, so the letter must stand alone before a non-alphanumeric
            ' character, e.g. 'A 引言'.
            Case "A B C 单独字母开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[A-Za-z]>[!0-9A-Za-z])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False

            Case "A) 型字母开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[A-Za-z]@[\)）])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False

            Case "(A) 型字母开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[\(（][A-Za-z]@[\)）])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "(一) 型中文数字开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[\(（][〇一二三四五六七八九十]@[\)）])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' The character after the numerals may not be 年, 月 or 日, which skips dates such as
            ' '三月'.
            Case "一 二 三 型中文数字开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[〇一二三四五六七八九十]@[!年月日])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' The negated set after 表 lists the characters and ranges that may not follow it. A
            ' paragraph starting with 表 followed by anything outside that set matches.
            Case "表××× 型标题段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13表[!丁万丈公上-乜乞-事亍-亓井-兪兮-區-卂-囚囜-﨩])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "图××× 型标题段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13图[!丁万丈公上-乜乞-事亍-亓井-兪兮-區-卂-囚囜-﨩])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' 表 directly before a paragraph mark, i.e. a paragraph that ends in 表.
            Case "×××表 型标题段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(表^13)"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "×××图 型标题段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(图^13)"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "附××× 型标题段落(含附件附录附表附图)"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13附[!丁万丈公上-乜乞-事亍-亓井-仵价-兪兮-區卂-囚囜-国囿-彔彖-衧衩-﨩])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "第××× 型标题段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13第[!丁万丈公上-乜乞-事亍-亓井-兪兮-區-卂-囚囜-﨩])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False

            ' Letter case is handled by per-letter pairs such as [Ff].
            Case "Fig××× 型标题段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[Ff][Ii][Gg])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "Tab××× 型标题段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[Tt][Aa][Bb])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False

            Case "数字开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[0-9]@)"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "1) 型数字开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[0-9]@[\)）])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "(1) 型数字开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[\(（][0-9]@[\)）])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' The number must be followed by something other than a digit, dot, letter, %, slash,
            ' hyphen or closing parenthesis. This separates plain '1 ' numbers from '1.1', '1)' or
            ' '50%'.
            Case "1 2 3 型数字开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[0-9]@[!0-9.．A-Za-z%\/\-\)）])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "1. 型数字开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[0-9]@[.．、][!0-9\)）])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "1.1 型数字开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[0-9]@[.．][0-9]@[!0-9.．])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "1.1.1 型数字开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[0-9]@[.．][0-9]@[.．][0-9]@[!0-9.．])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' There is no trailing condition here, so deeper numbers that start with four levels
            ' also match.
            Case "1.1.1.1 型数字开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[0-9]@[.．][0-9]@[.．][0-9]@[.．][0-9]@)"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "①②③ 型数字开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[①-⑳])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "ⅠⅡⅢ 型数字开始段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[Ⅰ-Ⅻⅰ-ⅻ])"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' '\1' right after the group requires the same character twice, e.g. '谢谢'.
            Case "AA型叠字(非段落标记)"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "([!^13])\1"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            Case "AA型叠字(非英文符号)"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "([!^1-^127])\1"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            Case "AA型叠字(汉字)"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "([一-﨩])\1"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            ' Two captured characters followed by the same two, e.g. '研究研究'.
            Case "ABAB型叠字(非段落标记)"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "([!^13])([!^13])\1\2"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            Case "ABAB型叠字(非英文符号)"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "([!^1-^127])([!^1-^127])\1\2"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            Case "ABAB型叠字(汉字)"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "([一-﨩])([一-﨩])\1\2"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            ' Each captured character doubled in turn, e.g. '高高兴兴'.
            Case "AABB型叠字(非段落标记)"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "([!^13])\1([!^13])\2"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            Case "AABB型叠字(非英文符号)"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "([!^1-^127])\1([!^1-^127])\2"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            Case "AABB型叠字(汉字)"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "([一-﨩])\1([一-﨩])\2"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            ' The leading negated set excludes the characters the label names. After it come any
            ' text and a final Chinese character before the mark, and the replacement '\1。^13'
            ' puts '。' before the mark.
            Case "中文开始(排除一～十第图表)和结束的段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "(^13[丁万丈公上-乜乞-事亍-亓井-仵价-兪兮-區卂-囚囜-国囿-笫笭-衧衩-﨩][!^13]@[一-﨩])^13"
                替换字符串ComboBox.Text = "\1。^13"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            Case "中文结束尾部无标点(中部包含标点)"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "([。、；;，,'：:》~～！\!][一-﨩]@)^13"
                替换字符串ComboBox.Text = "\1。^13"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' A paragraph ending in one of these marks. The replacement keeps only the paragraph
            ' mark and drops the punctuation.
            Case "以半角或错误标点符号结尾的段落"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "([、.．，,'~～])^13"
                替换字符串ComboBox.Text = "^13"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = False
            ' Exactly 11 digits, because a non-digit is required on each side.
            Case "查找11位数字(手机号)"
                Me.处理模式选择(处理模式.查找_字符串整体依次)
                原字符串ComboBox.Text = "[!0-9][0-9]{11}[!0-9]"
                替换字符串ComboBox.Text = ""
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            ' One-pass whole-string mode. Traced on 'x13812345678': group 1 is 'x138', the next
            ' four digits '1234' are dropped, group 2 is '5', and '678' lies outside the match,
            ' giving 'x138****5678'.
            Case "替换手机号中间N位为*号(N=4)"
                Me.处理模式选择(处理模式.字符串整体一次性)
                原字符串ComboBox.Text = "([!0-9][0-9]{3})[0-9]{4}([0-9])"
                替换字符串ComboBox.Text = "\1****\2"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
            ' Each match turns one zero-like character that stands after numerals and before 年
            ' into 〇, keeping the text on either side through \1 and \2.
            Case "统一中文日期 各种零→〇"
                Me.处理模式选择(处理模式.字符串整体依次)
                原字符串ComboBox.Text = "([一二三四五六七八九十OＯ０○〇零]@)[零OＯ０○](*年)"
                替换字符串ComboBox.Text = "\1〇\2"
                替换编号限于段前固定字符数以内CheckBox.Checked = False
                前1字符限制条件CheckBox.Checked = False
                后1字符限制条件CheckBox.Checked = False
                包括表格内容CheckBox.Checked = True
        End Select

        '将ComboBox内容全选。全选后，按Delete键会删除所有文本。如果不想删除，可使用右方向键取消选定
        原字符串ComboBox.SelectAll()
        替换字符串ComboBox.SelectAll()
    End Sub
    ''' <summary>
    ''' Handles both the one-pass and the no-wildcard radio buttons, but reads only
    ''' 一次性处理RadioButton. One-pass processing disables the paragraph-start limit, its length, the
    ''' selection-range box and the table box. As in Load, the selection box is enabled only when
    ''' the enterprise setting allows it. The Nothing check keeps this from failing if the event
    ''' fires before 启动界面 has set WFS.
    ''' </summary>
    Private Sub 一次性处理RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 一次性处理RadioButton.CheckedChanged, 原字符串不使用通配符RadioButton.CheckedChanged
        替换编号限于段前固定字符数以内CheckBox.Enabled = Not 一次性处理RadioButton.Checked
        段前长度NumericUpDown.Enabled = Not 一次性处理RadioButton.Checked
        限于选定区域CheckBox.Enabled = Not 一次性处理RadioButton.Checked AndAlso WFS IsNot Nothing AndAlso WFS.C_企业化设置.Boolean_是否开启选定区域
        包括表格内容CheckBox.Enabled = Not 一次性处理RadioButton.Checked
    End Sub
End Class
