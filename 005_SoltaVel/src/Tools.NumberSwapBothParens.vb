' Rewrites a number that is wrapped in parentheses at the start of a Word range into another
' numbering style, editing the document text directly through the range's Characters collection.
' The single routine chooses its target style from E_新数字编号, and each branch runs the same
' character scan. The scan stops at the closing mark, where that branch's rewrite happens. Every
' branch then hands the range, a success flag, a WFS style value, a character index and a
' description string to 数字互换格式设置子函数. That call receives the flag even when the scan found nothing
' to rewrite.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word

Partial Public Class Tools

#Region "实用工具-文字处理扩展设置-互换数字编号子函数群"

    ''' <summary>
    ''' Character 1 is never examined, and each branch except 双括号123 deletes it once the closing
    ''' mark is reached, so the range is expected to begin with the opening mark. Any error inside a
    ''' branch's scan, such as indexing past the end of the range, is swallowed, and the branch
    ''' still goes on to the formatting call.
    ''' </summary>
    Private Sub 双括号123(ByVal lsRange As Word.Range)
        Dim i As Integer, ix As Integer
        Dim strNum2 As String '数字获取
        ' Set True only when a closing mark was reached and rewritten. A scan that stops on
        ' anything else leaves it False.
        Dim blnStatus As Boolean
        ' The character set the 双括号123 branch removes when it directly follows the closing mark.
        ' It is built from a space, '?', a tab and two double-byte characters.
        strNum2 = " ?" & vbTab & Chr(-24156) & Chr(-24159)

        Try
            ' Each branch repeats the same scan and differs only in what it does at the closing
            ' mark and in the arguments it passes to the formatting call.
            Select Case E_新数字编号
            Case WdFlySet.E_数字编号互换.主123
                i = 1 : blnStatus = False
                Try
                    Do
                        i += 1
                        ' Asc returns negative values for double-byte characters, which is why the
                        ' cases below mix ASCII codes with negative ones.
                        ix = Asc(lsRange.Characters(i).Text)
                        Select Case ix
                        ' Digits are kept and the scan moves on.
                        Case 48 To 57
                        ' Spaces, '?', tabs and the listed double-byte codes inside the number are
                        ' deleted. Decrementing i makes the character that shifts into that slot
                        ' get examined next.
                        Case -24158, 32, 63, 9, -24156, -24159
                            lsRange.Characters(i).Text = "" : i -= 1
                        ' A period, or the double-byte code beside it, that is followed by a digit
                        ' ends the scan with blnStatus still False. Any other period is deleted.
                        Case 46, -23634
                            If IsNumeric(lsRange.Characters(i + 1).Text) = True Then Exit Do
                            lsRange.Characters(i).Text = "" : i -= 1
                        ' The closing mark becomes a space, and the opening mark is deleted.
                        ' Deleting it shifts everything left by one, so after i -= 1 the index
                        ' points at the new space. For example, "(12)" becomes "12 " with i = 3.
                        Case 41, -23639
                            lsRange.Characters(i).Text = " " : lsRange.Characters(1).Text = ""
                            i -= 1 : blnStatus = True : Exit Do
                        ' Any other character ends the scan without a rewrite.
                        Case Else : Exit Do
                        End Select
                    Loop
                Catch
                End Try
                数字互换格式设置子函数(lsRange, blnStatus, WFS.数字_123, i, "(1)(2)(3)→123")
            Case WdFlySet.E_数字编号互换.主123点
                i = 1 : blnStatus = False
                Try
                    Do
                        i += 1
                        ix = Asc(lsRange.Characters(i).Text)
                        Select Case ix
                        Case 48 To 57
                        Case -24158, 32, 63, 9, -24156, -24159
                            lsRange.Characters(i).Text = "" : i -= 1
                        Case 46, -23634
                            If IsNumeric(lsRange.Characters(i + 1).Text) = True Then Exit Do
                            lsRange.Characters(i).Text = "" : i -= 1
                        Case 41, -23639
                            ' The closing mark becomes "." instead of a space. Otherwise this
                            ' branch is identical to the 主123 branch.
                            lsRange.Characters(i).Text = "." : lsRange.Characters(1).Text = ""
                            i -= 1 : blnStatus = True : Exit Do
                        Case Else : Exit Do
                        End Select
                    Loop
                Catch
                End Try
                数字互换格式设置子函数(lsRange, blnStatus, WFS.数字_123, i, "(1)(2)(3)→1.2.3.")
            Case WdFlySet.E_数字编号互换.主123顿号
                i = 1 : blnStatus = False
                Try
                    Do
                        i += 1
                        ix = Asc(lsRange.Characters(i).Text)
                        Select Case ix
                        Case 48 To 57
                        Case -24158, 32, 63, 9, -24156, -24159
                            lsRange.Characters(i).Text = "" : i -= 1
                        Case 46, -23634
                            If IsNumeric(lsRange.Characters(i + 1).Text) = True Then Exit Do
                            lsRange.Characters(i).Text = "" : i -= 1
                        Case 41, -23639
                            ' The closing mark becomes "、". After the opening mark is removed, i
                            ' points at that character.
                            lsRange.Characters(i).Text = "、" : lsRange.Characters(1).Text = ""
                            i -= 1 : blnStatus = True : Exit Do
                        Case Else : Exit Do
                        End Select
                    Loop
                Catch
                End Try
                数字互换格式设置子函数(lsRange, blnStatus, WFS.数字_123, i, "(1)(2)(3)→1、2、3、")
            Case WdFlySet.E_数字编号互换.单括号123
                i = 1 : blnStatus = False
                Try
                    Do
                        i += 1
                        ix = Asc(lsRange.Characters(i).Text)
                        Select Case ix
                        Case 48 To 57
                        Case -24158, 32, 63, 9, -24156, -24159
                            lsRange.Characters(i).Text = "" : i -= 1
                        Case 46, -23634
                            If IsNumeric(lsRange.Characters(i + 1).Text) = True Then Exit Do
                            lsRange.Characters(i).Text = "" : i -= 1
                        Case 41, -23639
                            ' Only the opening mark is deleted and ")" stays. After i -= 1, i
                            ' points at it, so "(3)" becomes "3)" with i = 2.
                            lsRange.Characters(1).Text = "" : i -= 1 : blnStatus = True : Exit Do
                        Case Else : Exit Do
                        End Select
                    Loop
                Catch
                End Try
                数字互换格式设置子函数(lsRange, blnStatus, WFS.数字_单圆括号123, i, "(1)(2)(3)→1)2)3)")
            Case WdFlySet.E_数字编号互换.双括号123
                i = 1 : blnStatus = False
                Try
                    Do
                        i += 1
                        ix = Asc(lsRange.Characters(i).Text)
                        Select Case ix
                        Case 48 To 57
                        Case -24158, 32, 63, 9, -24156, -24159
                            lsRange.Characters(i).Text = "" : i -= 1
                        Case 46, -23634
                            If IsNumeric(lsRange.Characters(i + 1).Text) = True Then Exit Do
                            lsRange.Characters(i).Text = "" : i -= 1
                        Case 41, -23639
                            ' Both parentheses stay and i is not adjusted, so i points at ")".
                            ' Only one following space, '?', tab or listed double-byte character
                            ' is removed.
                            If InStr(strNum2, lsRange.Characters(i + 1).Text) > 0 Then _
                                    lsRange.Characters(i + 1).Text = ""
                            blnStatus = True
                            Exit Do
                        Case Else : Exit Do
                        End Select
                    Loop
                Catch
                End Try
                数字互换格式设置子函数(lsRange, blnStatus, WFS.数字_双圆括号123, i, "(1)(2)(3)→(1)(2)(3)")
            Case WdFlySet.E_数字编号互换.方括号123
                i = 1 : blnStatus = False
                Try
                    Do
                        i += 1
                        ix = Asc(lsRange.Characters(i).Text)
                        Select Case ix
                        Case 48 To 57
                        Case -24158, 32, 63, 9, -24156, -24159
                            lsRange.Characters(i).Text = "" : i -= 1
                        Case 46, -23634
                            If IsNumeric(lsRange.Characters(i + 1).Text) = True Then Exit Do
                            lsRange.Characters(i).Text = "" : i -= 1
                        Case 41, -23639
                            ' Both parentheses are deleted. After the two deletions, "(12)" leaves
                            ' "12" with i = 3, one past the last digit, before the brackets are
                            ' inserted.
                            lsRange.Characters(i).Text = "" : i -= 1 : lsRange.Characters(1).Text = ""
                            lsRange.Characters(1).InsertBefore("[")
                            lsRange.Characters(i).InsertAfter("]")
                            blnStatus = True
                            Exit Do
                        Case Else : Exit Do
                        End Select
                    Loop
                Catch
                End Try
                数字互换格式设置子函数(lsRange, blnStatus, WFS.数字_双方括号123, i + 1, "(1)(2)(3)→[1][2][3]")
            Case WdFlySet.E_数字编号互换.圈字123
                i = 1 : blnStatus = False
                Try
                    Do
                        i += 1
                        ix = Asc(lsRange.Characters(i).Text)
                        Select Case ix
                        Case 48 To 57
                        Case -24158, 32, 63, 9, -24156, -24159
                            lsRange.Characters(i).Text = "" : i -= 1
                        Case 46, -23634
                            If IsNumeric(lsRange.Characters(i + 1).Text) = True Then Exit Do
                            lsRange.Characters(i).Text = "" : i -= 1
                        Case 41, -23639
                            ' Only one or two digits are accepted. With i > 4 the closing mark
                            ' came after three or more characters.
                            If i > 4 Then Exit Do
                            ' With two digits the number must be 10. Any first digit above 1, or a
                            ' 1 followed by a nonzero digit, ends the scan.
                            If IsNumeric(lsRange.Characters(2).Text) And _
                               IsNumeric(lsRange.Characters(3).Text) Then
                                If CInt(lsRange.Characters(2).Text) > 1 Then Exit Do
                                If CInt(lsRange.Characters(2).Text) = 1 And _
                                   CInt(lsRange.Characters(3).Text) > 0 Then Exit Do
                            Else
                                ' With one character before the closing mark, that character must
                                ' be a digit. "()" and similar inputs stop here.
                                If IsNumeric(lsRange.Characters(2).Text) = False Then Exit Do
                            End If
                            ' The ')' is removed before mapping, so in the one-digit case
                            ' Characters(3) is whatever followed the number, and i tells the
                            ' cases apart: 4 for two digits, 3 for one.
                            lsRange.Characters(i).Text = ""
                            ' A leading "1" is ambiguous: i = 4 means 10, so the "0" is deleted
                            ' and the 1 becomes ⑩, while i = 3 means a single 1.
                            If lsRange.Characters(2).Text = "1" Then
                                If i = 4 Then
                                    lsRange.Characters(3).Text = "" : lsRange.Characters(2).Text = "⑩"
                                Else
                                    If i = 3 Then _
                                            lsRange.Characters(2).Text = "①" Else Exit Do
                                End If
                            End If
                            ' Each check runs after the previous one. Because a circled character
                            ' never matches a later digit, at most one of these substitutions
                            ' applies. A single "0" matches none of them and is left as it is.
                            If lsRange.Characters(2).Text = "2" Then lsRange.Characters(2).Text = "②"
                            If lsRange.Characters(2).Text = "3" Then lsRange.Characters(2).Text = "③"
                            If lsRange.Characters(2).Text = "4" Then lsRange.Characters(2).Text = "④"
                            If lsRange.Characters(2).Text = "5" Then lsRange.Characters(2).Text = "⑤"
                            If lsRange.Characters(2).Text = "6" Then lsRange.Characters(2).Text = "⑥"
                            If lsRange.Characters(2).Text = "7" Then lsRange.Characters(2).Text = "⑦"
                            If lsRange.Characters(2).Text = "8" Then lsRange.Characters(2).Text = "⑧"
                            If lsRange.Characters(2).Text = "9" Then lsRange.Characters(2).Text = "⑨"
                            ' Once the opening mark is removed, the circled character sits at
                            ' position 1, so i is reset to 1. For example, "(7)" ends as "⑦" with
                            ' i = 1.
                            lsRange.Characters(1).Text = "" : i = 1 : blnStatus = True : Exit Do
                        Case Else : Exit Do
                        End Select
                    Loop
                Catch
                End Try
                数字互换格式设置子函数(lsRange, blnStatus, WFS.特殊字符_圈123, i, "(1)(2)(3)→①②③...⑩")
            ' The same scan as the circled branch, but the accepted range is 1 to 20, and each
            ' number maps to a single parenthesized-number character.
            Case WdFlySet.E_数字编号互换.集成方括号123
                i = 1 : blnStatus = False
                Try
                    Do
                        i += 1
                        ix = Asc(lsRange.Characters(i).Text)
                        Select Case ix
                        Case 48 To 57
                        Case -24158, 32, 63, 9, -24156, -24159
                            lsRange.Characters(i).Text = "" : i -= 1
                        Case 46, -23634
                            If IsNumeric(lsRange.Characters(i + 1).Text) = True Then Exit Do
                            lsRange.Characters(i).Text = "" : i -= 1
                        Case 41, -23639
                            ' Three or more characters before the closing mark end the scan
                            ' unchanged.
                            If i > 4 Then Exit Do
                            If IsNumeric(lsRange.Characters(2).Text) And _
                               IsNumeric(lsRange.Characters(3).Text) Then
                                ' A two-digit number must be 10 to 20. A first digit above 2, or 2
                                ' followed by a nonzero digit, ends the scan.
                                If CInt(lsRange.Characters(2).Text) > 2 Then Exit Do
                                If CInt(lsRange.Characters(2).Text) = 2 And _
                                   CInt(lsRange.Characters(3).Text) > 0 Then Exit Do
                            Else
                                If IsNumeric(lsRange.Characters(2).Text) = False Then Exit Do
                            End If
                            lsRange.Characters(i).Text = ""
                            Select Case lsRange.Characters(2).Text
                            Case "1"
                                ' For a two-digit number the second digit picks ⑽ to ⒆. For a
                                ' single 1 (i = 3) the selector is empty, so Case Else gives ⑴.
                                ' For example, "(15)" has "5" deleted and "1" replaced with ⒂.
                                Select Case If(i = 4, lsRange.Characters(3).Text, "")
                                Case "0"
                                    lsRange.Characters(3).Text = "" : lsRange.Characters(2).Text = "⑽"
                                Case "1"
                                    lsRange.Characters(3).Text = "" : lsRange.Characters(2).Text = "⑾"
                                Case "2"
                                    lsRange.Characters(3).Text = "" : lsRange.Characters(2).Text = "⑿"
                                Case "3"
                                    lsRange.Characters(3).Text = "" : lsRange.Characters(2).Text = "⒀"
                                Case "4"
                                    lsRange.Characters(3).Text = "" : lsRange.Characters(2).Text = "⒁"
                                Case "5"
                                    lsRange.Characters(3).Text = "" : lsRange.Characters(2).Text = "⒂"
                                Case "6"
                                    lsRange.Characters(3).Text = "" : lsRange.Characters(2).Text = "⒃"
                                Case "7"
                                    lsRange.Characters(3).Text = "" : lsRange.Characters(2).Text = "⒄"
                                Case "8"
                                    lsRange.Characters(3).Text = "" : lsRange.Characters(2).Text = "⒅"
                                Case "9"
                                    lsRange.Characters(3).Text = "" : lsRange.Characters(2).Text = "⒆"
                                ' With i = 3 the number is a single 1.
                                Case Else : lsRange.Characters(2).Text = "⑴"
                                End Select
                            ' A 2 is 20 when i = 4 and a single 2 when i = 3. Digits 3 to 9 can
                            ' only be single digits, because the range check above already
                            ' rejected 30 and higher.
                            Case "2"
                                If i = 4 Then
                                    lsRange.Characters(3).Text = "" : lsRange.Characters(2).Text = "⒇"
                                Else
                                    If i = 3 Then _
                                            lsRange.Characters(2).Text = "⑵" Else Exit Do
                                End If
                            Case "3"
                                lsRange.Characters(2).Text = "⑶"
                            Case "4"
                                lsRange.Characters(2).Text = "⑷"
                            Case "5"
                                lsRange.Characters(2).Text = "⑸"
                            Case "6"
                                lsRange.Characters(2).Text = "⑹"
                            Case "7"
                                lsRange.Characters(2).Text = "⑺"
                            Case "8"
                                lsRange.Characters(2).Text = "⑻"
                            Case "9"
                                lsRange.Characters(2).Text = "⑼"
                            End Select
                            ' As in the circled branch, i is reset to 1 so that it points at the
                            ' single replacement character.
                            lsRange.Characters(1).Text = "" : i = 1 : blnStatus = True : Exit Do
                        Case Else : Exit Do
                        End Select
                    Loop
                Catch
                End Try
                数字互换格式设置子函数(lsRange, blnStatus, WFS.数字_双圆括号123, i, "(1)(2)(3)→⑴⑵⑶...⒇")
            End Select
        Catch ex As Exception
            ' The per-branch catches swallow scan errors, so this handler is reached by failures
            ' outside the scans, such as those raised from the formatting call.
            MsgBox(ex.Message & vbLf & "，数字编号互换失败！", MsgBoxStyle.Critical Or _
              MsgBoxStyle.SystemModal)
        End Try
    End Sub
#End Region


End Class
