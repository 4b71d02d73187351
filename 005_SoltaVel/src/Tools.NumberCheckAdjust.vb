' Checks the numeric outline number at the start of a Word paragraph range, such as 2.3 or 2.3.1,
' for format and sequence problems, and highlights and lists any suspect number. PX111_数字编号检查调整
' walks the characters after a skipped prefix and counts separators to find the depth. It rejects
' letters, symbols or long digit runs stuck to the number, then splits the number into parts and
' compares it with the value expected after the previous number of the same depth. That previous
' number is kept in the shared WFS.数字_2Ji, 数字_3Ji and 数字_4Ji state and is overwritten after each
' comparison, so paragraphs have to be passed in document order for the expectations to hold.
' 子函数_有次关键字时返回编号长度 separately measures how far a keyword lies from a start position, not counting
' blanks.
Imports Microsoft.Office.Interop.Word
Imports WdFlySet

Partial Public Class Tools
    ''' <summary>
    ''' Counts the characters from just after 起点 up to the first one found in 次关键字, then subtracts
    ''' the spaces and tabs met on the way. Example: 起点 = 2, a space at position 4 and the keyword
    ''' at position 6 give (6 − 2) − 1 = 3. The scan stops at position WFS.C_章与节.分隔符间隔长度_4j, and if
    ''' no keyword is met, k stays 0. Any exception, such as reading a position past the end of the
    ''' range, returns 0.
    ''' </summary>
    Private Function 子函数_有次关键字时返回编号长度(lsRange As Range, 起点 As Integer, 次关键字 As String) As Integer
        Dim i, j, k As Integer
        Try
            j = 0
            k = 0
            For i = 起点 + 1 To WFS.C_章与节.分隔符间隔长度_4j
                If InStr(次关键字, lsRange.Characters(i).Text) > 0 Then
                    k = i
                    Exit For
                ElseIf InStr(WFS.KeyWords.Str_空格和制表符, lsRange.Characters(i).Text) > 0 Then
                    j = j + 1
                End If
            Next
            Return ((k - 起点) - j)
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Checks one numbered paragraph. It returns False when the text right after the number makes
    ''' the number unusable (a glued letter or symbol, or an overlong digit run) or when an
    ''' exception occurs. Otherwise it returns True, even when a sequence warning was raised. 序号长度
    ''' is the count of leading characters to skip, and 长度 is the last character position scanned.
    ''' </summary>
    Private Function PX111_数字编号检查调整(全文检查 As Boolean, lsRange As Range, 序号长度 As Integer, 长度 As Integer, 数字开头编号 As Boolean) As Boolean
        '功能：进行一序号编号的检查
        Dim i, j, k, 段落, 当前序号(4) As Integer
        Dim 自定义编号, 新行编号 As String
        Dim YX(4) As String
        With lsRange
            Try
                Dim 双编号 As Boolean = False
                段落 = 1
                序号长度 += 1
                ' 段落 ends as one more than the separators met after the prefix, and it selects the
                ' depth case below: 1 is checked as a.b, 2 as a.b.c, 3 as a.b.c.d.
                For i = 序号长度 To 长度   '  跳过编号部分，检查序号后面第一个字符是不是数字
                    If .Characters(i).Text = WFS.C_章与节.分隔符1 _
                        Or .Characters(i).Text = WFS.C_章与节.分隔符2 Then
                        '2级编号以上遇到点和顿号计数器加1
                        段落 += 1
                        Continue For '如29.1中的点 或 1.1-1.中的第二个短横
                    ElseIf Not IsNumeric(.Characters(i).Text) Then
                        '如果编号后面的第一个不是数字，标为检查颜色
                        If 段落 = 1 Then '第一级编号时
                            '1.结尾是非数字，显示错误信息
                            If InStr(WFS.KeyWords.Str_字母数字符号 & WFS.KeyWords.Str_数学运算符号 & WFS.KeyWords.Str_常用单位符号, .Characters(i).Text) > 0 Then
                                标识提示(lsRange, i, 0, WdColorIndex.wdPink)
                                ' At the first level, a letter, math operator or unit symbol glued
                                ' to the number is marked at position i and reported. The listed
                                ' text is the first 15 characters of the range, with tabs turned
                                ' to spaces.
                                WFS.mController.排版ListView(WFS.Cout_PB, "{异常}",
                                             .Information(WdInformation.wdActiveEndPageNumber).ToString,
                                             Left(Replace(.Text, ChrW(9), " "), 15),
                                             "编号和后面的数字或字母请用空格或点分开！", "", 1, WFS.Col_未处理颜色)
                                ' The paragraph list gets the same entry only when the
                                ' error-report option is on. This pattern repeats for every
                                ' message in this method.
                                If WFS.Chk_生成纠错报告 Then WFS.mController.段落ListView(WFS.Cout_Par, "{异常}",
                                 .Information(WdInformation.wdActiveEndPageNumber).ToString,
                                             Left(Replace(.Text, ChrW(9), " "), 15),
                                             "编号和后面的数字或字母请用空格或点分开！", "1", WFS.Col_未处理颜色)
                                Return False
                            End If
                            '2.结尾是连续数字,一般情况下列入正文，编号中的最后位数必须为小于10的数字
                            If (i - 序号长度) >= 2 Then
                                ' Reached when at least two digits sit between the prefix and this
                                ' character. A Chinese measure word after them means the digits
                                ' are a quantity, so the paragraph goes to the general 123
                                ' numbering check and counts as passed. Any other character marks
                                ' the number as too long.
                                If InStr(WFS.KeyWords.Str_常用中文量词, .Characters(i).Text) > 0 Then
                                    P_一般编号检查(lsRange, WFS.数字_123, WFS.C_编号检查.编号检查_数字_123, 0, 序号长度 - 3)
                                    Return True
                                Else
                                    标识提示(lsRange, 1, 0, WdColorIndex.wdPink)
                                    WFS.mController.排版ListView(WFS.Cout_PB, "{异常}",
                                             .Information(WdInformation.wdActiveEndPageNumber).ToString,
                                             Left(Replace(.Text, ChrW(9), " "), 15),
                                             "编号后面的数字太长，请手工确认！", "", 1, WFS.Col_未处理颜色)
                                    If WFS.Chk_生成纠错报告 Then WFS.mController.段落ListView(WFS.Cout_Par, "{异常}",
                                             .Information(WdInformation.wdActiveEndPageNumber).ToString,
                                             Left(Replace(.Text, ChrW(9), " "), 15),
                                             "编号后面的数字太长，请手工确认！", "1", WFS.Col_未处理颜色)
                                    Return False
                                End If
                            End If
                        End If
                        '-----------第二个字符需要写入作为比较，编号正常，检查编码顺序----------------------------
                        新行编号 = String.Empty
                        '计算第一级文本序号
                        lsRange.SetRange(.Characters.First.Start, .Characters(i - 1).End)
                        自定义编号 = lsRange.Text '读取编号并将顿号替换为点号
                        自定义编号 = Replace(自定义编号, WFS.C_章与节.分隔符2, WFS.C_章与节.分隔符1)
                        '分解2级以上编号  到 YX(2)
                        YX = 自定义编号.Split(WFS.C_章与节.分隔符1)
                        k = UBound(YX)
                        ' Parts that are not numeric leave their slot at 0.
                        For j = 0 To UBound(YX)
                            If IsNumeric(YX(j)) Then
                                当前序号(j) = CInt(YX(j))
                            End If
                        Next
                        ' SetRange above has narrowed lsRange itself to the number, so the
                        ' highlighting, page number and listed text from here on refer to the
                        ' number only.
                        If 数字开头编号 Then
                            Select Case 段落
                                Case 1
                                    ' The comparison is skipped while the stored two-level number
                                    ' is all zero, which is the state before the first two-part
                                    ' number is seen. The state is still stored below.
                                    If Not (WFS.数字_2Ji.Int_当前编号 = 0 And WFS.数字_2Ji.Int_当前编号2 = 0) Then
                                        '第二条，当前编号为0，新行编号应该为1
                                        If 当前序号(0) = WFS.数字_2Ji.Int_当前编号 Then
                                            新行编号 = 当前序号(0) & WFS.C_章与节.分隔符1 & (WFS.数字_2Ji.Int_当前编号2 + 1)
                                        Else
                                            '不相等时重新开始 1
                                            新行编号 = 当前序号(0) & WFS.C_章与节.分隔符1 & "1"
                                        End If
                                        ' Example with previous 2.3: the expected value is 2.4, so
                                        ' 2.5 is flagged with the message 编号可能 = 2.4. 3.1 equals
                                        ' its expected value of 3.1 and passes. 2.1 differs from
                                        ' 2.4 but ends in .1, so it is taken as a restart and not
                                        ' flagged.
                                        If 自定义编号 <> 新行编号 Then
                                            If Right(自定义编号, 2) <> ".1" Then
                                                lsRange.HighlightColorIndex = WdColorIndex.wdPink
                                                WFS.mController.排版ListView(WFS.Cout_PB, "1.1", .Information(WdInformation.wdActiveEndPageNumber).ToString,
                                                                             Left(Replace(.Text, ChrW(9), " "), 15),
                                                                             "编号可能 = " & 新行编号, "", 4, WFS.数字_2Ji.Color_颜色)
                                                If WFS.Chk_生成纠错报告 Then WFS.mController.段落ListView(WFS.Cout_Par, "1.1",
                                                                 .Information(WdInformation.wdActiveEndPageNumber).ToString,
                                                                             Left(Replace(.Text, ChrW(9), " "), 15),
                                                                             "编号可能 = " & 新行编号, "4", WFS.数字_2Ji.Color_颜色)
                                            End If
                                        End If
                                    End If
                                    '重新设定前一编号用于检查下一编号
                                    WFS.数字_2Ji.Int_当前编号 = 当前序号(0)
                                    WFS.数字_2Ji.Int_当前编号2 = 当前序号(1)
                                    ' Records the latest two-level number so that the three-level
                                    ' case can test whether a number's prefix belongs to it.
                                    WFS.数字_2Ji.Str_当前编号 = 当前序号(0) & "." & 当前序号(1)
                                Case 2
                                    If Not (WFS.数字_3Ji.Int_当前编号 = 0 And WFS.数字_3Ji.Int_当前编号2 = 0 And WFS.数字_3Ji.Int_当前编号3 = 0) Then
                                        ' Example with previous 2.3.4: 2.3.x expects 2.3.5, 2.5.x
                                        ' expects 2.4.1, and any other first part expects (2 +
                                        ' 1).1.1, which is 3.1.1.
                                        If 当前序号(0) = WFS.数字_3Ji.Int_当前编号 Then
                                            If 当前序号(1) = WFS.数字_3Ji.Int_当前编号2 Then
                                                新行编号 = 当前序号(0) & WFS.C_章与节.分隔符1 & 当前序号(1) & WFS.C_章与节.分隔符1 & (WFS.数字_3Ji.Int_当前编号3 + 1)
                                            Else
                                                新行编号 = 当前序号(0) & WFS.C_章与节.分隔符1 & (WFS.数字_3Ji.Int_当前编号2 + 1) & WFS.C_章与节.分隔符1 & "1"
                                            End If
                                        Else
                                            新行编号 = (WFS.数字_3Ji.Int_当前编号 + 1) & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1"
                                        End If
                                        If 自定义编号 <> 新行编号 Then
                                            ' Left with InStrRev − 1 takes everything before the
                                            ' last dot. When that prefix differs from the last
                                            ' two-level number (for example 4.3.2 after heading
                                            ' 4.2), the suggestion is that heading plus .1, which
                                            ' is 4.2.1. The stored heading then moves to 4.3, so
                                            ' later 4.3.x numbers are compared with 4.3. If the
                                            ' number has no dot, Left gets −1 and throws.
                                            If (Left(自定义编号, InStrRev(自定义编号, ".") - 1) <> WFS.数字_2Ji.Str_当前编号) And WFS.数字_2Ji.Str_当前编号.Length > 1 Then
                                                lsRange.HighlightColorIndex = WdColorIndex.wdPink
                                                WFS.mController.排版ListView(WFS.Cout_PB, "1.1.1", .Information(WdInformation.wdActiveEndPageNumber).ToString,
                                                                             Left(Replace(.Text, ChrW(9), " "), 15),
                                                                             "编号可能 = " & WFS.数字_2Ji.Str_当前编号 & ".1", "", 4, WFS.数字_3Ji.Color_颜色)
                                                If WFS.Chk_生成纠错报告 Then WFS.mController.段落ListView(WFS.Cout_Par, "1.1.1", .Information(WdInformation.wdActiveEndPageNumber).ToString,
                                                                             Left(Replace(.Text, ChrW(9), " "), 15),
                                                                             "编号可能 = " & WFS.数字_2Ji.Str_当前编号 & ".1", "4", WFS.数字_3Ji.Color_颜色)
                                                WFS.数字_2Ji.Str_当前编号 = 当前序号(0) & "." & 当前序号(1)
                                            ElseIf Right(自定义编号, 2) <> ".1" Then
                                                ' When the prefix matches, only a number that does
                                                ' not end in .1 is reported, with the computed
                                                ' expectation. A number ending in .1 is accepted as
                                                ' a restart.
                                                lsRange.HighlightColorIndex = WdColorIndex.wdPink
                                                WFS.mController.排版ListView(WFS.Cout_PB, "1.1.1", .Information(WdInformation.wdActiveEndPageNumber).ToString,
                                                           Left(Replace(.Text, ChrW(9), " "), 15),
                                                           "编号可能 = " & 新行编号, "", 4, WFS.数字_3Ji.Color_颜色)
                                                If WFS.Chk_生成纠错报告 Then WFS.mController.段落ListView(WFS.Cout_Par, "1.1.1", .Information(WdInformation.wdActiveEndPageNumber).ToString,
                                                           Left(Replace(.Text, ChrW(9), " "), 15),
                                                           "编号可能 = " & 新行编号, "4", WFS.数字_3Ji.Color_颜色)
                                            End If
                                        End If
                                    End If
                                    ' Stores this three-level number for comparison with the next
                                    ' one at the same depth.
                                    WFS.数字_3Ji.Int_当前编号 = 当前序号(0)
                                    WFS.数字_3Ji.Int_当前编号2 = 当前序号(1)
                                    WFS.数字_3Ji.Int_当前编号3 = 当前序号(2)
                                    WFS.数字_3Ji.Str_当前编号 = 当前序号(0) & "." & 当前序号(1) & "." & 当前序号(2)
                                Case 3
                                    If Not (WFS.数字_4Ji.Int_当前编号 = 0 And WFS.数字_4Ji.Int_当前编号2 = 0 And WFS.数字_4Ji.Int_当前编号3 = 0 And WFS.数字_4Ji.Int_当前编号4 = 0) Then
                                        ' Same rule one level deeper. Whichever part first differs
                                        ' from the stored number gets the stored value + 1, and
                                        ' every part after it restarts at 1.
                                        If 当前序号(0) = WFS.数字_4Ji.Int_当前编号 Then
                                            If 当前序号(1) = WFS.数字_4Ji.Int_当前编号2 Then
                                                If 当前序号(2) = WFS.数字_4Ji.Int_当前编号3 Then
                                                    新行编号 = 当前序号(0) & WFS.C_章与节.分隔符1 & 当前序号(1) & WFS.C_章与节.分隔符1 & 当前序号(2) & WFS.C_章与节.分隔符1 & (WFS.数字_4Ji.Int_当前编号4 + 1)
                                                Else
                                                    新行编号 = 当前序号(0) & WFS.C_章与节.分隔符1 & 当前序号(1) & WFS.C_章与节.分隔符1 & (WFS.数字_4Ji.Int_当前编号3 + 1) & WFS.C_章与节.分隔符1 & "1"
                                                End If
                                            Else
                                                新行编号 = 当前序号(0) & WFS.C_章与节.分隔符1 & (WFS.数字_4Ji.Int_当前编号2 + 1) & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1"
                                            End If
                                        Else
                                            新行编号 = (WFS.数字_4Ji.Int_当前编号 + 1) & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1"
                                        End If
                                    End If
                                    ' This comparison runs even when the stored four-level number
                                    ' is all zero. In that case 新行编号 is empty, so only the prefix
                                    ' test against 数字_3Ji can report, because the ElseIf requires
                                    ' a non-empty expectation.
                                    If 自定义编号 <> 新行编号 Then
                                        If (Left(自定义编号, InStrRev(自定义编号, ".") - 1) <> WFS.数字_3Ji.Str_当前编号) And WFS.数字_3Ji.Str_当前编号.Length > 1 Then
                                            lsRange.HighlightColorIndex = WdColorIndex.wdPink
                                            WFS.mController.排版ListView(WFS.Cout_PB, "1.1.1", .Information(WdInformation.wdActiveEndPageNumber).ToString,
                                                                          Left(Replace(.Text, ChrW(9), " "), 15),
                                                                          "编号可能 = " & WFS.数字_3Ji.Str_当前编号 & ".1", "", 4, WFS.数字_4Ji.Color_颜色)
                                            If WFS.Chk_生成纠错报告 Then WFS.mController.段落ListView(WFS.Cout_Par, "1.1.1", .Information(WdInformation.wdActiveEndPageNumber).ToString,
                                                                          Left(Replace(.Text, ChrW(9), " "), 15),
                                                                          "编号可能 = " & WFS.数字_3Ji.Str_当前编号 & ".1", "4", WFS.数字_4Ji.Color_颜色)
                                            WFS.数字_3Ji.Str_当前编号 = 当前序号(0) & "." & 当前序号(1) & "." & 当前序号(2)
                                        ElseIf 新行编号 <> String.Empty AndAlso Right(自定义编号, 2) <> ".1" Then
                                            lsRange.HighlightColorIndex = WdColorIndex.wdPink
                                            WFS.mController.排版ListView(WFS.Cout_PB, "1.1.1.1", .Information(WdInformation.wdActiveEndPageNumber).ToString,
                                                                       Left(Replace(.Text, ChrW(9), " "), 15),
                                                                       "编号可能 = " & 新行编号, "", 4, WFS.数字_4Ji.Color_颜色)
                                            If WFS.Chk_生成纠错报告 Then WFS.mController.段落ListView(WFS.Cout_Par, "1.1.1.1", .Information(WdInformation.wdActiveEndPageNumber).ToString,
                                                                       Left(Replace(.Text, ChrW(9), " "), 15),
                                                                       "编号可能 = " & 新行编号, "4", WFS.数字_4Ji.Color_颜色)
                                        End If
                                    End If
                                    ' Stores the four parts for comparison with the next
                                    ' four-level number.
                                    WFS.数字_4Ji.Int_当前编号 = 当前序号(0)
                                    WFS.数字_4Ji.Int_当前编号2 = 当前序号(1)
                                    WFS.数字_4Ji.Int_当前编号3 = 当前序号(2)
                                    WFS.数字_4Ji.Int_当前编号4 = 当前序号(3)
                                ' Four or more separators after the prefix: only a "too long"
                                ' entry in the ignore colour is listed. The number is not
                                ' highlighted, no stored state changes, and the method returns
                                ' True.
                                Case Else
                                    WFS.mController.排版ListView(WFS.Cout_PB, "{过长}",
                                                                 .Information(WdInformation.wdActiveEndPageNumber).ToString,
                                              Left(Replace(.Text, ChrW(9), " "), 15),
                                              "编号过长，请手工确认！", "", 1, WFS.Col_忽略颜色)
                                    If WFS.Chk_生成纠错报告 Then WFS.mController.段落ListView(WFS.Cout_Par, "{过长}",
                                      .Information(WdInformation.wdActiveEndPageNumber).ToString,
                                              Left(Replace(.Text, ChrW(9), " "), 15),
                                              "编号过长，请手工确认！", "1", WFS.Col_忽略颜色)
                            End Select
                        Else
                            ' When 数字开头编号 is False, every case is empty, so no sequence check runs
                            ' and no state is stored.
                            Select Case 段落
                                Case 1
                                Case 2
                                Case 3
                            End Select
                        End If
                        ' Only the first character that is neither a digit nor a separator is
                        ' acted on. A range made only of digits and separators up to 长度 passes
                        ' unchecked and returns True.
                        Exit For
                    End If
                Next
                Return True
            Catch ex As Exception
                ' Any exception, such as overfilling 当前序号 or calling Left with a negative length,
                ' returns False.
                Return False
            End Try
        End With
    End Function
End Class
