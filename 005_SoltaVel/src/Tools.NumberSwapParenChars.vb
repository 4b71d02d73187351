' Converts a parenthesized-number character (⑴ through ⒇) at the start of a Word range into the
' numbering style selected by E_新数字编号, then hands the range to 数字互换格式设置子函数 for the follow-up step.
' The single method reads the range's first character and overwrites it in place through
' Range.Characters(1).Text. While doing so it builds a count in i that grows with the length of
' the new prefix, and passes that count to the helper along with a style constant and a label. The
' 集成方括号123 style works differently: it keeps the first character and strips listed spacing
' characters that follow it. An unrecognized first character ends the call without touching the
' range, and any exception is shown in a message box.
Option Explicit On
Imports System
Imports System.Windows.Forms
Imports Microsoft.Win32


Imports Microsoft.Office
Imports Autodesk.AutoCAD

Imports microsoft.visualbasic


Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop.Excel

Imports WdFlySet.ClsSet
Imports WdFlySet

Partial Public Class Tools


    ''' <summary>
    ''' lsRange is changed in place, so the caller sees the rewritten prefix through the same Range
    ''' object; the target style is not a parameter but is read from E_新数字编号.
    ''' </summary>
    Private Sub 集成方括号123(ByVal lsRange As Word.Range)
        ' Each branch adjusts i from this starting value to describe the prefix it writes; the
        ' circled-number branch ignores it.
        Dim i As Integer = 1
        Dim ss As String = " ?" + vbTab + Chr(-24156) + Chr(-24159)

        Try
            ' There is no Case Else, so a style value not listed here leaves the range unchanged
            ' and the helper is not called.
            Select Case E_新数字编号
                Case Is = WdFlySet.E_数字编号互换.主123
                    ' The match is on the text of the first character alone, so only the twenty
                    ' single-character forms ⑴–⒇ are converted; a prefix typed as "(1)" falls to
                    ' Case Else.
                    Select Case lsRange.Characters(1).Text
                        Case "⑴" : lsRange.Characters(1).Text = "1" + " "
                        Case "⑵" : lsRange.Characters(1).Text = "2" + " "
                        Case "⑶" : lsRange.Characters(1).Text = "3" + " "
                        Case "⑷" : lsRange.Characters(1).Text = "4" + " "
                        Case "⑸" : lsRange.Characters(1).Text = "5" + " "
                        Case "⑹" : lsRange.Characters(1).Text = "6" + " "
                        Case "⑺" : lsRange.Characters(1).Text = "7" + " "
                        Case "⑻" : lsRange.Characters(1).Text = "8" + " "
                        Case "⑼" : lsRange.Characters(1).Text = "9" + " "
                        ' Two-digit results add one to i, so in this branch ⑴ gives i = 1 and ⑽
                        ' gives i = 2; that is the digit count, not counting the trailing space.
                        Case "⑽" : lsRange.Characters(1).Text = "10" + " " : i += 1
                        Case "⑾" : lsRange.Characters(1).Text = "11" + " " : i += 1
                        Case "⑿" : lsRange.Characters(1).Text = "12" + " " : i += 1
                        Case "⒀" : lsRange.Characters(1).Text = "13" + " " : i += 1
                        Case "⒁" : lsRange.Characters(1).Text = "14" + " " : i += 1
                        Case "⒂" : lsRange.Characters(1).Text = "15" + " " : i += 1
                        Case "⒃" : lsRange.Characters(1).Text = "16" + " " : i += 1
                        Case "⒄" : lsRange.Characters(1).Text = "17" + " " : i += 1
                        Case "⒅" : lsRange.Characters(1).Text = "18" + " " : i += 1
                        Case "⒆" : lsRange.Characters(1).Text = "19" + " " : i += 1
                        Case "⒇" : lsRange.Characters(1).Text = "20" + " " : i += 1
                        ' Return, like the Exit Sub in the other branches, leaves before any edit
                        ' and before the helper runs.
                        Case Else : Return
                    End Select
                    数字互换格式设置子函数(lsRange, True, WFS.数字_123, i, "⑴⑵⑶→1 2 3 ")
                Case Is = WdFlySet.E_数字编号互换.主123点
                    '1.数字
                    i += 1
                    Select Case lsRange.Characters(1).Text
                        Case "⑴" : lsRange.Characters(1).Text = "1" + "."
                        Case "⑵" : lsRange.Characters(1).Text = "2" + "."
                        Case "⑶" : lsRange.Characters(1).Text = "3" + "."
                        Case "⑷" : lsRange.Characters(1).Text = "4" + "."
                        Case "⑸" : lsRange.Characters(1).Text = "5" + "."
                        Case "⑹" : lsRange.Characters(1).Text = "6" + "."
                        Case "⑺" : lsRange.Characters(1).Text = "7" + "."
                        Case "⑻" : lsRange.Characters(1).Text = "8" + "."
                        Case "⑼" : lsRange.Characters(1).Text = "9" + "."
                        ' The same one-step increase for two digits applies in every branch below
                        ' that produces numbers 10–20.
                        Case "⑽" : lsRange.Characters(1).Text = "10" + "." : i += 1
                        Case "⑾" : lsRange.Characters(1).Text = "11" + "." : i += 1
                        Case "⑿" : lsRange.Characters(1).Text = "12" + "." : i += 1
                        Case "⒀" : lsRange.Characters(1).Text = "13" + "." : i += 1
                        Case "⒁" : lsRange.Characters(1).Text = "14" + "." : i += 1
                        Case "⒂" : lsRange.Characters(1).Text = "15" + "." : i += 1
                        Case "⒃" : lsRange.Characters(1).Text = "16" + "." : i += 1
                        Case "⒄" : lsRange.Characters(1).Text = "17" + "." : i += 1
                        Case "⒅" : lsRange.Characters(1).Text = "18" + "." : i += 1
                        Case "⒆" : lsRange.Characters(1).Text = "19" + "." : i += 1
                        Case "⒇" : lsRange.Characters(1).Text = "20" + "." : i += 1

                        Case Else
                            Exit Sub
                    End Select
                    数字互换格式设置子函数(lsRange, True, WFS.数字_123, i, "⑴⑵⑶→1.2.3.")
                Case Is = WdFlySet.E_数字编号互换.主123顿号
                    ' Counted the same way as the period form: "1、" gives i = 2 and "15、" gives i
                    ' = 3.
                    i += 1
                    Select Case lsRange.Characters(1).Text
                        Case "⑴" : lsRange.Characters(1).Text = "1" + "、"
                        Case "⑵" : lsRange.Characters(1).Text = "2" + "、"
                        Case "⑶" : lsRange.Characters(1).Text = "3" + "、"
                        Case "⑷" : lsRange.Characters(1).Text = "4" + "、"
                        Case "⑸" : lsRange.Characters(1).Text = "5" + "、"
                        Case "⑹" : lsRange.Characters(1).Text = "6" + "、"
                        Case "⑺" : lsRange.Characters(1).Text = "7" + "、"
                        Case "⑻" : lsRange.Characters(1).Text = "8" + "、"
                        Case "⑼" : lsRange.Characters(1).Text = "9" + "、"
                        Case "⑽" : lsRange.Characters(1).Text = "10" + "、" : i += 1
                        Case "⑾" : lsRange.Characters(1).Text = "11" + "、" : i += 1
                        Case "⑿" : lsRange.Characters(1).Text = "12" + "、" : i += 1
                        Case "⒀" : lsRange.Characters(1).Text = "13" + "、" : i += 1
                        Case "⒁" : lsRange.Characters(1).Text = "14" + "、" : i += 1
                        Case "⒂" : lsRange.Characters(1).Text = "15" + "、" : i += 1
                        Case "⒃" : lsRange.Characters(1).Text = "16" + "、" : i += 1
                        Case "⒄" : lsRange.Characters(1).Text = "17" + "、" : i += 1
                        Case "⒅" : lsRange.Characters(1).Text = "18" + "、" : i += 1
                        Case "⒆" : lsRange.Characters(1).Text = "19" + "、" : i += 1
                        Case "⒇" : lsRange.Characters(1).Text = "20" + "、" : i += 1

                        Case Else
                            Exit Sub
                    End Select
                    数字互换格式设置子函数(lsRange, True, WFS.数字_123, i, "⑴⑵⑶→1、2、3、")
                Case Is = WdFlySet.E_数字编号互换.单括号123
                    '1)数字1
                    i += 1
                    Select Case lsRange.Characters(1).Text
                        Case "⑴" : lsRange.Characters(1).Text = "1" + "）"
                        Case "⑵" : lsRange.Characters(1).Text = "2" + "）"
                        Case "⑶" : lsRange.Characters(1).Text = "3" + "）"
                        Case "⑷" : lsRange.Characters(1).Text = "4" + "）"
                        Case "⑸" : lsRange.Characters(1).Text = "5" + "）"
                        Case "⑹" : lsRange.Characters(1).Text = "6" + "）"
                        Case "⑺" : lsRange.Characters(1).Text = "7" + "）"
                        Case "⑻" : lsRange.Characters(1).Text = "8" + "）"
                        Case "⑼" : lsRange.Characters(1).Text = "9" + "）"
                        Case "⑽" : lsRange.Characters(1).Text = "10" + "）" : i += 1
                        Case "⑾" : lsRange.Characters(1).Text = "11" + "）" : i += 1
                        Case "⑿" : lsRange.Characters(1).Text = "12" + "）" : i += 1
                        Case "⒀" : lsRange.Characters(1).Text = "13" + "）" : i += 1
                        Case "⒁" : lsRange.Characters(1).Text = "14" + "）" : i += 1
                        Case "⒂" : lsRange.Characters(1).Text = "15" + "）" : i += 1
                        Case "⒃" : lsRange.Characters(1).Text = "16" + "）" : i += 1
                        Case "⒄" : lsRange.Characters(1).Text = "17" + "）" : i += 1
                        Case "⒅" : lsRange.Characters(1).Text = "18" + "）" : i += 1
                        Case "⒆" : lsRange.Characters(1).Text = "19" + "）" : i += 1
                        Case "⒇" : lsRange.Characters(1).Text = "20" + "）" : i += 1

                        Case Else
                            Exit Sub
                    End Select
                    数字互换格式设置子函数(lsRange, True, WFS.数字_单圆括号123, i, "⑴⑵⑶→1)2)3)")
                Case Is = WdFlySet.E_数字编号互换.双括号123
                    ' Adding 2 covers both the opening and closing full-width brackets, so "（1）"
                    ' gives i = 3 and "（12）" gives i = 4.
                    i += 2
                    Select Case lsRange.Characters(1).Text
                        Case "⑴" : lsRange.Characters(1).Text = "（" + "1" + "）"
                        Case "⑵" : lsRange.Characters(1).Text = "（" + "2" + "）"
                        Case "⑶" : lsRange.Characters(1).Text = "（" + "3" + "）"
                        Case "⑷" : lsRange.Characters(1).Text = "（" + "4" + "）"
                        Case "⑸" : lsRange.Characters(1).Text = "（" + "5" + "）"
                        Case "⑹" : lsRange.Characters(1).Text = "（" + "6" + "）"
                        Case "⑺" : lsRange.Characters(1).Text = "（" + "7" + "）"
                        Case "⑻" : lsRange.Characters(1).Text = "（" + "8" + "）"
                        Case "⑼" : lsRange.Characters(1).Text = "（" + "9" + "）"
                        Case "⑽" : lsRange.Characters(1).Text = "（" + "10" + "）" : i += 1
                        Case "⑾" : lsRange.Characters(1).Text = "（" + "11" + "）" : i += 1
                        Case "⑿" : lsRange.Characters(1).Text = "（" + "12" + "）" : i += 1
                        Case "⒀" : lsRange.Characters(1).Text = "（" + "13" + "）" : i += 1
                        Case "⒁" : lsRange.Characters(1).Text = "（" + "14" + "）" : i += 1
                        Case "⒂" : lsRange.Characters(1).Text = "（" + "15" + "）" : i += 1
                        Case "⒃" : lsRange.Characters(1).Text = "（" + "16" + "）" : i += 1
                        Case "⒄" : lsRange.Characters(1).Text = "（" + "17" + "）" : i += 1
                        Case "⒅" : lsRange.Characters(1).Text = "（" + "18" + "）" : i += 1
                        Case "⒆" : lsRange.Characters(1).Text = "（" + "19" + "）" : i += 1
                        Case "⒇" : lsRange.Characters(1).Text = "（" + "20" + "）" : i += 1

                        Case Else : Exit Sub
                    End Select
                    数字互换格式设置子函数(lsRange, True, WFS.数字_双圆括号123, i, "⑴⑵⑶→(1)(2)(3)")

                Case Is = WdFlySet.E_数字编号互换.方括号123
                    ' Same count as the round-bracket branch, with ASCII brackets: "[7]" gives i =
                    ' 3 and "[20]" gives i = 4.
                    i += 2
                    Select Case lsRange.Characters(1).Text
                        Case "⑴" : lsRange.Characters(1).Text = "[" + "1" + "]"
                        Case "⑵" : lsRange.Characters(1).Text = "[" + "2" + "]"
                        Case "⑶" : lsRange.Characters(1).Text = "[" + "3" + "]"
                        Case "⑷" : lsRange.Characters(1).Text = "[" + "4" + "]"
                        Case "⑸" : lsRange.Characters(1).Text = "[" + "5" + "]"
                        Case "⑹" : lsRange.Characters(1).Text = "[" + "6" + "]"
                        Case "⑺" : lsRange.Characters(1).Text = "[" + "7" + "]"
                        Case "⑻" : lsRange.Characters(1).Text = "[" + "8" + "]"
                        Case "⑼" : lsRange.Characters(1).Text = "[" + "9" + "]"
                        Case "⑽" : lsRange.Characters(1).Text = "[" + "10" + "]" : i += 1
                        Case "⑾" : lsRange.Characters(1).Text = "[" + "11" + "]" : i += 1
                        Case "⑿" : lsRange.Characters(1).Text = "[" + "12" + "]" : i += 1
                        Case "⒀" : lsRange.Characters(1).Text = "[" + "13" + "]" : i += 1
                        Case "⒁" : lsRange.Characters(1).Text = "[" + "14" + "]" : i += 1
                        Case "⒂" : lsRange.Characters(1).Text = "[" + "15" + "]" : i += 1
                        Case "⒃" : lsRange.Characters(1).Text = "[" + "16" + "]" : i += 1
                        Case "⒄" : lsRange.Characters(1).Text = "[" + "17" + "]" : i += 1
                        Case "⒅" : lsRange.Characters(1).Text = "[" + "18" + "]" : i += 1
                        Case "⒆" : lsRange.Characters(1).Text = "[" + "19" + "]" : i += 1
                        Case "⒇" : lsRange.Characters(1).Text = "[" + "20" + "]" : i += 1

                        Case Else : Exit Sub
                    End Select
                    数字互换格式设置子函数(lsRange, True, WFS.数字_双方括号123, i, "⑴⑵⑶→[1][2][3]")
                ' Only ⑴–⑽ have a circled equivalent in this table; ⑾ and above exit. The helper
                ' receives a fixed 1 rather than i, matching the single-character replacement.
                Case Is = WdFlySet.E_数字编号互换.圈字123
                    Select Case lsRange.Characters(1).Text
                        Case "⑴" : lsRange.Characters(1).Text = "①"
                        Case "⑵" : lsRange.Characters(1).Text = "②"
                        Case "⑶" : lsRange.Characters(1).Text = "③"
                        Case "⑷" : lsRange.Characters(1).Text = "④"
                        Case "⑸" : lsRange.Characters(1).Text = "⑤"
                        Case "⑹" : lsRange.Characters(1).Text = "⑥"
                        Case "⑺" : lsRange.Characters(1).Text = "⑦"
                        Case "⑻" : lsRange.Characters(1).Text = "⑧"
                        Case "⑼" : lsRange.Characters(1).Text = "⑨"
                        Case "⑽" : lsRange.Characters(1).Text = "⑩" : i += 1
                        Case Else
                            Exit Sub
                    End Select
                    数字互换格式设置子函数(lsRange, True, WFS.特殊字符_圈123, 1, "⑴⑵⑶→①②③")
                Case Is = WdFlySet.E_数字编号互换.集成方括号123
                    '⑴数字->
                    i = 1
                    ' b records whether anything was removed, and is passed to the helper as its
                    ' second argument where every other branch passes True.
                    Dim b As Boolean = False
                    ' An error inside the scan, such as a Characters index past the end of the
                    ' range, is swallowed here; the helper still runs with b as it stood at that
                    ' point.
                    Try
                        ' The scan starts at 2 so the leading ⑴-style character stays; the upper
                        ' bound WFS.C_章与节.中文编号长度 is evaluated once when the loop begins.
                        For i = 2 To WFS.C_章与节.中文编号长度
                            Dim AscV As Integer = Asc(lsRange.Characters(i).Text)
                            Select Case AscV
                                ' Digits have an empty case body, so they are kept and the scan
                                ' moves on to the next position.
                                Case 48 To 57
                                ' Tab (9), space (32), '?' (63) and the listed negative codes are
                                ' removed until any other character ends the scan.
                                Case -24158, 32, 63, 9, -24156, -24159
                                    lsRange.Characters(i).Text = ""
                                    ' After a deletion the next character slides into position i;
                                    ' stepping back one lets Next return to the same index.
                                    ' Example with "⑴␠␠X": i = 2 removes a space, returns to 2,
                                    ' removes the second space, then X at 2 ends the scan.
                                    i -= 1
                                    b = True
                                Case Else
                                    Exit For
                            End Select
                        Next
                    Catch ex As Exception
                    End Try

                    数字互换格式设置子函数(lsRange, b, WFS.数字_双圆括号123, 1, "⑴⑵⑶→⑴⑵⑶")
            End Select
        Catch ex As Exception
            ' Any failure while rewriting the first character or inside the helper lands here,
            ' after which the method returns; SystemModal keeps the box above other windows. Edits
            ' made before the failure stay in the document.
            MsgBox(ex.Message + vbLf + "，数字编号互换失败！", MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
        End Try
    End Sub

End Class
