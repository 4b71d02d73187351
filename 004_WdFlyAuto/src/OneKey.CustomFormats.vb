' Matches the start of a Word paragraph against user-configured feature strings held on WFS and,
' when one fits, hands the paragraph to Auto_段落样式_设置 together with that format. A character's
' position in WFS.Str_全部自定义特征字符串首字 selects a format slot: positions 1 to 12 map to 自定义1–自定义12, and
' positions 13 to 42 map to 自定义扩展1–自定义扩展30. PRO_自定义字符集中处理1到42 walks every position holding
' First_Str and asks PRO_单个自定义字符处理 to test each slot's format until one matches. PRO_自定义尾部匹配处理
' uses the same position mapping for slots whose character is "+", and passes each of them to
' PRO_单个自定义尾部匹配处理 without a paragraph.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports WdFlySet
Imports word = Microsoft.Office.Interop.Word
Partial Public Class OneKey


#Region "自定义字符处理-Pro"

    ''' <summary>
    ''' Tries each slot whose character in the lookup string equals First_Str, in order of position,
    ''' and stops at the first format that PRO_单个自定义字符处理 reports as matched. At most one format is
    ''' therefore applied to lsRange per call.
    ''' </summary>
    Private Sub PRO_自定义字符集中处理1到42(ByVal lsRange As Microsoft.Office.Interop.Word.Range, ByVal First_Str As String, ByVal Len_段落长度 As Integer)
        Try
            ' When WFS.Chk_主要标题排版 is set, custom feature strings are skipped entirely, and nothing
            ' is formatted or logged.
            If WFS.Chk_主要标题排版 = True Then
                Exit Sub
            End If
            Dim tmp_Real As Integer, tmp_区域内容 As String, Isfind As Boolean
            Dim myPar_Range As Microsoft.Office.Interop.Word.Range
            myPar_Range = lsRange '设置段落范围，其实通过参数进来时已经是指定了一个段落的Range了（传递时都是myRange.Paragraphs(X).Range的格式。）
            Isfind = False
            With WFS '查找有没有满足要求的特征字符存在(有无特殊红头存在，有则处理，没有则跳过，继续处理下一行。)
                ' Positions in this string stand for format slots, so its character order must
                ' stay aligned with the Case list below.
                tmp_区域内容 = .Str_全部自定义特征字符串首字
                tmp_Real = InStr(tmp_区域内容, First_Str) '判定的参考要求应包括首字
                ' Ends when InStr finds no further occurrence and returns 0, when a format has
                ' matched, or when the lookup string is empty.
                Do Until tmp_Real <= 0 Or Isfind = True Or tmp_区域内容.Length <= 0
                    Select Case tmp_Real  '满足Chk_自动判定首行空格时，标题字符为首字不移动
                        Case 1 '1红头空格处理
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义1)
                        Case 2 '2红头空格处理
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义2)
                        Case 3 '3红头空格处理
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义3)
                        Case 4 '4红头空格处理
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义4)
                        Case 5 '5红头空格处理
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义5)
                        Case 6 '6红头空格处理
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义6)
                        Case 7 '7红头空格处理
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义7)
                        Case 8 '8红头空格处理
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义8)
                        Case 9 '9红头空格处理
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义9)
                        Case 10 '10红头空格处理
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义10)
                        Case 11 '11红头空格处理
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义11)
                        Case 12 '12红头空格处理
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义12)
                        ' Slots 13 to 42 come from the 自定义扩展 set, so position 13 is 自定义扩展1. A
                        ' position above 42 matches no Case and is passed over to the next
                        ' occurrence.
                        Case 13
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展1)
                        Case 14
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展2)
                        Case 15
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展3)
                        Case 16
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展4)
                        Case 17
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展5)
                        Case 18
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展6)
                        Case 19
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展7)
                        Case 20
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展8)
                        Case 21
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展9)
                        Case 22
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展10)
                        Case 23
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展11)
                        Case 24
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展12)
                        Case 25
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展13)
                        Case 26
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展14)
                        Case 27
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展15)
                        Case 28
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展16)
                        Case 29
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展17)
                        Case 30
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展18)
                        Case 31
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展19)
                        Case 32
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展20)
                        Case 33
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展21)
                        Case 34
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展22)
                        Case 35
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展23)
                        Case 36
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展24)
                        Case 37
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展25)
                        Case 38
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展26)
                        Case 39
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展27)
                        Case 40
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展28)
                        Case 41
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展29)
                        Case 42
                            Isfind = PRO_单个自定义字符处理(myPar_Range, .自定义扩展30)
                    End Select
                    ' Cases are keyed by absolute position in the first-character string. Example:
                    ' "甲乙甲" searched for "甲" tries pattern 1 first. The next search starts after
                    ' position 1 and finds 3, so pattern 3 is tried next.
                    tmp_Real = InStr(tmp_Real + 1, tmp_区域内容, First_Str)
                Loop
            End With
        Catch exc As Exception
            ' Exceptions are not rethrown. Each one becomes a warning row in the ListView, with
            ' the page number taken from myRange rather than lsRange, the paragraph text and the
            ' message, coloured with WFS.Col_警告颜色.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", myRange.Information(word.WdInformation.wdActiveEndPageNumber).ToString, lsRange.Text, "自定义字符处理 中出现错误：" & exc.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when Boolean_是否处理 is on and the text fits Str_特征字符串. On a match it calls
    ''' Auto_段落样式_设置 with a character count that depends on the pattern's form. A "+" splits the
    ''' pattern into a start part and an end part, and every comparison uses CompareMethod.Text, so
    ''' case is ignored.
    ''' </summary>
    Private Function PRO_单个自定义字符处理(lsRange As Microsoft.Office.Interop.Word.Range, 使用格式 As Struct_自定义格式) As Boolean


        Dim FindResult As Boolean = False, tmp_loc As Integer
        Dim str_need As String, str_start As String, tmp_end As String, str_end As String
        Dim myRange As Microsoft.Office.Interop.Word.Range
        myRange = lsRange
        If 使用格式.Boolean_是否处理 = True Then
            ' tmp_loc is the 1-based position of the first "+", or 0 when there is none. Every
            ' branch below uses it as the end of the start part.
            tmp_loc = InStr(使用格式.Str_特征字符串, "+")

            If 使用格式.Str_特征字符串.EndsWith("+") Then   '结尾为+比如：举例注意：+
                If tmp_loc = 使用格式.Str_特征字符串.Length Then ' + 为结尾
                    ' Single trailing "+": the text must begin with everything before it. Example:
                    ' "注意：+" gives tmp_loc 4 and str_need "注意：", so 3 characters are compared, but
                    ' the full pattern length of 4 is passed on.
                    str_need = Mid(使用格式.Str_特征字符串, 1, tmp_loc - 1)
                    If StrComp(Left(myRange.Text, tmp_loc - 1), str_need, CompareMethod.Text) = 0 Then '获取当前段落的前3个字符，与特征字符相同
                        Auto_段落样式_设置(lsRange, 使用格式.Str_特征字符串.Length, 使用格式)
                        FindResult = True
                    End If
                Else
                    ' One "+" inside and another at the end. Example: "第+条+" gives tmp_loc 2,
                    ' str_start "第", tmp_end "条+" and str_end "条".
                    str_start = Mid(使用格式.Str_特征字符串, 1, tmp_loc - 1)
                    tmp_end = Mid(使用格式.Str_特征字符串, tmp_loc + 1)
                    str_end = Left(tmp_end, tmp_end.Length - 1)
                    ' The text must begin with str_start, and the first occurrence of str_end must
                    ' lie at or after tmp_loc. For "第三条 内容" the two positions are 1 and 3, so the
                    ' text matches.
                    If InStr(myRange.Text, str_start, CompareMethod.Text) = 1 And InStr(myRange.Text, str_end, CompareMethod.Text) >= tmp_loc Then '从段首开始包含2字符特征字符

                        ' The count handed on is where str_end starts, not where it ends: 3 in the
                        ' "第三条" example.
                        Auto_段落样式_设置(lsRange, InStr(myRange.Text, str_end, CompareMethod.Text), 使用格式)
                        FindResult = True
                    End If
                End If
            Else
                ' Guards the forms without a trailing "+": the range needs at least as many
                ' Characters as the pattern has letters. For a paragraph range, that count
                ' includes the closing paragraph mark.
                If myRange.Characters.Count + 1 > 使用格式.Str_特征字符串.Length Then
                    ' No "+": the text must start with the whole pattern, and the pattern length
                    ' is passed on.
                    If tmp_loc = 0 Then '完全相等匹配（无+号）
                        If StrComp(Left(myRange.Text, 使用格式.Str_特征字符串.Length), 使用格式.Str_特征字符串, CompareMethod.Text) = 0 Then '获取当前段落的前3个字符，与特征字符相同
                            Auto_段落样式_设置(lsRange, 使用格式.Str_特征字符串.Length, 使用格式)
                            FindResult = True
                        End If
                    Else
                        str_start = Mid(使用格式.Str_特征字符串, 1, tmp_loc - 1)
                        ' One "+" inside, e.g. "附件+。" gives str_start "附件" and str_end "。". The
                        ' check below also needs the first occurrence of str_end to begin at
                        ' Text.Length - str_end.Length, so it must end exactly one character
                        ' before the text does. For "附件一。" plus the paragraph mark, the length is
                        ' 5 and "。" is found at 4 = 5 - 1.
                        str_end = Mid(使用格式.Str_特征字符串, tmp_loc + 1)
                        '从段首到段尾
                        If InStr(myRange.Text, str_start, CompareMethod.Text) = 1 And InStr(myRange.Text, str_end, CompareMethod.Text) = myRange.Text.Length - str_end.Length Then
                            ' Only the length of the start part is passed on here, not the
                            ' position of the end part.
                            Auto_段落样式_设置(lsRange, str_start.Length, 使用格式)
                            FindResult = True
                        End If
                    End If
                End If
            End If
        End If
        ' Only the local alias is cleared; lsRange has already been handed to Auto_段落样式_设置 and is
        ' left as it is.
        myRange = Nothing
        PRO_单个自定义字符处理 = FindResult
    End Function
    ''' <summary>
    ''' Visits every "+" in WFS.Str_全部自定义特征字符串首字 and passes that slot's format to PRO_单个自定义尾部匹配处理.
    ''' Unlike the first-character pass, it takes no paragraph, handles every such slot regardless
    ''' of earlier ones, and has no error handler of its own, so exceptions reach the caller.
    ''' </summary>
    Private Sub PRO_自定义尾部匹配处理()
        Dim tmp_Real As Integer = 0
        ' Each pass searches from just after the previous hit, so "+甲+" handles slot 1 and then
        ' slot 3. The loop ends when no later "+" exists.
        Do While InStr(tmp_Real + 1, WFS.Str_全部自定义特征字符串首字, "+") > 0
            tmp_Real = InStr(tmp_Real + 1, WFS.Str_全部自定义特征字符串首字, "+")
            With WFS
                ' Uses the same slot numbering as PRO_自定义字符集中处理1到42, so both Case lists must
                ' change together when slots are added.
                Select Case tmp_Real '满足Chk_自动判定首行空格时，标题字符为首字不移动
                    Case 1 '1红头空格处理
                        PRO_单个自定义尾部匹配处理(.自定义1)
                    Case 2 '2红头空格处理
                        PRO_单个自定义尾部匹配处理(.自定义2)
                    Case 3 '3红头空格处理
                        PRO_单个自定义尾部匹配处理(.自定义3)
                    Case 4 '4红头空格处理
                        PRO_单个自定义尾部匹配处理(.自定义4)
                    Case 5 '5红头空格处理
                        PRO_单个自定义尾部匹配处理(.自定义5)
                    Case 6 '6红头空格处理
                        PRO_单个自定义尾部匹配处理(.自定义6)
                    Case 7 '7红头空格处理
                        PRO_单个自定义尾部匹配处理(.自定义7)
                    Case 8 '8红头空格处理
                        PRO_单个自定义尾部匹配处理(.自定义8)
                    Case 9 '9红头空格处理
                        PRO_单个自定义尾部匹配处理(.自定义9)
                    Case 10 '10红头空格处理
                        PRO_单个自定义尾部匹配处理(.自定义10)
                    Case 11 '11红头空格处理
                        PRO_单个自定义尾部匹配处理(.自定义11)
                    Case 12 '12红头空格处理
                        PRO_单个自定义尾部匹配处理(.自定义12)
                    Case 13
                        PRO_单个自定义尾部匹配处理(.自定义扩展1)
                    Case 14
                        PRO_单个自定义尾部匹配处理(.自定义扩展2)
                    Case 15
                        PRO_单个自定义尾部匹配处理(.自定义扩展3)
                    Case 16
                        PRO_单个自定义尾部匹配处理(.自定义扩展4)
                    Case 17
                        PRO_单个自定义尾部匹配处理(.自定义扩展5)
                    Case 18
                        PRO_单个自定义尾部匹配处理(.自定义扩展6)
                    Case 19
                        PRO_单个自定义尾部匹配处理(.自定义扩展7)
                    Case 20
                        PRO_单个自定义尾部匹配处理(.自定义扩展8)
                    Case 21
                        PRO_单个自定义尾部匹配处理(.自定义扩展9)
                    Case 22
                        PRO_单个自定义尾部匹配处理(.自定义扩展10)
                    Case 23
                        PRO_单个自定义尾部匹配处理(.自定义扩展11)
                    Case 24
                        PRO_单个自定义尾部匹配处理(.自定义扩展12)
                    Case 25
                        PRO_单个自定义尾部匹配处理(.自定义扩展13)
                    Case 26
                        PRO_单个自定义尾部匹配处理(.自定义扩展14)
                    Case 27
                        PRO_单个自定义尾部匹配处理(.自定义扩展15)
                    Case 28
                        PRO_单个自定义尾部匹配处理(.自定义扩展16)
                    Case 29
                        PRO_单个自定义尾部匹配处理(.自定义扩展17)
                    Case 30
                        PRO_单个自定义尾部匹配处理(.自定义扩展18)
                    Case 31
                        PRO_单个自定义尾部匹配处理(.自定义扩展19)
                    Case 32
                        PRO_单个自定义尾部匹配处理(.自定义扩展20)
                    Case 33
                        PRO_单个自定义尾部匹配处理(.自定义扩展21)
                    Case 34
                        PRO_单个自定义尾部匹配处理(.自定义扩展22)
                    Case 35
                        PRO_单个自定义尾部匹配处理(.自定义扩展23)
                    Case 36
                        PRO_单个自定义尾部匹配处理(.自定义扩展24)
                    Case 37
                        PRO_单个自定义尾部匹配处理(.自定义扩展25)
                    Case 38
                        PRO_单个自定义尾部匹配处理(.自定义扩展26)
                    Case 39
                        PRO_单个自定义尾部匹配处理(.自定义扩展27)
                    Case 40
                        PRO_单个自定义尾部匹配处理(.自定义扩展28)
                    Case 41
                        PRO_单个自定义尾部匹配处理(.自定义扩展29)
                    Case 42
                        PRO_单个自定义尾部匹配处理(.自定义扩展30)
                End Select
            End With
        Loop

    End Sub

#End Region


End Class
