' Walks the highlighted runs of document W0 by moving the Word selection with a highlight-only
' Find. For the one highlight colour that matches the tag in 提示信息, it switches the matching font
' attribute back on: dark yellow to underline, yellow to italic, bright green to superscript, red
' to subscript, and green to bold. Each hit is written as a row to mController's list view, and
' progress is reported as the current page over the page count. Runs with mixed highlight colours
' are handled one character at a time. Runs holding hyperlink, page-reference or contents fields
' are logged and skipped paragraph by paragraph.
Imports Microsoft.Office.Interop.Word
Imports Word = Microsoft.Office.Interop.Word


Partial Public Class OneKey

    '''<summary>恢复字体格式</summary>
    Private Sub Auto_颜色工具_恢复指定突出显示保存的字体格式(ByVal 提示信息 As String)
        Try
            Dim Tmp_findCount, Ttmp_StartCount As Integer
            Dim FindwithAll As Word.Range
            Dim Tmp_Range As Word.Range
            Dim Find_pos As Integer '标记查找的最后位置，以便防止程序出问题，进入死循环
            Dim temp_Txt As String
            mController.SetPercent(0)
            mController.Display("恢复字体格式...")
            mController.设置总完成量("强烈建议不要终止！")
            Find_pos = -1
            ' Every call inside the With block below moves or reads the live Word selection, so
            ' the search advances through the document by moving this selection.
            Me.Pri_SelectRange = oWORD.Selection

            With Me.Pri_SelectRange
                ' This gives the final character a highlight, so the search always has a hit at
                ' the very end of the document, where the end check before Loop stops the loop.
                W0.Range.Characters.Last.HighlightColorIndex = WdColorIndex.wdGray25
                ' The search starts at the top of the document.
                .HomeKey(Unit:=WdUnits.wdStory)
                .Find.ClearFormatting()
                .Find.Replacement.ClearFormatting()
                With .Find
                    ' With Highlight and Format on and the text empty, Find matches any
                    ' highlighted run whatever its text. wdFindContinue wraps back to the top
                    ' after the end, so Execute keeps returning True and the loop relies on its
                    ' own exits.
                    .Highlight = vbTrue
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

                '查找高亮文本
                Do While .Find.Execute

                    If mController.Running = True Then
                        ' The percentage is the page of the selection's end over the total page
                        ' count, for example page 3 of 12 gives 3 / 12 * 100 = 25.
                        mController.SetPercent(CInt(CInt(.Information(WdInformation.wdActiveEndPageNumber)) / CInt(.Information(WdInformation.wdNumberOfPagesInDocument)) * 100))
                    Else
                        ' This branch runs when the user has stopped the process. With Chk_Valid
                        ' set, it only warns and leaves, so formatting already changed stays as it
                        ' is.
                        If Chk_Valid Then
                            MsgBox("终止恢复文档{" & W0.Name & "}中突出显示" & 提示信息 & vbLf & "提示：" & vbLf & "    1：此过程强烈建议不要退出" & vbLf & "    2：上下标和斜体格式可能会发生混乱，建议不要保存文档")
                            mController.Completed(True)
                            Exit Sub
                        End If
                        ' Otherwise the font and paragraph format held by 数字_5Ji are put back on
                        ' the whole document before leaving.
                        W0.Range.Font = 数字_5Ji.Word_Font
                        W0.Range().ParagraphFormat = 数字_5Ji.Word_Paragraphs
                        mController.Completed(True)
                        Exit Sub
                    End If

                    FindwithAll = .Range
                    ' A run that carries more than one highlight colour matches none of the single
                    ' colours, so it falls to Case Else. The gray sentinel at the end also lands
                    ' there.
                    Select Case FindwithAll.HighlightColorIndex
                        Case WdColorIndex.wdDarkYellow
                            ' The attribute is set only when the tag asks for this colour and the
                            ' text lacks it. The list row below is written either way, showing the
                            ' page, the first 15 characters of the paragraph and the found text.
                            If 提示信息 = "{暗黄转下划线}" And FindwithAll.Font.Underline = WdUnderline.wdUnderlineNone Then
                                FindwithAll.Font.Underline = WdUnderline.wdUnderlineSingle
                            End If
                            '恢复标记
                            mController.排版ListView(Cout_PB, "恢复下划线", .Information(WdInformation.wdActiveEndPageNumber).ToString, CStr(Left(.Paragraphs(1).Range().Text, 15)), (.Range.Text), "", 111, Col_下划线颜色)

                        Case WdColorIndex.wdYellow
                            If 提示信息 = "{黄色转斜体}" And FindwithAll.Font.Italic = WdTristate.wdFalse Then
                                FindwithAll.Font.Italic = WdTristate.wdTrue
                            End If
                            '恢复标记
                            mController.排版ListView(Cout_PB, "恢复斜体", .Information(WdInformation.wdActiveEndPageNumber).ToString, CStr(Left(.Paragraphs(1).Range().Text, 15)), (.Range.Text), "", 111, Col_斜体颜色)

                        Case WdColorIndex.wdBrightGreen
                            If 提示信息 = "{亮绿转上标}" And FindwithAll.Font.Superscript = WdTristate.wdFalse Then
                                FindwithAll.Font.Superscript = WdTristate.wdTrue
                            End If
                            '恢复标记
                            mController.排版ListView(Cout_PB, "恢复上标", .Information(WdInformation.wdActiveEndPageNumber).ToString, CStr(Left(.Paragraphs(1).Range().Text, 15)), (.Range.Text), "", 111, Col_上标颜色)

                        Case WdColorIndex.wdRed
                            If 提示信息 = "{红色转下标}" And FindwithAll.Font.Subscript = WdTristate.wdFalse Then
                                FindwithAll.Font.Subscript = WdTristate.wdTrue
                            End If
                            '恢复标记
                            mController.排版ListView(Cout_PB, "恢复下标", .Information(WdInformation.wdActiveEndPageNumber).ToString, CStr(Left(.Paragraphs(1).Range().Text, 15)), (.Range.Text), "", 111, Col_下标颜色)

                        Case WdColorIndex.wdGreen
                            If 提示信息 = "{绿色转加粗}" And FindwithAll.Font.Bold = WdTristate.wdFalse Then
                                FindwithAll.Font.Bold = WdTristate.wdTrue
                            End If
                            '恢复标记
                            mController.排版ListView(Cout_PB, "恢复加粗", .Information(WdInformation.wdActiveEndPageNumber).ToString, CStr(Left(.Paragraphs(1).Range().Text, 15)), (.Range.Text), "", 111, Col_加粗颜色)

                        Case Else   '处理其他格式
                            '逐字检查格式
                            FindwithAll = .Range
                            ' The run is split into one-position ranges from its start. For
                            ' example, a 4-character run at position 100 gives the ranges 100-101
                            ' through 103-104.
                            Tmp_findCount = FindwithAll.Characters.Count
                            For Ttmp_StartCount = 0 To Tmp_findCount - 1
                                Tmp_Range = W0.Range(FindwithAll.Start + Ttmp_StartCount, FindwithAll.Start + Ttmp_StartCount + 1)
                                ' Selecting the character makes .Range and .Font in the inner
                                ' Select Case refer to this one character. The selection ends up
                                ' on the run's last character.
                                Tmp_Range.Select()
                                Select Case .Range.HighlightColorIndex
                                    Case Word.WdColorIndex.wdBrightGreen
                                        If 提示信息 = "{亮绿转上标}" And .Font.Superscript = vbFalse Then .Font.Superscript = vbTrue

                                        mController.排版ListView(Cout_PB, "恢复上标", .Information(WdInformation.wdActiveEndPageNumber).ToString, Tmp_Range.Text, "", "", 111, Col_上标颜色)
                                    Case Word.WdColorIndex.wdRed
                                        If 提示信息 = "{红色转下标}" And Tmp_Range.Font.Subscript = WdTristate.wdFalse Then .Font.Subscript = vbTrue

                                        mController.排版ListView(Cout_PB, "恢复下标", .Information(WdInformation.wdActiveEndPageNumber).ToString, Tmp_Range.Text, "", "", 111, Col_下标颜色)
                                    Case Word.WdColorIndex.wdYellow
                                        If 提示信息 = "{黄色转斜体}" And Tmp_Range.Font.Italic = WdTristate.wdFalse Then .Font.Italic = vbTrue

                                        mController.排版ListView(Cout_PB, "恢复斜体", .Information(WdInformation.wdActiveEndPageNumber).ToString, Tmp_Range.Text, "", "", 111, Col_斜体颜色)

                                    Case Word.WdColorIndex.wdDarkYellow
                                        If 提示信息 = "{暗黄转下划线}" And Tmp_Range.Font.Underline = WdUnderline.wdUnderlineNone Then Tmp_Range.Font.Underline = WdUnderline.wdUnderlineSingle

                                        mController.排版ListView(Cout_PB, "恢复下划线", .Information(WdInformation.wdActiveEndPageNumber).ToString, Tmp_Range.Text, .Range.Text(), "", 111, Col_下划线颜色)

                                    Case Word.WdColorIndex.wdGreen
                                        If 提示信息 = "{绿色转加粗}" And Tmp_Range.Font.Bold = WdTristate.wdFalse Then Tmp_Range.Font.Bold = WdTristate.wdTrue

                                        mController.排版ListView(Cout_PB, "恢复加粗", .Information(WdInformation.wdActiveEndPageNumber).ToString, Tmp_Range.Text, .Range.Text(), "", 111, Col_加粗颜色)


                                End Select
                            Next
                            Tmp_Range = Nothing
                    End Select
                    ' Only the first field of the run is examined.
                    If FindwithAll.Fields.Count > 0 Then
                        temp_Txt = UCase(FindwithAll.Fields(1).Code.Text)
                        ' "AUTOCAD" contains the letters TOC in sequence, so the extra test stops
                        ' a field code mentioning it from being taken for a contents table.
                        If InStr(temp_Txt, "HYPERLINK") > 0 Or InStr(temp_Txt, "PAGEREF") > 0 Or (InStr(temp_Txt, "TOC") > 0 And InStr(temp_Txt, "AUTOCAD") = 0) Then
                            mController.排版ListView(Cout_PB, "目录", .Information(WdInformation.wdActiveEndPageNumber).ToString, FindwithAll.Text, "未处理，该区域可能包含目录，代码{" & temp_Txt & "}", "", 6, Col_未处理颜色)
                            ' The selection steps down one paragraph at a time past every
                            ' paragraph that holds a field. A MoveDown result of 0 means there is
                            ' no paragraph left, so the selection jumps to the end of the
                            ' document.
                            Do While .Paragraphs(1).Range().Fields.Count > 0
                                If .MoveDown(Unit:=WdUnits.wdParagraph, Count:=1, Extend:=WdMovementType.wdMove) = 0 Then
                                    .EndKey(Unit:=WdUnits.wdStory)
                                    Exit Do
                                End If
                            Loop
                        Else
                            ' For other fields, the selection collapses one character to the right
                            ' so the next search begins after this hit.
                            .MoveRight(Unit:=WdUnits.wdCharacter, Count:=1, Extend:=WdMovementType.wdMove)
                        End If
                        ' If the selection has not moved past where the previous field hit left
                        ' it, it is pushed down a paragraph so the search cannot keep finding the
                        ' same spot. Find_pos starts at -1, so the first hit never triggers this.
                        If .Start <= Find_pos Then
                            .MoveDown(Unit:=WdUnits.wdParagraph, Count:=1, Extend:=WdMovementType.wdMove)
                        End If
                        Find_pos = .Start
                    End If
                    ' The loop ends once the selection reaches the last character. For example, if
                    ' the document ends at 500 and the selection ends at 499, then 499 + 1 >= 500.
                    If .End + 1 >= W0.Range.End Then Exit Do
                Loop
                ' Find formatting is cleared after the loop so the highlight condition is not left
                ' on the selection's Find for later searches.
                .Find.ClearFormatting()
                Me.Pri_SelectRange = Nothing
                FindwithAll = Nothing
            End With
        Catch ex As Exception
            ' Any Word error ends the whole pass. The message suggests reopening the document,
            ' restarting, or splitting the document into parts.
            MsgBox(ex.Message & vbLf & "1.突出显示恢复字体终止,请重新打开要处理的Word文档并锁定文档" & vbLf & "2.可能需要重新启动Word和软件！" & vbLf & "3.如果Word被意外关闭或挂机,强烈建议将文档分成几部分单独处理,再用批量处理工具合并", vbCritical + vbSystemModal + vbQuestion)
        End Try
    End Sub

End Class
