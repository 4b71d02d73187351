' Recognises paragraphs that begin with an English caption or section keyword (table, figure,
' abstract, keywords, note, contents, chapter, reference, appendix) and applies the matching
' configured style to the label at the start. The first three characters are looked up in
' WFS.C_R3.Str_TFAKNC, and the match position picks the branch. Each branch confirms the keyword,
' works out how many leading characters form the label, and passes that count, the range and a WFS
' setting object to Auto_段落样式_设置. Every branch is gated by that setting's Boolean_是否处理 flag, and
' the whole routine is skipped when WFS.Chk_主要标题排版 is set. Option Compare Text makes the plain
' InStr keyword tests case-insensitive, so "Table" and "TABLE" match alike, while the scanning
' loops compare in binary.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing.Color
Imports System.Math
Imports Microsoft.Office.Interop


Partial Public Class OneKey
#Region "PRO  英文图表编号摘要目录关键字等"

    ''' <summary>
    ''' Takes the paragraph range and its length. Len_段落长度 must exceed 3 for anything to happen, and
    ''' it also bounds the label scan, so the character at that position is never examined. The
    ''' range is left untouched when its first three characters are absent from the prefix string or
    ''' land on an offset other than the listed ones.
    ''' </summary>
    Private Sub PRO_英文图表编号摘要目录关键字等(ByVal lsRange As Word.Range, ByVal First_Str As String, ByVal Len_段落长度 As Integer)
        If WFS.Chk_主要标题排版 Then Exit Sub '不再处理
        With lsRange
            Dim l01 As Integer
            Dim l02 As Integer
            Dim l03 As Integer
            Dim l04 As Integer
            Dim l05 As Integer
            Dim l06 As Integer
            Dim l07 As Integer
            If Len_段落长度 > 3 Then
                ' InStr returns the 1-based offset of the three-character prefix inside
                ' Str_TFAKNC. The cases step by four (1, 5, 9 … 33), so each keyword prefix must
                ' sit at its own slot in that string. A result of 0, or any other offset, falls
                ' through with no action.
                Select Case InStr(WFS.C_R3.Str_TFAKNC, Mid(.Text, 1, 3))
                    Case 1 '"TABLE" '2,3 TAB,FIG
                        ' Guards against ordinary words that merely start with the prefix. If the
                        ' fourth character is a letter it must be L, and a letter in fifth place
                        ' must be E, so "Tabs" exits while "Tab. 1" and "Table" pass. The letter
                        ' test is case-insensitive under Option Compare Text.
                        If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(.Text, 4, 1)) > 0 Then
                            If InStr("L", Mid(.Text, 4, 1)) = 0 Then
                                Exit Sub
                            End If
                            If Len_段落长度 > 4 Then
                                If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(.Text, 5, 1)) > 0 Then
                                    If InStr("E", Mid(.Text, 5, 1)) = 0 Then
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If

                        If WFS.英文_Tab.Boolean_是否处理 Then
                            ' Scanning starts just past the keyword: position 6 follows "TABLE",
                            ' and position 4 follows the abbreviated "TAB".
                            If InStr(.Text, "TABLE") = 1 Then
                                l01 = 6
                            Else
                                l01 = 4
                            End If
                            Do While l01 < Len_段落长度
                                ' The condition reduces to this: the character is in Str_空格和制表符, a
                                ' colon (ASCII or full-width) or a closing parenthesis (ASCII or
                                ' full-width). Such a character ends the label and is counted in
                                ' it, hence the increment before Exit Do.
                                If InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(l01).Text, CompareMethod.Binary) > 0 _
                              Or (InStr(WFS.KeyWords.Str_空格和制表符 & ")" & "）", .Characters(l01).Text, CompareMethod.Binary) > 0 And InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(l01).Text, CompareMethod.Binary) = 0) Then
                                    l01 += 1
                                    Exit Do
                                ElseIf InStr(WFS.KeyWords.Str_中文后编号特征 & WFS.KeyWords.Str_字母数字和中文符号 & WFS.C_章与节.标点_序号检查, .Characters(l01).Text, CompareMethod.Binary) = 0 Then
                                    Exit Do
                                End If
                                l01 += 1
                            Loop
                            ' l01 - 1 is the number of leading characters that form the label. For
                            ' "Table:" the scan starts at 6, finds the colon, steps to 7 and
                            ' passes 6, so the colon is styled with the keyword. If the start
                            ' position is not below Len_段落长度, the loop never runs and only the
                            ' keyword length is passed.
                            Auto_段落样式_设置(lsRange, l01 - 1, WFS.英文_Tab)
                        End If
                    Case 5 '"FIG"
                        ' The same guard applies to the figure prefix: letters in positions 4, 5
                        ' and 6 must spell U, R and E in turn. So "Figure" and "Fig. 2" pass,
                        ' while a word such as "Fight" exits at the fourth character.
                        If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(.Text, 4, 1)) > 0 Then
                            If InStr("U", Mid(.Text, 4, 1)) = 0 Then
                                Exit Sub
                            End If
                            If Len_段落长度 > 4 Then
                                If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(.Text, 5, 1)) > 0 Then
                                    If InStr("R", Mid(.Text, 5, 1)) = 0 Then
                                        Exit Sub
                                    End If
                                End If
                                If Len_段落长度 > 5 Then
                                    If InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ", Mid(.Text, 6, 1)) > 0 Then
                                        If InStr("E", Mid(.Text, 6, 1)) = 0 Then
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        If WFS.英文_Fig.Boolean_是否处理 Then
                            ' Scanning starts after "FIGURE" (position 7) or after the bare "FIG"
                            ' (position 4); the loop then works exactly like the table scan.
                            If InStr(.Text, "FIGURE") = 1 Then
                                l02 = 7
                            Else
                                l02 = 4
                            End If
                            Do While l02 < Len_段落长度
                                If InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(l02).Text, CompareMethod.Binary) > 0 _
                              Or (InStr(WFS.KeyWords.Str_空格和制表符 & ")" & "）", .Characters(l02).Text, CompareMethod.Binary) > 0 And InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(l02).Text, CompareMethod.Binary) = 0) Then
                                    l02 += 1
                                    Exit Do
                                ElseIf InStr(WFS.KeyWords.Str_中文后编号特征 & WFS.KeyWords.Str_字母数字和中文符号 & WFS.C_章与节.标点_序号检查, .Characters(l02).Text, CompareMethod.Binary) = 0 Then
                                    Exit Do
                                End If
                                l02 += 1
                            Loop
                            Auto_段落样式_设置(lsRange, l02 - 1, WFS.英文_Fig)
                        End If


                    Case 9 ' "ABSTRACT"
                        ' Unlike table and figure, this branch requires the full word at the
                        ' start, so a paragraph that merely shares the prefix is left alone.
                        If WFS.英文_Abstract.Boolean_是否处理 And InStr(.Text, "ABSTRACT") = 1 Then
                            l03 = 9
                            Do While l03 < Len_段落长度
                                If InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(l03).Text, CompareMethod.Binary) > 0 _
                              Or (InStr(WFS.KeyWords.Str_空格和制表符 & ")" & "）", .Characters(l03).Text, CompareMethod.Binary) > 0 And InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(l03).Text, CompareMethod.Binary) = 0) Then
                                    l03 += 1
                                    Exit Do
                                ElseIf InStr(WFS.KeyWords.Str_中文后编号特征 & WFS.KeyWords.Str_字母数字和中文符号 & WFS.C_章与节.标点_序号检查, .Characters(l03).Text, CompareMethod.Binary) = 0 Then
                                    Exit Do
                                End If
                                l03 += 1
                            Loop
                            Auto_段落样式_设置(lsRange, l03 - 1, WFS.英文_Abstract)
                        End If

                    Case 13 '   "KEYWORDS"
                        If WFS.英文_KeyWords.Boolean_是否处理 Then
                            ' "KEY WORDS" must be tested before "KEY WORD" because the shorter
                            ' string is a prefix of the longer one; testing the shorter one first
                            ' would start the scan on the trailing S of "KEY WORDS". Any other
                            ' spelling starts scanning right after the three-letter prefix.
                            If InStr(.Text, "KEYWORDS") = 1 Then
                                l04 = 9
                            ElseIf InStr(.Text, "KEY WORDS") = 1 Then
                                l04 = 10
                            ElseIf InStr(.Text, "KEY WORD") = 1 Then
                                l04 = 9
                            Else
                                l04 = 4
                            End If

                            Do While l04 < Len_段落长度
                                If InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(l04).Text, CompareMethod.Binary) > 0 _
                              Or (InStr(WFS.KeyWords.Str_空格和制表符 & ")" & "）", .Characters(l04).Text, CompareMethod.Binary) > 0 And InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(l04).Text, CompareMethod.Binary) = 0) Then
                                    l04 += 1
                                    Exit Do
                                ElseIf InStr(WFS.KeyWords.Str_中文后编号特征 & WFS.KeyWords.Str_字母数字和中文符号 & WFS.C_章与节.标点_序号检查, .Characters(l04).Text, CompareMethod.Binary) = 0 Then
                                    Exit Do
                                End If
                                l04 += 1
                            Loop
                            '----此段落与下段内容关系
                            If Not .Paragraphs(1).Previous Is Nothing Then
                                With .Paragraphs(1).Previous.Range
                                    .ParagraphFormat.KeepWithNext = True
                                End With
                            End If

                            Auto_段落样式_设置(lsRange, l04 - 1, WFS.英文_KeyWords)
                        End If

                    Case 17 '    "NOTE"
                        ' The note branch reads its on/off flag and its style from the Chinese
                        ' note setting 中文_注注释 rather than an English one. Scanning starts after
                        ' the four letters of "NOTE".
                        If WFS.中文_注注释.Boolean_是否处理 And InStr(.Text, "NOTE") = 1 Then
                            l05 = 5
                            Do While l05 < Len_段落长度
                                If InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(l05).Text, CompareMethod.Binary) > 0 _
                              Or (InStr(WFS.KeyWords.Str_空格和制表符 & ")" & "）", .Characters(l05).Text, CompareMethod.Binary) > 0 And InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(l05).Text, CompareMethod.Binary) = 0) Then
                                    l05 += 1
                                    Exit Do
                                ElseIf InStr(WFS.KeyWords.Str_中文后编号特征 & WFS.KeyWords.Str_字母数字和中文符号 & WFS.C_章与节.标点_序号检查, .Characters(l05).Text, CompareMethod.Binary) = 0 Then
                                    Exit Do
                                End If
                                l05 += 1
                            Loop
                            Auto_段落样式_设置(lsRange, l05 - 1, WFS.中文_注注释)

                        End If

                    Case 21 '    "CONTENT"
                        ' Only "CONTENT" is required at the start, so "Contents" also qualifies.
                        ' Scanning begins at position 8, the character after "CONTENT".
                        If WFS.英文_Contents.Boolean_是否处理 And InStr(.Text, "CONTENT") = 1 Then
                            l06 = 8
                            Do While l06 < Len_段落长度
                                If InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(l06).Text, CompareMethod.Binary) > 0 _
                              Or (InStr(WFS.KeyWords.Str_空格和制表符 & ")" & "）", .Characters(l06).Text, CompareMethod.Binary) > 0 And InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(l06).Text, CompareMethod.Binary) = 0) Then
                                    l06 += 1
                                    Exit Do
                                ElseIf InStr(WFS.KeyWords.Str_中文后编号特征 & WFS.KeyWords.Str_字母数字和中文符号 & WFS.C_章与节.标点_序号检查, .Characters(l06).Text, CompareMethod.Binary) = 0 Then
                                    Exit Do
                                End If
                                l06 += 1
                            Loop
                            Auto_段落样式_设置(lsRange, l06 - 1, WFS.英文_Contents)
                        End If
                    Case 25 '    "CHAPTER"
                        ' Scanning starts at position 8, right after "CHAPTER"; in "Chapter:" the
                        ' colon there ends the label, giving a count of 8.
                        If WFS.英文_Chapter.Boolean_是否处理 And InStr(.Text, "CHAPTER") = 1 Then
                            l07 = 8
                            Do While l07 < Len_段落长度
                                If InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(l07).Text, CompareMethod.Binary) > 0 _
                              Or (InStr(WFS.KeyWords.Str_空格和制表符 & ")" & "）", .Characters(l07).Text, CompareMethod.Binary) > 0 And InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(l07).Text, CompareMethod.Binary) = 0) Then
                                    l07 += 1
                                    Exit Do
                                ElseIf InStr(WFS.KeyWords.Str_中文后编号特征 & WFS.KeyWords.Str_字母数字和中文符号 & WFS.C_章与节.标点_序号检查, .Characters(l07).Text, CompareMethod.Binary) = 0 Then
                                    Exit Do
                                End If
                                l07 += 1
                            Loop
                            Auto_段落样式_设置(lsRange, l07 - 1, WFS.英文_Chapter)
                        End If

                    Case 29 '    "REFERENCE"
                        ' "REFERENCE" has nine letters, so the scan starts at position 10. A
                        ' trailing plural S is judged by the same separator and numbering rules as
                        ' any other character.
                        If WFS.英文_References.Boolean_是否处理 And InStr(.Text, "REFERENCE") = 1 Then
                            Dim Minl As Integer
                            Minl = 10
                            Do While Minl < Len_段落长度
                                If InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(Minl).Text, CompareMethod.Binary) > 0 _
                              Or (InStr(WFS.KeyWords.Str_空格和制表符 & ")" & "）", .Characters(Minl).Text, CompareMethod.Binary) > 0 And InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(Minl).Text, CompareMethod.Binary) = 0) Then
                                    Minl += 1
                                    Exit Do
                                ElseIf InStr(WFS.KeyWords.Str_中文后编号特征 & WFS.KeyWords.Str_字母数字和中文符号 & WFS.C_章与节.标点_序号检查, .Characters(Minl).Text, CompareMethod.Binary) = 0 Then
                                    Exit Do
                                End If
                                Minl += 1
                            Loop
                            Auto_段落样式_设置(lsRange, Minl - 1, WFS.英文_References)
                        End If

                    Case 33 '   "APPENDIX" 放置与 PEF-EN 目录编号
                        ' Scanning begins at position 9, after the eight letters of "APPENDIX".
                        ' This is the last recognised keyword; a prefix match at any other offset
                        ' does nothing.
                        If WFS.英文_Appendix.Boolean_是否处理 And InStr(.Text, "APPENDIX") = 1 Then
                            Dim L08 As Integer
                            L08 = 9
                            Do While L08 < Len_段落长度
                                If InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(L08).Text, CompareMethod.Binary) > 0 _
                              Or (InStr(WFS.KeyWords.Str_空格和制表符 & ")" & "）", .Characters(L08).Text, CompareMethod.Binary) > 0 And InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(L08).Text, CompareMethod.Binary) = 0) Then
                                    L08 += 1
                                    Exit Do
                                ElseIf InStr(WFS.KeyWords.Str_中文后编号特征 & WFS.KeyWords.Str_字母数字和中文符号 & WFS.C_章与节.标点_序号检查, .Characters(L08).Text, CompareMethod.Binary) = 0 Then
                                    Exit Do
                                End If
                                L08 += 1
                            Loop
                            Auto_段落样式_设置(lsRange, L08 - 1, WFS.英文_Appendix)
                        End If
                End Select

            End If
        End With


    End Sub

#End Region

End Class
