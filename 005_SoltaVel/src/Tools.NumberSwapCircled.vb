' Converts a circled number from ① to ⑩ at the start of a Word range into the numbering style held
' in E_新数字编号, then hands the range to 数字互换格式设置子函数 for formatting. Each branch rewrites the first
' character in place and counts the characters of the new prefix into i. It then passes the target
' WFS style, that count and a label naming the conversion to the helper. If the range does not
' start with one of the ten circled digits, it is left as it was and the helper is not called. The
' circled-to-circled branch instead removes separator characters that follow the number.
Imports Microsoft.Office.Interop.Word
Imports WdFlySet
Partial Public Class Tools
#Region "数字编号互换"
#Region "各种数字编号互换"
    ''' <summary>
    ''' Expects lsRange to begin with the numbering character and changes it in place; any error
    ''' raised while converting is shown to the user in a message box and not rethrown.
    ''' </summary>
    Private Sub 圈字123(ByVal lsRange As Range)

        ' i is the count handed to the helper: it starts at 1 for a one-digit number, and each
        ' branch adds the extra characters its prefix needs, e.g. ⑩ in the double-parenthesis
        ' branch gives 1+2+1 = 4, the length of "（10）".
        Dim i As Integer = 1
        Dim FFF As String = " ?" & vbTab & Chr(-24156) & Chr(-24159)

        Try
            ' E_新数字编号 selects the target style; a value matching no Case falls through, so the
            ' range stays untouched and no formatting is applied.
            Select Case E_新数字编号
                Case E_数字编号互换.主123

                    ' Assigning a longer string to Characters(1) replaces just that one character,
                    ' so the rest of the paragraph shifts right by the extra length.
                    Select Case lsRange.Characters(1).Text
                        Case "①"
                            lsRange.Characters(1).Text = "1 "
                        Case "②"
                            lsRange.Characters(1).Text = "2 "
                        Case "③"
                            lsRange.Characters(1).Text = "3 "
                        Case "④"
                            lsRange.Characters(1).Text = "4 "
                        Case "⑤"
                            lsRange.Characters(1).Text = "5 "
                        Case "⑥"
                            lsRange.Characters(1).Text = "6 "
                        Case "⑦"
                            lsRange.Characters(1).Text = "7 "
                        Case "⑧"
                            lsRange.Characters(1).Text = "8 "
                        Case "⑨"
                            lsRange.Characters(1).Text = "9 "
                        Case "⑩"
                            lsRange.Characters(1).Text = "10 "
                            ' "10" has two digits, so the count is one more than for ① to ⑨.
                            i = i + 1
                        ' Any other first character, ⑪ and above included, means the range is not
                        ' numbered this way; leave without calling the helper.
                        Case Else

                            Exit Sub
                    End Select

                    数字互换格式设置子函数(lsRange, True, WFS.数字_123, i, "①②③→123")

                ' Same mapping with a full stop after the digits; the count still covers only the
                ' digits, so "10." yields 2.
                Case E_数字编号互换.主123点

                    Select Case lsRange.Characters(1).Text
                        Case "①"
                            lsRange.Characters(1).Text = "1."
                        Case "②"
                            lsRange.Characters(1).Text = "2."
                        Case "③"
                            lsRange.Characters(1).Text = "3."
                        Case "④"
                            lsRange.Characters(1).Text = "4."
                        Case "⑤"
                            lsRange.Characters(1).Text = "5."
                        Case "⑥"
                            lsRange.Characters(1).Text = "6."
                        Case "⑦"
                            lsRange.Characters(1).Text = "7."
                        Case "⑧"
                            lsRange.Characters(1).Text = "8."
                        Case "⑨"
                            lsRange.Characters(1).Text = "9."
                        Case "⑩"
                            lsRange.Characters(1).Text = "10."
                            i = i + 1
                        Case Else
                            Exit Sub
                    End Select

                    数字互换格式设置子函数(lsRange, True, WFS.数字_123, i, "①②③→1.2.3.")

                ' Same mapping with the enumeration comma 、 as separator; the count again covers
                ' only the digits.
                Case E_数字编号互换.主123顿号

                    Select Case lsRange.Characters(1).Text
                        Case "①"
                            lsRange.Characters(1).Text = "1、"
                        Case "②"
                            lsRange.Characters(1).Text = "2、"
                        Case "③"
                            lsRange.Characters(1).Text = "3、"
                        Case "④"
                            lsRange.Characters(1).Text = "4、"
                        Case "⑤"
                            lsRange.Characters(1).Text = "5、"
                        Case "⑥"
                            lsRange.Characters(1).Text = "6、"
                        Case "⑦"
                            lsRange.Characters(1).Text = "7、"
                        Case "⑧"
                            lsRange.Characters(1).Text = "8、"
                        Case "⑨"
                            lsRange.Characters(1).Text = "9、"
                        Case "⑩"
                            lsRange.Characters(1).Text = "10、"
                            i = i + 1
                        Case Else
                            Exit Sub
                    End Select
                    数字互换格式设置子函数(lsRange, True, WFS.数字_123, i, "①②③→1、2、3、")

                Case E_数字编号互换.单括号123
                    ' Starting from 2 counts the digit plus the closing full-width parenthesis, so
                    ' "3）" gives 2 and "10）" gives 3.
                    i = i + 1
                    Select Case lsRange.Characters(1).Text

                        Case "①"
                            lsRange.Characters(1).Text = "1）"
                        Case "②"
                            lsRange.Characters(1).Text = "2）"
                        Case "③"
                            lsRange.Characters(1).Text = "3）"
                        Case "④"
                            lsRange.Characters(1).Text = "4）"
                        Case "⑤"
                            lsRange.Characters(1).Text = "5）"
                        Case "⑥"
                            lsRange.Characters(1).Text = "6）"
                        Case "⑦"
                            lsRange.Characters(1).Text = "7）"
                        Case "⑧"
                            lsRange.Characters(1).Text = "8）"
                        Case "⑨"
                            lsRange.Characters(1).Text = "9）"
                        Case "⑩"
                            lsRange.Characters(1).Text = "10）"
                            i = i + 1
                        Case Else
                            Exit Sub
                    End Select

                    数字互换格式设置子函数(lsRange, True, WFS.数字_单圆括号123, i, "①②③→1)2)3)")

                Case E_数字编号互换.双括号123

                    ' Adds the opening and closing parentheses to the digit count: "（3）" gives 3,
                    ' "（10）" gives 4.
                    i = i + 2
                    Select Case lsRange.Characters(1).Text

                        Case "①"
                            lsRange.Characters(1).Text = "（1）"
                        Case "②"
                            lsRange.Characters(1).Text = "（2）"
                        Case "③"
                            lsRange.Characters(1).Text = "（3）"
                        Case "④"
                            lsRange.Characters(1).Text = "（4）"
                        Case "⑤"
                            lsRange.Characters(1).Text = "（5）"
                        Case "⑥"
                            lsRange.Characters(1).Text = "（6）"
                        Case "⑦"
                            lsRange.Characters(1).Text = "（7）"
                        Case "⑧"
                            lsRange.Characters(1).Text = "（8）"
                        Case "⑨"
                            lsRange.Characters(1).Text = "（9）"
                        Case "⑩"
                            lsRange.Characters(1).Text = "（10）"
                            i = i + 1
                        Case Else
                            Exit Sub
                    End Select
                    数字互换格式设置子函数(lsRange, True, WFS.数字_双圆括号123, i, "①②③→(1)(2)(3)")

                Case E_数字编号互换.方括号123

                    ' Brackets add two characters as above: "[7]" gives 3, "[10]" gives 4.
                    i = i + 2
                    Select Case lsRange.Characters(1).Text
                        Case "①"
                            lsRange.Characters(1).Text = "[1]"
                        Case "②"
                            lsRange.Characters(1).Text = "[2]"
                        Case "③"
                            lsRange.Characters(1).Text = "[3]"
                        Case "④"
                            lsRange.Characters(1).Text = "[4]"
                        Case "⑤"
                            lsRange.Characters(1).Text = "[5]"
                        Case "⑥"
                            lsRange.Characters(1).Text = "[6]"
                        Case "⑦"
                            lsRange.Characters(1).Text = "[7]"
                        Case "⑧"
                            lsRange.Characters(1).Text = "[8]"
                        Case "⑨"
                            lsRange.Characters(1).Text = "[9]"
                        Case "⑩"
                            lsRange.Characters(1).Text = "[10]"
                            i = i + 1
                        Case Else
                            Exit Sub
                    End Select
                    数字互换格式设置子函数(lsRange, True, WFS.数字_双方括号123, i, "①②③→[1][2][3]")

                ' ① to ⑩ become the single precomposed characters ⑴ to ⑽, so the helper call below
                ' passes a fixed 1 rather than i.
                Case E_数字编号互换.集成方括号123

                    i = i + 2
                    Select Case lsRange.Characters(1).Text
                        Case "①"
                            lsRange.Characters(1).Text = "⑴"
                        Case "②"
                            lsRange.Characters(1).Text = "⑵"
                        Case "③"
                            lsRange.Characters(1).Text = "⑶"
                        Case "④"
                            lsRange.Characters(1).Text = "⑷"
                        Case "⑤"
                            lsRange.Characters(1).Text = "⑸"
                        Case "⑥"
                            lsRange.Characters(1).Text = "⑹"
                        Case "⑦"
                            lsRange.Characters(1).Text = "⑺"
                        Case "⑧"
                            lsRange.Characters(1).Text = "⑻"
                        Case "⑨"
                            lsRange.Characters(1).Text = "⑼"
                        Case "⑩"
                            lsRange.Characters(1).Text = "⑽"
                            i = i + 1
                        Case Else
                            Exit Sub
                    End Select

                    数字互换格式设置子函数(lsRange, True, WFS.数字_双圆括号123, 1, "①②③→⑴⑵⑶")

                ' Circled numbers stay circled here; the branch only deletes separators after the
                ' number and passes whether any were deleted to the helper in place of True.
                Case E_数字编号互换.圈字123

                    ' i is reused as the loop variable, which starts at the second character, just
                    ' after the number.
                    i = 1
                    Dim mzy_删除空格 As Boolean = False

                    ' Exceptions while scanning, such as asking for a character past the end of
                    ' the range, are swallowed so formatting still runs with whatever was already
                    ' removed.
                    Try
                        ' The upper bound is evaluated once when the loop starts, so deletions do
                        ' not shorten it.
                        For i = 2 To WFS.C_章与节.中文编号长度 '把数字后面的空格去掉

                            Dim charx As Integer = Asc(lsRange.Characters(i).Text)
                            Select Case charx

                                ' Digits are kept and the scan moves on past them.
                                Case 48 To 57
                                ' Space (32), tab (9), question mark (63) and three further codes
                                ' are deleted.
                                Case -24158, 32, 63, 9, -24156, -24159
                                    lsRange.Characters(i).Text = ""
                                    ' Stepping back makes Next revisit position i, where the
                                    ' deletion moved the following character; e.g. for "① 正文" the
                                    ' space at 2 is removed, i returns to 2, finds 正 and stops
                                    ' with mzy_删除空格 True.
                                    i = i - 1
                                    mzy_删除空格 = True
                                ' The first character that is neither a digit nor a listed
                                ' separator ends the scan.
                                Case Else
                                    Exit For
                            End Select
                        Next
                    Catch
                    End Try
                    数字互换格式设置子函数(lsRange, mzy_删除空格, WFS.特殊字符_圈123, 1, "①②③→①②③")

            End Select

        Catch ex As Exception
            ' Shown as a critical, system-modal box brought to the foreground; changes made before
            ' the error remain in the document.
            MsgBox(ex.Message & vbLf & "，数字编号互换失败！", MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal Or MsgBoxStyle.MsgBoxSetForeground)
        End Try

    End Sub
#End Region
#End Region

End Class
