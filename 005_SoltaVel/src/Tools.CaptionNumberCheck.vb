' Checks whether a Word figure or table caption number continues the numbering of the captions
' before it, and flags captions that break it. The function scans the caption range character by
' character. It rewrites every recognised separator to the canonical WFS.C_章与节.分隔符1 and splits the
' result into up to five integers. The numbering depth, given by the separator count, selects one
' branch. That branch builds the expected number from the last numbers stored on WFS.中文_表标题 or
' WFS.中文_图标题, marks a mismatch in the document and adds it to the list views, then stores the
' caption's own numbers. The result of each call therefore depends on the state left by the
' previous call for the same kind of caption.
Imports System
Imports VB = Microsoft.VisualBasic

Imports MarvinXml
Imports MarvinBase64Code
Imports System.Security.Cryptography

Imports WDS = WdFlySet
Imports AU3 = Autodesk.AutoCAD.Interop
Imports Microsoft.Office.Core
Imports WORD = Microsoft.Office.Interop.Word
Imports EXCEL = Microsoft.Office.Interop.Excel

Imports Bg
Imports System.Drawing.Color
Imports office
Imports LaMarvin.Windows.Forms.ColorPicker

Partial Public Class Tools

#Region "Partial 8 - 全面排版"

#Region "Private Functions"

    ''' <summary>
    ''' 图或表 chooses between the table state and the figure state. 序号长度 is the position just before
    ''' the number begins, and 长度 is the last position scanned. Returns False when the number runs
    ''' straight into following text or when an exception occurs. Returns True otherwise, including
    ''' after a numbering mismatch has been reported.
    ''' </summary>
    Private Function PX111_图表编号检查调整(ByVal 图或表 As String, ByVal lsRange As WORD.Range, ByVal 序号长度 As Integer, ByVal 长度 As Integer, ByVal 数字开头编号 As Boolean) As Boolean
        ' Filled fresh with zeros on each call, so levels that the caption does not contain read
        ' as 0 in the comparisons and the state updates below.
        Dim 编号值(4) As Integer
        Dim 编号段(4) As String
        Dim 位置 As Integer
        ' Holds the last separator character actually found in the caption, so that the suggested
        ' number is shown in the document's own style. It falls back to the canonical separator
        ' when none is found.
        Dim 分隔符 As String
        ' The number of separators is the numbering depth minus one, and it selects the Select
        ' Case branch below.
        Dim 分隔数 As Integer
        ' Normalised number text: it starts with the range's second character and gains each digit
        ' scanned, with every separator replaced by the canonical one.
        Dim 编号文本 As String
        Dim 序 As Integer
        ' Stays empty when there is no earlier caption to compare against. The Case 3 branches
        ' rely on this.
        Dim 期望编号 As String

        With lsRange
            ' Any exception, whether a COM error from Word or a CInt overflow, falls through to
            ' the Catch and returns False.
            Try
                分隔数 = 0
                序号长度 += 1
                编号文本 = .Characters(2).Text
                分隔符 = WFS.C_章与节.分隔符1
                ' Scanning starts one position past the incoming 序号长度 because of the increment
                ' above. If every character up to 长度 is a digit or a separator, no check runs and
                ' the function returns True.
                For 位置 = 序号长度 To 长度
                    ' Each separator in the correction set counts toward the depth. Different
                    ' separator characters all become 分隔符1 in 编号文本, which lets Split cut them
                    ' uniformly, but 分隔符 keeps only the last one seen.
                    If InStr(WFS.KeyWords.Str_图表编号纠错分隔符, .Characters(位置).Text) > 0 Then
                        分隔数 += 1
                        分隔符 = .Characters(位置).Text
                        编号文本 &= WFS.C_章与节.分隔符1
                    Else
                        ' The first character that is neither a separator nor a digit ends the
                        ' number. Everything in this block runs once, followed by Exit For.
                        If Not IsNumeric(.Characters(位置).Text) Then
                            ' A single canonical separator followed directly by a character from
                            ' these keyword sets means the number runs into the text after it.
                            ' That case is highlighted and reported, and the function leaves
                            ' without touching the stored state.
                            If 分隔数 = 1 And 分隔符 = WFS.C_章与节.分隔符1 AndAlso InStr(WFS.KeyWords.Str_字母数字符号 & WFS.KeyWords.Str_数学运算符号 & WFS.KeyWords.Str_常用单位符号, .Characters(位置).Text) > 0 Then
                                标识提示(lsRange, 位置, 0, WORD.WdColorIndex.wdPink)
                                ' Each report carries a tag, the page number at the end of the
                                ' range, the first 15 characters of the caption with tabs turned
                                ' into spaces, a message, a type number and a colour.
                                WFS.mController.排版ListView(WFS.Cout_PB, "{异常}", .Information(WORD.WdInformation.wdActiveEndPageNumber).ToString(), VB.Left(Replace(.Text, vbTab, " "), 15), "编号和后面的数字或字母请用空格或点分开！", "", 1, WFS.Col_未处理颜色)
                                ' The second list is filled only when the report option is on.
                                ' Every report below follows the same pattern.
                                If WFS.Chk_生成纠错报告 Then
                                    WFS.mController.段落ListView(WFS.Cout_Par, "{异常}", .Information(WORD.WdInformation.wdActiveEndPageNumber).ToString(), VB.Left(Replace(.Text, vbTab, " "), 15), "编号和后面的数字或字母请用空格或点分开！", "1", WFS.Col_未处理颜色)
                                End If
                                Return False
                            End If
                            期望编号 = String.Empty
                            编号段 = 编号文本.Split(WFS.C_章与节.分隔符1)
                            ' 编号值 has five slots (0 to 4), so segments past the fifth are not
                            ' stored. CInt throws on a value too large for Integer, and the Catch
                            ' returns False. Segments that are not numeric, such as the empty one
                            ' after a trailing separator, stay 0.
                            For 序 = 0 To System.Math.Min(UBound(编号段, 1), UBound(编号值, 1))
                                If IsNumeric(编号段(序)) Then
                                    编号值(序) = CInt(编号段(序))
                                End If
                            Next
                            ' Continuity is checked and stored only for numbers that start with a
                            ' digit. For any other number, the parsed values are discarded.
                            If 数字开头编号 Then
                                Select Case 分隔数
                                    ' With no separator, the number is a plain sequence. P_一般编号检查
                                    ' handles it over characters 1 to 位置-2, and its result
                                    ' replaces only the first-level state.
                                    Case 0
                                        If 图或表 = WFS.C_R3.Str_表 Then
                                            WFS.中文_表标题.Int_当前编号 = P_一般编号检查(lsRange, WFS.中文_表标题, WFS.C_编号检查.编号检查_数字_123, 1, 位置 - 2)
                                        Else
                                            WFS.中文_图标题.Int_当前编号 = P_一般编号检查(lsRange, WFS.中文_图标题, WFS.C_编号检查.编号检查_数字_123, 1, 位置 - 2)
                                        End If
                                    ' One separator gives two-level numbering such as chapter and
                                    ' item.
                                    Case 1
                                        If 图或表 = WFS.C_R3.Str_表 Then
                                            ' All-zero state means no earlier table caption has
                                            ' been recorded. The comparison is skipped and this
                                            ' caption only seeds the sequence.
                                            If WFS.中文_表标题.Int_当前编号 = 0 And WFS.中文_表标题.Int_当前编号2 = 0 Then
                                            Else
                                                ' Example: with stored state (2,3), a caption (2,4)
                                                ' expects (2,4) and passes, (3,1) expects (3,1) and
                                                ' passes, and (3,2) expects (3,1) and is flagged.
                                                If 编号值(0) = WFS.中文_表标题.Int_当前编号 Then
                                                    期望编号 = 编号值(0) & WFS.C_章与节.分隔符1 & (WFS.中文_表标题.Int_当前编号2 + 1)
                                                Else
                                                    期望编号 = 编号值(0) & WFS.C_章与节.分隔符1 & "1"
                                                End If
                                                ' Any number whose last two characters are ".1" is
                                                ' never flagged, even when it differs from the
                                                ' expectation.
                                                If 编号文本 <> 期望编号 AndAlso VB.Right(编号文本, 2) <> ".1" Then
                                                    标识提示(lsRange, 位置 - 1, 0, WORD.WdColorIndex.wdPink)
                                                    ' The suggestion swaps the canonical separator back
                                                    ' to the one the author typed, so it reads like the
                                                    ' caption itself.
                                                    WFS.mController.排版ListView(WFS.Cout_PB, "表1.1", .Information(WORD.WdInformation.wdActiveEndPageNumber).ToString(), VB.Left(Replace(.Text, vbTab, " "), 15), "编号可能 = " & Replace(期望编号, WFS.C_章与节.分隔符1, 分隔符), "", 4, WFS.中文_表标题.Color_颜色)
                                                    If WFS.Chk_生成纠错报告 Then
                                                        WFS.mController.段落ListView(WFS.Cout_Par, "表1.1", .Information(WORD.WdInformation.wdActiveEndPageNumber).ToString(), VB.Left(Replace(.Text, vbTab, " "), 15), "编号可能 = " & Replace(期望编号, WFS.C_章与节.分隔符1, 分隔符), "4", WFS.中文_表标题.Color_颜色)
                                                    End If
                                                End If
                                            End If
                                            ' The state takes the caption's own values even after
                                            ' a mismatch, so the next caption is compared with
                                            ' what the document contains rather than with the
                                            ' expectation.
                                            WFS.中文_表标题.Int_当前编号 = 编号值(0)
                                            WFS.中文_表标题.Int_当前编号2 = 编号值(1)
                                        Else
                                            ' The figure branch mirrors the table branch but uses
                                            ' the figure state and colour.
                                            If WFS.中文_图标题.Int_当前编号 = 0 And WFS.中文_图标题.Int_当前编号2 = 0 Then
                                            Else
                                                If 编号值(0) = WFS.中文_图标题.Int_当前编号 Then
                                                    期望编号 = 编号值(0) & WFS.C_章与节.分隔符1 & (WFS.中文_图标题.Int_当前编号2 + 1)
                                                Else
                                                    期望编号 = 编号值(0) & WFS.C_章与节.分隔符1 & "1"
                                                End If
                                                If 编号文本 <> 期望编号 AndAlso VB.Right(编号文本, 2) <> ".1" Then
                                                    标识提示(lsRange, 位置 - 1, 0, WORD.WdColorIndex.wdPink)
                                                    WFS.mController.排版ListView(WFS.Cout_PB, "图1.1", .Information(WORD.WdInformation.wdActiveEndPageNumber).ToString(), VB.Left(Replace(.Text, vbTab, " "), 15), "编号可能 = " & Replace(期望编号, WFS.C_章与节.分隔符1, 分隔符), "", 4, WFS.中文_图标题.Color_颜色)
                                                    If WFS.Chk_生成纠错报告 Then
                                                        WFS.mController.段落ListView(WFS.Cout_Par, "图1.1", .Information(WORD.WdInformation.wdActiveEndPageNumber).ToString(), VB.Left(Replace(.Text, vbTab, " "), 15), "编号可能 = " & Replace(期望编号, WFS.C_章与节.分隔符1, 分隔符), "4", WFS.中文_图标题.Color_颜色)
                                                    End If
                                                End If
                                            End If
                                            WFS.中文_图标题.Int_当前编号 = 编号值(0)
                                            WFS.中文_图标题.Int_当前编号2 = 编号值(1)
                                        End If
                                    ' Two separators give three-level numbering.
                                    Case 2
                                        If 图或表 = WFS.C_R3.Str_表 Then
                                            If WFS.中文_表标题.Int_当前编号 = 0 And WFS.中文_表标题.Int_当前编号2 = 0 And WFS.中文_表标题.Int_当前编号3 = 0 Then
                                            Else
                                                ' The expectation depends on the first level that
                                                ' differs from the state. Only the last level may
                                                ' advance; an advance in any level above it restarts
                                                ' the lower levels at 1. When the chapter differs,
                                                ' the expectation is the stored chapter plus one,
                                                ' not the caption's own chapter.
                                                If 编号值(0) = WFS.中文_表标题.Int_当前编号 Then
                                                    ' Example: with state (3,2,4), a caption (3,2,5)
                                                    ' passes, (3,3,1) passes, (4,1,1) passes, and
                                                    ' (3,2,7) expects (3,2,5) and is flagged.
                                                    If 编号值(1) = WFS.中文_表标题.Int_当前编号2 Then
                                                        期望编号 = 编号值(0) & WFS.C_章与节.分隔符1 & 编号值(1) & WFS.C_章与节.分隔符1 & (WFS.中文_表标题.Int_当前编号3 + 1)
                                                    Else
                                                        期望编号 = 编号值(0) & WFS.C_章与节.分隔符1 & (WFS.中文_表标题.Int_当前编号2 + 1) & WFS.C_章与节.分隔符1 & "1"
                                                    End If
                                                Else
                                                    期望编号 = (WFS.中文_表标题.Int_当前编号 + 1) & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1"
                                                End If
                                                If 编号文本 <> 期望编号 AndAlso VB.Right(编号文本, 2) <> ".1" Then
                                                    标识提示(lsRange, 位置 - 1, 0, WORD.WdColorIndex.wdPink)
                                                    WFS.mController.排版ListView(WFS.Cout_PB, "表1.1.1", .Information(WORD.WdInformation.wdActiveEndPageNumber).ToString(), VB.Left(Replace(.Text, vbTab, " "), 15), "编号可能 = " & Replace(期望编号, WFS.C_章与节.分隔符1, 分隔符), "", 4, WFS.中文_表标题.Color_颜色)
                                                    If WFS.Chk_生成纠错报告 Then
                                                        WFS.mController.段落ListView(WFS.Cout_Par, "表1.1.1", .Information(WORD.WdInformation.wdActiveEndPageNumber).ToString(), VB.Left(Replace(.Text, vbTab, " "), 15), "编号可能 = " & Replace(期望编号, WFS.C_章与节.分隔符1, 分隔符), "4", WFS.中文_表标题.Color_颜色)
                                                    End If
                                                End If
                                            End If
                                            ' All three levels are overwritten. A fourth parsed
                                            ' segment is not stored at this depth.
                                            WFS.中文_表标题.Int_当前编号 = 编号值(0)
                                            WFS.中文_表标题.Int_当前编号2 = 编号值(1)
                                            WFS.中文_表标题.Int_当前编号3 = 编号值(2)
                                        Else
                                            ' The figure branch mirrors the table branch for three
                                            ' levels.
                                            If WFS.中文_图标题.Int_当前编号 = 0 And WFS.中文_图标题.Int_当前编号2 = 0 And WFS.中文_图标题.Int_当前编号3 = 0 Then
                                            Else
                                                If 编号值(0) = WFS.中文_图标题.Int_当前编号 Then
                                                    If 编号值(1) = WFS.中文_图标题.Int_当前编号2 Then
                                                        期望编号 = 编号值(0) & WFS.C_章与节.分隔符1 & 编号值(1) & WFS.C_章与节.分隔符1 & (WFS.中文_图标题.Int_当前编号3 + 1)
                                                    Else
                                                        期望编号 = 编号值(0) & WFS.C_章与节.分隔符1 & (WFS.中文_图标题.Int_当前编号2 + 1) & WFS.C_章与节.分隔符1 & "1"
                                                    End If
                                                Else
                                                    期望编号 = (WFS.中文_图标题.Int_当前编号 + 1) & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1"
                                                End If
                                                If 编号文本 <> 期望编号 AndAlso VB.Right(编号文本, 2) <> ".1" Then
                                                    标识提示(lsRange, 位置 - 1, 0, WORD.WdColorIndex.wdPink)
                                                    WFS.mController.排版ListView(WFS.Cout_PB, "图1.1.1", .Information(WORD.WdInformation.wdActiveEndPageNumber).ToString(), VB.Left(Replace(.Text, vbTab, " "), 15), "编号可能 = " & Replace(期望编号, WFS.C_章与节.分隔符1, 分隔符), "", 4, WFS.中文_图标题.Color_颜色)
                                                    If WFS.Chk_生成纠错报告 Then
                                                        WFS.mController.段落ListView(WFS.Cout_Par, "图1.1.1", .Information(WORD.WdInformation.wdActiveEndPageNumber).ToString(), VB.Left(Replace(.Text, vbTab, " "), 15), "编号可能 = " & Replace(期望编号, WFS.C_章与节.分隔符1, 分隔符), "4", WFS.中文_图标题.Color_颜色)
                                                    End If
                                                End If
                                            End If
                                            WFS.中文_图标题.Int_当前编号 = 编号值(0)
                                            WFS.中文_图标题.Int_当前编号2 = 编号值(1)
                                            WFS.中文_图标题.Int_当前编号3 = 编号值(2)
                                        End If
                                    ' Three separators give four-level numbering, compared one
                                    ' level deeper in the same way.
                                    Case 3
                                        If 图或表 = WFS.C_R3.Str_表 Then
                                            ' Unlike the shallower cases, the all-zero test leads
                                            ' an ElseIf chain. 期望编号 therefore stays empty for the
                                            ' first caption, and the check below skips it through
                                            ' the empty test.
                                            If WFS.中文_表标题.Int_当前编号 = 0 And WFS.中文_表标题.Int_当前编号2 = 0 And WFS.中文_表标题.Int_当前编号3 = 0 And WFS.中文_表标题.Int_当前编号4 = 0 Then
                                            ElseIf 编号值(0) = WFS.中文_表标题.Int_当前编号 Then
                                                ' Example: with state (1,2,3,4), a caption (1,2,3,5)
                                                ' passes, and (1,2,4,2) expects (1,2,4,1) and is
                                                ' flagged.
                                                If 编号值(1) = WFS.中文_表标题.Int_当前编号2 Then
                                                    If 编号值(2) = WFS.中文_表标题.Int_当前编号3 Then
                                                        期望编号 = 编号值(0) & WFS.C_章与节.分隔符1 & 编号值(1) & WFS.C_章与节.分隔符1 & 编号值(2) & WFS.C_章与节.分隔符1 & (WFS.中文_表标题.Int_当前编号4 + 1)
                                                    Else
                                                        期望编号 = 编号值(0) & WFS.C_章与节.分隔符1 & 编号值(1) & WFS.C_章与节.分隔符1 & (WFS.中文_表标题.Int_当前编号3 + 1) & WFS.C_章与节.分隔符1 & "1"
                                                    End If
                                                Else
                                                    期望编号 = 编号值(0) & WFS.C_章与节.分隔符1 & (WFS.中文_表标题.Int_当前编号2 + 1) & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1"
                                                End If
                                            Else
                                                期望编号 = (WFS.中文_表标题.Int_当前编号 + 1) & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1"
                                            End If
                                            ' The empty test is what skips the first caption at
                                            ' this depth.
                                            If 期望编号 <> String.Empty AndAlso 编号文本 <> 期望编号 AndAlso VB.Right(编号文本, 2) <> ".1" Then
                                                标识提示(lsRange, 位置 - 1, 0, WORD.WdColorIndex.wdPink)
                                                WFS.mController.排版ListView(WFS.Cout_PB, "表1.1.1.1", .Information(WORD.WdInformation.wdActiveEndPageNumber).ToString(), VB.Left(Replace(.Text, vbTab, " "), 15), "编号可能 = " & Replace(期望编号, WFS.C_章与节.分隔符1, 分隔符), "", 4, WFS.中文_表标题.Color_颜色)
                                                If WFS.Chk_生成纠错报告 Then
                                                    WFS.mController.段落ListView(WFS.Cout_Par, "表1.1.1.1", .Information(WORD.WdInformation.wdActiveEndPageNumber).ToString(), VB.Left(Replace(.Text, vbTab, " "), 15), "编号可能 = " & Replace(期望编号, WFS.C_章与节.分隔符1, 分隔符), "4", WFS.中文_表标题.Color_颜色)
                                                End If
                                            End If
                                            ' All four levels are stored. 编号值(4) is never used by
                                            ' any branch.
                                            WFS.中文_表标题.Int_当前编号 = 编号值(0)
                                            WFS.中文_表标题.Int_当前编号2 = 编号值(1)
                                            WFS.中文_表标题.Int_当前编号3 = 编号值(2)
                                            WFS.中文_表标题.Int_当前编号4 = 编号值(3)
                                        Else
                                            ' The figure branch mirrors the table branch for four
                                            ' levels.
                                            If WFS.中文_图标题.Int_当前编号 = 0 And WFS.中文_图标题.Int_当前编号2 = 0 And WFS.中文_图标题.Int_当前编号3 = 0 And WFS.中文_图标题.Int_当前编号4 = 0 Then
                                            ElseIf 编号值(0) = WFS.中文_图标题.Int_当前编号 Then
                                                If 编号值(1) = WFS.中文_图标题.Int_当前编号2 Then
                                                    If 编号值(2) = WFS.中文_图标题.Int_当前编号3 Then
                                                        期望编号 = 编号值(0) & WFS.C_章与节.分隔符1 & 编号值(1) & WFS.C_章与节.分隔符1 & 编号值(2) & WFS.C_章与节.分隔符1 & (WFS.中文_图标题.Int_当前编号4 + 1)
                                                    Else
                                                        期望编号 = 编号值(0) & WFS.C_章与节.分隔符1 & 编号值(1) & WFS.C_章与节.分隔符1 & (WFS.中文_图标题.Int_当前编号3 + 1) & WFS.C_章与节.分隔符1 & "1"
                                                    End If
                                                Else
                                                    期望编号 = 编号值(0) & WFS.C_章与节.分隔符1 & (WFS.中文_图标题.Int_当前编号2 + 1) & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1"
                                                End If
                                            Else
                                                期望编号 = (WFS.中文_图标题.Int_当前编号 + 1) & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符1 & "1"
                                            End If
                                            If 期望编号 <> String.Empty AndAlso 编号文本 <> 期望编号 AndAlso VB.Right(编号文本, 2) <> ".1" Then
                                                标识提示(lsRange, 位置 - 1, 0, WORD.WdColorIndex.wdPink)
                                                WFS.mController.排版ListView(WFS.Cout_PB, "图1.1.1.1", .Information(WORD.WdInformation.wdActiveEndPageNumber).ToString(), VB.Left(Replace(.Text, vbTab, " "), 15), "编号可能 = " & Replace(期望编号, WFS.C_章与节.分隔符1, 分隔符), "", 4, WFS.中文_图标题.Color_颜色)
                                                If WFS.Chk_生成纠错报告 Then
                                                    WFS.mController.段落ListView(WFS.Cout_Par, "图1.1.1.1", .Information(WORD.WdInformation.wdActiveEndPageNumber).ToString(), VB.Left(Replace(.Text, vbTab, " "), 15), "编号可能 = " & Replace(期望编号, WFS.C_章与节.分隔符1, 分隔符), "4", WFS.中文_图标题.Color_颜色)
                                                End If
                                            End If
                                            WFS.中文_图标题.Int_当前编号 = 编号值(0)
                                            WFS.中文_图标题.Int_当前编号2 = 编号值(1)
                                            WFS.中文_图标题.Int_当前编号3 = 编号值(2)
                                            WFS.中文_图标题.Int_当前编号4 = 编号值(3)
                                        End If
                                    ' Four or more separators are reported as too long, in the
                                    ' ignore colour, for manual review. Nothing is highlighted,
                                    ' the stored state is unchanged, and True is still returned.
                                    Case Else
                                        WFS.mController.排版ListView(WFS.Cout_PB, "{过长}", .Information(WORD.WdInformation.wdActiveEndPageNumber).ToString(), VB.Left(Replace(.Text, vbTab, " "), 15), "编号过长，请手工确认！", "", 1, WFS.Col_忽略颜色)
                                        If WFS.Chk_生成纠错报告 Then
                                            WFS.mController.段落ListView(WFS.Cout_Par, "{过长}", .Information(WORD.WdInformation.wdActiveEndPageNumber).ToString(), VB.Left(Replace(.Text, vbTab, " "), 15), "编号过长，请手工确认！", "1", WFS.Col_忽略颜色)
                                        End If
                                End Select
                            End If
                            ' Only the first terminating character is examined. Any characters
                            ' after it in the range are not scanned.
                            Exit For
                        End If
                        编号文本 &= .Characters(位置).Text
                    End If
                Next
                ' Reached after a completed check, a reported mismatch, or a number that was never
                ' terminated within 长度.
                Return True
            Catch ex As Exception
                ' A failed scan is reported only through this False, because nothing is added to
                ' the list views here.
                Return False
            End Try
        End With
    End Function

#End Region


#End Region


End Class
