' Checks the leading numeric heading number of a paragraph, such as 3.2 or 3.2.1, against
' numbering state kept in the WFS counters, and highlights and lists anomalies through 排版ListView.
' The function walks lsRange character by character from just past 序号长度, counting separators to
' learn the depth, and stops at the first non-digit. A single-segment number that a symbol
' follows, or that runs to two or more digits, is rejected early, or handed to P_一般编号检查 when a
' measure word follows. Otherwise the number text is split into Array_T and compared with an
' expected successor built from the 中文_第X节, 数字_2Ji, 数字_3Ji and 数字_4Ji counters. Those four
' counters are then overwritten with the parsed values, so each call depends on the state left by
' the call for the preceding heading.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports System.Linq
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop.Word.WdColor
Imports Microsoft.Office.Interop.Word.WdColorIndex
Imports Microsoft.Office.Interop.Word.WdInformation
Imports Microsoft.Office.Interop.Word.WdConstants
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Text.RegularExpressions.Regex
Imports WdFlySet
Imports System.Drawing
Imports Microsoft.Office.Interop.Excel


Partial Public Class Tools

#Region "{Background的指定过程}"
#End Region

#Region "{私有的过程与事件}"

    ''' <summary>
    ''' Returns False when the number is rejected before parsing or when an exception occurs, and
    ''' True otherwise; a mismatch that has been highlighted and listed still returns True.
    ''' </summary>
    Private Function BAK通过测试PX111_数字编号检查调整(ByVal 全文检查 As Boolean, ByVal lsRange As Microsoft.Office.Interop.Word.Range, _
                                   ByVal 序号长度 As Integer, ByVal 长度 As Integer, ByVal 数字开头编号 As Boolean) As Boolean
        ' Parsed numeric segments by level; entries stay 0 when the number has fewer segments or a
        ' segment is not numeric, and only indices 0 to 3 are copied into the WFS counters at the
        ' end.
        Dim Array_T(4) As Integer
        Dim Array_D(4) As String
        Dim ilo As Integer, 编号检查 As Integer
        ' lofnum is the segment count: it starts at 1 and gains one per separator, so 1 means a.b
        ' is absent and a single number was found, 2 means a.b.c, and so on; it selects the Case
        ' below.
        Dim B_Mark As Boolean, lofnum As Integer, 计数字符 As String, Expected_no As String
        Try
            B_Mark = False
            lofnum = 1
            序号长度 = 序号长度 + 1
            With lsRange
                For ilo = 序号长度 To 长度
                    ' Both separator characters count as a level boundary; they are unified before
                    ' splitting further down.
                    If (.Characters(ilo).Text = WFS.C_章与节.分隔符1 Or .Characters(ilo).Text = WFS.C_章与节.分隔符2) Then
                        lofnum = lofnum + 1
                    ElseIf Not (IsNumeric(.Characters(ilo).Text)) Then
                        ' No separator came before this non-digit, so the number has a single
                        ' segment and gets the extra checks below.
                        If lofnum = 1 Then
                            ' A character from the letter/digit, math-operator or unit keyword
                            ' strings right after the digits is marked pink, an {异常} row is
                            ' listed, and the method returns False without touching the counters.
                            If InStr(WFS.KeyWords.Str_字母数字符号 & WFS.KeyWords.Str_数学运算符号 & WFS.KeyWords.Str_常用单位符号, .Characters(ilo).Text) > 0 Then
                                标识提示(lsRange, ilo, 0, wdPink)

                                ' The page number in each report row is taken from the active
                                ' Selection, not from lsRange.
                                WFS.mController.排版ListView(WFS.Cout_PB, "{异常}", WFS.oWORD.Selection.Information(wdActiveEndPageNumber).ToString, _
                                                            lsRange.Text, "未处理，编号异常，编号和后面的数字或字母应用空格或点分开！", "", 1, WFS.Col_未处理颜色)

                                BAK通过测试PX111_数字编号检查调整 = False
                                Exit Function
                            End If
                            ' With lofnum still 1, every character from 序号长度 to ilo - 1 was a
                            ' digit, so this tests for two or more digits; with 序号长度 passed as 0
                            ' the scan starts at 1, and text 12 followed by a non-digit at
                            ' position 3 gives 3 - 1 = 2.
                            If ilo - 序号长度 >= 2 Then
                                If InStr(WFS.KeyWords.Str_常用中文量词, .Characters(ilo).Text) > 0 Then

                                    ' P_一般编号检查 receives the 123 numbering set and 序号长度 - 3,
                                    ' computed from the already incremented value; on this path
                                    ' the WFS counters are not updated.
                                    P_一般编号检查(lsRange, WFS.数字_123, WFS.C_编号检查.编号检查_数字_123, 0, 序号长度 - 3)
                                    BAK通过测试PX111_数字编号检查调整 = True
                                    Exit Function
                                Else
                                    标识提示(lsRange, 1, 0, wdPink)

                                    ' Here the mark starts at character 1 instead of ilo;
                                    ' returning False leaves the counters unchanged.
                                    WFS.mController.排版ListView(WFS.Cout_PB, "{异常}", WFS.oWORD.Selection.Information(wdActiveEndPageNumber).ToString, _
                                                                lsRange.Text, "未处理，编号后面的数字太长，请手工确认！", "", 1, WFS.Col_未处理颜色)

                                    BAK通过测试PX111_数字编号检查调整 = False

                                    Exit Function
                                End If
                            End If
                        End If
                        Expected_no = String.Empty
                        ' SetRange shrinks lsRange itself to the text from its first character to
                        ' the one before ilo, so later .Text and .HighlightColorIndex act on the
                        ' number only, while .Paragraphs(1).Range still covers the whole
                        ' paragraph.
                        .SetRange(.Characters.First.Start, .Characters(ilo - 1).End)
                        计数字符 = .Text
                        计数字符 = Strings.Replace(计数字符, WFS.C_章与节.分隔符2, WFS.C_章与节.分隔符1, 1, -1, CompareMethod.Binary)
                        ' After separator 2 has been replaced by separator 1, one Split yields one
                        ' entry per segment, e.g. 3.2.1 gives three entries.
                        Array_D = 计数字符.Split(WFS.C_章与节.分隔符1)
                        编号检查 = UBound(Array_D, 1)
                        ' The Min bound stops copying after five segments so Array_T cannot
                        ' overflow; numbers with five or more segments reach Case Else.
                        For 编号检查 = 0 To System.Math.Min(UBound(Array_D, 1), UBound(Array_T, 1))
                            If IsNumeric(Array_D(编号检查)) Then
                                Array_T(编号检查) = CInt(Array_D(编号检查))
                            End If
                        Next
                        If 数字开头编号 Then
                            Select Case lofnum
                                Case 1
                                    ' All four counters at 0 means no earlier number has been
                                    ' recorded, so the number is only listed as a start number
                                    ' with type 11 and nothing is compared.
                                    If WFS.中文_第X节.Int_当前编号 = 0 And WFS.数字_2Ji.Int_当前编号 = 0 And WFS.数字_3Ji.Int_当前编号 = 0 And WFS.数字_4Ji.Int_当前编号 = 0 Then
                                        WFS.mController.排版ListView(WFS.Cout_PB, "1.1", WFS.oWORD.Selection.Information(wdActiveEndPageNumber).ToString, _
                                                                .Paragraphs(1).Range.Text, "起始编号", "", 11, WFS.数字_2Ji.Color_颜色)

                                    Else
                                        ' For a.b, a first segment equal to the chapter counter
                                        ' continues with 数字_2Ji + 1, and any other first segment
                                        ' restarts at 1. With counters 3 and 4, text 3.7 expects
                                        ' 3.5 and text 5.2 expects 5.1.
                                        If Array_T(0) = WFS.中文_第X节.Int_当前编号 Then
                                            Expected_no = CStr(Array_T(0)) & WFS.C_章与节.分隔符1 & CStr(WFS.数字_2Ji.Int_当前编号 + 1)
                                        Else
                                            Expected_no = CStr(Array_T(0)) & WFS.C_章与节.分隔符1 & "1"
                                        End If
                                        ' A mismatch is not reported when any segment equals 1, so
                                        ' restarts such as 4.1 are never flagged; text 3.7 against
                                        ' 3.5 has no segment equal to 1 and is flagged.
                                        If 计数字符 <> Expected_no Then
                                            If Not (Array_T(0) = 1) And Not (Array_T(1) = 1) Then
                                                ' In a full-text check every such mismatch is
                                                ' highlighted and listed with the expected value;
                                                ' otherwise only when the number does not end in 1
                                                ' or its first segment is below the chapter counter.
                                                If 全文检查 Then
                                                    .HighlightColorIndex = wdPink
                                                    WFS.mController.排版ListView(WFS.Cout_PB, "1.1", WFS.oWORD.Selection.Information(wdActiveEndPageNumber).ToString, _
                                                                                .Paragraphs(1).Range.Text, "可能 = " & Expected_no, "", 4, WFS.数字_2Ji.Color_颜色)

                                                ElseIf Not (Right(计数字符, 1) = "1") Or Array_T(0) < WFS.中文_第X节.Int_当前编号 Then
                                                    .HighlightColorIndex = wdPink
                                                    WFS.mController.排版ListView(WFS.Cout_PB, "1.1", WFS.oWORD.Selection.Information(wdActiveEndPageNumber).ToString, _
                                                                                .Paragraphs(1).Range.Text, "可能 = " & Expected_no, "", 4, WFS.数字_2Ji.Color_颜色)

                                                End If
                                            End If

                                        End If
                                    End If
                                Case 2
                                    If WFS.中文_第X节.Int_当前编号 = 0 And WFS.数字_2Ji.Int_当前编号 = 0 And WFS.数字_3Ji.Int_当前编号 = 0 And WFS.数字_4Ji.Int_当前编号 = 0 Then
                                        WFS.mController.排版ListView(WFS.Cout_PB, "1.1.1", WFS.oWORD.Selection.Information(wdActiveEndPageNumber).ToString, _
                                                                .Paragraphs(1).Range.Text, "起始编号", "", 11, WFS.数字_3Ji.Color_颜色)

                                    Else
                                        ' For a.b.c, segments that match their counters are kept,
                                        ' the first non-matching level is incremented and the
                                        ' lower ones restart at 1. With counters 2, 3 and 4, text
                                        ' 2.3.x expects 2.3.5, 2.6.x expects 2.4.1 and 7.x.x
                                        ' expects 3.1.1.
                                        If Array_T(0) = WFS.中文_第X节.Int_当前编号 Then
                                            If Array_T(1) = WFS.数字_2Ji.Int_当前编号 Then
                                                Expected_no = CStr(Array_T(0)) & WFS.C_章与节.分隔符1 & CStr(Array_T(1)) & WFS.C_章与节.分隔符1 & _
                                                            CStr(WFS.数字_3Ji.Int_当前编号 + 1)
                                            Else
                                                Expected_no = CStr(Array_T(0)) & WFS.C_章与节.分隔符1 & CStr(WFS.数字_2Ji.Int_当前编号 + 1) & WFS.C_章与节.分隔符1 & "1"
                                            End If
                                        Else
                                            Expected_no = CStr(WFS.中文_第X节.Int_当前编号 + 1) & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1"
                                        End If
                                        ' Suppression and reporting follow the two-level case, now
                                        ' over three segments.
                                        If 计数字符 <> Expected_no Then
                                            If Not (Array_T(0) = 1) And Not (Array_T(1) = 1) And Not (Array_T(2) = 1) Then
                                                If 全文检查 Then
                                                    .HighlightColorIndex = wdPink
                                                    WFS.mController.排版ListView(WFS.Cout_PB, "1.1.1", WFS.oWORD.Selection.Information(wdActiveEndPageNumber).ToString, _
                                                                                .Paragraphs(1).Range.Text, "可能 = " & Expected_no, "", 4, WFS.数字_3Ji.Color_颜色)

                                                ElseIf Not (Right(计数字符, 1) = "1") Or Array_T(0) < WFS.中文_第X节.Int_当前编号 Then
                                                    .HighlightColorIndex = wdPink
                                                    WFS.mController.排版ListView(WFS.Cout_PB, "1.1.1", WFS.oWORD.Selection.Information(wdActiveEndPageNumber).ToString, _
                                                                                .Paragraphs(1).Range.Text, "可能 = " & Expected_no, "", 4, WFS.数字_3Ji.Color_颜色)

                                                End If
                                            End If

                                        End If
                                    End If
                                Case 3
                                    If WFS.中文_第X节.Int_当前编号 = 0 And WFS.数字_2Ji.Int_当前编号 = 0 And WFS.数字_3Ji.Int_当前编号 = 0 And WFS.数字_4Ji.Int_当前编号 = 0 Then
                                        WFS.mController.排版ListView(WFS.Cout_PB, "1.1.1.1", WFS.oWORD.Selection.Information(wdActiveEndPageNumber).ToString, _
                                                                .Paragraphs(1).Range.Text, "起始编号", "", 11, WFS.数字_4Ji.Color_颜色)

                                    ElseIf Array_T(0) = WFS.中文_第X节.Int_当前编号 Then
                                        If Array_T(1) = WFS.数字_2Ji.Int_当前编号 Then
                                            If Array_T(2) = WFS.数字_3Ji.Int_当前编号 Then
                                                Expected_no = CStr(Array_T(0)) & WFS.C_章与节.分隔符1 & CStr(Array_T(1)) & WFS.C_章与节.分隔符1 & _
                                                CStr(Array_T(2)) & WFS.C_章与节.分隔符1 & _
                                                CStr(WFS.数字_4Ji.Int_当前编号 + 1)
                                            Else
                                                Expected_no = CStr(Array_T(0)) & WFS.C_章与节.分隔符1 & CStr(Array_T(1)) & WFS.C_章与节.分隔符1 & _
                                                CStr(WFS.数字_3Ji.Int_当前编号 + 1) & WFS.C_章与节.分隔符1 & "1"
                                            End If
                                        Else
                                            Expected_no = CStr(Array_T(0)) & WFS.C_章与节.分隔符1 & CStr(WFS.数字_2Ji.Int_当前编号 + 1) & WFS.C_章与节.分隔符1 & _
                                                "1" & WFS.C_章与节.分隔符1 & "1"
                                        End If
                                    Else
                                        Expected_no = CStr(WFS.中文_第X节.Int_当前编号 + 1) & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & _
                                                        "1" & WFS.C_章与节.分隔符1 & "1"
                                    End If
                                    If 计数字符 <> Expected_no Then
                                        ' The check that skips numbers containing a 1 now also
                                        ' covers the fourth segment.
                                        If Not (Array_T(0) = 1) And Not (Array_T(1) = 1) And Not (Array_T(2) = 1) And Not (Array_T(3) = 1) Then
                                            If 全文检查 Then
                                                .HighlightColorIndex = wdPink
                                                WFS.mController.排版ListView(WFS.Cout_PB, "1.1.1.1", WFS.oWORD.Selection.Information(wdActiveEndPageNumber).ToString, _
                                                                            .Paragraphs(1).Range.Text, "可能 = " & Expected_no, "", 4, WFS.数字_4Ji.Color_颜色)

                                            ElseIf Not (Right(计数字符, 1) = "1") Or Array_T(0) < WFS.中文_第X节.Int_当前编号 Then
                                                .HighlightColorIndex = wdPink
                                                WFS.mController.排版ListView(WFS.Cout_PB, "1.1.1.1", WFS.oWORD.Selection.Information(wdActiveEndPageNumber).ToString, _
                                                                            .Paragraphs(1).Range.Text, "可能 = " & Expected_no, "", 4, WFS.数字_4Ji.Color_颜色)

                                            End If
                                        End If
                                    End If
                                Case Else
                                    ' More than three separators: the number is listed as too long
                                    ' in the ignore colour without highlighting, and the counters
                                    ' are still overwritten below from the first segments.
                                    WFS.mController.排版ListView(WFS.Cout_PB, "{过长}", WFS.oWORD.Selection.Information(wdActiveEndPageNumber).ToString, _
                                                            .Paragraphs(1).Range.Text, "编号过长，请手工确认！", "", 1, WFS.Col_忽略颜色)

                            End Select
                        Else
                            ' When 数字开头编号 is False the Select has no actions, so the parse only
                            ' feeds the counter update after the loop.
                            Select Case lofnum
                                Case 1
                                Case 2
                                Case 3

                            End Select
                        End If
                        ' Only the first non-digit character is evaluated; the rest of the range
                        ' is not scanned.
                        Exit For
                    End If
                Next
                ' These counters are the state the next call compares against. If the scan reaches
                ' 长度 without a non-digit, Array_T is still all 0 and the counters are reset, so
                ' the next number is treated as a start number.
                WFS.中文_第X节.Int_当前编号 = Array_T(0)
                WFS.数字_2Ji.Int_当前编号 = Array_T(1)
                WFS.数字_3Ji.Int_当前编号 = Array_T(2)
                WFS.数字_4Ji.Int_当前编号 = Array_T(3)
            End With

            BAK通过测试PX111_数字编号检查调整 = True
        Catch ex As Exception
            ' Any exception, such as 长度 exceeding the range's character count, ends the check with
            ' False; highlighting already applied stays in the document.
            BAK通过测试PX111_数字编号检查调整 = False
        End Try

    End Function

#End Region

End Class
