' Walks every highlighted run in the Word document W0 from its start and turns each highlight
' colour back into a font attribute: bright green becomes superscript, red subscript, yellow
' italic, dark yellow single underline and green bold, each only when its VS_格式字体_ switch is on.
' The search drives oWORD.Selection through Find, so every hit, per-character Select and cursor
' move sets where the next Execute begins. Runs of mixed colour are handled one character at a
' time and field regions are stepped over. mController carries progress, the stop request and a
' log row for every restored run.
Imports Microsoft.Office.Interop.Word
Imports Background
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class OneKey

    '恢复突出显示保存的字体格式
    Private Sub 恢复突出显示保存的字体格式()
        Try
            mController.SetPercent(0)
            mController.Display("恢复字体格式...")
            mController.设置总完成量("强烈建议不要终止！")
            Dim DeCode As Integer = -1
            ' Pri_SelectRange refers to the live Selection object, so moving or selecting in Word
            ' later changes what this With block reads.
            Pri_SelectRange = oWORD.Selection '只处理选择区域
            With Pri_SelectRange
                Dim tmpRange As Word.Range
                ' Gives the final character a gray highlight so Find has a highlighted hit at the
                ' very end; that hit matches no restore case and its end meets the exit test
                ' below.
                W0.Range.Characters.Last.HighlightColorIndex = WdColorIndex.wdGray25
                ' Starting from the top of the story with wrapping on means the whole document is
                ' searched, whatever the user had selected.
                .HomeKey(Unit:=WdUnits.wdStory)
                .Find.ClearFormatting()
                .Find.Replacement.ClearFormatting()
                ' Empty search text, with Highlight and Format set, makes Execute match any
                ' highlighted run.
                .Find.Highlight = TriState.True
                With .Find
                    .Text = ""
                    .Replacement.Text = ""
                    .Forward = True
                    .Wrap = WdFindWrap.wdFindContinue
                    .Format = True
                    .MatchCase = False
                    .MatchWholeWord = False
                    .MatchByte = True
                    .MatchWildcards = False
                    .MatchSoundsLike = False
                    .MatchAllWordForms = False
                End With
                Do While .Find.Execute
                    ' A stop request ends the sub at once; with Chk_Valid set the user is only
                    ' warned, otherwise the whole document's font and paragraph format are
                    ' overwritten from 数字_5Ji before completing.
                    If mController.Running = False Then
                        If Chk_Valid Then
                            MsgBox("终止恢复文档{" & W0.Name & "}中所有上下标及斜体格式字符！" & vbLf & "提示：" & vbLf & _
                                   "    1：此过程强烈建议不要退出" & vbLf & "    2：上下标和斜体格式可能会发生混乱，建议不要保存文档")
                            mController.Completed(True)
                            Exit Sub
                        Else
                            W0.Range.Font = 数字_5Ji.Word_Font
                            W0.Range.ParagraphFormat = 数字_5Ji.Word_Paragraphs
                            mController.Completed(True)
                            Exit Sub
                        End If
                    Else
                        ' Progress is the page of the hit over the page count; for example, page 3
                        ' of 12 gives 3/12*100 = 25.
                        mController.SetPercent(CInt(CInt(.Information(WdInformation.wdActiveEndPageNumber)) / CInt(.Information(WdInformation.wdNumberOfPagesInDocument)) * 100))
                    End If
                    tmpRange = .Range
                    ' A run whose characters carry more than one colour has no single index and
                    ' falls through to Case Else.
                    Select Case tmpRange.HighlightColorIndex
                        Case WdColorIndex.wdBrightGreen '文本为上标,源文本
                            ' The attribute is set only when its option is on and the run reports
                            ' it off (0); the entry is logged either way.
                            If VS_格式字体_上标 And tmpRange.Font.Superscript = 0 Then
                                tmpRange.Font.Superscript = True
                            End If
                            ' The log row gets the page, the first 15 characters of the hit's
                            ' paragraph and the hit text.
                            mController.排版ListView(Cout_PB, "恢复上标", .Information(WdInformation.wdActiveEndPageNumber).ToString, Left(.Paragraphs(1).Range.Text, 15), .Range.Text, "", 111, Col_上标颜色)
                        Case WdColorIndex.wdRed '文本为下标,源文本 
                            If VS_格式字体_下标 And tmpRange.Font.Subscript = 0 Then
                                tmpRange.Font.Subscript = True
                            End If
                            mController.排版ListView(Cout_PB, "恢复下标", .Information(WdInformation.wdActiveEndPageNumber).ToString, Left(.Paragraphs(1).Range.Text, 15), .Range.Text, "", 111, Col_下标颜色)
                        Case WdColorIndex.wdYellow '斜体,源文本 
                            If VS_格式字体_斜体 And tmpRange.Font.Italic = 0 Then
                                tmpRange.Font.Italic = True
                            End If
                            mController.排版ListView(Cout_PB, "恢复斜体", .Information(WdInformation.wdActiveEndPageNumber).ToString, Left(.Paragraphs(1).Range.Text, 15), .Range.Text, "", 111, Col_斜体颜色)
                        Case WdColorIndex.wdDarkYellow '下划线
                            If VS_格式字体_下划线 And tmpRange.Font.Underline = WdUnderline.wdUnderlineNone Then
                                tmpRange.Font.Underline = WdUnderline.wdUnderlineSingle
                            End If
                            mController.排版ListView(Cout_PB, "恢复下划线", .Information(WdInformation.wdActiveEndPageNumber).ToString, Left(.Paragraphs(1).Range.Text, 15), .Range.Text, "", 111, Col_下划线颜色)
                        Case WdColorIndex.wdGreen
                            If VS_格式字体_加粗 And tmpRange.Font.Bold = 0 Then
                                tmpRange.Font.Bold = True
                            End If
                            mController.排版ListView(Cout_PB, "恢复加粗", .Information(WdInformation.wdActiveEndPageNumber).ToString, Left(.Paragraphs(1).Range.Text, 15), .Range.Text, "", 111, Col_加粗颜色)
                        Case Else
                            tmpRange = .Range
                            Dim CharCount As Integer = tmpRange.Characters.Count
                            Dim tmhRange As Word.Range
                            ' Each character is selected in turn so that .Range and .Font on the
                            ' Selection read and change just that character; after the loop the
                            ' Selection rests on the run's last character, and the next search
                            ' starts from there.
                            For I As Integer = 0 To CharCount - 1
                                tmhRange = W0.Range(tmpRange.Start + I, tmpRange.Start + I + 1)
                                tmhRange.Select()
                                Select Case .Range.HighlightColorIndex
                                    Case WdColorIndex.wdBrightGreen '文本为上标,源文本
                                        If VS_格式字体_上标 And .Font.Superscript = TriState.False Then
                                            .Font.Superscript = TriState.True
                                        End If
                                        mController.排版ListView(Cout_PB, "恢复上标", .Information(WdInformation.wdActiveEndPageNumber).ToString, tmhRange.Text, "", "", 111, Col_上标颜色)
                                    Case WdColorIndex.wdRed '文本为下标,源文本 
                                        If VS_格式字体_下标 And .Font.Subscript = TriState.False Then
                                            .Font.Subscript = TriState.True
                                        End If
                                        mController.排版ListView(Cout_PB, "恢复下标", .Information(WdInformation.wdActiveEndPageNumber).ToString, tmhRange.Text, "", "", 111, Col_下标颜色)
                                    Case WdColorIndex.wdYellow '斜体,源文本 
                                        If VS_格式字体_斜体 And .Font.Italic = TriState.False Then
                                            .Font.Italic = TriState.True
                                        End If
                                        mController.排版ListView(Cout_PB, "恢复斜体", .Information(WdInformation.wdActiveEndPageNumber).ToString, tmhRange.Text, "", "", 111, Col_斜体颜色)
                                    Case WdColorIndex.wdDarkYellow '下划线
                                        If VS_格式字体_下划线 And .Font.Underline = WdUnderline.wdUnderlineNone Then
                                            .Font.Underline = WdUnderline.wdUnderlineSingle
                                        End If
                                        mController.排版ListView(Cout_PB, "恢复下划线", .Information(WdInformation.wdActiveEndPageNumber).ToString, tmhRange.Text, .Range.Text, "", 111, Col_下划线颜色)
                                    Case WdColorIndex.wdGreen
                                        If VS_格式字体_加粗 And .Font.Bold = TriState.False Then
                                            .Font.Bold = TriState.True
                                        End If
                                        mController.排版ListView(Cout_PB, "恢复加粗", .Information(WdInformation.wdActiveEndPageNumber).ToString, tmhRange.Text, .Range.Text, "", 111, Col_加粗颜色)
                                End Select
                            Next
                            tmhRange = Nothing
                    End Select
                    ' Only the first field's code is examined; because And binds before Or, the
                    ' test means HYPERLINK, PAGEREF, or TOC without AUTOCAD.
                    If tmpRange.Fields.Count > 0 Then
                        Dim TmpStr As String = UCase(tmpRange.Fields(1).Code.Text)
                        If InStr(TmpStr, "HYPERLINK") > 0 Or InStr(TmpStr, "PAGEREF") > 0 Or _
                            InStr(TmpStr, "TOC") > 0 And InStr(TmpStr, "AUTOCAD") = 0 Then  '暂缓处理
                            mController.排版ListView(Cout_PB, "目录", .Information(WdInformation.wdActiveEndPageNumber).ToString, tmpRange.Text, "未处理，该区域可能包含目录，代码{" & TmpStr & "}", "", 6, Col_未处理颜色)
                            ' Such regions are left unformatted and skipped a paragraph at a time
                            ' until a paragraph without fields is reached; MoveDown returning 0
                            ' means the cursor cannot move further.
                            Do While .Paragraphs(1).Range.Fields.Count > 0
                                If .MoveDown(Unit:=WdUnits.wdParagraph, Count:=1, Extend:=WdMovementType.wdMove) = 0 Then Exit Do
                            Loop
                        Else
                            ' Other fields are passed by one character so Execute does not land on
                            ' the same field again.
                            .MoveRight(Unit:=WdUnits.wdCharacter, Count:=1, Extend:=WdMovementType.wdMove)
                        End If
                        ' DeCode holds the start from the previous field hit (-1 before any), so a
                        ' start that did not advance forces a jump to the next paragraph instead
                        ' of finding the same spot forever.
                        If .Start <= DeCode Then '防止死循环
                            .MoveDown(Unit:=WdUnits.wdParagraph, Count:=1, Extend:=WdMovementType.wdMove)
                        End If
                        DeCode = .Start '判断死循环代码
                    End If

                    '判断退出条件
                    If .end + 1 >= W0.Range().End Then
                        ' Leaving once the hit reaches the last character is what ends the search,
                        ' since wdFindContinue would otherwise wrap back to the top.
                        Exit Do
                    End If

                Loop
                ' Clearing the highlight criterion keeps it from carrying into later Find calls on
                ' this Selection.
                .Find.ClearFormatting()
                Pri_SelectRange = Nothing
                tmpRange = Nothing
            End With
        Catch ex As Exception
            ' Any Word error aborts the pass with a system-modal message, and
            ' mController.Completed is not called on this path.
            MsgBox(ex.Message & vbLf & "1.突出显示恢复字体终止,请重新打开要处理的Word文档并锁定文档" & vbLf & "2.可能需要重新启动Word和软件！" & _
                   vbLf & "3.如果Word被意外关闭或挂机,强烈建议将文档分成几部分单独处理,再用批量处理工具合并", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal)
        End Try
    End Sub

End Class
