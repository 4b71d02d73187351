' Applies custom paragraph formats to the active Word document by finding text that matches each
' format's pattern string and passing the matched paragraph to Auto_段落样式_设置, together with a
' character offset inside it. A dispatcher scans a WFS string for "+" marks and sends the format
' slot at each mark's position to the per-format search. That search drives Word's Find through
' the shared Selection held in Pri_SelectRange, and it reports progress and errors through
' WFS.mController. A separate Boolean routine applies the same pattern rules to one range that the
' caller passes in.
Imports WdFlySet
Imports WdFlySet.ClsSet
Imports Background.正则处理
Imports System.Math
Imports Microsoft.VisualBasic.Strings
Imports Background
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word

Partial Public Class OneKey

    ''' <summary>
    ''' Searches forward from WFS.C_选择区域.Rng_开始点 and styles every paragraph, outside tables, that
    ''' matches the pattern of one format. A pattern ending in "+" styles each paragraph up to the
    ''' end of its first hit. Any other pattern only styles paragraphs that end with the pattern
    ''' text.
    ''' </summary>
    Private Sub PRO_单个自定义尾部匹配处理(ByVal 格式 As [Struct_自定义格式])
        ' The whole pass is skipped while the main-heading layout option is on.
        If WFS.Chk_主要标题排版 = True Then Exit Sub
        If 格式.Boolean_是否处理 Then
            Dim rngD As Word.Range
            Dim PosBegin As Integer = 0
            ' The length check needs more than two characters so that text is still left once the
            ' first and last characters are removed.
            If 格式.Str_特征字符串.EndsWith("+") And 格式.Str_特征字符串.Length > 2 Then
                ' Removes the first and last characters, for example "X：+" becomes "：".
                Dim tarStr As String = Mid(格式.Str_特征字符串, 2, 格式.Str_特征字符串.Length - 2)
                ' Selecting the start point makes Find begin there, because every search below
                ' runs on the live Selection.
                WFS.C_选择区域.Rng_开始点.Select()
                Dim i As Integer, j As Integer
                Pri_SelectRange = WFS.oWORD.Selection
                With Pri_SelectRange
                    .Find.ClearFormatting()
                    With .Find
                        .Text = tarStr
                        .Forward = True
                        ' wdFindContinue lets Find wrap past the end of the document. The PosBegin
                        ' check in the loop is what ends the search after a wrap.
                        .Wrap = WdFindWrap.wdFindContinue
                        .Format = False
                        .MatchCase = False
                        .MatchWholeWord = False
                        .MatchByte = False
                        .MatchAllWordForms = False
                        .MatchSoundsLike = False
                        .MatchWildcards = False
                    End With
                    ' Each successful Execute moves the Selection onto the hit, so .Paragraphs and
                    ' .Information below describe the current match.
                    While .Find.Execute()
                        i = .Paragraphs(1).Range.Start
                        j = .Paragraphs(1).Range.end
                        rngD = WFS.W0.Range(i, j)
                        ' A hit that starts before the last position reached means Find has
                        ' wrapped back to text already handled. PosBegin starts at 0, so the first
                        ' hit always passes this check.
                        If rngD.Start < PosBegin Then Exit While
                        Try
                            If WFS.mController.Running Then
                                ' The progress value is the current page divided by the total page
                                ' count, as a percentage. For example, page 3 of 12 gives 25.
                                WFS.mController.SetPercent(CInt(.Information(WdInformation.wdActiveEndPageNumber)) / CInt(.Information(WdInformation.wdNumberOfPagesInDocument)) * 100)
                            Else
                                ' When the controller is no longer running, the Find settings are
                                ' cleared and the run is reported complete before leaving, so the
                                ' next search does not inherit this text.
                                .Find.ClearFormatting()
                                .Find.text = ""
                                WFS.mController.Completed(True)
                                Exit Sub
                            End If
                            ' When processing is limited to the user's selection, the first hit
                            ' outside that range ends the search.
                            If WFS.Chk_限于选定区域 Then
                                If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then
                                    Exit While
                                End If
                            End If
                            ' Paragraphs inside tables are skipped without being styled.
                            If CBool(.Information(WdInformation.wdWithInTable)) = False Then
                                ' The offset points at the last character of the first hit in the
                                ' paragraph. For example, in "标题：内容" with tarStr "：", InStr gives
                                ' 3, and 3+1-1 = 3.
                                Auto_段落样式_设置(rngD, InStr(rngD.Text, tarStr) + tarStr.Length - 1, 格式)
                            End If
                        Catch ex As Exception
                            WFS.mController.排版ListView(WFS.Cout_PB, "自定义任意匹配+A+", .Information(WdInformation.wdActiveEndPageNumber).ToString, rngD.Text, "自定义尾部匹配失败（如果在目录等域内请手工更新），" & ex.Message, "", 39, WFS.Col_忽略颜色)
                        End Try
                        ' Moving down one paragraph keeps the next Execute from finding the same
                        ' paragraph again. The new Selection start becomes the wrap limit.
                        .MoveDown(Unit:=WdUnits.wdParagraph, count:=1)
                        PosBegin = WFS.oWORD.Selection.Start
                    End While
                    ' The Find state is reset after the loop so that later searches on the
                    ' Selection start clean.
                    .Find.ClearFormatting()
                    .Find.text = ""
                End With
            ElseIf 格式.Str_特征字符串.Length > 1 Then
                ' Removes only the first character, for example "X结束" becomes "结束".
                Dim tarStr As String = Mid(格式.Str_特征字符串, 2)
                WFS.C_选择区域.Rng_开始点.Select()
                Pri_SelectRange = WFS.oWORD.Selection
                Dim i As Integer, j As Integer
                With Pri_SelectRange
                    .Find.ClearFormatting()
                    With .Find
                        ' "^13" is the paragraph mark, so a hit is only found where the text sits
                        ' at the end of a paragraph.
                        .Text = tarStr & "^13"
                        .Forward = True
                        .Wrap = WdFindWrap.wdFindContinue
                        .Format = False
                        .MatchCase = False
                        .MatchWholeWord = False
                        .MatchByte = False
                        .MatchAllWordForms = False
                        .MatchSoundsLike = False
                        ' Wildcards are on here, so any wildcard characters in tarStr work as a
                        ' pattern and are not matched literally.
                        .MatchWildcards = True
                    End With
                    While .Find.Execute()
                        i = .Paragraphs(1).Range.Start
                        j = .Paragraphs(1).Range.End
                        rngD = WFS.W0.Range(i, j)
                        If rngD.Start < PosBegin Then Exit While
                        Try
                            If WFS.mController.Running Then
                                WFS.mController.SetPercent(CInt(.Information(WdInformation.wdActiveEndPageNumber)) / CInt(.Information(WdInformation.wdNumberOfPagesInDocument)) * 100)
                            Else
                                .Find.ClearFormatting()
                                .Find.text = ""
                                WFS.mController.Completed(True)
                                Exit Sub
                            End If
                            If WFS.Chk_限于选定区域 Then
                                If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then
                                    Exit While
                                End If
                            End If
                            If CBool(.Information(WdInformation.wdWithInTable)) = False Then
                                ' An offset of 0 is passed to Auto_段落样式_设置 in this branch, while
                                ' the "+" branch passes a character position.
                                Auto_段落样式_设置(rngD, 0, 格式)
                            End If
                        Catch ex As Exception
                            WFS.mController.排版ListView(WFS.Cout_PB, "自定义尾部匹配+A", .Information(WdInformation.wdActiveEndPageNumber).ToString, rngD.Text, "自定义尾部匹配失败（如果在目录等域内请手工更新），" & ex.Message, "", 39, WFS.Col_忽略颜色)
                        End Try
                        .MoveDown(Unit:=WdUnits.wdParagraph, Count:=1)
                        PosBegin = WFS.oWORD.Selection.Start
                    End While
                    .Find.ClearFormatting()
                    .Find.text = ""
                End With
            End If
            ' Releases the shared Selection reference and the paragraph range after either branch.
            Pri_SelectRange = Nothing
            rngD = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Applies one format to a single given range and returns True when the "+" tail rule or the
    ''' plain prefix rule styled it. The branch that splits at the character after "+" styles
    ''' without setting True.
    ''' </summary>
    Private Function PRO_BAK单个自定义字符处理(ByVal lsRange As Word.Range, ByVal 格式 As [Struct_自定义格式]) As Boolean
        PRO_BAK单个自定义字符处理 = False

        Dim rng As Word.Range
        rng = lsRange
        ' Count minus one leaves out the range's final character, so with a limit of 5 a range of
        ' six characters still passes. A limit of 0 turns the length check off.
        If 格式.Boolean_是否处理 AndAlso (rng.Characters.Count - 1 <= 格式.Len_判断长度 Or 格式.Len_判断长度 = 0) Then
            If 格式.Str_特征字符串.EndsWith("+") Then
                ' Compares the character just before the trailing "+" with the range's
                ' second-to-last character. For example, "X：+" against "标题：" plus its final mark
                ' compares "：" with "：".
                If Mid(格式.Str_特征字符串, Len(格式.Str_特征字符串) - 1, 1) = rng.Characters(rng.Characters.Count - 1).Text Then
                    ' The split offset is the position of that matched character, which is
                    ' Count-1.
                    Auto_段落样式_设置(lsRange, rng.Characters.Count - 1, 格式)
                    PRO_BAK单个自定义字符处理 = True
                Else
                    ' A failed tail match is logged as unprocessed, with the page number and the
                    ' range text.
                    WFS.mController.排版ListView(WFS.Cout_PB, 格式.Str_特征字符串, rng.Information(WdInformation.wdActiveEndPageNumber).ToString, rng.Text, "未处理，尾字符匹配失败", "", 1, WFS.Col_未处理颜色)
                End If
            ElseIf rng.Characters.Count > 格式.Str_特征字符串.Length Then
                Dim ipos As Integer
                ' The position of the first "+" decides which rule applies: 0 means a plain prefix
                ' match, and any other value means a split at the character after "+".
                ipos = InStr(格式.Str_特征字符串, "+")
                Dim pos As Integer
                If ipos = 0 Then
                    Dim tarStr = rng.Text
                    pos = InStr(rng.Text, 格式.Str_特征字符串)
                    ' CompareMethod.Text makes the prefix comparison ignore case. The offset
                    ' passed is the prefix length.
                    If StrComp(Left(rng.Text, 格式.Str_特征字符串.Length), 格式.Str_特征字符串, CompareMethod.Text) = 0 Then
                        Auto_段落样式_设置(lsRange, 格式.Str_特征字符串.Length, 格式)
                        PRO_BAK单个自定义字符处理 = True
                    End If
                Else
                    ' Takes only the single character right after the first "+".
                    Dim str = Mid(格式.Str_特征字符串, ipos + 1, 1)
                    pos = 0
                    pos = InStr(rng.Text, str)
                    ' A hit at position 1 is ignored, so the split always leaves some text before
                    ' the character.
                    If pos > 1 Then
                        Auto_段落样式_设置(lsRange, pos, 格式)
                    End If
                End If
            End If
        End If
        rng = Nothing

    End Function

    ''' <summary>
    ''' Each "+" in the WFS string selects the custom format whose number matches that "+"'s 1-based
    ''' position in the whole string. Positions 1-12 map to 自定义1-12, positions 13-42 map to
    ''' 自定义扩展1-30, and other positions do nothing.
    ''' </summary>
    Private Sub PRO_BAK自定义尾部匹配处理()
        Dim ipos As Integer
        Dim textUse = WFS.Str_全部自定义特征字符串首字
        ' textUse is cut past each "+" found, so it shrinks on every pass and the loop ends when
        ' no "+" remains.
        While InStr(textUse, "+") > 0
            ipos = InStr(textUse, "+")
            ' On the first pass textUse is still the full string, so the local position is already
            ' the global position.
            If WFS.Str_全部自定义特征字符串首字.Length > textUse.Length Then
                textUse = Mid(textUse, ipos + 1)
                ' Converts to a position in the full string. For example, with "ab+c+d" the second
                ' pass has textUse "c+d", and cutting gives "d", so ipos = 6-1 = 5, which is the
                ' second "+".
                ipos = WFS.Str_全部自定义特征字符串首字.Length - textUse.Length

            Else
                textUse = Mid(textUse, ipos + 1)
            End If

            With WFS
                Select Case ipos
                    Case 1
                        PRO_单个自定义尾部匹配处理(.自定义1)
                    Case 2
                        PRO_单个自定义尾部匹配处理(.自定义2)
                    Case 3
                        PRO_单个自定义尾部匹配处理(.自定义3)
                    Case 4
                        PRO_单个自定义尾部匹配处理(.自定义4)
                    Case 5
                        PRO_单个自定义尾部匹配处理(.自定义5)
                    Case 6
                        PRO_单个自定义尾部匹配处理(.自定义6)
                    Case 7
                        PRO_单个自定义尾部匹配处理(.自定义7)
                    Case 8
                        PRO_单个自定义尾部匹配处理(.自定义8)
                    Case 9
                        PRO_单个自定义尾部匹配处理(.自定义9)
                    Case 10
                        PRO_单个自定义尾部匹配处理(.自定义10)
                    Case 11
                        PRO_单个自定义尾部匹配处理(.自定义11)
                    Case 12
                        PRO_单个自定义尾部匹配处理(.自定义12)
                    ' From position 13 onward the slots map to the extended formats, so position
                    ' 13 runs 自定义扩展1.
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
        End While
    End Sub
End Class
