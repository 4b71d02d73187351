' Recognises several kinds of paragraph in a Word document and formats each through Auto_段落样式_设置
' with a format struct from the WFS settings. The kinds are note, appendix, example and
' explanation blocks with their numbered follow-on paragraphs, bullets written as special-font
' characters, short paragraphs that open with a non-ASCII character, and 第x篇/章/节 headings. After
' styling, the note and special-character methods apply the base font and paragraph format
' WFS.数字_5Ji only when the range starts past WFS.PreviousObj.intStart, and then record that
' position and the format used. Errors in those two methods are reported as rows through
' WFS.mController.排版ListView instead of being thrown.
Imports System.Runtime.InteropServices.Marshal
Imports System.Math
Imports System.String
Imports Word = Microsoft.Office.Interop.Word
Imports Microsoft.Office
Imports Microsoft.Office.Core

Partial Public Class OneKey



    ''' <summary>
    ''' Styles a note-like paragraph and then walks the following paragraphs while each begins with
    ''' the next expected number, so a block such as a note with items 1), 2), 3) gets one format.
    ''' The walk ends by leaving myRange on a paragraph for the caller. 注附例 selects the keyword
    ''' family: 注, 附, 例 or 说.
    ''' </summary>
    Private Sub PRO_注附例段落(ByVal 注附例 As String, ByVal lsRange As Word.Range, ByVal 使用格式 As WdFlySet.Struct_自定义格式)  '20090216



        ' With main-heading-only layout switched on, nothing here is formatted.
        If WFS.Chk_主要标题排版 Then Exit Sub  '20090215


        ' lsRange is passed ByVal, but only the reference is copied, so every SetRange below moves
        ' the caller's Range object as well.
        With lsRange
            Try
                '过滤备用关键字
                If .Characters.First.Text = "注" And InStr(WFS.KeyWords.Str_注后排除字符, .Characters(2).Text) > 0 Then Exit Sub  '20090227
                If .Characters.First.Text = "附" And InStr(WFS.KeyWords.Str_附后排除字符, .Characters(2).Text) > 0 Then Exit Sub  '20090227
                If .Characters.First.Text = "例" And InStr(WFS.KeyWords.Str_例后排除字符, .Characters(2).Text) > 0 Then Exit Sub  '20090227
                ' For 说, only 说明 counts. Any other second character ends the method.
                If .Characters.First.Text = "说" And InStr("明", .Characters(2).Text) = 0 Then Exit Sub  '20090227

                Dim ls注附例关键字 As String = String.Empty
                If 注附例 = "注" Then
                    ' The keyword set holds every character allowed to start the first paragraph
                    ' of the run. 备 and 附 are accepted here only when the next character is 注,
                    ' which the following line checks.
                    ls注附例关键字 = "备注附"   '20090125 功能： 如果不是自定义 则设置为“备注附”
                    If InStr("备附", .Characters.First.Text) > 0 And .Characters(2).Text <> "注" Then Exit Sub  '20090304
                ElseIf 注附例 = "附" Then  '20090126 功能：附有一定特殊性 可以有  如果不是自定义 则设置为“附件录”
                    ' 附注 is treated as a note: it uses the 备注附 keyword set and switches the format
                    ' to WFS.中文_注注释 for the whole run.
                    If .Characters(2).Text = "注" Then
                        ls注附例关键字 = "备注附"
                        使用格式 = WFS.中文_注注释
                    Else
                        ls注附例关键字 = "附件录"
                    End If

                ElseIf 注附例 = "例" Then
                    ls注附例关键字 = "示例子"
                ElseIf 注附例 = "说" Then  '20090606
                    ls注附例关键字 = "说明"
                End If


                ' Characters.Count includes the paragraph mark, hence the -1. A limit of 0 turns
                ' the length test off. With a limit of 40, a paragraph of 41 characters including
                ' the mark passes, and one of 42 goes to the too-long report.
                If .Characters.Count - 1 <= 使用格式.Len_判断长度 Or 使用格式.Len_判断长度 = 0 Then

                    Dim ls起始符号 As String = String.Empty
                    Dim ls编号符号 As String = String.Empty
                    Dim ls终止符号 As String = String.Empty


                    ' 判断注附例段序 is 1 only for the first paragraph of the run. That paragraph is
                    ' where the numbering style (start symbol, number symbol, end symbol) is read.
                    Dim 判断注附例段序 As Integer = 1

                    ' The keyword set starts as the marker characters. After each paragraph it is
                    ' replaced by the characters that may begin the next item, so the loop
                    ' continues only while numbering advances.
                    Do While InStr(ls注附例关键字, .Characters.First.Text) > 0  '20090805

                        With lsRange
                            '20090304
                            If 注附例 = "注" And InStr("备附", .Characters.First.Text) > 0 And .Characters(2).Text <> "注" Then Exit Do

                            '20090803
                            If InStr("（(", .Characters.First.Text) > 0 Then
                                ' A paragraph that opens with a bracket continues the run only if
                                ' the character inside the bracket is an expected keyword.
                                If InStr(ls注附例关键字, .Characters(2).Text) = 0 Then Exit Do
                            End If

                            '20091023
                            Dim hang As Integer
                            ' hang caps the scan for the end of the prefix at the configured
                            ' separator distance, or at the last character before the paragraph
                            ' mark when the paragraph is shorter.
                            If WFS.C_章与节.分隔符间隔长度_4j > .Characters.Count Then
                                hang = .Characters.Count - 1
                            Else
                                hang = (WFS.C_章与节.分隔符间隔长度_4j)
                            End If

                            Dim Ii35 As Integer

                            ' The scan finds how many leading characters form the marker. Spaces,
                            ' tabs, colons and closing brackets end the prefix and are included in
                            ' it. Any character outside the numbering and symbol sets ends it just
                            ' before that character. For 注：文字, position 2 is ：, Ii35 becomes 3,
                            ' and a prefix length of 2 is passed on.
                            For Ii35 = 2 To hang
                                If InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(Ii35).Text) > 0 Or InStr(WFS.KeyWords.Str_空格和制表符 & ")）", .Characters(Ii35).Text) > 0 And InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(Ii35).Text) = 0 Then
                                    Ii35 += 1
                                    Exit For
                                ElseIf InStr(WFS.KeyWords.Str_中文后编号特征 & WFS.KeyWords.Str_字母数字和中文符号 & WFS.C_章与节.标点_序号检查, .Characters(Ii35).Text) = 0 Then
                                    Exit For
                                End If
                            Next

                            ' From the second paragraph on, the bracket style seen in the first
                            ' numbered item must repeat. Otherwise the run stops here and this
                            ' paragraph stays unformatted.
                            If ls起始符号.Length > 0 Then
                                If InStr(ls起始符号, .Characters.First.Text) = 0 Then
                                    Exit Do
                                End If
                            End If

                            If ls终止符号.Length > 0 Then
                                If InStr(ls终止符号, .Characters(2).Text) = 0 Then
                                    Exit Do
                                End If
                            End If

                            ' Formats the current paragraph, treating the first Ii35 - 1
                            ' characters as its marker.
                            Auto_段落样式_设置(lsRange, (Ii35 - 1), 使用格式)
                        End With

                        ' Count > 3 covers the reads of characters 2 to 4 below. A shorter
                        ' paragraph ends the run after stepping to the next paragraph; the last
                        ' paragraph of WFS.W0 ends it there, leaving myRange on it.
                        If .End < WFS.W0.Range.End And .Characters.Count > 3 Then

                            ' Only the first paragraph looks at characters 2 to 4 for a first-item
                            ' symbol such as 1, ①, 一, A or Ⅰ, to learn how later items are
                            ' numbered.
                            If 判断注附例段序 = 1 Then

                                ' No first-item symbol means the note is a single paragraph. The
                                ' range steps to the next paragraph so that myRange ends on this
                                ' one.
                                If InStr("1①一⒈AaⅠI", .Characters.Item(2).Text) = 0 And InStr("1①一⒈AaⅠI", .Characters.Item(3).Text) = 0 And InStr("1①一⒈AaⅠI", .Characters.Item(4).Text) = 0 Then
                                    .SetRange(.Next.Paragraphs.Item(1).Range.Start, .Next.Paragraphs.Item(1).Range.End)  '20100706

                                    Exit Do

                                ElseIf InStr("1①一⒈AaⅠI", .Characters.Item(2).Text) > 0 Then

                                    ' A bracket before the symbol at position 2 ends the run
                                    ' without moving the range.
                                    If InStr("(（", .Characters.Item(1).Text) > 0 Then
                                        Exit Do
                                    Else
                                        ls编号符号 = .Characters.Item(2).Text

                                        If InStr(")）", .Characters.Item(3).Text) > 0 Then
                                            ls终止符号 = "）)"
                                        End If
                                    End If
                                End If

                                ' For 注(1)…, the symbol sits at position 3 with a bracket before
                                ' it, so both an opening and a closing bracket are required on
                                ' later items. The later position checks override the earlier
                                ' ones.
                                If InStr("1①一⒈AaⅠI", .Characters.Item(3).Text) > 0 Then
                                    If InStr("(（", .Characters.Item(2).Text) > 0 Then
                                        ls起始符号 = "（("
                                    End If

                                    If InStr(")）", .Characters.Item(4).Text) > 0 Then
                                        ls终止符号 = "）)"
                                    End If
                                    ls编号符号 = .Characters.Item(3).Text
                                End If

                                ' Same test one position further on, for markers with two leading
                                ' characters; it reads character 5 for a closing bracket.
                                If InStr("1①一⒈AaⅠI", .Characters.Item(4).Text) > 0 Then
                                    If InStr("(（", .Characters.Item(3).Text) > 0 Then
                                        ls起始符号 = "(（"
                                    End If

                                    If InStr(")）", .Characters.Item(5).Text) > 0 Then
                                        ls终止符号 = "）)"
                                    End If
                                    ls编号符号 = .Characters.Item(4).Text
                                End If
                            End If

                            ' Moves on to the paragraph that follows, which is checked as the next
                            ' item on the next pass.
                            .SetRange(.Next.Paragraphs.Item(1).Range.Start, .Next.Paragraphs.Item(1).Range.End)  '20100706

                            ' A run never continues into a table.
                            If .Information(Word.WdInformation.wdWithInTable) Then Exit Do

                            判断注附例段序 = 判断注附例段序 + 1

                            ' Builds the keyword set that the next paragraph's first character
                            ' must match, from the number symbol of the first item and the item's
                            ' position. An unrecognised number symbol leaves the set unchanged.
                            Select Case ls编号符号

                                ' Example: first item 1） gives the end symbol ）), so the third
                                ' paragraph must start with a character from 3）)⒊, and its second
                                ' character must then be ） or ).
                                Case "1", "⒈"
                                    Select Case 判断注附例段序
                                        Case 2
                                            ls注附例关键字 = ls起始符号 & "2" & ls终止符号 & "⒉"
                                        Case 3
                                            ls注附例关键字 = ls起始符号 & "3" & ls终止符号 & "⒊"
                                        Case 4
                                            ls注附例关键字 = ls起始符号 & "4" & ls终止符号 & "⒋"
                                        Case 5
                                            ls注附例关键字 = ls起始符号 & "5" & ls终止符号 & "⒌"
                                        Case 6
                                            ls注附例关键字 = ls起始符号 & "6" & ls终止符号 & "⒍"
                                        Case 7
                                            ls注附例关键字 = ls起始符号 & "7" & ls终止符号 & "⒎"
                                        Case 8
                                            ls注附例关键字 = ls起始符号 & "8" & ls终止符号 & "⒏"
                                        Case 9
                                            ls注附例关键字 = ls起始符号 & "9" & ls终止符号 & "⒐"
                                        Case 10
                                            ' Item 10 is matched by its leading 1.
                                            ls注附例关键字 = ls起始符号 & "1" & ls终止符号 & "⒑"
                                        Case Else
                                            ' After ten items any letter, digit or Chinese symbol
                                            ' is accepted, still framed by the recorded brackets.
                                            ls注附例关键字 = ls起始符号 & WFS.KeyWords.Str_字母数字和中文符号 & ls终止符号
                                    End Select
                                Case "①"
                                    Select Case 判断注附例段序
                                        Case 2
                                            ls注附例关键字 = "②"
                                        Case 3
                                            ls注附例关键字 = "③"
                                        Case 4
                                            ls注附例关键字 = "④"
                                        Case 5
                                            ls注附例关键字 = "⑤"
                                        Case 6
                                            ls注附例关键字 = "⑥"
                                        Case 7
                                            ls注附例关键字 = "⑦"
                                        Case 8
                                            ls注附例关键字 = "⑧"
                                        Case 9
                                            ls注附例关键字 = "⑨"
                                        Case 10
                                            ls注附例关键字 = "⑩"
                                        Case Else
                                            ls注附例关键字 = WFS.KeyWords.Str_字母数字和中文符号
                                    End Select
                                Case "一"
                                    Select Case 判断注附例段序
                                        Case 2
                                            ls注附例关键字 = ls起始符号 & "二" & ls终止符号
                                        Case 3
                                            ls注附例关键字 = ls起始符号 & "三" & ls终止符号
                                        Case 4
                                            ls注附例关键字 = ls起始符号 & "四" & ls终止符号
                                        Case 5
                                            ls注附例关键字 = ls起始符号 & "五" & ls终止符号
                                        Case 6
                                            ls注附例关键字 = ls起始符号 & "六" & ls终止符号
                                        Case 7
                                            ls注附例关键字 = ls起始符号 & "七" & ls终止符号
                                        Case 8
                                            ls注附例关键字 = ls起始符号 & "八" & ls终止符号
                                        Case 9
                                            ls注附例关键字 = ls起始符号 & "九" & ls终止符号
                                        Case 10
                                            ls注附例关键字 = ls起始符号 & "十" & ls终止符号
                                        Case Else
                                            ' Beyond 十, a bracket, a space or any symbol from the
                                            ' general set may start the next item.
                                            ls注附例关键字 = "（( " & WFS.KeyWords.Str_字母数字和中文符号
                                    End Select
                                Case "A", "a"
                                    Select Case 判断注附例段序
                                        Case 2
                                            ls注附例关键字 = ls起始符号 & "Bb" & ls终止符号
                                        Case 3
                                            ls注附例关键字 = ls起始符号 & "Cc" & ls终止符号
                                        Case 4
                                            ls注附例关键字 = ls起始符号 & "Dd" & ls终止符号
                                        Case 5
                                            ls注附例关键字 = ls起始符号 & "Ee" & ls终止符号
                                        Case 6
                                            ls注附例关键字 = ls起始符号 & "Ff" & ls终止符号
                                        Case 7
                                            ls注附例关键字 = ls起始符号 & "Gg" & ls终止符号
                                        Case 8
                                            ls注附例关键字 = ls起始符号 & "Hh" & ls终止符号
                                        Case 9
                                            ls注附例关键字 = ls起始符号 & "Ii" & ls终止符号
                                        Case 10
                                            ls注附例关键字 = ls起始符号 & "Jj" & ls终止符号
                                        Case Else
                                            ls注附例关键字 = ls起始符号 & WFS.KeyWords.Str_字母数字和中文符号 & ls终止符号
                                    End Select
                                Case "Ⅰ", "I"
                                    Select Case 判断注附例段序
                                        Case 2
                                            ' Item II is matched by its first ASCII I, as well as
                                            ' by the single Ⅱ character.
                                            ls注附例关键字 = "IⅡ"
                                        Case 3
                                            ls注附例关键字 = "IⅢ"
                                        Case 4
                                            ls注附例关键字 = "Ⅳ"
                                        Case 5
                                            ls注附例关键字 = "Ⅴ"
                                        Case 6
                                            ls注附例关键字 = "Ⅵ"
                                        Case 7
                                            ls注附例关键字 = "Ⅶ"
                                        Case 8
                                            ls注附例关键字 = "Ⅷ"
                                        Case 9
                                            ls注附例关键字 = "Ⅸ"
                                        Case 10
                                            ls注附例关键字 = "Ⅹ"
                                        Case Else
                                            ls注附例关键字 = WFS.KeyWords.Str_字母数字和中文符号
                                    End Select
                            End Select
                        Else

                            ' At the end of the document there is no next paragraph. myRange keeps
                            ' the current one, and the method returns before the PreviousObj
                            ' update below.
                            If .Next Is Nothing Then myRange = lsRange : Exit Sub
                            .SetRange(.Next.Paragraphs.Item(1).Range.Start, .Next.Paragraphs.Item(1).Range.End)  '20100706

                            Exit Do
                        End If
                    Loop
                    ' Hands the paragraph before the range's current position back through
                    ' myRange.
                    myRange = lsRange.Previous.Paragraphs(1).Range  '20100706
                Else
                    ' Paragraphs over the length limit are only listed with their page, text and
                    ' measured length, so the user can check them by hand or change the limit.
                    WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{过长}", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，因为段落长度{" & (.Characters.Count - 1) & "}≥{" & 使用格式.Len_判断长度 & "}，可以：①手工检查，②关闭{ " & 使用格式.Str_特征字符串 & " }识别，③参数中修改判断长度！", "", 4, WFS.Col_未处理颜色)  '20100828
                End If

                ' The base format goes on only when the range lies beyond the last formatted
                ' start. This keeps the same place from being formatted twice. Here .Start is that
                ' of the paragraph the range has moved to.
                If WFS.PreviousObj.intStart < .Start Then
                    Style_设置字体和段落格式(lsRange, WFS.数字_5Ji)
                    WFS.PreviousObj.Style使用格式 = 使用格式
                    WFS.PreviousObj.intStart = .Start
                End If

            Catch ex As Exception
                ' Any failure is logged as an unknown error for this paragraph, and processing
                ' goes on with the caller's next step.
                WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, .Text, "P中文备注 中出现错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
            End Try
        End With  '20100705

    End Sub

    ''' <summary>
    ''' Formats paragraphs whose first character is a special-font bullet. It matches the character
    ''' code against the six configured bullet formats and keeps the bullet's font on its first
    ''' character.
    ''' </summary>
    Private Sub PRO_特殊字符63处理(ByVal lsRange As Microsoft.Office.Interop.Word.Range, ByVal First_Str As String, ByVal Len_段落长度 As Integer)  '20081102

        '######################################################开始处理63303 19个 自定义符号集＊1

        If WFS.Chk_主要标题排版 Then Exit Sub  '20090215

        With lsRange
            Try
                ' The font is read before any styling. It is written back to the first character
                ' at the end, so the glyph keeps its original face even if styling changed the
                ' font.
                Dim ls字体名 As String = .Characters.First.Font.Name

                ' The first matching Case wins; the ranges do not overlap. Example: a code of
                ' 61557 falls in 61555 To 61559 and is styled with 项目符号3 only when that format's
                ' feature string starts with code 61557. The font name becomes Wingdings.
                Select Case Microsoft.VisualBasic.AscW(First_Str)   '20090730 改用asw() 20090803 修正
                    Case 61548, 61598, 61599 '1项目符号
                        ' Styling happens only if the user's bullet format still starts with the
                        ' expected code. Otherwise the paragraph gets just the base format below.
                        If Microsoft.VisualBasic.AscW(Microsoft.VisualBasic.Left(WFS.项目符号1.Str_特征字符串, 1)) = 61548 Then
                            Auto_段落样式_设置(lsRange, 1, WFS.项目符号1)
                            ls字体名 = "Wingdings"
                        End If

                    Case 61550, 61600, 61607 '2带方框对号
                        If Microsoft.VisualBasic.AscW(Microsoft.VisualBasic.Left(WFS.项目符号2.Str_特征字符串, 1)) = 61550 Then
                            Auto_段落样式_设置(lsRange, 1, WFS.项目符号2)
                            ls字体名 = "Wingdings"
                        End If

                    Case 61555 To 61559 '3
                        If Microsoft.VisualBasic.AscW(Microsoft.VisualBasic.Left(WFS.项目符号3.Str_特征字符串, 1)) = 61557 Then
                            Auto_段落样式_设置(lsRange, 1, WFS.项目符号3)
                            ls字体名 = "Wingdings"
                        End If

                    Case 61691 To 61694 '4
                        If Microsoft.VisualBasic.AscW(Microsoft.VisualBasic.Left(WFS.项目符号4.Str_特征字符串, 1)) = 61692 Then
                            Auto_段落样式_设置(lsRange, 1, WFS.项目符号4)
                            ls字体名 = "Wingdings"
                        End If

                    Case 61655 To 61687 '5
                        If Microsoft.VisualBasic.AscW(Microsoft.VisualBasic.Left(WFS.项目符号5.Str_特征字符串, 1)) = 61656 Then
                            Auto_段落样式_设置(lsRange, 1, WFS.项目符号5)  '20090827
                            ls字体名 = "Wingdings"
                        End If

                    Case 61608 To 61619 '6
                        If Microsoft.VisualBasic.AscW(Microsoft.VisualBasic.Left(WFS.项目符号6.Str_特征字符串, 1)) = 61618 Then
                            Auto_段落样式_设置(lsRange, 1, WFS.项目符号6)
                            ls字体名 = "Wingdings"
                        End If

                    ' This code reuses bullet format 1 but keeps Symbol as the font on the first
                    ' character.
                    Case 61623
                        If Microsoft.VisualBasic.AscW(Microsoft.VisualBasic.Left(WFS.项目符号1.Str_特征字符串, 1)) = 61548 Then
                            Auto_段落样式_设置(lsRange, 1, WFS.项目符号1)
                            ls字体名 = "Symbol"
                        End If

                    Case 65517
                        If Microsoft.VisualBasic.AscW(Microsoft.VisualBasic.Left(WFS.项目符号2.Str_特征字符串, 1)) = 61550 Then
                            Auto_段落样式_设置(lsRange, 1, WFS.项目符号2)
                            ls字体名 = "MS Mincho"
                        End If

                    ' This code only forces the font; no bullet style is applied.
                    Case 61473
                        ls字体名 = "Wingdings"  '20090813
                    ' Unlisted codes fall back to bullet format 1 when it is configured, and the
                    ' first character keeps the font it already had.
                    Case Else
                        If Microsoft.VisualBasic.AscW(Microsoft.VisualBasic.Left(WFS.项目符号1.Str_特征字符串, 1)) = 61548 Then
                            Auto_段落样式_设置(lsRange, 1, WFS.项目符号1)
                        End If
                End Select

                '######################################################结束处理63303 19个 自定义符号集＊1

                If WFS.PreviousObj.intStart < .Start Then
                    ' The size is set on the whole range before the base format is applied.
                    .Font.Size = WFS.数字_5Ji.Word_Font.Size  '20090429
                    Style_设置字体和段落格式(lsRange, WFS.数字_5Ji)
                    WFS.PreviousObj.Style使用格式 = WFS.数字_5Ji
                    WFS.PreviousObj.intStart = .Start
                End If

                ' Applied last, so the style calls above cannot replace the bullet's font.
                .Characters.First.Font.Name = ls字体名

            Catch ex As Exception
                WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, .Text, "特殊符号 中出现错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
            End Try
        End With

    End Sub

    ''' <summary>
    ''' Formats a paragraph whose first character is non-ASCII and is not one of the listed enclosed
    ''' numbers or Roman numerals, with a prefix length of 0. Nothing happens when the format is
    ''' switched off.
    ''' </summary>
    Private Sub PRO_中文无编号短段落(ByVal lsRange As Microsoft.Office.Interop.Word.Range, ByVal First_Str As String, ByVal First_Asc As Integer, ByVal 使用格式 As WdFlySet.Struct_自定义格式)
        '####################################################开始处理5specelword12个 自定义符号集A
        If 使用格式.Boolean_是否处理 = False Then Exit Sub

        If WFS.Chk_主要标题排版 Then Exit Sub  '20090215

        ' Codes above 255 or below 0 are treated as non-ASCII. The listed numerals are left for
        ' the numbered-paragraph handlers.
        If (First_Asc > 255 Or First_Asc < 0) And InStr("㈠㈡㈢㈣㈤㈥㈦㈧㈨㈩⑴⑵⑶⑷⑸⑹⑺⑻⑼⑽⑾⑿⒀⒁⒂⒃⒄⒅⒆⒇⒈⒉⒊⒋⒌⒍⒎⒏⒐⒑ⅠⅡⅢⅣⅤⅥⅦⅧⅨⅩⅪⅫ", First_Str) = 0 Then
            Auto_段落样式_设置(lsRange, 0, 使用格式)  '20090710
        End If

        '####################################################结束处理5specelword12个 自定义符号集A

    End Sub

    ''' <summary>
    ''' Tries the 第x篇, 第x章 and 第x节 heading patterns in that order. The earliest marker position
    ''' wins. When a pattern fails or 节 handling is off, the paragraph goes to the custom symbol
    ''' handlers instead.
    ''' </summary>
    Private Sub PRO_第字处理(ByVal lsRange As Microsoft.Office.Interop.Word.Range, ByVal First_Str As String, ByVal Len_段落长度 As Integer)  '20090328
        '#####################################################开始处理 变异的 第x章
        '20090715 注意编号的优先顺序
        'S第x篇
        'S第x章
        'S第x节
        'S 文件前言、引言、条款af、规定xx 
        '##################################代码顺序很重要 
        '---------------如果 第篇章节 的样式都是禁止样式 则将跳到其它格式的检查
        With lsRange
            ' Scanning starts at character 2, past the leading 第, and skips any spaces or tabs
            ' before the next character is read.
            Dim jln As Integer = 2  '设置起点位置
            Dim strAsc As Integer
            Dim 下级编号_Str As String
            Dim 跳过编号位置 As Integer = 0
            Dim is禁止设置章节的 As Boolean = False

            '######################################################
            '处理可能存在的空格或者制表符

            Do While InStr(WFS.KeyWords.Str_空格和制表符, .Characters(jln).Text) > 0
                jln = jln + 1
            Loop

            strAsc = Asc(.Characters(jln).Text)
            下级编号_Str = .Characters(jln).Text

            '######################################################
            '初始化
            jln = 0

            '######################################################
            '第x篇

            If WFS.中文_第X篇.Boolean_是否处理 Then

                '处理次数多的编号
                jln = 子函数_有次关键字时返回编号位置(.Text, jln, WFS.C_章与节.篇识别次字)

                ' A positive result is the marker length. It is remembered so that later patterns
                ' can override it only with a shorter marker.
                If jln > 0 Then
                    Auto_段落样式_设置(lsRange, jln, WFS.中文_第X篇)
                    跳过编号位置 = jln
                Else
                    ' A failed match for an enabled pattern sends the paragraph to the custom
                    ' symbol handlers at the end, even if another pattern matched.
                    is禁止设置章节的 = True
                End If
            End If

            '#######################################################
            '第x章


            If WFS.中文_第X章.Boolean_是否处理 Then

                '处理次数多的编号
                jln = 子函数_有次关键字时返回编号位置(.Text, jln, WFS.C_章与节.章识别次字)

                ' A 章 match replaces an earlier 篇 style only when its position is smaller.
                ' Example: 篇 at 5 and 章 at 3 gives 章 and records 3. A 节 match at 4 is then
                ' ignored.
                If jln > 0 Then
                    If 跳过编号位置 > 0 Then
                        If jln < 跳过编号位置 Then
                            Auto_段落样式_设置(lsRange, jln, WFS.中文_第X章)
                            跳过编号位置 = jln
                        End If
                    Else
                        Auto_段落样式_设置(lsRange, jln, WFS.中文_第X章)
                        跳过编号位置 = jln
                    End If
                Else
                    is禁止设置章节的 = True
                End If

            End If

            '#######################################################
            '第x节

            If WFS.中文_第X节.Boolean_是否处理 Then

                '处理次数多的编号
                jln = 子函数_有次关键字时返回编号位置(.Text, jln, WFS.C_章与节.节识别次字)

                If jln > 0 Then
                    If 跳过编号位置 > 0 Then
                        If jln < 跳过编号位置 Then
                            Auto_段落样式_设置(lsRange, jln, WFS.中文_第X节)
                        End If
                    Else
                        Auto_段落样式_设置(lsRange, jln, WFS.中文_第X节)
                    End If
                Else
                    is禁止设置章节的 = True
                End If

            Else
                ' Unlike 篇 and 章, a switched-off 节 pattern also sends the paragraph to the custom
                ' handlers.
                is禁止设置章节的 = True
            End If

            '#########################################################
            '第十三条
            If is禁止设置章节的 Then
                ' The fallback runs only when the first character starts one of the custom feature
                ' strings.
                If InStr(WFS.Str_全部自定义特征字符串首字, First_Str) > 0 Then PRO_自定义字符集中处理1到42(lsRange, First_Str, Len_段落长度)
            End If

            '####################################################结束处理 变异的 第x章
        End With

    End Sub


End Class
