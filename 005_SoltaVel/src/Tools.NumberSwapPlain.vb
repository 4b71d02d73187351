' Rewrites the leading Arabic number of a Word paragraph into one of several numbering styles,
' chosen by E_新数字编号, and then records the change. 主123 reads the range one character at a time. It
' steps over digits, deletes separators between the number and the text, and stops at the first
' other character. There it either inserts new punctuation or replaces the digits with an enclosed
' numeral. It then passes the new number's length to 数字互换格式设置子函数, which may restyle the range,
' highlights the number in pink and adds a row to the results list through WFS.mController. Both
' routines locate text through the shared Word selection in WFS.oWORD.
Imports Microsoft.Office.Interop.Word
Partial Public Class Tools
    ''' <summary>
    ''' When True, a converted paragraph also gets the target style's font and paragraph format.
    ''' When False, only the numbering text changes.
    ''' </summary>
    Private VS_数字编号互换同时使用格式 As Boolean
#Region "主123"
    '数字互换格式设置子函数
    Private Sub 数字互换格式设置子函数(ByVal lsRange As Microsoft.Office.Interop.Word.Range, ByVal 是否处理 As Boolean, ByVal 格式 As WdFlySet.Struct_自定义格式, ByVal 处理长度 As Integer, ByVal 转换方式 As String)
        ' Does nothing unless the caller actually rewrote the number, so paragraphs left as they
        ' were are neither restyled nor listed. 处理长度 is the character count of the new number
        ' including any added punctuation, and 转换方式 is the label shown in the list.
        If 是否处理 = True Then
            If VS_数字编号互换同时使用格式 = True Then
                With lsRange
                    ' The format is copied before SetRange narrows the range, so it covers the
                    ' whole range the caller passed in, not just the number.
                    .Font = 格式.Word_Font
                    .ParagraphFormat = 格式.Word_Paragraphs
                End With
            End If
            ' Narrows lsRange to the first 处理长度 characters of the selection's first paragraph. The
            ' highlight falls on the rewritten number only when the caller's range also starts
            ' there. For example, "（12）text" with length 4 covers "（12）".
            lsRange.SetRange(WFS.oWORD.Selection.Paragraphs.Item(1).Range.Start, WFS.oWORD.Selection.Paragraphs.Item(1).Range.Start + 处理长度)
            lsRange.HighlightColorIndex = WdColorIndex.wdPink
            ' Logs one row holding the page number of the selection's active end, the text just
            ' highlighted and the conversion label. The remaining arguments are passed as they
            ' stand.
            WFS.mController.排版ListView(WFS.Cout_PB, "数字编号互换", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, lsRange.Text, 转换方式, "", 111, WFS.Col_默认颜色)
        End If
    End Sub
    '主函数
    Private Sub 主123(ByVal lsRange As Microsoft.Office.Interop.Word.Range)
        ' An exception outside the per-case scanning loops ends the whole conversion with a
        ' critical, system-modal message box.
        Try
            ' Values -1 to 6 each pick one target style, and any other value leaves the range
            ' unchanged. Every case runs the same scan and differs only in what it does at the
            ' first character after the number.
            Select Case E_新数字编号
                Case -1
                    '判断段落前是否有数字,有则保留—格式为阿拉伯数字加空格
                    Dim i As Integer = 1
                    Dim lsAsc As Integer
                    Dim 是否处理 As Boolean = False
                    ' Exceptions inside the scan are swallowed, for instance when the index runs
                    ' past the range's characters. The formatting call below still runs with
                    ' whatever 是否处理 had reached.
                    Try
                        ' When a character is deleted, i is decremented so the next pass reads the
                        ' character that slid into the same position. The loop ends only through
                        ' Exit Do or an exception.
                        Do
                            i = i + 1
                            lsAsc = Asc(lsRange.Characters.Item(i).Text)
                            Select Case lsAsc
                                ' Digits 0 to 9 (48 to 57) and the other listed code are stepped
                                ' over as part of the number.
                                Case 48 To 57, &HFFFFA1A2
                                ' Spaces, tabs, question marks and the other listed codes found
                                ' between the number and the text are deleted, so the new separator
                                ' sits right after the digits.
                                Case &H20, &H3F, &H9, &HFFFFA1A4, &HFFFFA1A1
                                    lsRange.Characters(i).Text = "" : i = i - 1
                                ' A full stop followed by a digit marks multi-level numbering such
                                ' as "1.2", which is left alone. A full stop followed by anything
                                ' else is deleted like a separator, so "3. text" loses its full
                                ' stop before the new punctuation is added.
                                Case &H2E, &HFFFFA3AE
                                    If IsNumeric(lsRange.Characters.Item(i + 1).Text) = True Then
                                        Exit Do
                                    Else
                                        lsRange.Characters(i).Text = "" : i = i - 1
                                    End If
                                ' A closing parenthesis means the number already has a bracket, so
                                ' the scan stops and 是否处理 stays False.
                                Case &H29, &HFFFFA3A9
                                    Exit Do
                                ' Position i now holds the first character of the text, so the
                                ' number occupies positions 1 to i-1. Inserting one character
                                ' before position i makes the new number i characters long. For
                                ' "12 text" the space is deleted and i stops at 3 on "t", giving
                                ' "12 text" with a highlight length of 3.
                                Case Else
                                    lsRange.Characters(i).InsertBefore(" ")
                                    是否处理 = True
                                    Exit Do
                            End Select
                        Loop
                    Catch
                    End Try
                    数字互换格式设置子函数(lsRange, 是否处理, WFS.数字_123, i, "123→123")
                ' The scan is the same as in case -1; only the inserted separator differs, here a
                ' full stop. The WFS.数字_123 format and the highlight length of i are also the
                ' same.
                Case 0
                    Dim i As Integer = 1
                    Dim lsAsc As Integer
                    Dim 是否处理 As Boolean = False
                    Try
                        Do
                            i = i + 1
                            lsAsc = Asc(lsRange.Characters.Item(i).Text)
                            Select Case lsAsc
                                Case 48 To 57, &HFFFFA1A2
                                Case &H20, &H3F, &H9, &HFFFFA1A4, &HFFFFA1A1
                                    lsRange.Characters(i).Text = "" : i = i - 1
                                Case &H2E, &HFFFFA3AE
                                    If IsNumeric(lsRange.Characters.Item(i + 1).Text) = True Then
                                        Exit Do
                                    Else
                                        lsRange.Characters(i).Text = "" : i = i - 1
                                    End If
                                Case &H29, &HFFFFA3A9
                                    Exit Do
                                Case Else
                                    lsRange.Characters(i).InsertBefore(".")
                                    是否处理 = True
                                    Exit Do
                            End Select
                        Loop
                    Catch
                    End Try
                    数字互换格式设置子函数(lsRange, 是否处理, WFS.数字_123, i, "123→1.2.3.")
                ' Inserts "、" after the digits. The result is i characters long, as in the cases
                ' above.
                Case 1
                    Dim i As Integer = 1
                    Dim lsAsc As Integer
                    Dim 是否处理 As Boolean = False
                    Try
                        Do
                            i = i + 1
                            lsAsc = Asc(lsRange.Characters.Item(i).Text)
                            Select Case lsAsc
                                Case 48 To 57, &HFFFFA1A2
                                Case &H20, &H3F, &H9, &HFFFFA1A4, &HFFFFA1A1
                                    lsRange.Characters(i).Text = "" : i = i - 1
                                Case &H2E, &HFFFFA3AE
                                    If IsNumeric(lsRange.Characters.Item(i + 1).Text) = True Then
                                        Exit Do
                                    Else
                                        lsRange.Characters(i).Text = "" : i = i - 1
                                    End If
                                Case &H29, &HFFFFA3A9
                                    Exit Do
                                Case Else
                                    lsRange.Characters(i).InsertBefore("、")
                                    是否处理 = True
                                    Exit Do
                            End Select
                        Loop
                    Catch
                    End Try
                    数字互换格式设置子函数(lsRange, 是否处理, WFS.数字_123, i, "123→1、2、3、")
                ' Inserts a full-width closing parenthesis after the digits and uses the
                ' single-parenthesis format WFS.数字_单圆括号123.
                Case 2
                    Dim i As Integer = 1
                    Dim lsAsc As Integer
                    Dim 是否处理 As Boolean = False
                    Try
                        Do
                            i = i + 1
                            lsAsc = Asc(lsRange.Characters.Item(i).Text)
                            Select Case lsAsc
                                Case 48 To 57, &HFFFFA1A2
                                Case &H20, &H3F, &H9, &HFFFFA1A4, &HFFFFA1A1
                                    lsRange.Characters(i).Text = "" : i = i - 1
                                Case &H2E, &HFFFFA3AE
                                    If IsNumeric(lsRange.Characters.Item(i + 1).Text) = True Then
                                        Exit Do
                                    Else
                                        lsRange.Characters(i).Text = "" : i = i - 1
                                    End If
                                Case &H29, &HFFFFA3A9
                                    Exit Do
                                Case Else
                                    lsRange.Characters(i).InsertBefore("）")
                                    是否处理 = True
                                    Exit Do
                            End Select
                        Loop
                    Catch
                    End Try
                    数字互换格式设置子函数(lsRange, 是否处理, WFS.数字_单圆括号123, i, "123→1)2)3)")
                Case 3
                    Dim i As Integer = 1
                    Dim lsAsc As Integer
                    Dim 是否处理 As Boolean = False
                    Try
                        Do
                            i = i + 1
                            lsAsc = Asc(lsRange.Characters.Item(i).Text)
                            Select Case lsAsc
                                Case 48 To 57, &HFFFFA1A2
                                Case &H20, &H3F, &H9, &HFFFFA1A4, &HFFFFA1A1
                                    lsRange.Characters(i).Text = "" : i = i - 1
                                Case &H2E, &HFFFFA3AE
                                    If IsNumeric(lsRange.Characters.Item(i + 1).Text) = True Then
                                        Exit Do
                                    Else
                                        lsRange.Characters(i).Text = "" : i = i - 1
                                    End If
                                Case &H29, &HFFFFA3A9
                                    Exit Do
                                Case Else
                                    ' Inserting the opening bracket at position 1 shifts
                                    ' everything right by one. Characters(i) then points at the
                                    ' last digit instead of the text, so InsertAfter puts the
                                    ' closing bracket straight after the number. The result is i+1
                                    ' characters long: "12 text" stops at i = 3 and becomes
                                    ' "（12）text", of length 4.
                                    lsRange.Characters.Item(1).InsertBefore("（")
                                    lsRange.Characters(i).InsertAfter("）")
                                    是否处理 = True
                                    Exit Do
                            End Select
                        Loop
                    Catch
                    End Try
                    数字互换格式设置子函数(lsRange, 是否处理, WFS.数字_双圆括号123, i + 1, "123→(1)(2)(3)")
                Case 4
                    Dim i As Integer = 1
                    Dim lsAsc As Integer
                    Dim 是否处理 As Boolean = False
                    Try
                        Do
                            i = i + 1
                            lsAsc = Asc(lsRange.Characters.Item(i).Text)
                            Select Case lsAsc
                                Case 48 To 57, &HFFFFA1A2
                                Case &H20, &H3F, &H9, &HFFFFA1A4, &HFFFFA1A1
                                    lsRange.Characters(i).Text = "" : i = i - 1
                                Case &H2E, &HFFFFA3AE
                                    If IsNumeric(lsRange.Characters.Item(i + 1).Text) = True Then
                                        Exit Do
                                    Else
                                        lsRange.Characters(i).Text = "" : i = i - 1
                                    End If
                                Case &H29, &HFFFFA3A9
                                    Exit Do
                                Case Else
                                    ' Same bracket placement as case 3, with square brackets. The
                                    ' i+1 length passed below again counts both brackets.
                                    lsRange.Characters.Item(1).InsertBefore("[")
                                    lsRange.Characters(i).InsertAfter("]")
                                    是否处理 = True
                                    Exit Do
                            End Select
                        Loop
                    Catch
                    End Try
                    数字互换格式设置子函数(lsRange, 是否处理, WFS.数字_双方括号123, i + 1, "123→[1][2][3]")
                Case 5
                    Dim i As Integer = 1
                    Dim lsAsc As Integer
                    Dim 是否处理 As Boolean = False
                    Try
                        Do
                            i = i + 1
                            lsAsc = Asc(lsRange.Characters.Item(i).Text)
                            Select Case lsAsc
                                Case 48 To 57, &HFFFFA1A2
                                Case &H20, &H3F, &H9, &HFFFFA1A4, &HFFFFA1A1
                                    lsRange.Characters(i).Text = "" : i = i - 1
                                Case &H2E, &HFFFFA3AE
                                    If IsNumeric(lsRange.Characters.Item(i + 1).Text) = True Then
                                        Exit Do
                                    Else
                                        lsRange.Characters(i).Text = "" : i = i - 1
                                    End If
                                Case &H29, &HFFFFA3A9
                                    Exit Do
                                Case Else
                                    ' Only 1 to 10 can become circled numerals here. "10" becomes
                                    ' ⑩ by deleting the 0 and replacing the 1. A "1" followed by a
                                    ' non-digit becomes ①. Any other "1x" number (11 to 19) exits
                                    ' without processing.
                                    If lsRange.Characters.Item(1).Text = "1" Then
                                        If lsRange.Characters.Item(2).Text = "0" Then
                                            lsRange.Characters(2).Text = ""
                                            lsRange.Characters(1).Text = "⑩"
                                        ElseIf IsNumeric(lsRange.Characters.Item(2).Text) = False Then
                                            lsRange.Characters(1).Text = "①"
                                        Else
                                            Exit Do
                                        End If
                                    End If
                                    ' After ⑩ or ①, position 2 holds the text, so this check stops
                                    ' only two-digit numbers that start with 2 to 9, such as "25".
                                    If IsNumeric(lsRange.Characters.Item(1).Text) AndAlso IsNumeric(lsRange.Characters.Item(2).Text) Then Exit Do
                                    ' Each single digit from 2 to 9 is swapped in place, and at
                                    ' most one of these tests matches. The enclosed numeral is one
                                    ' character, which is why the formatting call passes a length
                                    ' of 1.
                                    If lsRange.Characters.Item(1).Text = "2" Then lsRange.Characters(1).Text = "②"
                                    If lsRange.Characters.Item(1).Text = "3" Then lsRange.Characters(1).Text = "③"
                                    If lsRange.Characters.Item(1).Text = "4" Then lsRange.Characters(1).Text = "④"
                                    If lsRange.Characters.Item(1).Text = "5" Then lsRange.Characters(1).Text = "⑤"
                                    If lsRange.Characters.Item(1).Text = "6" Then lsRange.Characters(1).Text = "⑥"
                                    If lsRange.Characters.Item(1).Text = "7" Then lsRange.Characters(1).Text = "⑦"
                                    If lsRange.Characters.Item(1).Text = "8" Then lsRange.Characters(1).Text = "⑧"
                                    If lsRange.Characters.Item(1).Text = "9" Then lsRange.Characters(1).Text = "⑨"

                                    是否处理 = True
                                    Exit Do
                            End Select
                        Loop
                    Catch
                    End Try
                    数字互换格式设置子函数(lsRange, 是否处理, WFS.特殊字符_圈123, 1, "123→①②③...⑩")
                Case 6
                    Dim i As Integer = 1
                    Dim lsAsc As Integer
                    Dim 是否处理 As Boolean = False
                    Try
                        Do
                            i = i + 1
                            lsAsc = Asc(lsRange.Characters.Item(i).Text)
                            Select Case lsAsc
                                Case 48 To 57, &HFFFFA1A2
                                Case &H20, &H3F, &H9, &HFFFFA1A4, &HFFFFA1A1
                                    lsRange.Characters(i).Text = "" : i = i - 1
                                Case &H2E, &HFFFFA3AE
                                    If IsNumeric(lsRange.Characters.Item(i + 1).Text) = True Then
                                        Exit Do
                                    Else
                                        lsRange.Characters(i).Text = "" : i = i - 1
                                    End If
                                Case &H29, &HFFFFA3A9
                                    Exit Do
                                Case Else
                                    ' The number occupies positions 1 to i-1. So i > 4 means four
                                    ' or more characters come before the text, and i = 4 with a
                                    ' digit at position 3 means three digits; both are left alone.
                                    ' "123 text" stops here.
                                    If i > 4 OrElse (i > 3 AndAlso IsNumeric(lsRange.Characters.Item(3).Text)) Then Exit Do
                                    ' Among two-digit numbers only 10 to 20 go on. A first digit
                                    ' above 2 (30 and up), or a 2 followed by a non-zero digit (21
                                    ' to 29), exits. A first character that is not a digit also
                                    ' exits.
                                    If IsNumeric(lsRange.Characters.Item(1).Text) And IsNumeric(lsRange.Characters.Item(2).Text) Then
                                        If CInt(lsRange.Characters.Item(1).Text) > 2 Then
                                            Exit Do
                                        ElseIf CInt(lsRange.Characters.Item(1).Text) = 2 And CInt(lsRange.Characters.Item(2).Text) > 0 Then
                                            Exit Do
                                        End If
                                    Else
                                        If IsNumeric(lsRange.Characters.Item(1).Text) = False Then Exit Do
                                    End If

                                    ' The parenthesized numerals ⑴ to ⒇ are single characters, so
                                    ' a two-digit number is merged by clearing its second digit
                                    ' first. For "15 text", position 2 is cleared and "1" becomes
                                    ' ⒂, leaving a one-character number that is highlighted with
                                    ' length 1.
                                    Select Case lsRange.Characters.Item(1).Text
                                        Case "1"
                                            Select Case lsRange.Characters.Item(2).Text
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
                                                ' A "1" followed by a non-digit is the number one on
                                                ' its own.
                                                Case Else
                                                    lsRange.Characters(1).Text = "⑴"
                                            End Select
                                        Case "2"
                                            ' "20" becomes ⒇ through the same merge, and a "2"
                                            ' followed by a non-digit becomes ⑵.
                                            If lsRange.Characters.Item(2).Text = "0" Then
                                                lsRange.Characters(2).Text = ""
                                                lsRange.Characters(1).Text = "⒇"
                                            ElseIf IsNumeric(lsRange.Characters.Item(2).Text) = False Then
                                                lsRange.Characters(1).Text = "⑵"
                                            Else
                                                Exit Do
                                            End If
                                        ' 3 to 9 can only reach this point as single digits,
                                        ' because two-digit numbers starting with 3 or higher
                                        ' exited above.
                                        Case "3" : lsRange.Characters(1).Text = "⑶"
                                        Case "4" : lsRange.Characters(1).Text = "⑷"
                                        Case "5" : lsRange.Characters(1).Text = "⑸"
                                        Case "6" : lsRange.Characters(1).Text = "⑹"
                                        Case "7" : lsRange.Characters(1).Text = "⑺"
                                        Case "8" : lsRange.Characters(1).Text = "⑻"
                                        Case "9" : lsRange.Characters(1).Text = "⑼"
                                    End Select

                                    是否处理 = True
                                    Exit Do
                            End Select
                        Loop
                    Catch
                    End Try
                    数字互换格式设置子函数(lsRange, 是否处理, WFS.数字_双圆括号123, 1, "123→⑴⑵⑶...⒇")
            End Select
        Catch ex As Exception
            ' The failure notice is added after the exception text, and the routine then returns.
            ' Any edits made to the range before the failure stay in the document.
            MsgBox(ex.Message + vbLf + "，数字编号互换失败！", MsgBoxStyle.SystemModal + MsgBoxStyle.Critical)

        End Try


    End Sub
#End Region

End Class
