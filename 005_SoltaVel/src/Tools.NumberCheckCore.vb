' Inspects the start of a Word range to decide whether it opens with a numbering token and, if so,
' passes that token to the matching sequence check. The range is first normalised: it may be moved
' past paragraphs holding hyperlink, page-reference or TOC fields, and one leading control
' character and any leading spaces or tabs are dropped. A Select Case on the Asc code of the first
' remaining character then picks digit, letter, 中文_一二三, circled, roman, bracketed, caption or 第X
' rules, which call P_一般编号检查 or a PX111 routine with the token's offset and length. Results go
' into the Int_当前编号 counters of WFS objects, while keyword strings and settings are also read from
' WFS. Errors are logged to the result list, and the last paragraph of the possibly moved range is
' returned either way.
Imports Microsoft.Office.Interop


Partial Public Class Tools

    '编号检查公用代码-短，主要用于一些特殊的检查功能
    Private Function 子函数_编号检查公用循环代码(ByVal 全文检查 As Boolean, ByVal lsRange As Word.Range, ByVal 数字长度 As Int32, ByVal 中文长度 As Int32) As Word.Range
        Dim Int_Len As Int32, 字符AscW As Int32, str_Tem_丁 As String, str_Tem_Code As String
        Dim 字符丁丁 As String, Boolean_分级编号检查 As Boolean, Int_Len_Return As Int32
        With lsRange
            ' Any exception in the checks below is caught at the end and written to the result
            ' list, so the function still reaches its Return.
            Try
                ' If reading the first character or taking its Asc code throws, the second
                ' character is used instead.
                Try
                    字符丁丁 = .Characters.First.Text
                    字符AscW = Asc(字符丁丁)
                Catch
                    字符丁丁 = .Characters(2).Text
                    字符AscW = Asc(字符丁丁)
                End Try
                ' Only the first field in the range has its code inspected.
                If .Fields.Count > 0 Then
                    '发现可能存在的域，可能带有段落编号，但对于 TOC 域，仅只能根据域代码来识别段落编号了
                    str_Tem_Code = UCase(.Fields(1).Code.Text)
                    ' A TOC code counts only when it does not also contain AUTOCAD; any of these
                    ' three field kinds triggers the skip below.
                    If InStr(str_Tem_Code, "HYPERLINK") > 0 _
                        Or InStr(str_Tem_Code, "PAGEREF") > 0 _
                        Or (InStr(str_Tem_Code, "TOC") > 0 And InStr(str_Tem_Code, "AUTOCAD") = 0) Then
                        ' This moves the user's Word selection down past every paragraph that
                        ' holds a field, then rebases lsRange onto the first paragraph without
                        ' one, or onto the paragraph reached when the document end stops the
                        ' move. The range returned at the end therefore lies past the skipped
                        ' block.
                        .Select()
                        While WFS.oWORD.Selection.Paragraphs(1).Range.Fields.Count > 0
                            ' MoveDown returns 0 when it cannot move, which ends the loop at the
                            ' end of the document instead of repeating on the same paragraph.
                            If WFS.oWORD.Selection.MoveDown(Unit:=Word.WdUnits.wdParagraph, Count:= _
                        1, Extend:=Word.WdMovementType.wdMove) = 0 Then Exit While
                        End While
                        .SetRange(WFS.oWORD.Selection.Paragraphs(1).Range.Start, WFS.oWORD.Selection.Paragraphs(1).Range.End)
                        字符丁丁 = .Characters.First.Text
                        字符AscW = Asc(字符丁丁) '编号理论上要排除在域范围外
                    End If
                End If

                ' One leading character with code 12 or 14 is dropped, but only when more remains,
                ' so the range never becomes empty here.
                If (字符AscW = 12 Or 字符AscW = 14) AndAlso .Characters.Count > 1 Then
                    .SetRange(.Start + 1, .End)
                    字符丁丁 = .Characters(1).Text
                    字符AscW = Asc(字符丁丁)
                End If
                ' Leading spaces and tabs are skipped so the token check starts at the first
                ' visible character.
                If InStr(WFS.KeyWords.Str_空格和制表符, 字符丁丁) > 0 Then '第一字符是空格制表符时
                    Dim II As Int32 = 2
                    ' The scan starts at 2 because character 1 is already known to be blank; II
                    ' stops on the first non-blank position.
                    While InStr(WFS.KeyWords.Str_空格和制表符, .Characters(II).Text) > 0
                        II += 1
                    End While
                    ' Example: for two spaces before "1.", II stops at 3, so the start moves
                    ' forward by II - 1 = 2 characters.
                    .SetRange(.Start + II - 1, .End)
                    字符丁丁 = .Characters(1).Text
                    字符AscW = Asc(字符丁丁)
                End If

                ' True means the leading digits were already handled or ruled out as a number,
                ' which blocks the one- and two-digit fallback further down.
                Boolean_分级编号检查 = False
                Select Case 字符AscW
                    ' Codes 1 and 47 (ASCII "/") start no check.
                    Case 1, 47
                    Case 12, 13
                        '文档结尾处的图片、表格，可能在单元格内时，图表标题的第一段落字符可能是回车
                    Case 48 To 57 '判断当前检查的编号是不是数字编号
                        ' Characters 2 to 数字长度 after a leading ASCII digit are examined until one
                        ' of them decides the case.
                        For Int_Len = 2 To 数字长度
                            Dim 字符AscW_数 = Asc(.Characters(Int_Len).Text)
                            Select Case 字符AscW_数
                                Case 48 To 57
                                    ' Reaching this position means every earlier character was a
                                    ' digit; example: with 分隔符间隔长度 = 2, a fourth leading digit
                                    ' sets the flag, so a run like "2024" is not checked as a
                                    ' number.
                                    If Int_Len > WFS.C_章与节.分隔符间隔长度 + 1 Then Boolean_分级编号检查 = True : Exit For
                                Case WFS.C_章与节.ASC_分隔符1, WFS.C_章与节.ASC_分隔符2
                                    ' A separator counts only when a digit follows it; example:
                                    ' for "1.2", the separator sits at 2 and PX111 starts at 3.
                                    ' For "1. text" the loop just exits and the fallback runs.
                                    If IsNumeric(.Characters(Int_Len + 1).Text) Then
                                        Boolean_分级编号检查 = PX111_数字编号检查调整(全文检查, lsRange, Int_Len + 1, 数字长度, True)
                                    End If
                                    Exit For
                                Case 41, -23639
                                    ' A closing ")" (or the other code listed) ends the token: the
                                    ' Int_Len - 1 digits before it are checked as a
                                    ' single-parenthesis number.
                                    WFS.数字_单圆括号123.Int_当前编号 = P_一般编号检查(lsRange, WFS.数字_单圆括号123, WFS.C_编号检查.编号检查_数字_123, 0, Int_Len - 1)
                                    Boolean_分级编号检查 = True : Exit For
                                Case 65 To 90, 97 To 122
                                    ' A letter straight after the digits, as in "3D", marks the
                                    ' text as not a plain number.
                                    Boolean_分级编号检查 = True : Exit For
                                Case Else
                                    ' A math operator or unit symbol after the digits marks a
                                    ' quantity; any other character ends the scan and leaves the
                                    ' fallback to run.
                                    If InStr(WFS.KeyWords.Str_数学运算符号 & WFS.KeyWords.Str_常用单位符号, .Characters(Int_Len).Text) > 0 Then
                                        Boolean_分级编号检查 = True
                                    End If
                                    Exit For
                            End Select
                        Next
                        If Not Boolean_分级编号检查 Then
                            If .Characters.Count > 2 Then
                                ' A measure word at position 2, or at position 3 after a second
                                ' digit, marks a quantity, so no check is made.
                                If InStr(WFS.KeyWords.Str_常用中文量词, .Characters(2).Text) > 0 _
                                    Or (InStr(WFS.KeyWords.Str_常用中文量词, .Characters(3).Text) > 0 And IsNumeric(.Characters(2).Text)) Then
                                ElseIf IsNumeric(.Characters(2).Text) Then '有两个数字的
                                    ' Three leading digits, such as 300, are not treated as a
                                    ' number.
                                    If IsNumeric(.Characters(3).Text) Then '但不一定是编号,需要排除像 300 300mm2 这样的数字量
                                    Else
                                        ' Two digits followed by a non-digit are checked as a
                                        ' two-character number.
                                        WFS.数字_123.Int_当前编号 = P_一般编号检查(lsRange, WFS.数字_123, WFS.C_编号检查.编号检查_数字_123, 0, 2)
                                    End If
                                Else
                                    WFS.数字_123.Int_当前编号 = P_一般编号检查(lsRange, WFS.数字_123, WFS.C_编号检查.编号检查_数字_123, 0, 1)
                                End If
                            Else
                                ' A range of at most two characters is checked with a
                                ' one-character number.
                                WFS.数字_123.Int_当前编号 = P_一般编号检查(lsRange, WFS.数字_123, WFS.C_编号检查.编号检查_数字_123, 0, 1)
                            End If

                        End If
                    ' This code leads the table-caption check. It runs only when that check is
                    ' switched on, the range has more than two characters, and its length is
                    ' within Len_判断长度; 0 means no limit. Example: with a limit of 30, a
                    ' 25-character caption is checked.
                    Case -19987
                        If WFS.中文_表标题.Boolean_检查当前编号 And .Characters.Count > 2 AndAlso (.Characters.Count <= WFS.中文_表标题.Len_判断长度 _
                            Or WFS.中文_表标题.Len_判断长度 = 0) Then '对中文表做数字编号检查
                            ' The caption number is expected to start at character 2.
                            If IsNumeric(.Characters(2).Text) Then
                                PX111_图表编号检查调整(WFS.C_R3.Str_表, lsRange, 2, 数字长度, True)
                            End If
                        End If
                    Case -12868
                        ' Same rules as the table branch, using the 中文_图标题 settings and the figure
                        ' label.
                        If WFS.中文_图标题.Boolean_检查当前编号 And .Characters.Count > 2 AndAlso (.Characters.Count <= WFS.中文_图标题.Len_判断长度 _
                            Or WFS.中文_图标题.Len_判断长度 = 0) Then '对中文图片做数字编号检查
                            If IsNumeric(.Characters(2).Text) Then
                                PX111_图表编号检查调整(WFS.C_R3.Str_图, lsRange, 2, 数字长度, True)
                            End If
                        End If
                    ' Control codes, space (32), "?" (63) and 255 need no numbering check.
                    Case 2 To 11, 15 To 32, 63, 255, -24156, -24159
                        'NOTHING
                    Case 65 To 90 '大写字母ABC
                        ' Uppercase checks run only when the 纠错报告_一般字母编号检查 setting is on. A ")" at
                        ' position 2 or 3 selects the single-parenthesis counter, and otherwise
                        ' the plain 英文_ABC counter is used.
                        If WFS.C_企业化设置.纠错报告_一般字母编号检查 = True Then
                            If .Characters.Count > 2 Then
                                If InStr("）" & ")", .Characters(2).Text) > 0 Then
                                    WFS.英文_单圆括号ABC.Int_当前编号 = P_一般编号检查(lsRange, WFS.英文_单圆括号ABC, WFS.C_编号检查.编号检查_英文_大写ABC, 0, 1)
                                ElseIf InStr("）" & ")", .Characters(3).Text) > 0 And _
                                InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", .Characters(2).Text) > 0 Then
                                    WFS.英文_单圆括号ABC.Int_当前编号 = P_一般编号检查(lsRange, WFS.英文_单圆括号ABC, WFS.C_编号检查.编号检查_英文_大写ABC, 0, 2)
                                ElseIf InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", .Characters(2).Text) > 0 Then
                                    '有些文字以 AB 开头的技术术语，不能以大写字母第二个是字母来判断
                                    If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", .Characters(3).Text) > 0 Then
                                    Else
                                        WFS.英文_ABC.Int_当前编号 = P_一般编号检查(lsRange, WFS.英文_ABC, WFS.C_编号检查.编号检查_英文_大写ABC, 0, 2)
                                    End If
                                ElseIf InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", .Characters(2).Text) = 0 Then
                                    WFS.英文_ABC.Int_当前编号 = P_一般编号检查(lsRange, WFS.英文_ABC, WFS.C_编号检查.编号检查_英文_大写ABC, 0, 1)
                                End If
                            Else
                                ' With at most two characters, the first letter alone is checked.
                                WFS.英文_ABC.Int_当前编号 = P_一般编号检查(lsRange, WFS.英文_ABC, WFS.C_编号检查.编号检查_英文_大写ABC, 0, 1)
                            End If
                        End If
                    Case 97 To 122
                        ' Mirrors the uppercase branch for lowercase letters, with the lowercase
                        ' counters and sequence.
                        If WFS.C_企业化设置.纠错报告_一般字母编号检查 = True Then
                            If .Characters.Count > 2 Then
                                If InStr("）" & ")", .Characters(2).Text) > 0 Then
                                    WFS.英文_小写单圆括号abc.Int_当前编号 = P_一般编号检查(lsRange, WFS.英文_小写单圆括号abc, WFS.C_编号检查.编号检查_英文_小写abc, 0, 1)
                                ElseIf InStr("）" & ")", .Characters(3).Text) > 0 And _
                                InStr("abcdefghijklmnopqrstuvwxyz", .Characters(2).Text) > 0 Then
                                    WFS.英文_小写单圆括号abc.Int_当前编号 = P_一般编号检查(lsRange, WFS.英文_小写单圆括号abc, WFS.C_编号检查.编号检查_英文_小写abc, 0, 2)
                                ElseIf InStr("abcdefghijklmnopqrstuvwxyz", .Characters(2).Text) > 0 Then
                                    '有些文字以 ab 开头的
                                    If InStr("abcdefghijklmnopqrstuvwxyz", .Characters(3).Text) > 0 Then
                                    Else
                                        WFS.英文_小写abc.Int_当前编号 = P_一般编号检查(lsRange, WFS.英文_小写abc, WFS.C_编号检查.编号检查_英文_小写abc, 0, 2)
                                    End If
                                ElseIf InStr("abcdefghijklmnopqrstuvwxyz", .Characters(2).Text) <= 0 Then
                                    WFS.英文_小写abc.Int_当前编号 = P_一般编号检查(lsRange, WFS.英文_小写abc, WFS.C_编号检查.编号检查_英文_小写abc, 0, 1)
                                End If
                            Else
                                WFS.英文_小写abc.Int_当前编号 = P_一般编号检查(lsRange, WFS.英文_小写abc, WFS.C_编号检查.编号检查_英文_小写abc, 0, 1)
                            End If
                        End If
                    Case -23847 To -23838
                        ' Any code in this range is checked against the 特殊字符_圈123 sequence as a
                        ' one-character number.
                        WFS.特殊字符_圈123.Int_当前编号 = P_一般编号检查(lsRange, WFS.特殊字符_圈123, WFS.C_编号检查.编号检查_特殊字符_圈123, 0, 1)
                    Case -23823 To -23812 '罗马123
                        If WFS.特殊字符_罗马123.Boolean_检查当前编号 Then
                            ' Array.IndexOf returns -1 when the second character is absent, so a
                            ' two-character number is assumed only when it is found at index 2 or
                            ' beyond.
                            If Array.IndexOf(WFS.C_编号检查.编号检查_特殊字符_罗马123, .Characters(2).Text) > 1 Then
                                WFS.特殊字符_罗马123.Int_当前编号 = P_一般编号检查(lsRange, WFS.特殊字符_罗马123, WFS.C_编号检查.编号检查_特殊字符_罗马123, 0, 2)
                            Else
                                WFS.特殊字符_罗马123.Int_当前编号 = P_一般编号检查(lsRange, WFS.特殊字符_罗马123, WFS.C_编号检查.编号检查_特殊字符_罗马123, 0, 1)
                            End If
                        End If
                    Case -11589, -18690, -14083, -13372, -12571, -15879, -14625, -20277, -16699, -13650, -24080
                        If WFS.C_企业化设置.纠错报告_中文编号检查 = True Then
                            ' The scan walks positions 2 to 中文长度; a number is checked only when it
                            ' is followed by a bracket, separator or other character at position 4
                            ' or earlier, which limits it to three characters.
                            For Int_Len = 2 To 中文长度
                                字符AscW = Asc(.Characters(Int_Len).Text)
                                Select Case 字符AscW
                                    Case -11589, -18690, -14083, -13372, -12571, -15879, -14625, -20277, -16699, -13650
                                        ' A further numeral extends the number. If every position
                                        ' up to 中文长度 is a numeral, the loop ends without any
                                        ' check.
                                        Continue For
                                    ' These codes end the scan with no check. -24080 can start a
                                    ' number but stops the scan when it appears later.
                                    Case -15126, -11070, -14123, 48, 79, 111, -23601, -23569, -23632, -22122, -24080
                                        Exit For
                                    Case 41, -23639, 93, -24129, 125, -24133, 62, -24139, -24137
                                        ' Example: two numerals followed by a closing bracket at
                                        ' position 3 give a two-character single-parenthesis
                                        ' number.
                                        If Int_Len <= 4 Then WFS.中文_单圆括号一二三.Int_当前编号 = P_一般编号检查(lsRange, WFS.中文_单圆括号一二三, WFS.C_编号检查.编号检查_中文_一二三, 0, Int_Len - 1)
                                        Exit For
                                    Case WFS.C_章与节.ASC_分隔符1, WFS.C_章与节.ASC_分隔符2, 9, 32, 63, 255, 44, 58, 59, -23621, -23622, -23636, -24159 To -24156
                                        If Int_Len <= 4 Then WFS.中文_一二三.Int_当前编号 = P_一般编号检查(lsRange, WFS.中文_一二三, WFS.C_编号检查.编号检查_中文_一二三, 0, Int_Len - 1)
                                        Exit For
                                    Case Else
                                        If Int_Len <= 4 Then
                                            ' Words from the exclusion list or measure words after
                                            ' the numerals mean ordinary text rather than a
                                            ' number.
                                            If InStr(WFS.C_章与节.中文_一二三编号需要排除的词组 & WFS.KeyWords.Str_常用中文量词, .Characters(Int_Len).Text) = 0 Then
                                                ' Text whose second-to-last character is in 标点_序号检查
                                                ' is not checked.
                                                If InStr(WFS.C_章与节.标点_序号检查, .Characters(.Characters.Count - 1).Text) > 0 Then
                                                Else
                                                    WFS.中文_一二三.Int_当前编号 = P_一般编号检查(lsRange, WFS.中文_一二三, WFS.C_编号检查.编号检查_中文_一二三, 0, Int_Len - 1)
                                                End If
                                            Else '排除"三十平方米","三角洲"等的编号误判
                                                Exit For
                                            End If
                                        End If
                                        Exit For
                                End Select
                            Next
                        End If
                    Case 91, -24130 '方括号
                        ' Blanks after the opening bracket are skipped; Int_Len ends on the first
                        ' non-blank character, and its code decides which counter is used.
                        For Int_Len = 2 To .Characters.Count - 1
                            字符AscW = Asc(.Characters(Int_Len).Text)
                            str_Tem_丁 = .Characters(Int_Len).Text
                            If InStr(WFS.KeyWords.Str_空格和制表符, str_Tem_丁) = 0 Then Exit For
                        Next
                        ' A result above 0 from the helper, given a closing "】" or "]", is used as
                        ' the number length. Int_Len - 1 is passed as the offset, which is 0 in
                        ' the unbracketed calls; example: for "[ 3]" the offset is 2.
                        Int_Len_Return = 子函数_有次关键字时返回编号长度(lsRange, Int_Len, "】]")
                        If Int_Len_Return > 0 Then
                            Select Case 字符AscW
                                Case 48 To 57
                                    WFS.数字_双方括号123.Int_当前编号 = P_一般编号检查(lsRange, WFS.数字_双方括号123, WFS.C_编号检查.编号检查_数字_123, Int_Len - 1, Int_Len_Return)
                                Case 65 To 90
                                    WFS.英文_双方括号ABC.Int_当前编号 = P_一般编号检查(lsRange, WFS.英文_双方括号ABC, WFS.C_编号检查.编号检查_英文_大写ABC, Int_Len - 1, Int_Len_Return)
                                Case 97 To 122
                                    WFS.英文_小写双方括号abc.Int_当前编号 = P_一般编号检查(lsRange, WFS.英文_小写双方括号abc, WFS.C_编号检查.编号检查_英文_小写abc, Int_Len - 1, Int_Len_Return)
                                Case -11589, -18690, -14083, -13372, -12571, -15879, -14625, -20277, -16699, -13650, -24080
                                    WFS.中文_双方括号一二三.Int_当前编号 = P_一般编号检查(lsRange, WFS.中文_双方括号一二三, WFS.C_编号检查.编号检查_中文_一二三, Int_Len - 1, Int_Len_Return)
                            End Select
                        End If
                    Case -23640, 40 '单圆括号
                        ' Same steps as the bracket branch, with ")" or "）" as the closing
                        ' character.
                        For Int_Len = 2 To .Characters.Count - 1
                            字符AscW = Asc(.Characters(Int_Len).Text)
                            str_Tem_丁 = .Characters(Int_Len).Text
                            If InStr(WFS.KeyWords.Str_空格和制表符, str_Tem_丁) = 0 Then Exit For
                        Next
                        Int_Len_Return = 子函数_有次关键字时返回编号长度(lsRange, Int_Len, "）)")
                        If Int_Len_Return > 0 Then
                            Select Case 字符AscW
                                Case 48 To 57
                                    WFS.数字_双圆括号123.Int_当前编号 = P_一般编号检查(lsRange, WFS.数字_双圆括号123, WFS.C_编号检查.编号检查_数字_123, Int_Len - 1, Int_Len_Return)
                                Case 65 To 90
                                    WFS.英文_双圆括号ABC.Int_当前编号 = P_一般编号检查(lsRange, WFS.英文_双圆括号ABC, WFS.C_编号检查.编号检查_英文_大写ABC, Int_Len - 1, Int_Len_Return)
                                Case 97 To 122
                                    WFS.英文_小写双圆括号abc.Int_当前编号 = P_一般编号检查(lsRange, WFS.英文_小写双圆括号abc, WFS.C_编号检查.编号检查_英文_小写abc, Int_Len - 1, Int_Len_Return)
                                Case -11589, -18690, -14083, -13372, -12571, -15879, -14625, -20277, -16699, -13650, -24080
                                    '一二三编号以单圆括号开头时，必须以单圆括号结尾
                                    WFS.中文_双圆括号一二三.Int_当前编号 = P_一般编号检查(lsRange, WFS.中文_双圆括号一二三, WFS.C_编号检查.编号检查_中文_一二三, Int_Len - 1, Int_Len_Return)
                            End Select
                        End If
                    Case -18982 '第X篇，章，节
                        ' Blanks after the leading character are skipped, as in the bracket
                        ' branches.
                        For Int_Len = 2 To .Characters.Count - 1
                            字符AscW = Asc(.Characters(Int_Len).Text)
                            str_Tem_丁 = .Characters(Int_Len).Text
                            If InStr(WFS.KeyWords.Str_空格和制表符, str_Tem_丁) = 0 Then Exit For
                        Next
                        ' The 篇, 章 and 节 keyword sets are each tried in turn, so one range can
                        ' update more than one of these counters. Digits and the listed numeral
                        ' codes choose the sequence.
                        Int_Len_Return = 子函数_有次关键字时返回编号长度(lsRange, Int_Len, WFS.C_章与节.篇识别次字)
                        If Int_Len_Return > 0 Then
                            Select Case 字符AscW
                                Case 48 To 57
                                    WFS.中文_第X篇.Int_当前编号 = P_一般编号检查(lsRange, WFS.中文_第X篇, WFS.C_编号检查.编号检查_数字_123, Int_Len - 1, Int_Len_Return)
                                Case -11589, -18690, -14083, -13372, -12571, -15879, -14625, -20277, -16699, -13650, -24080
                                    WFS.中文_第X篇.Int_当前编号 = P_一般编号检查(lsRange, WFS.中文_第X篇, WFS.C_编号检查.编号检查_中文_一二三, Int_Len - 1, Int_Len_Return)
                            End Select
                        End If
                        Int_Len_Return = 子函数_有次关键字时返回编号长度(lsRange, Int_Len, WFS.C_章与节.章识别次字)
                        If Int_Len_Return > 0 Then
                            Select Case 字符AscW
                                Case 48 To 57
                                    WFS.中文_第X章.Int_当前编号 = P_一般编号检查(lsRange, WFS.中文_第X章, WFS.C_编号检查.编号检查_数字_123, Int_Len - 1, Int_Len_Return)
                                Case -11589, -18690, -14083, -13372, -12571, -15879, -14625, -20277, -16699, -13650, -24080
                                    WFS.中文_第X章.Int_当前编号 = P_一般编号检查(lsRange, WFS.中文_第X章, WFS.C_编号检查.编号检查_中文_一二三, Int_Len - 1, Int_Len_Return)
                            End Select
                        End If
                        Int_Len_Return = 子函数_有次关键字时返回编号长度(lsRange, Int_Len, WFS.C_章与节.节识别次字)
                        If Int_Len_Return > 0 Then
                            Select Case 字符AscW
                                Case 48 To 57
                                    WFS.中文_第X节.Int_当前编号 = P_一般编号检查(lsRange, WFS.中文_第X节, WFS.C_编号检查.编号检查_数字_123, Int_Len - 1, Int_Len_Return)
                                Case -11589, -18690, -14083, -13372, -12571, -15879, -14625, -20277, -16699, -13650, -24080
                                    WFS.中文_第X节.Int_当前编号 = P_一般编号检查(lsRange, WFS.中文_第X节, WFS.C_编号检查.编号检查_中文_一二三, Int_Len - 1, Int_Len_Return)
                            End Select
                        End If
                End Select
            Catch ex As Exception
                ' The error is logged with the page number of the range end and is not rethrown.
                WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), "编号顺序检查中：", ex.Message, "", 4, WFS.Col_警告颜色)
            End Try
        End With
        ' This is the last paragraph of lsRange after any rebasing, so after a field skip it lies
        ' past the skipped block; it is returned even after an error.
        Return lsRange.Paragraphs.Last.Range
    End Function

End Class
