' Classifies the number at the start of a Word paragraph range and applies, previews or repairs
' the matching custom heading format. The number may be Chinese, a single number, a multi-level
' number, a letter, or a double-bracketed number. Each routine looks at the character right after
' the number. If that character is a symbol, an excluded phrase or a quantifier, the routine logs
' the case to the list view and tints it pink instead of formatting. The routines share state
' through WFS.PreviousObj. PRO_123 parks an ambiguous plain number (flag, duplicated range,
' length) and gives it only the low-level format. PRO_中文一二三, PRO_X111 and PRO_双圆括弧处理 can later
' upgrade that parked number to 数字_123 under their own condition and then clear the flag. A
' quantifier hit records the paragraph start and 数字_5Ji so the next paragraph can be checked
' against it.
Imports Microsoft.Office.Interop.Word

Partial Public Class OneKey

    ''' <summary>
    ''' Scans from character 2 until a character decides the case. Format 1 is used when the number
    ''' is closed by a bracket-like mark. Format 2 is used when a separator or ordinary text follows
    ''' the number.
    ''' </summary>
    Private Sub PRO_中文一二三(ByVal lsRange As Range, ByVal Len_段落长度 As Integer, ByVal 使用格式1 As WdFlySet.Struct_自定义格式, ByVal 使用格式2 As WdFlySet.Struct_自定义格式)
        If (使用格式1.Boolean_是否处理 Or 使用格式2.Boolean_是否处理) = False Then Exit Sub
        ' Character 1 is taken to be the first character of the number; Word's Characters
        ' collection is 1-based.
        Dim 序号起始 As Integer = 2
        Dim Asc_当前字符 As Integer
        Dim Col_当前字符 As String
        Dim 找到中文量词 As Boolean
        With lsRange
            Try
                Do While 序号起始 < Len_段落长度 '循环检查中文编号
                    ' Asc returns the value in the system ANSI code page, and double-byte
                    ' characters come back negative, so these comparisons depend on that code
                    ' page.
                    Asc_当前字符 = Asc(lsRange.Characters(序号起始).Text)
                    ' A code in this first set extends the number, so the scan moves to the next
                    ' character.
                    If Asc_当前字符 = -11589 Or Asc_当前字符 = -18690 Or Asc_当前字符 = -14083 Or Asc_当前字符 = -13372 Or Asc_当前字符 = -12571 Or Asc_当前字符 = -15879 Or Asc_当前字符 = -14625 Or Asc_当前字符 = -20277 Or Asc_当前字符 = -16699 Or Asc_当前字符 = -13650 Then
                        '找到一二三五六..中文编号
                    ElseIf Asc_当前字符 = -15126 Or Asc_当前字符 = -11070 Or
                Asc_当前字符 = -14123 Or Asc_当前字符 = -23601 Or Asc_当前字符 = -23569 Or Asc_当前字符 = -23632 Or Asc_当前字符 = -22122 Or Asc_当前字符 = -24080 Or Asc_当前字符 = 48 Or Asc_当前字符 = 79 Or Asc_当前字符 = 111 Then
                        ' A code in this second set ends the scan without any formatting.
                        Exit Do '退出循环
                    ElseIf Asc_当前字符 = 41 Or Asc_当前字符 = -23639 Or Asc_当前字符 = 62 Or Asc_当前字符 = -24129 Or Asc_当前字符 = 125 Or Asc_当前字符 = -24133 Or Asc_当前字符 = 93 Or Asc_当前字符 = -24139 Or Asc_当前字符 = -24137 Then
                        ' The length passed includes the closing mark. Requiring 序号起始 <= 4 allows
                        ' at most three number characters before it. A Len_判断长度 of 0 means no
                        ' length limit. This test uses Characters.Count, not Len_段落长度.
                        If 序号起始 <= 4 And (lsRange.Characters.Count < 使用格式1.Len_判断长度 Or 使用格式1.Len_判断长度 = 0) Then Auto_段落样式_设置(lsRange, 序号起始, 使用格式1) '找到一二三五六...中文编号后的左右括号or['_'],'],'',)and[┊]，一二三5°提示
                        Exit Do '退出循环
                    ElseIf Asc_当前字符 = WFS.C_章与节.ASC_分隔符1 Or Asc_当前字符 = WFS.C_章与节.ASC_分隔符2 Or Asc_当前字符 = 9 Or Asc_当前字符 = 32 Or Asc_当前字符 = 63 Or Asc_当前字符 = 255 Or Asc_当前字符 = 44 Or Asc_当前字符 = 58 Or Asc_当前字符 = 59 Or Asc_当前字符 = -23621 Or Asc_当前字符 = -23622 Or Asc_当前字符 = -23636 Or (Asc_当前字符 >= -24159 And Asc_当前字符 <= -24156) Then ',，:；
                        ' The length passed is 序号起始 - 1, so the separator is left out of the
                        ' number.
                        If 序号起始 <= 4 And (lsRange.Characters.Count < 使用格式2.Len_判断长度 Or 使用格式2.Len_判断长度 = 0) Then
                            If WFS.Chk_任意序号浏览 Then
                                Auto_段落样式_浏览(lsRange, 序号起始 - 1, 使用格式2)
                            ElseIf WFS.Chk_任意序号后标点修复 Then
                                ' The punctuation-repair mode only logs and corrects the spacing;
                                ' it applies no heading format.
                                WFS.mController.排版ListView(WFS.Cout_PB, 使用格式2.Str_特征字符串, .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "序号后标点修复", "", 21, 使用格式2.Color_颜色)
                                Title_修正空格(lsRange, 序号起始 - 1, 使用格式2)
                            Else
                                With WFS
                                    ' Before formatting this paragraph, a number parked by PRO_123
                                    ' is upgraded to 数字_123 if condition 2 holds. The flag is then
                                    ' cleared so the upgrade happens only once.
                                    If .C_歧义编号.数字_123高级别判断条件2 And WFS.PreviousObj.Bol歧义编号数字_123 Then
                                        Auto_段落样式_设置(WFS.PreviousObj.Rng歧义编号范围, WFS.PreviousObj.Int歧义编号长度, WFS.数字_123)
                                        WFS.PreviousObj.Bol歧义编号数字_123 = False '套用成功后，复位
                                    End If
                                End With
                                ' Example: if characters 1–2 are in the first set and character 3
                                ' is a separator, 序号起始 is 3 and format 2 is applied with length 2.
                                Auto_段落样式_设置(lsRange, 序号起始 - 1, 使用格式2)
                            End If
                        End If
                        Exit Do '退出循环
                    Else
                        If 序号起始 <= 4 And (lsRange.Characters.Count < 使用格式2.Len_判断长度 Or 使用格式2.Len_判断长度 = 0) Then
                            ' Only the single character right after the number is searched for in
                            ' the exclusion phrase string.
                            If InStr(WFS.C_章与节.中文_一二三编号需要排除的词组, .Characters(序号起始).Text, CompareMethod.Binary) > 0 Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，因为该中文编号后为排除词组，可以：①手工确认，②编号与字符之间加上空格或分隔符，③参数内修改排除词组！", "", 4, WFS.Col_未处理颜色)
                                Title_标识提示(lsRange, 序号起始, 0, WdColorIndex.wdPink)
                            ElseIf InStr(WFS.KeyWords.Str_全部中文量词, .Characters(序号起始).Text, CompareMethod.Binary) > 0 And WFS.C_章与节.中文_一二三编号检测量词 Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，因为该中文编号后为量词，可以：①手工确认，②编号与字符之间加上空格或分隔符，③参数内关闭检测量词！", "", 4, WFS.Col_警告颜色)
                                Title_标识提示(lsRange, 序号起始, 0, WdColorIndex.wdPink)
                                找到中文量词 = True
                            Else
                                If WFS.Chk_任意序号浏览 Then
                                    Auto_段落样式_浏览(lsRange, 序号起始 - 1, 使用格式2)
                                ElseIf WFS.Chk_任意序号后标点修复 Then
                                    WFS.mController.排版ListView(WFS.Cout_PB, 使用格式2.Str_特征字符串, .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "序号后标点修复", "", 21, 使用格式2.Color_颜色)
                                    Title_修正空格(lsRange, 序号起始 - 1, 使用格式2)
                                Else
                                    With WFS
                                        If .C_歧义编号.数字_123高级别判断条件2 And WFS.PreviousObj.Bol歧义编号数字_123 Then
                                            Auto_段落样式_设置(WFS.PreviousObj.Rng歧义编号范围, WFS.PreviousObj.Int歧义编号长度, WFS.数字_123)
                                            WFS.PreviousObj.Bol歧义编号数字_123 = False '套用成功后，复位
                                        End If
                                    End With
                                    Auto_段落样式_设置(lsRange, 序号起始 - 1, 使用格式2)
                                End If
                                ' Even when the format is applied, the character right after the
                                ' number is tinted pink so that the text touching the number stays
                                ' visible for review.
                                Title_标识提示(lsRange, 序号起始, 0, WdColorIndex.wdPink)
                            End If
                        End If
                        Exit Do '退出循环
                    End If
                    序号起始 = 序号起始 + 1
                Loop
                ' If the scan reaches Len_段落长度 without a deciding character, nothing is formatted
                ' and only this quantifier bookkeeping can still run.
                If 找到中文量词 Then '可能是序列编号，将段落结尾处记录，方便紧接着的段落检测排除
                    WFS.PreviousObj.intStart = .Start
                    WFS.PreviousObj.Style使用格式 = WFS.数字_5Ji
                End If
            Catch ex As Exception
                ' Errors are logged and not rethrown, so any formatting applied before the failure
                ' remains.
                WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "P中文一二三 中出现错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Handles multi-level numbers. It counts separator characters until the first character that
    ''' is neither a separator nor numeric. The count then picks the level format: 2Ji, 3Ji or 4Ji
    ''' when the paragraph starts with a number, and the A variants otherwise.
    ''' </summary>
    Private Sub PRO_X111(ByVal lsRange As Range, ByVal 序号长度 As Integer, ByVal Len_段落长度 As Integer, ByVal 数字开头编号 As Boolean, ByVal 使用格式123ABC As WdFlySet.Struct_自定义格式, ByVal 使用格式X_1 As WdFlySet.Struct_自定义格式)
        If (使用格式123ABC.Boolean_是否处理 Or 使用格式X_1.Boolean_是否处理) = False Then Exit Sub
        Dim lg_计数 As Integer
        ' Int_检测点 starts at 1, so it always equals one plus the number of separators passed.
        Dim Int_检测点 As Integer = 1
        Dim 找到中文量词 As Boolean
        序号长度 = 序号长度 + 1
        With lsRange
            Try
                ' 序号长度 was raised by one just above, so the scan starts one character past the
                ' incoming number length.
                For lg_计数 = 序号长度 To Len_段落长度 - 1
                    If .Characters(lg_计数).Text = WFS.C_章与节.分隔符1 Or .Characters(lg_计数).Text = WFS.C_章与节.分隔符2 Then
                        Int_检测点 = Int_检测点 + 1
                    ElseIf IsNumeric(.Characters(lg_计数).Text) = False Then
                        ' The symbol, exclusion and quantifier rejections are checked only while
                        ' no separator has been seen.
                        If Int_检测点 = 1 Then
                            If InStr(WFS.KeyWords.Str_字母数字符号 & WFS.KeyWords.Str_数学运算符号 & WFS.KeyWords.Str_常用单位符号, .Characters(lg_计数).Text, CompareMethod.Binary) > 0 Then
                                Title_标识提示(lsRange, lg_计数, 0, WdColorIndex.wdPink) '首个
                                WFS.mController.排版ListView(WFS.Cout_PB, "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，因为该数字编号后为符号，可以：①手工确认，②编号与字符之间加上空格或分隔符！", "", 4, WFS.Col_未处理颜色)
                                Exit For '退出对单字符的循环
                            End If
                            If InStr(WFS.C_章与节.数字_1点1编号需要排除的词组, .Characters(lg_计数).Text, CompareMethod.Binary) > 0 Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，因为该数字编号后为排除词组，可以：①手工确认，②编号与字符之间加上空格或分隔符，③参数内修改排除词组！", "", 4, WFS.Col_未处理颜色)
                                Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink) '首个:第1个数字编号
                                Exit For '退出对单字符的循环
                            ElseIf InStr(WFS.KeyWords.Str_全部中文量词, .Characters(lg_计数).Text, CompareMethod.Binary) > 0 And WFS.C_章与节.数字_1点1编号检测量词 Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，因为该数字编号后为量词，可以：①手工确认，②编号与字符之间加上空格或分隔符，③参数内关闭检测量词！", "", 4, WFS.Col_警告颜色)
                                Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink)
                                找到中文量词 = True
                                Exit For '退出对单字符的循环
                            ElseIf lg_计数 - 序号长度 >= 2 Then '不排除词组的检测下，排除编号以12开头的错误
                                If InStr(WFS.KeyWords.Str_全部中文量词, .Characters(lg_计数).Text, CompareMethod.Binary) > 0 Then
                                    ' Because 序号长度 was already raised by one, this passes the
                                    ' incoming number length minus two.
                                    Auto_段落样式_设置(lsRange, 序号长度 - 3, 使用格式123ABC)
                                    Exit For
                                Else
                                    ' Here the pink mark goes on character 1, not on the deciding
                                    ' character.
                                    Title_标识提示(lsRange, 1, 0, WdColorIndex.wdPink) '首个
                                    WFS.mController.排版ListView(WFS.Cout_PB, "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，编号后面的数字太长，请手工确认！", "", 1, WFS.Col_未处理颜色)
                                    Exit For
                                End If '12开头的错误
                            End If
                        End If
                        If 数字开头编号 Then
                            ' Example: with 序号长度 passed as 1, a separator at character 2, a
                            ' numeric at 3 and a non-numeric at 4, Int_检测点 ends at 2. That selects
                            ' 数字_3Ji with length 3. Three or more separators all map to 4Ji.
                            Select Case Int_检测点
                                Case 1
                                    WFS.Set_中间检测判断过程()
                                    ' InStr(pattern, pair) > 0 asks whether the two characters
                                    ' before the current one appear in the string made of 分隔符1,
                                    ' "1", 分隔符2, "1". If they do, a parked number is upgraded
                                    ' under condition 1.
                                    If InStr(WFS.C_章与节.分隔符1 & "1" & WFS.C_章与节.分隔符2 & "1", .Characters(lg_计数 - 2).Text & .Characters(lg_计数 - 1).Text, CompareMethod.Binary) > 0 Then '发现有序列编号，但没有检测出
                                        With WFS
                                            If .C_歧义编号.数字_123高级别判断条件1 And WFS.PreviousObj.Bol歧义编号数字_123 Then Auto_段落样式_设置(WFS.PreviousObj.Rng歧义编号范围, WFS.PreviousObj.Int歧义编号长度, WFS.数字_123)
                                        End With
                                    End If
                                    ' The length lg_计数 - 1 ends the number just before the
                                    ' deciding character.
                                    Auto_段落样式_设置1234Ji(lsRange, lg_计数 - 1, WFS.数字_2Ji)
                                Case 2
                                    Auto_段落样式_设置1234Ji(lsRange, lg_计数 - 1, WFS.数字_3Ji)
                                Case 3
                                    Auto_段落样式_设置1234Ji(lsRange, lg_计数 - 1, WFS.数字_4Ji)
                                Case Else '1点1及之后的
                                    Auto_段落样式_设置1234Ji(lsRange, lg_计数 - 1, WFS.数字_4Ji)
                            End Select
                        Else
                            ' Letter-led numbers use the same separator-count mapping, but with
                            ' the 2AJi/3AJi/4AJi formats.
                            Select Case Int_检测点
                                Case 1
                                    If InStr(WFS.KeyWords.Str_字母数字符号 & WFS.KeyWords.Str_数学运算符号 & WFS.KeyWords.Str_常用单位符号, .Characters(lg_计数).Text, CompareMethod.Binary) > 0 Then
                                        Title_标识提示(lsRange, lg_计数, 0, WdColorIndex.wdPink) '首个
                                        WFS.mController.排版ListView(WFS.Cout_PB, "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，因为该数字编号后为符号，可以：①手工确认，②编号与字符之间加上空格或分隔符！", "", 1, WFS.Col_未处理颜色)
                                        Exit For
                                    Else
                                        Auto_段落样式_设置1234Ji(lsRange, lg_计数 - 1, WFS.数字_2AJi)
                                    End If
                                Case 2
                                    Auto_段落样式_设置1234Ji(lsRange, lg_计数 - 1, WFS.数字_3AJi)
                                Case 3
                                    Auto_段落样式_设置1234Ji(lsRange, lg_计数 - 1, WFS.数字_4AJi)
                                Case Else '1点1及之后的
                                    Auto_段落样式_设置1234Ji(lsRange, lg_计数 - 1, WFS.数字_4AJi)
                            End Select
                        End If
                        ' Any parked ambiguous number is dropped without an upgrade unless case 1
                        ' above upgraded it.
                        WFS.PreviousObj.Bol歧义编号数字_123 = False '正常数字编号，重置为假
                        Exit For
                    End If
                Next
                ' This is the same bookkeeping as in PRO_中文一二三: the paragraph start and 数字_5Ji are
                ' recorded so the next paragraph can be checked.
                If 找到中文量词 Then '可能是序列编号，将段落结尾处记录，方便紧接着的段落检测排除
                    WFS.PreviousObj.intStart = .Start
                    WFS.PreviousObj.Style使用格式 = WFS.数字_5Ji
                End If
            Catch ex As Exception
                WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "PX111 中出现错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Handles a plain single number. Short paragraphs are checked for the character after the
    ''' number. When any ambiguity condition is on, the paragraph is parked as ambiguous instead of
    ''' receiving 使用格式.
    ''' </summary>
    Private Sub PRO_123(ByVal lsRange As Range, ByVal 序号长度 As Integer, ByVal Len_段落长度 As Integer, ByVal 使用格式 As WdFlySet.Struct_自定义格式)
        If 使用格式.Boolean_是否处理 = False Then Exit Sub
        Dim 找到中文量词 As Boolean
        With lsRange
            Try
                ' Paragraphs within Len_判断長度 (or any length when it is 0) take the checked path.
                ' Longer paragraphs skip the rejections and go straight to formatting.
                If Len_段落长度 <= 使用格式.Len_判断长度 Or 使用格式.Len_判断长度 = 0 Then
                    ' Characters(序号长度 + 1) is the first character after the number; the three
                    ' lookups below test only that character.
                    If InStr(WFS.KeyWords.Str_字母数字符号 & WFS.KeyWords.Str_数学运算符号 & WFS.KeyWords.Str_常用单位符号, .Characters(序号长度 + 1).Text, CompareMethod.Binary) > 0 Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，因为该数字编号后为符号，可以：①手工确认，②编号与字符之间加上空格或分隔符！", "", 4, WFS.Col_未处理颜色)
                        Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink) '首个
                    ElseIf InStr(WFS.C_章与节.数字_123编号需要排除的词组, .Characters(序号长度 + 1).Text, CompareMethod.Binary) > 0 Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，因为该数字编号后为排除词组，可以：①手工确认，②编号与字符之间加上空格或分隔符，③参数内修改排除词组！", "", 4, WFS.Col_未处理颜色)
                        Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink) '首个
                    ElseIf InStr(WFS.KeyWords.Str_全部中文量词, .Characters(序号长度 + 1).Text, CompareMethod.Binary) > 0 And WFS.C_章与节.数字_123编号检测量词 Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，因为该数字编号后为量词，可以：①手工确认，②编号与字符之间加上空格或分隔符，③参数内关闭检测量词！", "", 4, WFS.Col_警告颜色)
                        Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink)
                        找到中文量词 = True
                    ElseIf WFS.Chk_任意序号浏览 Then
                        Auto_段落样式_浏览(lsRange, 序号长度, 使用格式)
                    ElseIf WFS.Chk_任意序号后标点修复 Then
                        WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串, .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "序号后标点修复", "", 21, 使用格式.Color_颜色)
                        Title_修正空格(lsRange, 序号长度, 使用格式)
                    Else
                        With WFS
                            ' With any of the three ambiguity conditions on, the number is parked:
                            ' flag, range and length are stored for a later routine to upgrade to
                            ' 数字_123. Meanwhile only the low-level format is applied, and only if
                            ' it is enabled.
                            If .C_歧义编号.数字_123高级别判断条件1 Or .C_歧义编号.数字_123高级别判断条件2 Or .C_歧义编号.数字_123高级别判断条件3 Then
                                WFS.PreviousObj.Bol歧义编号数字_123 = True
                                ' Duplicate stores an independent Word range, so later changes to
                                ' lsRange do not move the parked range.
                                WFS.PreviousObj.Rng歧义编号范围 = lsRange.Duplicate
                                WFS.PreviousObj.Int歧义编号长度 = 序号长度
                                If WFS.歧义编号数字_123低级别.Boolean_是否处理 Then Auto_段落样式_设置(lsRange, 序号长度, WFS.歧义编号数字_123低级别)
                            Else
                                Auto_段落样式_设置(lsRange, 序号长度, 使用格式)
                            End If
                        End With
                    End If
                Else
                    ' Title_修正空格 returns the corrected number length, so the format below covers
                    ' the number after spacing repair.
                    If 使用格式.Boolean_自动修正序号后空格 Then 序号长度 = Title_修正空格(lsRange, 序号长度, 使用格式)
                    With WFS
                        If .C_歧义编号.数字_123高级别判断条件1 Or .C_歧义编号.数字_123高级别判断条件2 Or .C_歧义编号.数字_123高级别判断条件3 Then
                            ' Long paragraphs are never parked; any pending flag is cleared.
                            WFS.PreviousObj.Bol歧义编号数字_123 = False
                            If WFS.歧义编号数字_123低级别.Boolean_是否处理 Then Auto_段落样式_设置(lsRange, 序号长度, WFS.歧义编号数字_123低级别)
                        Else
                            Auto_段落样式_设置(lsRange, 序号长度, 使用格式)
                        End If
                    End With
                End If
                If 找到中文量词 Then '可能是序列编号，将段落结尾处记录，方便紧接着的段落检测排除
                    WFS.PreviousObj.intStart = .Start
                    WFS.PreviousObj.Style使用格式 = WFS.数字_5Ji
                ElseIf WFS.PreviousObj.intStart < .Start Then
                    Style_设置字体和段落格式(lsRange, WFS.数字_5Ji)
                    WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "该段落包含歧义编号，修正为正文，可以：①手工检查，②歧义编号参数中关闭：1、2、3", "", 4, WFS.Col_未处理颜色)
                    WFS.PreviousObj.intStart = .Start
                    WFS.PreviousObj.Style使用格式 = 使用格式
                End If
            Catch ex As Exception
                WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "P123 中出现错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
            End Try
        End With
    End Sub
    ''' <summary>
    ''' Checks the format switch and applies the format through WFS.英文_ABC rather than the 使用格式
    ''' argument.
    ''' </summary>
    Private Sub PRO_ABC(ByVal lsRange As Range, ByVal 序号长度 As Integer, ByVal 使用格式 As WdFlySet.Struct_自定义格式)
        If WFS.英文_ABC.Boolean_是否处理 = False Then Exit Sub
        With lsRange
            ' Only math and unit symbols after the letter block formatting. Unlike PRO_123, the
            ' letter/number symbol set is not tested here.
            If InStr(WFS.KeyWords.Str_数学运算符号 & WFS.KeyWords.Str_常用单位符号, .Characters(序号长度 + 1).Text, CompareMethod.Binary) > 0 Then
                Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink) '首个
            Else
                Auto_段落样式_设置(lsRange, 序号长度, WFS.英文_ABC)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Handles numbers wrapped in brackets. The first non-blank character inside decides which
    ''' double-bracket format applies. Anything unrecognised goes to the custom character-set
    ''' handler.
    ''' </summary>
    Private Sub PRO_双圆括弧处理(ByVal lsRange As Range, ByVal First_Str As String, ByVal Len_段落长度 As Integer)
        ' When all three double-bracket formats are disabled, only the custom handler can act, and
        ' only if First_Str is one of the custom first characters.
        If WFS.数字_双圆括号123.Boolean_是否处理 = False And WFS.英文_双圆括号ABC.Boolean_是否处理 = False And WFS.中文_双圆括号一二三.Boolean_是否处理 = False Then
            If InStr(WFS.Str_全部自定义特征字符串首字, First_Str, CompareMethod.Binary) > 0 Then PRO_自定义字符集中处理1到42(lsRange, First_Str, Len_段落长度)
            Exit Sub
        End If
        Dim 圆括弧号码 As Integer = 2
        Dim AscIndex1 As Integer
        Dim First_Str1 As String
        With lsRange
            ' Skips spaces and tabs after the opening character at position 1 to reach the first
            ' character of the number.
            Do While InStr(WFS.KeyWords.Str_空格和制表符, .Characters(圆括弧号码).Text, CompareMethod.Binary) > 0
                圆括弧号码 = 圆括弧号码 + 1
            Loop
            AscIndex1 = Asc(.Characters(圆括弧号码).Text)
            First_Str1 = .Characters(圆括弧号码).Text
            圆括弧号码 = 子函数_有次关键字时返回编号位置(.Text, 圆括弧号码, "）)")
            ' Codes 48–57 select 数字_双圆括号123 and the letter ranges select 英文_双圆括号ABC. The listed
            ' double-byte codes select 中文_双圆括号一二三.
            Select Case AscIndex1
                Case 48 To 57
                    Auto_段落样式_设置(lsRange, 圆括弧号码, WFS.数字_双圆括号123)
                Case 65 To 90, 97 To 122
                    Auto_段落样式_设置(lsRange, 圆括弧号码, WFS.英文_双圆括号ABC)
                Case -11589, -18690, -14083, -13372, -12571, -15879, -14625, -20277, -16699, -13650, -24080 '一二三四五六七八九10（）处理
                    With WFS
                        ' Condition 3 lets a parked plain number from PRO_123 be upgraded before
                        ' this paragraph is formatted.
                        If .C_歧义编号.数字_123高级别判断条件3 And WFS.PreviousObj.Bol歧义编号数字_123 Then Auto_段落样式_设置(WFS.PreviousObj.Rng歧义编号范围, WFS.PreviousObj.Int歧义编号长度, WFS.数字_123)
                    End With
                    Auto_段落样式_设置(lsRange, 圆括弧号码, WFS.中文_双圆括号一二三)
                Case Else
                    ' If First_Str is not a custom first character, nothing is formatted.
                    If InStr(WFS.Str_全部自定义特征字符串首字, First_Str, CompareMethod.Binary) > 0 Then PRO_自定义字符集中处理1到42(lsRange, First_Str, Len_段落长度) '编号1<2
            End Select
            ' Every path past the early exit clears the parked flag, so a parked number not
            ' upgraded above keeps only its low-level format.
            WFS.PreviousObj.Bol歧义编号数字_123 = False
        End With
    End Sub

End Class
