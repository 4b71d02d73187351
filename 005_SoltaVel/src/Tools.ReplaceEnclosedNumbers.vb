' Walks the Word document forward from a stored start point with a wildcard Find. In each match it
' rewrites the first character listed in a settings string, turning an enclosed or parenthesized
' numeral such as ⑴, ⒈ or ㈠ into a plain full-width form. It also highlights the match in
' turquoise and logs it to the shared list view. All state is shared through WFS: the Word
' application and document, the progress controller, the selection-limit flag and the stored
' ranges. Settings decide whether matches are only marked or also rewritten, whether table cells
' count, and whether the numeral must lie near its paragraph start.
Imports Microsoft.Office.Interop
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class Tools

#Region "1.批量替换（共11句）"
    ''' <summary>
    ''' Str_查找字符串 is a wildcard pattern, since MatchWildcards is set, and 提示信息 labels the progress
    ''' display and every list-view row. The search runs through the Selection's Find, so the loop
    ''' relies on each Execute moving the selection onto the next hit.
    ''' </summary>
    Private Sub 批量替换_数字序号(ByVal Str_查找字符串 As String, ByVal 提示信息 As String)
        WFS.mController.设置总完成量("请最小化Word以提高速度")
        WFS.mController.Display(提示信息 & "：" & Str_查找字符串)
        ' Starting at the stored start point instead of the document start lets a limited run
        ' begin at the user's selection; the same point is selected again once the loop ends
        ' normally.
        WFS.C_选择区域.Rng_开始点.Select()
        Pri_SelectRange = WFS.oWORD.Selection '好像地址和上句相同，但copy整句就不同，引用的话只能是Selection对象本身，
        With Pri_SelectRange.Find
            .ClearFormatting()
            .Replacement.ClearFormatting()
            .Text = Str_查找字符串
            ' The replacement text is blank and Execute is called without a Replace argument, so
            ' Find only locates matches; the rewriting is done character by character further
            ' down.
            .Replacement.Text = ""
            .Forward = True
            ' The search stops at the end of the document. With a selection limit the loop is also
            ' ended by the InRange check below.
            .Wrap = Word.WdFindWrap.wdFindStop
            .Format = False
            .MatchCase = False
            .MatchWholeWord = False
            .MatchByte = False
            .MatchAllWordForms = False
            .MatchSoundsLike = False
            .MatchWildcards = True
        End With
        Dim Rng_Find, Rng As Word.Range
        Dim Str_Replace As String
        Dim Int_序号 As Integer
        Dim Str_Find As String
        Do While Pri_SelectRange.Find.Execute
            ' Rng_Find covers the whole wildcard match, which may be several characters long, and
            ' is the range that gets highlighted.
            Rng_Find = WFS.oWORD.Selection.Range '重大转折点，因为之前的是pri_selectrange=selection.range,这个才是真正意义的的range，这个不停改变range
            Str_Replace = String.Empty

            If WFS.mController.Running Then
                ' Progress is page-based. A match ending on page 3 of 12 gives 3 / 12 * 100 = 25
                ' percent.
                WFS.mController.SetPercent(CInt(CInt(Pri_SelectRange.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(Pri_SelectRange.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100))
            Else
                ' On cancel the find text is cleared and the method returns at once, without
                ' reselecting the start point or clearing the ranges as the normal end does.
                Pri_SelectRange.Find.ClearFormatting()
                Pri_SelectRange.Find.text = ""
                WFS.mController.Completed(True)
                Exit Sub
            End If
            If WFS.Chk_限于选定区域 Then
                ' With the limit on, the first hit outside the stored selection range ends the
                ' loop, since a forward search only moves further past it.
                If Pri_SelectRange.InRange(WFS.C_选择区域.Rng_选择范围) = False Then
                    Exit Do
                End If
            End If
            Try
                ' Rng runs from the start of the match's last paragraph to the end of the match,
                ' so it holds the paragraph text up to and including the numeral. Its text is the
                ' context written to the log, and its character count is the distance tested
                ' against 段前长度. If building it throws, the bare selection range is used instead.
                Rng = WFS.W0.Range(Start:=CInt(Pri_SelectRange.Range.Paragraphs.Last.Range.Start), End:=CInt(Pri_SelectRange.End))
            Catch ex As Exception
                Rng = WFS.oWORD.Selection.Range
            End Try
            Try
                For Int_序号 = 1 To Rng_Find.Characters.Count
                    Str_Find = Rng_Find.Characters(Int_序号).Text
                    ' Each character of the match is checked against the settings string, and
                    ' characters not in it are skipped. A listed character with no Case below
                    ' leaves Str_Replace empty, so replace mode writes empty text for it.
                    If InStr(My.Settings.VS_批量替换_原字符串, Str_Find) > 0 Then '这里是查找，刚开始是整体查找，如果多次同一个数字的话，遇到第一个后，以上的INF定位已经把选区交给第一个八了，这时查找是基于你选择的区域来的，如果全部查找的话，你刚刚批量替换过的空格也会被再替换掉一次，所以用这种方式结合上面的Let
                        ' Three families are mapped. Parenthesized 1 to 20 become the digits in
                        ' full-width parentheses. Numbers with a period, 1 to 20, become digits
                        ' followed by a full-width period. Parenthesized Chinese one to ten become
                        ' the Chinese numeral in full-width parentheses.
                        Select Case Str_Find
                            Case "⑴"
                                Str_Replace = "（1）"
                            Case "⑵"
                                Str_Replace = "（2）"
                            Case "⑶"
                                Str_Replace = "（3）"
                            Case "⑷"
                                Str_Replace = "（4）"
                            Case "⑸"
                                Str_Replace = "（5）"
                            Case "⑹"
                                Str_Replace = "（6）"
                            Case "⑺"
                                Str_Replace = "（7）"
                            Case "⑻"
                                Str_Replace = "（8）"
                            Case "⑼"
                                Str_Replace = "（9）"
                            Case "⑽"
                                Str_Replace = "（10）"
                            Case "⑾"
                                Str_Replace = "（11）"
                            Case "⑿"
                                Str_Replace = "（12）"
                            Case "⒀"
                                Str_Replace = "（13）"
                            Case "⒁"
                                Str_Replace = "（14）"
                            Case "⒂"
                                Str_Replace = "（15）"
                            Case "⒃"
                                Str_Replace = "（16）"
                            Case "⒄"
                                Str_Replace = "（17）"
                            Case "⒅"
                                Str_Replace = "（18）"
                            Case "⒆"
                                Str_Replace = "（19）"
                            Case "⒇"
                                Str_Replace = "（20）"
                            Case "⒈"
                                Str_Replace = "1．"
                            Case "⒉"
                                Str_Replace = "2．"
                            Case "⒊"
                                Str_Replace = "3．"
                            Case "⒋"
                                Str_Replace = "4．"
                            Case "⒌"
                                Str_Replace = "5．"
                            Case "⒍"
                                Str_Replace = "6．"
                            Case "⒎"
                                Str_Replace = "7．"
                            Case "⒏"
                                Str_Replace = "8．"
                            Case "⒐"
                                Str_Replace = "9．"
                            Case "⒑"
                                Str_Replace = "10．"
                            Case "⒒"
                                Str_Replace = "11．"
                            Case "⒓"
                                Str_Replace = "12．"
                            Case "⒔"
                                Str_Replace = "13．"
                            Case "⒕"
                                Str_Replace = "14．"
                            Case "⒖"
                                Str_Replace = "15．"
                            Case "⒗"
                                Str_Replace = "16．"
                            Case "⒘"
                                Str_Replace = "17．"
                            Case "⒙"
                                Str_Replace = "18．"
                            Case "⒚"
                                Str_Replace = "19．"
                            Case "⒛"
                                Str_Replace = "20．"
                            Case "㈠"
                                Str_Replace = "（一）"
                            Case "㈡"
                                Str_Replace = "（二）"
                            Case "㈢"
                                Str_Replace = "（三）"
                            Case "㈣"
                                Str_Replace = "（四）"
                            Case "㈤"
                                Str_Replace = "（五）"
                            Case "㈥"
                                Str_Replace = "（六）"
                            Case "㈦"
                                Str_Replace = "（七）"
                            Case "㈧"
                                Str_Replace = "（八）"
                            Case "㈨"
                                Str_Replace = "（九）"
                            Case "㈩"
                                Str_Replace = "（十）"
                        End Select
                        ' With the distance limit on, a match counts only when Rng has at most
                        ' 段前长度 characters. For example, a match ending 4 characters after its
                        ' paragraph start passes a limit of 5 but fails a limit of 3. A match that
                        ' fails is neither highlighted nor logged.
                        If My.Settings.VS_批量替换_限于段前固定字符数以内 Then
                            If Rng.Characters.Count <= My.Settings.VS_批量替换_段前长度 Then
                                ' Outside tables the match is always highlighted and logged in the
                                ' warning color. The text is rewritten only in replace mode, so
                                ' with that mode off the run just marks and reports.
                                If Pri_SelectRange.Information(Word.WdInformation.wdWithInTable) = False Then
                                    Rng_Find.HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                                    If My.Settings.VS_批量替换模式_替换模式 Then Rng_Find.Characters(Int_序号).Text = Str_Replace
                                    WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Pri_SelectRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Rng.Text, Str_Find & "→" & Str_Replace, "", 39, WFS.Col_警告颜色)
                                ElseIf My.Settings.VS_批量替换_包括表格内容 Then
                                    ' Inside a table the match is handled only when 包括表格内容 is set,
                                    ' and its row is prefixed with 表内 and uses the table color.
                                    ' Without that setting, table hits are passed over with no
                                    ' highlight or log row.
                                    WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Pri_SelectRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Rng.Text, "（表内）" & Str_Find & "→" & Str_Replace, "", 39, WFS.Col_表格颜色)
                                    Rng_Find.HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                                    If My.Settings.VS_批量替换模式_替换模式 Then Rng_Find.Characters(Int_序号).Text = Str_Replace
                                End If
                            End If
                        Else
                            ' Same table and replace-mode branching as above, but without the
                            ' paragraph-distance check.
                            If Pri_SelectRange.Information(Word.WdInformation.wdWithInTable) = False Then
                                Rng_Find.HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                                If My.Settings.VS_批量替换模式_替换模式 Then Rng_Find.Characters(Int_序号).Text = Str_Replace
                                WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Pri_SelectRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Rng.Text, Str_Find & "→" & Str_Replace, "", 39, WFS.Col_警告颜色)
                            ElseIf My.Settings.VS_批量替换_包括表格内容 Then
                                Rng_Find.HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                                If My.Settings.VS_批量替换模式_替换模式 Then Rng_Find.Characters(Int_序号).Text = Str_Replace
                                WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Pri_SelectRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Rng.Text, "（表内）" & Str_Find & "→" & Str_Replace, "", 39, WFS.Col_表格颜色)
                            End If
                        End If

                        ' Only the first listed character found in a match is converted.
                        Exit For
                    End If
                Next
            Catch ex As Exception
                ' Any exception while converting or logging is written as a row in the ignore
                ' color instead of stopping the run, and the loop goes on to the next match.
                WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Pri_SelectRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Rng.Text, "替换失败（如果在目录等域内请手工更新），" & ex.Message, "", 39, WFS.Col_忽略颜色)
            End Try
            Pri_SelectRange.MoveRight(Unit:=Word.WdUnits.wdCharacter, count:=1) '但有时要进位按说，但不会出现，例如查o2,o换成na,但o被加粗，如果不移动到有可能陷入一个if循环，n-a是粗的，这时条件依然成立，但被加粗，那么查找执行frange右移一位1/2,执行换行2/2,这时被换行的还是n但被正常，那么查找执行1/2,执行换行2/2，始终难破此死循环
        Loop
        ' After a normal finish the cursor returns to the start point, and the shared
        ' Pri_SelectRange is cleared so it no longer refers to the Selection.
        WFS.C_选择区域.Rng_开始点.Select()
        Rng_Find = Nothing : Pri_SelectRange = Nothing : Rng = Nothing
    End Sub


#End Region

End Class
