' Checks paragraph numbering in a Word document against running counters, either as dotted
' multi-level numbers or as labels drawn from a fixed list. Each check narrows the paragraph's
' Range to its number and compares that text with the number the counters predict. On a mismatch
' it highlights the number and adds a row to the result lists through WFS.mController. Counters
' live on the shared WFS objects or in the passed format, so paragraphs must be checked in
' document order for the predictions to hold. The two Pri_ fields remember the last paragraph
' checked and its format, so a restart of numbering right after a list of the same kind can be
' reported.
Imports WdFlySet
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word

Imports System.Windows.Forms
Imports LaMarvin.Windows.Forms

Partial Public Class Tools
    ''' <summary>
    ''' Format used by the last call to P_一般编号检查, compared by Str_特征字符串 to spot two adjacent lists
    ''' of the same kind.
    ''' </summary>
    Private Pri_格式_前一个 As Struct_自定义格式
    ''' <summary>
    ''' Start of the paragraph last passed to P_一般编号检查, matched against the Previous paragraph of
    ''' the current one to tell that the two are adjacent.
    ''' </summary>
    Private Pri_Lon_前一个段落开始位置 As Long
    ''' <summary>
    ''' When True, the dotted-number check skips its plain mismatch reports.
    ''' </summary>
    Private VS_编号检查_自动修正 As Boolean

#Region "段落-编号检查 专用函数"

    '不好用
    Private Sub 方法二通过测试PX111_数字编号检查调整(
  ByVal lsRange As Microsoft.Office.Interop.Word.Range,
  ByVal 序号长度 As Integer,
  ByVal 数字长度 As Integer,
  ByVal 数字开头编号 As Boolean)
        ' Splits a dotted number into integer parts, predicts the expected number from the WFS
        ' counters and reports when the two differ; the parts found then become the new counters.
        ' B holds the parts as integers, so each segment's text is converted on assignment.
        ' Int_Site keeps the position of the last separator, so the next segment starts after it,
        ' and Int_a counts the segments seen.
        Dim i, Int_Site, Int_a As Integer
        Dim B(4) As Integer
        Dim Str_Abs(4) As String
        Dim myRange As Microsoft.Office.Interop.Word.Range
        ' myRange and lsRange refer to the same Range, so the SetRange on lsRange further down
        ' also narrows myRange to the number, and the Text comparisons see only that.
        myRange = lsRange
        Try
            Dim Boolean_异常 As Boolean = False
            ' Int_a starts at 1 because the first part, B(0), is read before the loop; each
            ' separator found moves on to the next level.
            Int_a = 1
            序号长度 = 序号长度 + 1
            B(0) = WFS.W0.Range(myRange.Start, myRange.Start + 序号长度 - 2).Text
            ' Characters is 1-based; the scan ends at the first character that is neither a
            ' separator nor numeric, or after 数字长度 characters.
            For i = 序号长度 To 数字长度
                If myRange.Characters(i).Text = WFS.C_章与节.分隔符1 Or myRange.Characters(i).Text = WFS.C_章与节.分隔符2 Then
                    ' Both accepted separators are written back as 分隔符1, normalising the number in
                    ' the document itself.
                    myRange.Characters(i).Text = WFS.C_章与节.分隔符1
                    Int_a = Int_a + 1
                    ' A separator closes the segment that began after the previous one, so the
                    ' segment just ended is stored in B(Int_a - 1).
                    Select Case Int_a
                        Case 2
                            B(1) = WFS.W0.Range(myRange.Start + 序号长度 - 2, myRange.Start + i - 1).Text
                        Case 3
                            B(2) = WFS.W0.Range(myRange.Start + Int_Site, myRange.Start + i - 1).Text
                        Case 4
                            B(3) = WFS.W0.Range(myRange.Start + Int_Site, myRange.Start + i - 1).Text
                        Case 5
                            B(4) = WFS.W0.Range(myRange.Start + Int_Site, myRange.Start + i - 1).Text
                    End Select
                    Int_Site = i

                ElseIf IsNumeric(myRange.Characters(i).Text) = False Then
                    ' The first non-numeric character ends the last segment, stored at level
                    ' Int_a; Int_a is then one more than the separators seen in the scan, so 1
                    ' means a two-part number, 2 three parts and 3 four parts.
                    Select Case Int_a
                        Case 1
                            B(1) = WFS.W0.Range(myRange.Start + 序号长度 - 2, myRange.Start + i - 1).Text
                        Case 2
                            B(2) = WFS.W0.Range(myRange.Start + Int_Site, myRange.Start + i - 1).Text
                        Case 3
                            B(3) = WFS.W0.Range(myRange.Start + Int_Site, myRange.Start + i - 1).Text
                        Case 4
                            B(4) = WFS.W0.Range(myRange.Start + Int_Site, myRange.Start + i - 1).Text
                    End Select
                    ' Narrows the range, and myRange with it, to just the number, ending before
                    ' the non-numeric character.
                    lsRange.SetRange(myRange.Start, myRange.Start + i - 1)
                    Dim Str1 As String = String.Empty
                    If 数字开头编号 = True Then
                        Select Case Int_a
                            Case 1
                                ' All four counters at zero means no dotted number has been seen
                                ' yet, so the first one is only listed as the starting number and
                                ' not compared.
                                If WFS.中文_第X节.Int_当前编号 = 0 And WFS.数字_2Ji.Int_当前编号 = 0 And WFS.数字_3Ji.Int_当前编号 = 0 And WFS.数字_4Ji.Int_当前编号 = 0 Then
                                    WFS.mController.排版ListView(WFS.Cout_PB, "1.1", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "起始编号", "", 11, WFS.数字_2Ji.Color_颜色)
                                Else
                                    Dim onExcption As Boolean = False
                                    ' Example with chapter counter 2, level-two counter 3 and a
                                    ' dot separator: a number in chapter 2 should be 2.4. One in
                                    ' chapter 3 starts a new chapter at 3.1 and resets the table
                                    ' and figure caption counters to 1. Any other chapter is
                                    ' marked as out of order.
                                    If B(0) = WFS.中文_第X节.Int_当前编号 Then
                                        Str1 = B(0) & WFS.C_章与节.分隔符1 & WFS.数字_2Ji.Int_当前编号 + 1
                                    ElseIf B(0) = WFS.中文_第X节.Int_当前编号 + 1 Then
                                        WFS.中文_表标题.Int_当前编号 = 1
                                        WFS.中文_图标题.Int_当前编号 = 1
                                        Str1 = B(0) & WFS.C_章与节.分隔符1 & "1"
                                    Else
                                        onExcption = True
                                        WFS.中文_表标题.Int_当前编号 = 1
                                        WFS.中文_图标题.Int_当前编号 = 1
                                        Str1 = B(0) & WFS.C_章与节.分隔符1 & "1"
                                    End If
                                    ' An out-of-order chapter is reported even when auto-correct
                                    ' is set; only the plain mismatch report depends on that flag.
                                    If onExcption = True Then
                                        myRange.HighlightColorIndex = 5
                                        WFS.mController.排版ListView(WFS.Cout_PB, "?.1", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Paragraphs(1).Range.Text, "顺序异常,可能 = " & WFS.中文_第X节.Int_当前编号 + 1 & WFS.C_章与节.分隔符1 & "1", "", 4, WFS.Col_警告颜色)
                                    ElseIf VS_编号检查_自动修正 = True Then
                                    ElseIf Replace(myRange.Text, WFS.C_章与节.分隔符2, WFS.C_章与节.分隔符1) <> Str1 Then
                                        myRange.HighlightColorIndex = 5
                                        WFS.mController.排版ListView(WFS.Cout_PB, "1.1", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Paragraphs(1).Range.Text, "可能 = " & Str1, "", 4, WFS.数字_2Ji.Color_颜色)
                                    End If

                                End If
                            Case 2
                                If WFS.中文_第X节.Int_当前编号 = 0 And WFS.数字_2Ji.Int_当前编号 = 0 And WFS.数字_3Ji.Int_当前编号 = 0 And WFS.数字_4Ji.Int_当前编号 = 0 Then
                                    WFS.mController.排版ListView(WFS.Cout_PB, "1.1.1", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Paragraphs(1).Range.Text, "起始编号", "", 11, WFS.数字_3Ji.Color_颜色)
                                Else
                                    ' For three parts, the first part that differs from its
                                    ' counter is predicted as that counter plus 1, and every
                                    ' deeper part as 1; a new chapter therefore predicts
                                    ' (counter+1).1.1.
                                    If B(0) = WFS.中文_第X节.Int_当前编号 Then
                                        If B(1) = WFS.数字_2Ji.Int_当前编号 Then
                                            Str1 = B(0) & WFS.C_章与节.分隔符1 & B(1) & WFS.C_章与节.分隔符1 & WFS.数字_3Ji.Int_当前编号 + 1
                                        Else
                                            Str1 = B(0) & WFS.C_章与节.分隔符1 & WFS.数字_2Ji.Int_当前编号 + 1 & WFS.C_章与节.分隔符1 & "1"
                                        End If
                                    Else
                                        Str1 = WFS.中文_第X节.Int_当前编号 + 1 & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1"
                                    End If
                                    If VS_编号检查_自动修正 = True Then
                                    ElseIf Replace(myRange.Text, WFS.C_章与节.分隔符2, WFS.C_章与节.分隔符1) <> Str1 Then
                                        myRange.HighlightColorIndex = 5
                                        WFS.mController.排版ListView(WFS.Cout_PB, "1.1.1", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Paragraphs(1).Range.Text, "可能 = " & Str1, "", 1, WFS.数字_3Ji.Color_颜色)
                                    End If
                                End If

                            Case 3
                                If WFS.中文_第X节.Int_当前编号 = 0 And WFS.数字_2Ji.Int_当前编号 = 0 And WFS.数字_3Ji.Int_当前编号 = 0 And WFS.数字_4Ji.Int_当前编号 = 0 Then
                                    WFS.mController.排版ListView(WFS.Cout_PB, "1.1.1.1", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Paragraphs(1).Range.Text, "起始编号", "", 11, WFS.数字_4Ji.Color_颜色)
                                Else
                                    ' Same pattern one level deeper, for four-part numbers.
                                    If B(0) = WFS.中文_第X节.Int_当前编号 Then
                                        If B(1) = WFS.数字_2Ji.Int_当前编号 Then
                                            If B(2) = WFS.数字_3Ji.Int_当前编号 Then
                                                Str1 = B(0) & WFS.C_章与节.分隔符1 & B(1) & WFS.C_章与节.分隔符1 & B(2) & WFS.C_章与节.分隔符1 & WFS.数字_4Ji.Int_当前编号 + 1
                                            Else
                                                Str1 = B(0) & WFS.C_章与节.分隔符1 & B(1) & WFS.C_章与节.分隔符1 & WFS.数字_3Ji.Int_当前编号 + 1 & WFS.C_章与节.分隔符1 & "1"
                                            End If
                                        Else
                                            Str1 = B(0) & WFS.C_章与节.分隔符1 & WFS.数字_2Ji.Int_当前编号 + 1 & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1"
                                        End If
                                    Else
                                        Str1 = WFS.中文_第X节.Int_当前编号 + 1 & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1"
                                    End If
                                    If VS_编号检查_自动修正 = True Then
                                    ElseIf Replace(myRange.Text, WFS.C_章与节.分隔符2, WFS.C_章与节.分隔符1) <> Str1 Then
                                        myRange.HighlightColorIndex = 5
                                        WFS.mController.排版ListView(WFS.Cout_PB, "1.1.1.1", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Paragraphs(1).Range.Text, "可能 = " & Str1, "", 1, WFS.数字_4Ji.Color_颜色)
                                    End If
                                End If

                            ' Five or more parts are not predicted; they are only listed for
                            ' manual checking.
                            Case Else
                                WFS.mController.排版ListView(WFS.Cout_PB, "{过长}", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Paragraphs(1).Range.Text, "编号过长，请手工确认！", "", 1, WFS.Col_忽略颜色)

                        End Select
                    Else
                        Select Case Int_a
                            Case 1
                            Case 2
                            Case 3
                        End Select
                    End If
                    ' Only the first terminating character matters, so the scan stops here.
                    Exit For
                End If
            Next
            ' The parsed parts become the new counters even after a reported mismatch, so the next
            ' number is predicted from what the document says. B is fresh on each call, so parts
            ' the number lacks are 0; for example, after 2.3.4 a 2.4 resets the level-three
            ' counter to 0.
            WFS.中文_第X节.Int_当前编号 = B(0)
            WFS.数字_2Ji.Int_当前编号 = B(1)
            WFS.数字_3Ji.Int_当前编号 = B(2)
            WFS.数字_4Ji.Int_当前编号 = B(3)
        Catch ex As Exception
            ' Any error, including a segment whose text can't be converted to an integer, is
            ' listed as unprocessed instead of stopping the run; an error inside the scan skips
            ' the counter updates.
            WFS.mController.排版ListView(WFS.Cout_PB, "{异常}", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Paragraphs(1).Range.Text, "未处理，X.1.1.1编号检查异常：" & ex.Message, "", 7, WFS.Col_未处理颜色)
        End Try
        myRange = Nothing  '对象变量的废除
    End Sub

    '段落编号检查：1，2，3，4，
    Private Function P_一般编号检查(ByVal lsRange As Microsoft.Office.Interop.Word.Range, ByVal 使用格式 As Struct_自定义格式, ByVal 比对编号数组() As String, ByVal 编号在段落中开始位置 As Integer, ByVal M As Integer) As Integer
        ' Checks one number against a list of labels (比对编号数组) and returns the index of the label
        ' expected next, which the following call with this format compares against. Index 0 means
        ' no list is in progress.
        Dim Str_Abs As String          '字符串，用于读取编号信息
        Dim i, j, k As Integer
        Dim myRange As Microsoft.Office.Interop.Word.Range
        ' myRange is the caller's own Range, so the SetRange below also leaves the caller's range
        ' set to the number.
        myRange = lsRange
        If 使用格式.Boolean_检查当前编号 Then
            Str_Abs = String.Empty
            If 使用格式.Int_当前编号 >= 比对编号数组.Length Then 使用格式.Int_当前编号 = 0 '超编，作废120620
            ' The number is read at offset 编号在段落中开始位置 from the paragraph start and is M characters
            ' long.
            myRange.SetRange(myRange.Start + 编号在段落中开始位置, myRange.Start + 编号在段落中开始位置 + M)
            Str_Abs = myRange.Text
            ' If Text comes back empty, the characters are joined one by one to rebuild the
            ' number.
            If Str_Abs = String.Empty Then  '已写入标题，被拆分的情况！！！（段落编号+标题）
                For i = 1 To myRange.Characters.Count
                    Str_Abs = Str_Abs & myRange.Characters(i).Text '已写入标题，被拆分的情况！！！
                Next
            End If
            ' At index 0 a list should begin with the first label. A later label means the list
            ' began part way, and the index jumps past it so the following labels are still
            ' checked in order. IndexOf cannot return 0 here, since that label was ruled out just
            ' above.
            If 使用格式.Int_当前编号 = 0 Then
                If Str_Abs <> 比对编号数组(0) Then
                    j = Array.IndexOf(比对编号数组, Str_Abs)
                    If j > 0 Then                 '编号超前，防止多标签时被作为连续编号
                        myRange.HighlightColorIndex = 5
                        WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串, myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(myRange.Paragraphs(1).Range.Text, Chr(9), " "), 15), "起点异常,可能 = " & 比对编号数组(使用格式.Int_当前编号), "", 1, 使用格式.Color_颜色)
                        ' With Chk_生成纠错报告 set, the same row is also added to the paragraph list.
                        If WFS.Chk_生成纠错报告 Then WFS.mController.段落ListView(WFS.Cout_Par, 使用格式.Str_特征字符串, myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(myRange.Paragraphs(1).Range.Text, Chr(9), " "), 15), "起点异常,可能 = " & 比对编号数组(使用格式.Int_当前编号), "1", 使用格式.Color_颜色)
                        使用格式.Int_当前编号 = j + 1
                    Else                         '当前编号组中也未能识别的编号
                        myRange.HighlightColorIndex = 5
                        WFS.mController.排版ListView(WFS.Cout_PB, "警告！", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(myRange.Paragraphs(1).Range.Text, Chr(9), " "), 15), "超出识别范围，请手工确认", "", 7, WFS.Col_警告颜色)
                        If WFS.Chk_生成纠错报告 Then WFS.mController.段落ListView(WFS.Cout_Par, "警告！", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(myRange.Paragraphs(1).Range.Text, Chr(9), " "), 15), "超出识别范围，请手工确认", "7", WFS.Col_警告颜色)
                        使用格式.Int_当前编号 = 0
                    End If
                Else
                    使用格式.Int_当前编号 = 使用格式.Int_当前编号 + 1
                End If
            ElseIf Str_Abs = 比对编号数组(0) Then  '重新起行，仅用只有第一个编号有效
                ' The first label in mid-list restarts it at index 1. This is flagged only when
                ' the paragraph right before was checked by the last call with the same feature
                ' string, meaning two lists of the same kind touch.
                If Pri_格式_前一个.Str_特征字符串 = 使用格式.Str_特征字符串 Then
                    If myRange.Paragraphs(1).Previous.Range.Start = Pri_Lon_前一个段落开始位置 Then
                        myRange.HighlightColorIndex = 5
                        WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串, myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(myRange.Paragraphs(1).Range.Text, Chr(9), " "), 15), "连续编号,可能 = " & 比对编号数组(使用格式.Int_当前编号), "", 4, 使用格式.Color_颜色)
                        If WFS.Chk_生成纠错报告 Then WFS.mController.段落ListView(WFS.Cout_Par, 使用格式.Str_特征字符串, myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(myRange.Paragraphs(1).Range.Text, Chr(9), " "), 15), "连续编号,可能 = " & 比对编号数组(使用格式.Int_当前编号), "4", 使用格式.Color_颜色)
                    End If
                End If
                使用格式.Int_当前编号 = 1
            ElseIf Str_Abs = 比对编号数组(使用格式.Int_当前编号) Then  '起始编号写入正确
                使用格式.Int_当前编号 = 使用格式.Int_当前编号 + 1
            Else
                ' A known label other than the expected one. Example with labels (1), (2), (3),
                ' (4) and index 1: "(3)" gives k = 2, the report suggests "(2)", and the index
                ' becomes 3, so "(4)" is expected next. After that the index 4 equals the array
                ' length and is reset to 0 on the next call.
                k = Array.IndexOf(比对编号数组, Str_Abs)
                If k > 0 Then
                    myRange.HighlightColorIndex = 5
                    WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串, myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(myRange.Paragraphs(1).Range.Text, Chr(9), " "), 15), "编号可能 = " & 比对编号数组(使用格式.Int_当前编号), "", 4, 使用格式.Color_颜色)
                    If WFS.Chk_生成纠错报告 Then WFS.mController.段落ListView(WFS.Cout_Par, 使用格式.Str_特征字符串, myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(myRange.Paragraphs(1).Range.Text, Chr(9), " "), 15), "编号可能 = " & 比对编号数组(使用格式.Int_当前编号), "4", 使用格式.Color_颜色)
                    使用格式.Int_当前编号 = k + 1
                Else
                    ' An unknown label is warned about and the index drops to 0, so the next
                    ' paragraph is treated as a possible new list.
                    myRange.HighlightColorIndex = 5
                    WFS.mController.排版ListView(WFS.Cout_PB, "警告！", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(myRange.Paragraphs(1).Range.Text, Chr(9), " "), 15), "超出识别范围，请手工确认", "", 7, WFS.Col_警告颜色)
                    If WFS.Chk_生成纠错报告 Then WFS.mController.段落ListView(WFS.Cout_Par, "警告！", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(myRange.Paragraphs(1).Range.Text, Chr(9), " "), 15), "超出识别范围，请手工确认", "7", WFS.Col_警告颜色)
                    使用格式.Int_当前编号 = 0
                End If
            End If
        End If
        ' Stored whether or not checking is enabled for the format, so the adjacency test always
        ' looks at the immediately preceding call.
        Pri_格式_前一个 = 使用格式
        Pri_Lon_前一个段落开始位置 = myRange.Paragraphs(1).Range.Start

        P_一般编号检查 = 使用格式.Int_当前编号
    End Function


#End Region


End Class
