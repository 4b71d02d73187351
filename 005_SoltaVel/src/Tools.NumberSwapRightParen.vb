' Rewrites a number ending in a closing parenthesis at the start of a Word range, such as "12)",
' into the numbering form chosen by the class field E_新数字编号. The forms are digits followed by a
' space, a dot or "、", bare digits, a "（" prefix, square brackets, or a single circled or
' parenthesized numeral character. Each branch walks the range one character at a time from the
' second position, keeping digits, deleting spacing and stray marks in place, and stopping at the
' first character it does not expect. When the parenthesis is reached, the branch edits the text
' and sets a flag. It then passes the range, that flag, a WFS value, a character position and a
' text describing the conversion to 数字互换格式设置子函数.
Imports WdFlySet

Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word


Partial Public Class Tools
    ''' <summary>
    ''' Chooses which conversion 单括号123 performs. Its Select compares this value against eight
    ''' members of E_数字编号互换, and any other value leaves the range untouched without an error.
    ''' </summary>
    Dim E_新数字编号 As E_数字编号互换

#Region "注释--编号"
    ''' <summary>
    ''' 单圆括号123
    ''' </summary>
    Private Sub 单括号123(ByVal lsRange As Word.Range)
        ' i is the 1-based position under examination. After the scan it is passed on as a
        ' character position, adjusted in branches that insert text ahead of it.
        Dim i As Integer
        Dim lscknb As String = " ?" & vbTab & Chr(-24156) & Chr(-24159)
        ' lsValue holds the Asc code of the current character. Among the Case values, 48 to 57 are
        ' the digits 0 to 9, 32 is a space, 63 is "?", 9 is a tab, 46 is "." and 41 is ")".
        Dim lsValue As Integer
        Try
            Select Case E_新数字编号
                Case E_数字编号互换.主123
                    ' Because i starts at 1 and is incremented before the first read, the scan
                    ' begins at the second character; the first character is never tested or
                    ' deleted by the loop.
                    i = 1
                    Dim mF1 As Boolean = False '不是编号
                    Try
                        ' The loop has no exit condition of its own. It ends through an Exit Do,
                        ' or when reading past the end of the range raises an error that the
                        ' surrounding Try swallows, leaving mF1 and i as they were at that point.
                        Do While True
                            i = i + 1
                            lsValue = Asc(lsRange.Characters(i).Text)
                            Select Case lsValue
                                ' Digits are stepped over and kept, so multi-digit numbers such as
                                ' "12" are accepted.
                                Case 48 To 57 '保留数字
                                Case 32, 63, 9, -24156, -24159 '去掉空格、?,制表符,tab
                                    ' Deleting a character shifts the rest of the range left by
                                    ' one, so i is stepped back and the next pass re-reads the
                                    ' same position, which now holds the following character. For
                                    ' "1 2)", the space at position 2 is removed and position 2 is
                                    ' read again as "2".
                                    lsRange.Characters(i).Text = ""
                                    i = i - 1
                                Case 46, -23634 '小数点处理
                                    ' A dot followed by a digit, as in "1.5", marks a decimal
                                    ' value rather than a number mark, so the scan stops with mF1
                                    ' still False. Any other dot is deleted like a space.
                                    If IsNumeric(lsRange.Characters(i + 1).Text) = True Then
                                        Exit Do
                                    Else
                                        lsRange.Characters(i).Text = ""
                                        i = i - 1
                                    End If
                                Case 41, -23639 ')√
                                    ' The scan stops here, with i at the replacement character.
                                    lsRange.Characters(i).Text = " "
                                    ' mF1 records that a complete mark was found; it stays False
                                    ' on every other way out of the loop.
                                    mF1 = True
                                    Exit Do
                                ' Any other character, such as a letter, ends the scan without
                                ' setting mF1, so the text is treated as not being a number mark.
                                Case Else
                                    Exit Do
                            End Select
                        Loop
                    Catch ex As Exception
                    End Try
                    数字互换格式设置子函数(lsRange, mF1, WFS.数字_123, i, "1)2)3)→1 2 3")
                ' The scan is the same as in the branch above; only the replacement for the
                ' parenthesis differs.
                Case E_数字编号互换.主123点
                    i = 1
                    Dim mF1 As Boolean = False '不是编号
                    Try
                        Do While True
                            i = i + 1
                            lsValue = Asc(lsRange.Characters(i).Text)
                            Select Case lsValue
                                Case 48 To 57 '保留数字
                                Case 32, 63, 9, -24156, -24159 '去掉空格、?,制表符,tab
                                    lsRange.Characters(i).Text = ""
                                    i = i - 1
                                Case 46, -23634 '小数点处理
                                    If IsNumeric(lsRange.Characters(i + 1).Text) = True Then
                                        Exit Do
                                    Else
                                        lsRange.Characters(i).Text = ""
                                        i = i - 1
                                    End If
                                Case 41, -23639 ')√
                                    ' The parenthesis becomes a dot, so "3)" turns into "3." and i
                                    ' points at that dot when the loop exits.
                                    lsRange.Characters(i).Text = "."
                                    mF1 = True
                                    Exit Do
                                Case Else
                                    Exit Do
                            End Select
                        Loop
                    Catch ex As Exception
                    End Try
                    数字互换格式设置子函数(lsRange, mF1, WFS.数字_123, i, "1)2)3)→1.2.3.")
                ' This branch scans like the two before it, but it continues after the replacement
                ' instead of exiting.
                Case E_数字编号互换.主123顿号
                    i = 1
                    Dim mF1 As Boolean = False '不是编号
                    Try
                        Do While True
                            i = i + 1
                            lsValue = Asc(lsRange.Characters(i).Text)
                            Select Case lsValue
                                Case 48 To 57 '保留数字
                                Case 32, 63, 9, -24156, -24159 '去掉空格、?,制表符,tab
                                    lsRange.Characters(i).Text = ""
                                    i = i - 1
                                Case 46, -23634 '小数点处理
                                    If IsNumeric(lsRange.Characters(i + 1).Text) = True Then
                                        Exit Do
                                    Else
                                        lsRange.Characters(i).Text = ""
                                        i = i - 1
                                    End If
                                Case 41, -23639 ')√
                                    ' The parenthesis becomes "、". Unlike the two branches above,
                                    ' there is no Exit Do here: i is stepped back, so the next
                                    ' pass reads the new mark itself, and the Select decides
                                    ' whether the scan continues.
                                    lsRange.Characters(i).Text = "、"
                                    i = i - 1
                                    mF1 = True
                                Case Else
                                    Exit Do
                            End Select
                        Loop
                    Catch ex As Exception
                    End Try
                    数字互换格式设置子函数(lsRange, mF1, WFS.数字_123, i, "1)2)3)→1、2、3、")
                ' From this branch on, the deletion list also includes code -24158 alongside the
                ' spacing characters.
                Case E_数字编号互换.单括号123
                    i = 1
                    Dim mF1 As Boolean = False '不是编号
                    Try
                        Do While True
                            i = i + 1
                            lsValue = Asc(lsRange.Characters(i).Text)
                            Select Case lsValue
                                Case 48 To 57 '保留数字
                                Case -24158, 32, 63, 9, -24156, -24159 '去掉空格、?,制表符,tab
                                    lsRange.Characters(i).Text = ""
                                    i = i - 1
                                Case 46, -23634 '小数点处理
                                    If IsNumeric(lsRange.Characters(i + 1).Text) = True Then
                                        Exit Do
                                    Else
                                        lsRange.Characters(i).Text = ""
                                        i = i - 1
                                    End If
                                Case 41, -23639
                                    ' The parenthesis is left in place and mF1 is set without Exit
                                    ' Do. The next pass therefore moves past it, and the scan ends
                                    ' only at a character it does not accept or at the end of the
                                    ' range.
                                    mF1 = True
                                Case Else
                                    Exit Do
                            End Select
                        Loop
                    Catch ex As Exception
                    End Try
                    数字互换格式设置子函数(lsRange, mF1, WFS.数字_单圆括号123, i, "1)2)3)→123")
                Case E_数字编号互换.双括号123
                    i = 1
                    Dim mF1 As Boolean = False '不是编号
                    Try
                        Do While True
                            i = i + 1
                            lsValue = Asc(lsRange.Characters(i).Text)
                            Select Case lsValue
                                Case 48 To 57 '保留数字
                                Case -24158, 32, 63, 9, -24156, -24159 '去掉空格、?,制表符,tab
                                    lsRange.Characters(i).Text = ""
                                    i = i - 1
                                Case 46, -23634 '小数点处理
                                    If IsNumeric(lsRange.Characters(i + 1).Text) = True Then
                                        Exit Do
                                    Else
                                        lsRange.Characters(i).Text = ""
                                        i = i - 1
                                    End If
                                Case 41, -23639
                                    ' The parenthesis stays, and "（" is inserted before the first
                                    ' character, so "12)" becomes "（12)". The insertion shifts
                                    ' every later position right by one.
                                    lsRange.Characters(1).InsertBefore("（")
                                    mF1 = True
                                    Exit Do
                                Case Else
                                    Exit Do
                            End Select
                        Loop
                    Catch ex As Exception
                    End Try
                    数字互换格式设置子函数(lsRange, mF1, WFS.数字_双圆括号123, i + 1, "1)2)3)→(1)(2)(3)")
                Case E_数字编号互换.方括号123
                    i = 1
                    Dim mF1 As Boolean = False '不是编号
                    Try
                        Do While True
                            i = i + 1
                            lsValue = Asc(lsRange.Characters(i).Text)
                            Select Case lsValue
                                Case 48 To 57 '保留数字
                                Case -24158, 32, 63, 9, -24156, -24159 '去掉空格、?,制表符,tab
                                    lsRange.Characters(i).Text = ""
                                    i = i - 1
                                Case 46, -23634 '小数点处理
                                    If IsNumeric(lsRange.Characters(i + 1).Text) = True Then
                                        Exit Do
                                    Else
                                        lsRange.Characters(i).Text = ""
                                        i = i - 1
                                    End If
                                Case 41, -23639
                                    ' The parenthesis is deleted first, and then "[" is inserted
                                    ' at the front. That insertion shifts the digits right, so
                                    ' Characters(i) becomes the last digit and "]" lands right
                                    ' after it. For "12)x", i is 3: deleting gives "12x", the
                                    ' prefix gives "[12x", Characters(3) is "2", and the result is
                                    ' "[12]x".
                                    lsRange.Characters(i).Text = "" '加进去平方括号
                                    lsRange.Characters(1).InsertBefore("[")
                                    lsRange.Characters(i).InsertAfter("]")
                                    mF1 = True
                                    Exit Do
                                Case Else
                                    Exit Do
                            End Select
                        Loop
                    Catch ex As Exception
                    End Try
                    数字互换格式设置子函数(lsRange, mF1, WFS.数字_双方括号123, i + 1, "1)2)3)→[1][2][3]")
                ' This branch converts 1 to 10 into a single circled-number character. Anything
                ' longer or larger ends the scan without setting mF1.
                Case E_数字编号互换.圈字123
                    i = 1
                    Dim mF1 As Boolean = False '不是编号
                    Try
                        Do While True
                            i = i + 1
                            lsValue = Asc(lsRange.Characters(i).Text)
                            Select Case lsValue
                                Case 48 To 57 '保留数字
                                Case -24158, 32, 63, 9, -24156, -24159 '去掉空格、?,制表符,tab
                                    lsRange.Characters(i).Text = ""
                                    i = i - 1
                                Case 46, -23634 '小数点处理
                                    If IsNumeric(lsRange.Characters(i + 1).Text) = True Then
                                        Exit Do
                                    Else
                                        lsRange.Characters(i).Text = ""
                                        i = i - 1
                                    End If
                                Case 41, -23639
                                    ' An i greater than 3 means more than two characters precede
                                    ' the parenthesis, which is a number too long for this set.
                                    If i > 3 Then Exit Do
                                    ' With two leading digits, only 10 passes: a first digit above
                                    ' 1, or a 1 followed by a non-zero digit, ends the scan. When
                                    ' i is 2, Characters(2) is the parenthesis itself, so the Else
                                    ' branch only checks that the single character before it is a
                                    ' digit.
                                    If IsNumeric(lsRange.Characters(1).Text) And IsNumeric(lsRange.Characters(2).Text) Then
                                        If CInt(lsRange.Characters(1).Text) > 1 Then Exit Do
                                        If CInt(lsRange.Characters(1).Text) = 1 And CInt(lsRange.Characters(2).Text) > 0 Then Exit Do
                                    Else
                                        If IsNumeric(lsRange.Characters(1).Text) = False Then Exit Do
                                    End If
                                    ' Once the ")" is removed, Characters(2) is whatever followed
                                    ' it, so i decides whether the number had a second digit.
                                    lsRange.Characters(i).Text = ""
                                    ' For "10)", i is 3, so the "0" is removed and the "1" becomes
                                    ' the circled ten. For "1)", i is 2, and the "1" becomes the
                                    ' circled one.
                                    If lsRange.Characters(1).Text = "1" Then
                                        If i = 3 Then
                                            lsRange.Characters(2).Text = ""
                                            lsRange.Characters(1).Text = "⑩"
                                        Else
                                            If i = 2 Then
                                                lsRange.Characters(1).Text = "①"
                                            Else
                                                Exit Do
                                            End If
                                        End If
                                    End If
                                    ' Digits 2 to 9 map one-to-one onto circled characters. These
                                    ' checks run after the 1 case but cannot match again, because
                                    ' a replaced character is no longer a digit.
                                    If lsRange.Characters(1).Text = "2" Then
                                        lsRange.Characters(1).Text = "②"
                                    End If
                                    If lsRange.Characters(1).Text = "3" Then
                                        lsRange.Characters(1).Text = "③"
                                    End If
                                    If lsRange.Characters(1).Text = "4" Then
                                        lsRange.Characters(1).Text = "④"
                                    End If
                                    If lsRange.Characters(1).Text = "5" Then
                                        lsRange.Characters(1).Text = "⑤"
                                    End If
                                    If lsRange.Characters(1).Text = "6" Then
                                        lsRange.Characters(1).Text = "⑥"
                                    End If
                                    If lsRange.Characters(1).Text = "7" Then
                                        lsRange.Characters(1).Text = "⑦"
                                    End If
                                    If lsRange.Characters(1).Text = "8" Then
                                        lsRange.Characters(1).Text = "⑧"
                                    End If
                                    If lsRange.Characters(1).Text = "9" Then
                                        lsRange.Characters(1).Text = "⑨"
                                    End If
                                    ' The whole number now occupies the first character; the call
                                    ' below passes position 1 directly.
                                    i = 1
                                    mF1 = True
                                    Exit Do
                                Case Else
                                    Exit Do
                            End Select
                        Loop
                    Catch ex As Exception
                    End Try
                    数字互换格式设置子函数(lsRange, mF1, WFS.特殊字符_圈123, 1, "1)2)3)→①②③...⑩")
                ' This branch uses the same validation scheme as the circled branch, but it allows
                ' 1 to 20, each mapped to one parenthesized-number character.
                Case E_数字编号互换.集成方括号123
                    i = 1
                    Dim mF1 As Boolean = False '不是编号
                    Try
                        Do While True
                            i = i + 1
                            lsValue = Asc(lsRange.Characters(i).Text)
                            Select Case lsValue
                                Case 48 To 57 '保留数字
                                Case -24158, 32, 63, 9, -24156, -24159 '去掉空格、?,制表符,tab
                                    lsRange.Characters(i).Text = ""
                                    i = i - 1
                                Case 46, -23634 '小数点处理
                                    If IsNumeric(lsRange.Characters(i + 1).Text) = True Then
                                        Exit Do
                                    Else
                                        lsRange.Characters(i).Text = ""
                                        i = i - 1
                                    End If
                                Case 41, -23639
                                    ' More than two characters before the parenthesis ends the
                                    ' scan, as in the circled branch.
                                    If i > 3 Then Exit Do
                                    If IsNumeric(lsRange.Characters(1).Text) And IsNumeric(lsRange.Characters(2).Text) Then
                                        ' Two-digit values pass only up to 20: a first digit above
                                        ' 2, or a 2 followed by a non-zero digit, ends the scan.
                                        ' For "15)" the checks pass; for "21)" the second check
                                        ' fails.
                                        If CInt(lsRange.Characters(1).Text) > 2 Then Exit Do
                                        If CInt(lsRange.Characters(1).Text) = 2 And CInt(lsRange.Characters(2).Text) > 0 Then Exit Do
                                    Else
                                        If IsNumeric(lsRange.Characters(1).Text) = False Then Exit Do
                                    End If
                                    lsRange.Characters(i).Text = ""
                                    Select Case lsRange.Characters(1).Text
                                        Case "1"
                                            ' When i is 3, the second digit picks a value from 10
                                            ' to 19. When i is 2, the empty string falls to Case
                                            ' Else, and the lone "1" becomes the parenthesized
                                            ' one. For "17)", i is 3 and Characters(2) is "7", so
                                            ' the "7" is removed and the "1" becomes the character
                                            ' for 17.
                                            Select Case If(i = 3, lsRange.Characters(2).Text, "")
                                                Case "0"
                                                    lsRange.Characters(2).Text = ""
                                                    lsRange.Characters(1).Text = "⑽"
                                                Case "1"
                                                    lsRange.Characters(2).Text = ""
                                                    lsRange.Characters(1).Text = "⑾"
                                                Case "2"
                                                    lsRange.Characters(2).Text = ""
                                                    lsRange.Characters(1).Text = "⑿"
                                                Case "3"
                                                    lsRange.Characters(2).Text = ""
                                                    lsRange.Characters(1).Text = "⒀"
                                                Case "4"
                                                    lsRange.Characters(2).Text = ""
                                                    lsRange.Characters(1).Text = "⒁"
                                                Case "5"
                                                    lsRange.Characters(2).Text = ""
                                                    lsRange.Characters(1).Text = "⒂"
                                                Case "6"
                                                    lsRange.Characters(2).Text = ""
                                                    lsRange.Characters(1).Text = "⒃"
                                                Case "7"
                                                    lsRange.Characters(2).Text = ""
                                                    lsRange.Characters(1).Text = "⒄"
                                                Case "8"
                                                    lsRange.Characters(2).Text = ""
                                                    lsRange.Characters(1).Text = "⒅"
                                                Case "9"
                                                    lsRange.Characters(2).Text = ""
                                                    lsRange.Characters(1).Text = "⒆"
                                                Case Else
                                                    lsRange.Characters(1).Text = "⑴"
                                            End Select
                                        Case "2"
                                            ' With i = 3, only "20" can reach here, since 21 and
                                            ' above were rejected; i = 2 means a lone 2.
                                            If i = 3 Then
                                                lsRange.Characters(2).Text = ""
                                                lsRange.Characters(1).Text = "⒇"
                                            Else
                                                If i = 2 Then
                                                    lsRange.Characters(1).Text = "⑵"
                                                Else
                                                    Exit Do
                                                End If
                                            End If
                                        ' The digits 3 to 9 can only be single digits here,
                                        ' because a two-digit value starting above 2 already ended
                                        ' the scan.
                                        Case "3"
                                            lsRange.Characters(1).Text = "⑶"
                                        Case "4"
                                            lsRange.Characters(1).Text = "⑷"
                                        Case "5"
                                            lsRange.Characters(1).Text = "⑸"
                                        Case "6"
                                            lsRange.Characters(1).Text = "⑹"
                                        Case "7"
                                            lsRange.Characters(1).Text = "⑺"
                                        Case "8"
                                            lsRange.Characters(1).Text = "⑻"
                                        Case "9"
                                            lsRange.Characters(1).Text = "⑼"
                                    End Select
                                    ' As in the circled branch, the result occupies only the first
                                    ' character.
                                    i = 1
                                    mF1 = True
                                    Exit Do
                                Case Else
                                    Exit Do
                            End Select
                        Loop
                    Catch ex As Exception
                    End Try
                    数字互换格式设置子函数(lsRange, mF1, WFS.数字_双圆括号123, 1, "1)2)3)→⑴⑵⑶...⒇")
            End Select

        Catch ex As Exception
            ' Errors outside the scans' own Try blocks, including any that escape the 数字互换格式设置子函数
            ' calls, end here. The error text is shown with a conversion-failed note in a
            ' system-modal warning.
            MsgBox(ex.Message & vbLf & "，数字编号互换失败！", MsgBoxStyle.Exclamation + vbSystemModal)
        End Try
    End Sub
#End Region

End Class
