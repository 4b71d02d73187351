' Decides, for one separator match found while clearing separators from a Word document, whether
' to overwrite it with a replacement string or leave it in place. Only section breaks (Find code
' "^b") are inspected, and any other separator is overwritten at once. For a section break, the
' function reads the paragraph holding the match, the one before it and the one after it. It keeps
' the break when the following paragraph starts like a heading whose rule in the shared WFS
' settings asks for a section there. Every replacement is written to the class field
' Pri_SelectRange, and the Boolean result tells the caller which outcome happened.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Core
Partial Public Class OneKey
#Region "分隔符清除常规代码"
    ''' <summary>
    ''' Returns False only when the break is kept, and True after 替换字符 has been written into
    ''' Pri_SelectRange. lsRange is only read, to find the neighbouring paragraphs, so
    ''' Pri_SelectRange is expected to cover the same match when this is called. Every path that
    ''' does not return False ends in the replacement, including the error path.
    ''' </summary>
    Private Function 分隔符清除判断(ByVal lsRange As Microsoft.Office.Interop.Word.Range, ByVal 特殊字符 As String, ByVal 替换字符 As String) As Boolean
        ' Holds the character code read at the start of the following paragraph, used to decide
        ' whether its first character is skipped.
        Dim Str_ASSIC As Integer
        Dim lsStr As String
        Dim lsPreParaText As String
        Dim lsAfterStr As String
        ' "^b" is Word's Find code for a section break, and only that separator gets the
        ' heading-aware check; everything else goes to the outer Else.
        If 特殊字符 = "^b" Then
            ' Any exception raised inside, from the Word object model or from reading the
            ' settings, lands in the Catch, which replaces the break, so a failed inspection
            ' clears rather than keeps.
            Try
                ' With this setting False no neighbour inspection happens and the break is simply
                ' replaced; only with it True can the function ever return False.
                If WFS.C_企业化设置.分隔符处理_不清除标题前合理的分隔符 = False Then
                    Pri_SelectRange.Text = 替换字符
                    Return True
                End If
                ' Text of the whole paragraph that contains the match, including its trailing
                ' paragraph mark if it has one.
                lsStr = lsRange.Paragraphs(1).Range.Text

                ' If reading the preceding paragraph fails, the Catch below replaces the break.
                lsPreParaText = lsRange.Paragraphs(1).Previous.Range.Text
                ' A paragraph longer than one character with no carriage return in it causes the
                ' break to be cleared without looking ahead. Example: text "ab" (length 2, no
                ' vbCr) is cleared here, while a text that is just vbCr (length 1) moves on to the
                ' next test.
                If lsStr.Length > 1 And InStr(lsStr, vbCr) = 0 Then
                    Pri_SelectRange.Text = 替换字符
                    Return True
                End If
                ' Likewise, a preceding paragraph whose text carries no carriage return clears the
                ' break without inspecting what follows.
                If InStr(lsPreParaText, vbCr) = 0 Then
                    Pri_SelectRange.Text = 替换字符
                    Return True
                End If
                Dim rgNextchar As Microsoft.Office.Interop.Word.Range
                ' The paragraph after the one holding the match is where a heading would begin;
                ' its opening characters decide the outcome below.
                rgNextchar = lsRange.Paragraphs(1).Next.Range
                Str_ASSIC = Asc(rgNextchar.Characters(1).Text)
                ' If the next paragraph begins with character code 12 or 14 and has a second
                ' character, the leading one is skipped and the second is examined instead; a
                ' one-character paragraph is judged on its only character. Example: code 12
                ' followed by "第" is judged on "第".
                If (Str_ASSIC = 12 Or Str_ASSIC = 14) And rgNextchar.Characters.Count > 1 Then
                    lsAfterStr = rgNextchar.Characters(2).Text
                    Str_ASSIC = Asc(lsAfterStr)
                Else
                    lsAfterStr = rgNextchar.Characters(1).Text
                    Str_ASSIC = Asc(lsAfterStr)
                End If
                ' Select Case tests the cases top to bottom and takes the first match, so a
                ' built-in heading character always wins over a custom rule starting with the same
                ' character, and 自定义1 wins over 自定义2 and so on. Branches that do not return False
                ' overwrite the break and fall through to Return True at the end.
                Select Case lsAfterStr
                    ' "第" keeps the break unconditionally, without consulting any WFS setting.
                    Case "第"
                        Return False
                    ' Chinese numerals keep the break only when the 中文_一二三 rule has 是否处理 True and
                    ' either 是否分节 or 首个编号分节 True; otherwise the break is cleared.
                    Case "一", "二", "三", "四", "五", "六", "七", "八", "九", "十", "〇"
                        If ((WFS.中文_一二三.Boolean_是否分节 = True Or WFS.中文_一二三.Boolean_首个编号分节 = True) And WFS.中文_一二三.Boolean_是否处理 = True) Then
                            Return False
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    ' Arabic digits follow the same rule with the 数字_123 settings. Example: next
                    ' paragraph "1 Introduction" with 是否处理 True, 首个编号分节 True and 是否分节 False gives
                    ' (False Or True) And True, so False is returned and the break stays.
                    Case "1", "2", "3", "4", "5", "6", "7", "8", "9", "0"
                        If ((WFS.数字_123.Boolean_是否分节 = True Or WFS.数字_123.Boolean_首个编号分节 = True) And WFS.数字_123.Boolean_是否处理 = True) Then
                            Return False
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    ' For this and the later fixed keywords, the second character is searched
                    ' anywhere in the whole next paragraph, not only right after the first, so "摘"
                    ' with "要" appearing later in the same paragraph still counts. Both 是否分节 and
                    ' 是否处理 of that rule must be True to keep the break.
                    Case "摘"
                        If (InStr(rgNextchar.Text, "要") > 0 And WFS.中文_摘要.Boolean_是否分节 = True And WFS.中文_摘要.Boolean_是否处理 = True) Then
                            Return False
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    ' Both letter cases are listed as separate case values, and the keyword search
                    ' upper-cases the whole paragraph, so "Abstract", "ABSTRACT" and "abstract"
                    ' all match. ABSTRACT is tried before APPENDIX, each with its own settings
                    ' object.
                    Case "A", "a"
                        If (InStr(UCase(rgNextchar.Text), "ABSTRACT") > 0 And WFS.英文_Abstract.Boolean_是否分节 = True And WFS.英文_Abstract.Boolean_是否处理 = True) Then
                            Return False
                        ElseIf (InStr(UCase(rgNextchar.Text), "APPENDIX") > 0 And WFS.英文_Appendix.Boolean_是否分节 = True And WFS.英文_Appendix.Boolean_是否处理 = True) Then
                            Return False
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    ' "目" keeps the break only if "录" occurs somewhere in the paragraph and the
                    ' 中文_目录 rule is enabled for both sectioning and processing.
                    Case "目"
                        If (InStr(rgNextchar.Text, "录") > 0 And WFS.中文_目录.Boolean_是否分节 = True And WFS.中文_目录.Boolean_是否处理 = True) Then
                            Return False
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    ' InStr looks for a substring, so "CONTENT" also matches "CONTENTS"; CHAPTER
                    ' is checked first, with its own settings.
                    Case "C", "c"
                        If (InStr(UCase(rgNextchar.Text), "CHAPTER") > 0 And WFS.英文_Chapter.Boolean_是否分节 = True And WFS.英文_Chapter.Boolean_是否处理 = True) Then
                            Return False
                        ElseIf (InStr(UCase(rgNextchar.Text), "CONTENT") > 0 And WFS.英文_Contents.Boolean_是否分节 = True And WFS.英文_Contents.Boolean_是否处理 = True) Then
                            Return False
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    ' REFERENCES is matched case-insensitively in the same way as the other
                    ' English keywords.
                    Case "R", "r"
                        If (InStr(UCase(rgNextchar.Text), "REFERENCES") > 0 And WFS.英文_References.Boolean_是否分节 = True And WFS.英文_References.Boolean_是否处理 = True) Then
                            Return False
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If

                    ' One rule covers three headings: any of "前", "序" or "引" with "言" somewhere in
                    ' the paragraph uses the shared 中文_前言序言引言 settings.
                    Case "前", "序", "引"
                        If (InStr(rgNextchar.Text, "言") > 0 And WFS.中文_前言序言引言.Boolean_是否分节 = True And WFS.中文_前言序言引言.Boolean_是否处理 = True) Then
                            Return False
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    ' "附" with "录" in the paragraph is governed by the 中文_附件 settings.
                    Case "附"
                        If (InStr(rgNextchar.Text, "录") > 0 And WFS.中文_附件.Boolean_是否分节 = True And WFS.中文_附件.Boolean_是否处理 = True) Then
                            Return False
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    ' "参" needs "献" somewhere in the paragraph, checked against the 中文_参考文献
                    ' settings.
                    Case "参"
                        If (InStr(rgNextchar.Text, "献") > 0 And WFS.中文_参考文献.Boolean_是否分节 = True And WFS.中文_参考文献.Boolean_是否处理 = True) Then
                            Return False
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    ' Custom rules: the case value is the first character of the rule's feature
                    ' string, evaluated when the Select Case reaches it, so a rule whose string
                    ' starts with a character handled by an earlier case is never reached. When
                    ' 是否处理 is False the break is cleared even on a first-character match.
                    Case Strings.Left(WFS.自定义1.Str_特征字符串, 1)
                        If WFS.自定义1.Boolean_是否处理 = True Then
                            ' A feature string ending in "+" or "*" is searched by its last two
                            ' characters, the marker included, as a literal InStr; otherwise only
                            ' its last character is searched. Example: for "结论" the paragraph must
                            ' contain "论", and for "结论+" it must contain "论+". In both forms 是否分节
                            ' must be True to keep the break.
                            If Strings.Right(WFS.自定义1.Str_特征字符串, 1) = "+" Or Strings.Right(WFS.自定义1.Str_特征字符串, 1) = "*" Then
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义1.Str_特征字符串, 2)) > 0 And WFS.自定义1.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            Else
                                ' With a one-character feature string, the searched character
                                ' equals the first character already matched, so only 是否分节 decides
                                ' the outcome.
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义1.Str_特征字符串, 1)) > 0 And WFS.自定义1.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            End If
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    ' 自定义2 to 自定义12 repeat the 自定义1 logic, each with its own settings; only the
                    ' first character of each feature string decides which rule is tried.
                    Case Strings.Left(WFS.自定义2.Str_特征字符串, 1)
                        If WFS.自定义2.Boolean_是否处理 = True Then
                            If Strings.Right(WFS.自定义2.Str_特征字符串, 1) = "+" Or Strings.Right(WFS.自定义2.Str_特征字符串, 1) = "*" Then
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义2.Str_特征字符串, 2)) > 0 And WFS.自定义2.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            Else
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义2.Str_特征字符串, 1)) > 0 And WFS.自定义2.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            End If
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    Case Strings.Left(WFS.自定义3.Str_特征字符串, 1)
                        If WFS.自定义3.Boolean_是否处理 = True Then
                            If Strings.Right(WFS.自定义3.Str_特征字符串, 1) = "+" Or Strings.Right(WFS.自定义3.Str_特征字符串, 1) = "*" Then
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义3.Str_特征字符串, 2)) > 0 And WFS.自定义3.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            Else
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义3.Str_特征字符串, 1)) > 0 And WFS.自定义3.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            End If
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    Case Strings.Left(WFS.自定义4.Str_特征字符串, 1)
                        If WFS.自定义4.Boolean_是否处理 = True Then
                            If Strings.Right(WFS.自定义4.Str_特征字符串, 1) = "+" Or Strings.Right(WFS.自定义4.Str_特征字符串, 1) = "*" Then
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义4.Str_特征字符串, 2)) > 0 And WFS.自定义4.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            Else
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义4.Str_特征字符串, 1)) > 0 And WFS.自定义4.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            End If
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    Case Strings.Left(WFS.自定义5.Str_特征字符串, 1)
                        If WFS.自定义5.Boolean_是否处理 = True Then
                            If Strings.Right(WFS.自定义5.Str_特征字符串, 1) = "+" Or Strings.Right(WFS.自定义5.Str_特征字符串, 1) = "*" Then
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义5.Str_特征字符串, 2)) > 0 And WFS.自定义5.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            Else
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义5.Str_特征字符串, 1)) > 0 And WFS.自定义5.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            End If
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    Case Strings.Left(WFS.自定义6.Str_特征字符串, 1)
                        If WFS.自定义6.Boolean_是否处理 = True Then
                            If Strings.Right(WFS.自定义6.Str_特征字符串, 1) = "+" Or Strings.Right(WFS.自定义6.Str_特征字符串, 1) = "*" Then
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义6.Str_特征字符串, 2)) > 0 And WFS.自定义6.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            Else
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义6.Str_特征字符串, 1)) > 0 And WFS.自定义6.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            End If
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    Case Strings.Left(WFS.自定义7.Str_特征字符串, 1)
                        If WFS.自定义7.Boolean_是否处理 = True Then
                            If Strings.Right(WFS.自定义7.Str_特征字符串, 1) = "+" Or Strings.Right(WFS.自定义7.Str_特征字符串, 1) = "*" Then
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义7.Str_特征字符串, 2)) > 0 And WFS.自定义7.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            Else
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义7.Str_特征字符串, 1)) > 0 And WFS.自定义7.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            End If
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    Case Strings.Left(WFS.自定义8.Str_特征字符串, 1)
                        If WFS.自定义8.Boolean_是否处理 = True Then
                            If Strings.Right(WFS.自定义8.Str_特征字符串, 1) = "+" Or Strings.Right(WFS.自定义8.Str_特征字符串, 1) = "*" Then
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义8.Str_特征字符串, 2)) > 0 And WFS.自定义8.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            Else
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义8.Str_特征字符串, 1)) > 0 And WFS.自定义8.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            End If
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    Case Strings.Left(WFS.自定义9.Str_特征字符串, 1)
                        If WFS.自定义9.Boolean_是否处理 = True Then
                            If Strings.Right(WFS.自定义9.Str_特征字符串, 1) = "+" Or Strings.Right(WFS.自定义9.Str_特征字符串, 1) = "*" Then
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义9.Str_特征字符串, 2)) > 0 And WFS.自定义9.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            Else
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义9.Str_特征字符串, 1)) > 0 And WFS.自定义9.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            End If
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    Case Strings.Left(WFS.自定义10.Str_特征字符串, 1)
                        If WFS.自定义10.Boolean_是否处理 = True Then
                            If Strings.Right(WFS.自定义10.Str_特征字符串, 1) = "+" Or Strings.Right(WFS.自定义10.Str_特征字符串, 1) = "*" Then
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义10.Str_特征字符串, 2)) > 0 And WFS.自定义10.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            Else
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义10.Str_特征字符串, 1)) > 0 And WFS.自定义10.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            End If
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    Case Strings.Left(WFS.自定义11.Str_特征字符串, 1)
                        If WFS.自定义11.Boolean_是否处理 = True Then
                            If Strings.Right(WFS.自定义11.Str_特征字符串, 1) = "+" Or Strings.Right(WFS.自定义11.Str_特征字符串, 1) = "*" Then
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义11.Str_特征字符串, 2)) > 0 And WFS.自定义11.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            Else
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义11.Str_特征字符串, 1)) > 0 And WFS.自定义11.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            End If
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    ' 自定义12 is the last custom rule; a character matching none of the cases goes
                    ' to Case Else.
                    Case Strings.Left(WFS.自定义12.Str_特征字符串, 1)
                        If WFS.自定义12.Boolean_是否处理 = True Then
                            If Strings.Right(WFS.自定义12.Str_特征字符串, 1) = "+" Or Strings.Right(WFS.自定义12.Str_特征字符串, 1) = "*" Then
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义12.Str_特征字符串, 2)) > 0 And WFS.自定义12.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            Else
                                If (InStr(rgNextchar.Text, Strings.Right(WFS.自定义12.Str_特征字符串, 1)) > 0 And WFS.自定义12.Boolean_是否分节 = True) Then
                                    Return False
                                Else
                                    Pri_SelectRange.Text = 替换字符
                                End If
                            End If
                        Else
                            Pri_SelectRange.Text = 替换字符
                        End If
                    ' Any other first character, such as ordinary body text, means the next
                    ' paragraph is not a recognised heading, so the break is cleared.
                    Case Else
                        Pri_SelectRange.Text = 替换字符
                End Select

                ' Releases the reference to the Word range; reached only by branches that replaced
                ' the break instead of returning False.
                rgNextchar = Nothing
            Catch

                ' A failure anywhere in the inspection falls back to clearing the break, and the
                ' function then returns True.
                Pri_SelectRange.Text = 替换字符
            End Try
        Else
            ' Separators other than "^b" are replaced without any check.
            Pri_SelectRange.Text = 替换字符
        End If
        ' Common exit for every path that wrote the replacement; False is only ever returned from
        ' inside the heading checks.
        Return True
    End Function
#End Region
End Class
