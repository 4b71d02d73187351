' Rewrites a numeric list marker in square brackets at the start of a Word range, such as [3] or
' [12], into the numbering style that E_新数字编号 selects. Every style branch runs the same scan from
' character 2: digits are stepped over, spacing and stray punctuation inside the marker are
' deleted, and the first closing square bracket triggers the rewrite of the opening and closing
' characters. Character 1 is taken to be the opening bracket and is replaced or deleted without
' being examined. After the scan, each branch passes the range, the 端点 flag, a WFS format
' constant, the position of the new marker's last character and a description text to 数字互换格式设置子函数.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop.Word

Partial Public Class Tools


    ''' <summary>
    ''' Works on lsRange in place: characters are deleted, replaced or inserted directly in the
    ''' document, so the caller's Range sees the rewritten marker afterwards. li_charcode is a
    ''' 1-based character index into lsRange, and 端点 turns True only when a closing bracket was
    ''' found and the marker was rewritten.
    ''' </summary>
    Private Sub 方括号123(ByVal lsRange As Range)
        Dim li_charcode As Integer, lo_range As Range, _
            端点 As Boolean, _
            lcChar As String = " ?" & vbTab & Chr(-24156) & Chr(-24159)
        ' The outer Try sends any failure, including one raised inside the format helper, to
        ' WFS.mController.Failed instead of letting it propagate to the caller.
        Try
            ' Exactly one branch runs; a value of E_新数字编号 that is not listed here leaves the range
            ' untouched.
            Select Case E_新数字编号
                Case WdFlySet.E_数字编号互换.主123
                    ' Starting at 1 means the loop's first increment reads character 2, the one
                    ' just after the opening bracket.
                    li_charcode = 1
                    端点 = False
                    ' The inner Catch is empty. If the scan reads past the end of the range, or
                    ' Asc is given text it cannot take, the loop just stops. The helper below is
                    ' still called, with 端点 False unless the bracket had already been handled.
                    Try
                        ' The loop ends only through Exit While or an exception. Each Case below
                        ' does one of three things: advances, re-reads the same position after a
                        ' deletion, or leaves.
                        While True
                            li_charcode = li_charcode + 1
                            ' Asc reads the code of the current character, and the Case lists
                            ' below compare against those codes rather than against strings.
                            Dim ss = Asc(lsRange.Characters(li_charcode).Text)
                            Select Case ss
                                ' Digits belong to the number and are passed over unchanged; the
                                ' empty Case body just lets the loop advance.
                                Case 48 To 57

                                Case -24158, 32, 63, 9, -24156, -24159 '".?空格"Tab键 ［］
                                    ' Deleting shifts the following characters left, so the index
                                    ' steps back and the same position is read again on the next
                                    ' pass. Example: [1 2] becomes [12] before the bracket is
                                    ' reached.
                                    lsRange.Characters(li_charcode).Text = "" : li_charcode = li_charcode - 1
                                Case 46, -23634 '. 点加 ，。
                                    ' When a dot sits between two digits, as in [1.5], the scan
                                    ' stops without converting, leaving 端点 False.
                                    If IsNumeric(lsRange.Characters(li_charcode + 1).Text) Then Exit While

                                    ' A trailing dot, as in [3.], is removed so the marker reduces
                                    ' to [3] before the bracket test.
                                    lsRange.Characters(li_charcode).Text = "" : li_charcode = li_charcode - 1
                                Case 41, -23639 ')全角右括号及 ）【中文字符】
                                    ' A closing round bracket ends the scan with nothing
                                    ' rewritten, because the marker is not closed by a square
                                    ' bracket.
                                    Exit While
                                Case 93, -24129 ']全角右方括号   【】
                                    ' Example for this branch: with [12]x the digits 1 and 2 are
                                    ' scanned and the bracket is found at 4. It becomes a space,
                                    ' giving [12 x, and deleting character 1 then gives 12 x.
                                    lsRange.Characters(li_charcode).Text = " "
                                    lsRange.Characters(1).Text = ""
                                    ' Removing character 1 shifted everything left by one, so the
                                    ' index drops to 3, which is now the position of the inserted
                                    ' space.
                                    li_charcode = li_charcode - 1
                                    端点 = True
                                    Exit While
                                Case Else
                                    ' Any other character, such as a letter, means the marker is
                                    ' not a plain bracketed number; the scan stops and the bracket
                                    ' pair is not rewritten.
                                    Exit While
                            End Select
                        End While
                    Catch

                    End Try
                    数字互换格式设置子函数(lsRange, 端点, WFS.数字_123, li_charcode, "[1][2][3]→123")
                ' Same scan as the first branch, except that the closing bracket becomes a dot.
                Case WdFlySet.E_数字编号互换.主123点
                    li_charcode = 1
                    端点 = False
                    Try
                        While True
                            li_charcode = li_charcode + 1
                            Dim ss = Asc(lsRange.Characters(li_charcode).Text)
                            Select Case ss
                                Case 48 To 57

                                Case -24158, 32, 63, 9, -24156, -24159 '".?空格"Tab键 ［］
                                    lsRange.Characters(li_charcode).Text = "" : li_charcode = li_charcode - 1
                                Case 46, -23634 '. 点加 ，。
                                    If IsNumeric(lsRange.Characters(li_charcode + 1).Text) Then Exit While

                                    lsRange.Characters(li_charcode).Text = "" : li_charcode = li_charcode - 1
                                Case 41, -23639 ')全角右括号及 ）【中文字符】
                                    Exit While
                                Case 93, -24129 ']全角右方括号   【】
                                    lsRange.Characters(li_charcode).Text = "."
                                    lsRange.Characters(1).Text = ""
                                    ' Example: [3] has its bracket at 3, which becomes a dot to
                                    ' give [3.; deleting character 1 gives 3., and li_charcode 2
                                    ' points at the dot.
                                    li_charcode = li_charcode - 1
                                    端点 = True
                                    Exit While
                                Case Else
                                    Exit While
                            End Select
                        End While
                    Catch

                    End Try
                    数字互换格式设置子函数(lsRange, 端点, WFS.数字_123, li_charcode, "[1][2][3]→1.2.3.")
                ' Same scan; here the closing bracket becomes the ideographic comma 、, so [7] ends
                ' as 7、 with li_charcode 2 on the comma.
                Case WdFlySet.E_数字编号互换.主123顿号
                    li_charcode = 1
                    端点 = False
                    Try
                        While True
                            li_charcode = li_charcode + 1
                            Dim ss = Asc(lsRange.Characters(li_charcode).Text)
                            Select Case ss
                                Case 48 To 57

                                Case -24158, 32, 63, 9, -24156, -24159 '".?空格"Tab键 ［］
                                    lsRange.Characters(li_charcode).Text = "" : li_charcode = li_charcode - 1
                                Case 46, -23634 '. 点加 ，。
                                    If IsNumeric(lsRange.Characters(li_charcode + 1).Text) Then Exit While

                                    lsRange.Characters(li_charcode).Text = "" : li_charcode = li_charcode - 1
                                Case 41, -23639 ')全角右括号及 ）【中文字符】
                                    Exit While
                                Case 93, -24129 ']全角右方括号   【】
                                    lsRange.Characters(li_charcode).Text = "、"
                                    lsRange.Characters(1).Text = ""
                                    li_charcode = li_charcode - 1
                                    端点 = True
                                    Exit While
                                Case Else
                                    Exit While
                            End Select
                        End While
                    Catch

                    End Try
                    数字互换格式设置子函数(lsRange, 端点, WFS.数字_123, li_charcode, "[1][2][3]→1、2、3、")
                ' Same scan; the closing bracket becomes a full-width right parenthesis and the
                ' opening bracket is deleted, so the index again lands on the new suffix.
                Case WdFlySet.E_数字编号互换.单括号123
                    li_charcode = 1
                    端点 = False
                    Try
                        While True
                            li_charcode = li_charcode + 1
                            Dim ss = Asc(lsRange.Characters(li_charcode).Text)
                            Select Case ss
                                Case 48 To 57

                                Case -24158, 32, 63, 9, -24156, -24159 '".?空格"Tab键 ［］
                                    lsRange.Characters(li_charcode).Text = "" : li_charcode = li_charcode - 1
                                Case 46, -23634 '. 点加 ，。
                                    If IsNumeric(lsRange.Characters(li_charcode + 1).Text) Then Exit While

                                    lsRange.Characters(li_charcode).Text = "" : li_charcode = li_charcode - 1
                                Case 41, -23639 ')全角右括号及 ）【中文字符】
                                    Exit While
                                Case 93, -24129 ']全角右方括号   【】
                                    lsRange.Characters(li_charcode).Text = "）"
                                    lsRange.Characters(1).Text = ""
                                    li_charcode = li_charcode - 1
                                    端点 = True
                                    Exit While
                                Case Else
                                    Exit While
                            End Select
                        End While
                    Catch

                    End Try
                    数字互换格式设置子函数(lsRange, 端点, WFS.数字_单圆括号123, li_charcode, "[1][2][3]→1)2)3)")
                ' In this branch the opening bracket is replaced rather than deleted, so no
                ' character shifts and positions stay as scanned.
                Case WdFlySet.E_数字编号互换.双括号123
                    li_charcode = 1
                    端点 = False
                    Try
                        While True
                            li_charcode = li_charcode + 1
                            Dim ss = Asc(lsRange.Characters(li_charcode).Text)
                            Select Case ss
                                Case 48 To 57

                                Case -24158, 32, 63, 9, -24156, -24159 '".?空格"Tab键 ［］
                                    lsRange.Characters(li_charcode).Text = "" : li_charcode = li_charcode - 1
                                Case 46, -23634 '. 点加 ，。
                                    If IsNumeric(lsRange.Characters(li_charcode + 1).Text) Then Exit While

                                    lsRange.Characters(li_charcode).Text = "" : li_charcode = li_charcode - 1
                                Case 93, -24129 ']全角右方括号   【】
                                    lsRange.Characters(li_charcode).Text = ")"
                                    lsRange.Characters(1).Text = "("
                                    ' The index is decremented as in the other branches, so the
                                    ' helper call adds 1 back. For [12] the bracket is at 4,
                                    ' li_charcode becomes 3, and the helper receives 4, the
                                    ' position of the new ).
                                    li_charcode = li_charcode - 1
                                    端点 = True
                                    Exit While
                                Case 41, -23639 ')全角右括号及 ）【中文字符】
                                    Exit While
                                Case Else
                                    Exit While
                            End Select
                        End While
                    Catch

                    End Try
                    数字互换格式设置子函数(lsRange, 端点, WFS.数字_双圆括号123, li_charcode + 1, "[1][2][3]→(1)(2)(3)")
                ' Rebuilds the same bracketed style with plain brackets, dropping any spaces or
                ' trailing dots the scan removed from inside the marker.
                Case WdFlySet.E_数字编号互换.方括号123
                    li_charcode = 1
                    端点 = False
                    Try
                        While True
                            li_charcode = li_charcode + 1
                            Dim ss = Asc(lsRange.Characters(li_charcode).Text)
                            Select Case ss
                                Case 48 To 57

                                Case -24158, 32, 63, 9, -24156, -24159 '".?空格"Tab键 ［］
                                    lsRange.Characters(li_charcode).Text = "" : li_charcode = li_charcode - 1
                                Case 46, -23634 '. 点加 ，。
                                    If IsNumeric(lsRange.Characters(li_charcode + 1).Text) Then Exit While

                                    lsRange.Characters(li_charcode).Text = "" : li_charcode = li_charcode - 1
                                Case 93, -24129 ']全角右方括号   【】
                                    ' Trace for [1 2]: the scan first deletes the space, and the
                                    ' bracket is found at 4. Deleting it leaves [12 with
                                    ' li_charcode 3, and deleting character 1 leaves 12. Inserting
                                    ' [ before character 1 gives [12, whose character 3 is the
                                    ' last digit, so ] goes after it to form [12]. The helper then
                                    ' gets 4, the new ].
                                    lsRange.Characters(li_charcode).Text = ""
                                    li_charcode = li_charcode - 1
                                    lsRange.Characters(1).Text = ""
                                    lsRange.Characters(1).InsertBefore("[")
                                    lsRange.Characters(li_charcode).InsertAfter("]")

                                    端点 = True
                                    Exit While
                                Case 41, -23639 ')全角右括号及 ）【中文字符】
                                    Exit While
                                Case Else
                                    Exit While
                            End Select
                        End While
                    Catch

                    End Try
                    数字互换格式设置子函数(lsRange, 端点, WFS.数字_双方括号123, li_charcode + 1, "[1][2][3]→[1][2][3]")
                ' Turns one- or two-digit markers from [1] to [10] into single circled characters
                ' ①–⑩, replacing the whole bracketed marker with one character.
                Case WdFlySet.E_数字编号互换.圈字123
                    li_charcode = 1
                    端点 = False
                    Try
                        While True
                            li_charcode = li_charcode + 1
                            Dim ss = Asc(lsRange.Characters(li_charcode).Text)
                            Select Case ss
                                Case 48 To 57

                                Case -24158, 32, 63, 9, -24156, -24159 '".?空格"Tab键 ［］
                                    lsRange.Characters(li_charcode).Text = "" : li_charcode = li_charcode - 1
                                Case 46, -23634 '. 点加 ，。
                                    If IsNumeric(lsRange.Characters(li_charcode + 1).Text) Then Exit While

                                    lsRange.Characters(li_charcode).Text = "" : li_charcode = li_charcode - 1
                                Case 93, -24129 ']全角右方括号   【】
                                    ' The bracket's position gives the digit count: 3 means one
                                    ' digit and 4 means two. Anything past 4 has three or more
                                    ' digits and stops the scan before any edit.
                                    If li_charcode > 4 Then Exit While
                                    ' With two digits, only a first digit of 1 followed by 0
                                    ' passes, i.e. 10; markers from 11 up stop the scan. With one
                                    ' digit, character 3 is the bracket and not numeric, so only
                                    ' the ElseIf test applies, and it rejects an empty [] whose
                                    ' character 2 is the bracket itself.
                                    If IsNumeric(lsRange.Characters(2).Text) And IsNumeric(lsRange.Characters(3).Text) Then
                                        If CInt(lsRange.Characters(2).Text) > 1 Then
                                            Exit While
                                        ElseIf (CInt(lsRange.Characters(2).Text) = 1) And (CInt(lsRange.Characters(3).Text) > 0) Then
                                            Exit While
                                        End If
                                    ElseIf Not IsNumeric(lsRange.Characters(2).Text) Then
                                        Exit While
                                    End If

                                    ' The closing bracket is deleted before mapping, so for a
                                    ' one-digit marker character 3 is whatever followed the
                                    ' bracket. That is why character 3 is read as a second digit
                                    ' only when li_charcode shows a two-digit marker.
                                    lsRange.Characters(li_charcode).Text = ""

                                    ' Character 2 holds the first digit. Digits 2–9 become their
                                    ' circled form in place, while 1 needs the check for 10 below.
                                    Select Case lsRange.Characters(2).Text
                                        Case "1"
                                            ' Character 3 is read only for a two-digit marker. For
                                            ' [10] the 0 is removed and the 1 becomes ⑩; for [1]
                                            ' the If yields an empty string, and since li_charcode
                                            ' is 3, ① is written.
                                            Select Case If(li_charcode = 4, lsRange.Characters(3).Text, "")
                                                Case "0"
                                                    lsRange.Characters(3).Text = ""
                                                    lsRange.Characters(2).Text = "⑩"
                                                Case Else
                                                    If li_charcode = 3 Then
                                                        lsRange.Characters(2).Text = "①"
                                                    Else
                                                        Exit While
                                                    End If
                                            End Select
                                        Case "2"
                                            lsRange.Characters(2).Text = "②"
                                        Case "3"
                                            lsRange.Characters(2).Text = "③"
                                        Case "4"
                                            lsRange.Characters(2).Text = "④"
                                        Case "5"
                                            lsRange.Characters(2).Text = "⑤"
                                        Case "6"
                                            lsRange.Characters(2).Text = "⑥"
                                        Case "7"
                                            lsRange.Characters(2).Text = "⑦"
                                        Case "8"
                                            lsRange.Characters(2).Text = "⑧"
                                        Case "9"
                                            lsRange.Characters(2).Text = "⑨"
                                    End Select
                                    ' Deleting the opening bracket leaves the single circled
                                    ' character at position 1, so li_charcode is set to 1 rather
                                    ' than decremented. Example: [10] becomes [1 0 minus bracket,
                                    ' then [⑩, then ⑩.
                                    lsRange.Characters(1).Text = ""
                                    li_charcode = 1
                                    端点 = True
                                    Exit While
                                Case 41, -23639 ')全角右括号及 ）【中文字符】
                                    Exit While
                                Case Else
                                    Exit While
                            End Select
                        End While
                    Catch

                    End Try
                    数字互换格式设置子函数(lsRange, 端点, WFS.特殊字符_圈123, li_charcode, "[1][2][3]→①②③...⑩")
                ' Same approach as the circled branch, but it reaches up to 20 and uses the single
                ' parenthesised-number characters ⑴–⒇. The format constant passed afterwards is
                ' the same one the (1)(2)(3) branch uses.
                Case WdFlySet.E_数字编号互换.集成方括号123
                    li_charcode = 1
                    端点 = False
                    Try
                        While True
                            li_charcode = li_charcode + 1
                            Dim ss = Asc(lsRange.Characters(li_charcode).Text)
                            Select Case ss
                                Case 48 To 57

                                Case -24158, 32, 63, 9, -24156, -24159 '".?空格"Tab键 ［］
                                    lsRange.Characters(li_charcode).Text = "" : li_charcode = li_charcode - 1
                                Case 46, -23634 '. 点加 ，。
                                    If IsNumeric(lsRange.Characters(li_charcode + 1).Text) Then Exit While

                                    lsRange.Characters(li_charcode).Text = "" : li_charcode = li_charcode - 1
                                Case 93, -24129 ']全角右方括号   【】
                                    If li_charcode > 4 Then Exit While
                                    ' Two-digit markers pass only from 10 to 20: a first digit
                                    ' above 2 stops the scan, and so do 21–29. An empty [] is
                                    ' rejected by the ElseIf as before.
                                    If IsNumeric(lsRange.Characters(2).Text) And IsNumeric(lsRange.Characters(3).Text) Then
                                        If CInt(lsRange.Characters(2).Text) > 2 Then
                                            Exit While
                                        ElseIf (CInt(lsRange.Characters(2).Text) = 2) And (CInt(lsRange.Characters(3).Text) > 0) Then
                                            Exit While
                                        End If
                                    ElseIf Not IsNumeric(lsRange.Characters(2).Text) Then
                                        Exit While
                                    End If

                                    lsRange.Characters(li_charcode).Text = ""

                                    ' Example: for [15], the bracket at 4 is deleted giving [15.
                                    ' The second digit 5 selects ⒂ and is removed, giving [⒂.
                                    ' Deleting the opening bracket then leaves ⒂.
                                    Select Case lsRange.Characters(2).Text
                                        Case "1"
                                            ' With li_charcode 4, character 3 is always a digit,
                                            ' because the scan only passes digits up to the
                                            ' bracket. So Case Else is reached only by the
                                            ' one-digit marker [1].
                                            Select Case If(li_charcode = 4, lsRange.Characters(3).Text, "")
                                                Case "0"
                                                    lsRange.Characters(3).Text = ""
                                                    lsRange.Characters(2).Text = "⑽"
                                                Case "1"
                                                    lsRange.Characters(3).Text = ""
                                                    lsRange.Characters(2).Text = "⑾"
                                                Case "2"
                                                    lsRange.Characters(3).Text = ""
                                                    lsRange.Characters(2).Text = "⑿"
                                                Case "3"
                                                    lsRange.Characters(3).Text = ""
                                                    lsRange.Characters(2).Text = "⒀"
                                                Case "4"
                                                    lsRange.Characters(3).Text = ""
                                                    lsRange.Characters(2).Text = "⒁"
                                                Case "5"
                                                    lsRange.Characters(3).Text = ""
                                                    lsRange.Characters(2).Text = "⒂"
                                                Case "6"
                                                    lsRange.Characters(3).Text = ""
                                                    lsRange.Characters(2).Text = "⒃"
                                                Case "7"
                                                    lsRange.Characters(3).Text = ""
                                                    lsRange.Characters(2).Text = "⒄"
                                                Case "8"
                                                    lsRange.Characters(3).Text = ""
                                                    lsRange.Characters(2).Text = "⒅"
                                                Case "9"
                                                    lsRange.Characters(3).Text = ""
                                                    lsRange.Characters(2).Text = "⒆"
                                                Case Else
                                                    lsRange.Characters(2).Text = "⑴"
                                            End Select
                                        Case "2"
                                            ' For a first digit of 2, only 20 (⒇) or the single
                                            ' digit 2 (⑵) can arrive here, since 21–29 were
                                            ' rejected above.
                                            Select Case If(li_charcode = 4, lsRange.Characters(3).Text, "")
                                                Case "0"
                                                    lsRange.Characters(3).Text = ""
                                                    lsRange.Characters(2).Text = "⒇"
                                                Case Else
                                                    If li_charcode = 3 Then
                                                        lsRange.Characters(2).Text = "⑵"
                                                    Else
                                                        Exit While
                                                    End If
                                            End Select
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

                                    ' Removing the opening bracket leaves a single marker
                                    ' character, so the helper is given position 1.
                                    lsRange.Characters(1).Text = ""
                                    li_charcode = 1
                                    端点 = True
                                    Exit While
                                Case 41, -23639 ')全角右括号及 ）【中文字符】
                                    Exit While
                                Case Else
                                    Exit While
                            End Select
                        End While
                    Catch

                    End Try
                    数字互换格式设置子函数(lsRange, 端点, WFS.数字_双圆括号123, li_charcode, "[1][2][3]→⑴⑵⑶...⒇")
            End Select

        Catch ex As Exception
            ' Reports any exception from the branches or the helper to the shared controller.
            ' Edits already made to the range before the failure stay in the document.
            WFS.mController.Failed(ex)
        End Try
    End Sub


End Class
