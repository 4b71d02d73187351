' Pre-processing steps of Getready that move color between Word character highlight and shading,
' or strip shading, in the document WFS.W0. The two conversion routines share one pattern: the
' class field Pri_SelectRange holds the Word Selection, which runs a formatting-only Find from the
' story start, converts each match, collapses past it and searches again. They report page-based
' progress and log rows through WFS.mController. The clearing routine walks every table, then
' resets font and paragraph shading over the whole range. Each routine polls mController.Running
' for cancellation and turns any exception into a system-modal message box rather than rethrowing
' it.
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.Office.Interop
Imports WdFlySet.ModWork
Imports WdFlySet.ModParam
Imports System.Drawing


Partial Public Class Getready
    '*****************************************************************1--0、

    '*********************************************************2-预处理

    Private Sub GetReady_预处理_突出显示转底纹()
        Dim mrange As Word.Range
        Dim I_str, I_1 As Integer
        Dim mrange2 As Microsoft.Office.Interop.Word.Range
        Try
            WFS.mController.SetPercent(0)
            WFS.mController.Display("突出显示转底纹...")
            WFS.mController.设置总完成量("强烈建议不要终止！")
            ' Works on the application Selection itself, so the user's cursor moves with each
            ' match.
            Pri_SelectRange = WFS.oWORD.Selection
            With Pri_SelectRange
                ' Highlights the final character so a highlighted match always reaches the
                ' document end, where the ElseIf below fails and Exit Do ends the otherwise
                ' wrapping search.
                WFS.W0.Range.Characters.Last.HighlightColorIndex = Word.WdColorIndex.wdGray25
                .HomeKey(Unit:=Word.WdUnits.wdStory)
                .Find.ClearFormatting()
                .Find.Replacement.ClearFormatting()
                ' With empty Text and Format set, the search matches on highlight formatting
                ' alone.
                With .Find
                    .Highlight = TriState.True
                    .Text = ""
                    .Replacement.Text = ""
                    .Forward = True
                    ' Because the search wraps, the loop cannot end by Execute returning False
                    ' once any highlight exists; it stops through Exit Do or Exit Sub.
                    .Wrap = Word.WdFindWrap.wdFindContinue
                    .Format = True
                    .MatchCase = False
                    .MatchWholeWord = False
                    .MatchByte = True
                    .MatchWildcards = False
                    .MatchSoundsLike = False
                    .MatchAllWordForms = False
                End With
                Do While .Find.Execute
                    If WFS.mController.Running Then
                        ' Progress is page of the match end over total pages; page 3 of 12 gives 3
                        ' / 12 * 100 = 25.
                        WFS.mController.SetPercent(CInt(.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100)
                    Else
                        ' On cancel, Chk_Valid chooses between only warning and resetting the
                        ' whole range's font and paragraph format from WFS.数字_5Ji before
                        ' finishing.
                        If WFS.Chk_Valid Then
                            MsgBox("终止{" & WFS.W0.Name & "}中所有突出显示转底纹！" & vbLf & "提示：" & vbLf & "    1：此过程强烈建议不要退出" & vbLf & "    2：突出显示和底纹可能会发生混乱，建议不要保存文档")
                            WFS.mController.Completed(True)
                            Exit Sub
                        Else
                            WFS.W0.Range.Font = WFS.数字_5Ji.Word_Font
                            WFS.W0.Range.ParagraphFormat = WFS.数字_5Ji.Word_Paragraphs
                            WFS.mController.Completed(True)
                            Exit Sub
                        End If
                    End If
                    mrange = .Range
                    ' A mixed highlight across the match makes the range report 9999999, so each
                    ' character is converted on its own.
                    If mrange.HighlightColorIndex = 9999999 Then
                        '分解双色
                        mrange = .Range
                        I_str = mrange.Characters.Count
                        mrange2 = mrange
                        For I_1 = 0 To I_str - 1
                            ' One-character ranges by offset; a match starting at 100 with 3
                            ' characters yields 100–101, 101–102 and 102–103.
                            mrange2 = WFS.W0.Range(mrange.Start + I_1, mrange.Start + I_1 + 1)
                            ' Copies the highlight index into the shading index before removing
                            ' the highlight, so the order of these two lines matters.
                            mrange2.Shading.BackgroundPatternColorIndex = mrange2.HighlightColorIndex
                            mrange2.HighlightColorIndex = Word.WdColorIndex.wdNoHighlight
                            ' ColorTranslator.FromWin32 turns Word's integer color into a
                            ' System.Drawing.Color for the log row.
                            WFS.mController.排版ListView(WFS.Cout_PB, "设置底纹", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, mrange2.Text, "", "", 111, ColorTranslator.FromWin32(mrange2.Shading.BackgroundPatternColor))
                        Next
                        mrange2 = Nothing
                    ' Converts only when the match ends more than one position before the document
                    ' end; a match touching the end stops the loop unconverted.
                    ElseIf .end + 1 < WFS.W0.Range.End Then
                        '一般情况
                        mrange.Shading.BackgroundPatternColorIndex = mrange.HighlightColorIndex
                        mrange.HighlightColorIndex = Word.WdColorIndex.wdNoHighlight
                        WFS.mController.排版ListView(WFS.Cout_PB, "设置底纹", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, mrange.Text, "", "", 111, ColorTranslator.FromWin32(mrange.Shading.BackgroundPatternColor))
                    Else
                        Exit Do
                    End If
                    '移动放到这里,防止单个字符冲突!
                    .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
                Loop
                ' Clears the highlight criterion so later Find calls on the Selection do not
                ' inherit it.
                .Find.ClearFormatting()
            End With
            ' Drops the references to the Selection and range once the loop finishes.
            Pri_SelectRange = Nothing
            mrange = Nothing
        Catch ex As Exception
            ' The error is only shown; the caller continues as if the step had finished.
            MsgBox(ex.Message & vbLf & "1.突出显示转底纹终止,请重新打开要处理的Word文档并锁定文档" & vbLf & "2.可能需要重新启动Word和软件！" & vbLf & "3.如果Word被意外关闭或挂机,强烈建议将文档分成几部分单独处理,再用批量处理工具合并", MsgBoxStyle.SystemModal + MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub GetReady_预处理_清除所有底纹()
        Dim m_int As Integer
        Dim mTables As Word.Tables
        Dim mTable As Word.Table
        Try
            WFS.mController.SetPercent(0)
            WFS.mController.Display("清除所有底纹...")
            WFS.mController.设置总完成量("强烈建议不要终止！")
            Dim m_i As Integer
            ' Progress counts tables, so with no tables the loop body, and its division, never
            ' runs.
            mTables = WFS.W0.Tables
            m_int = WFS.W0.Tables.Count

            For Each mTable In mTables
                m_i += 1
                If WFS.mController.Running Then
                    ' Table 2 of 8 reports 2 / 8 * 100 = 25.
                    WFS.mController.SetPercent(m_i / m_int * 100)
                Else
                    ' Cancelling here skips the font and paragraph resets below, leaving the
                    ' remaining tables and text shaded.
                    WFS.mController.Completed(True)
                    Exit Sub

                End If
                With mTable
                    ' Texture and both pattern colors are reset so no tint or pattern remains on
                    ' the table.
                    With .Shading
                        .Texture = Word.WdTextureIndex.wdTextureNone
                        .ForegroundPatternColor = Word.WdColor.wdColorAutomatic
                        .BackgroundPatternColor = Word.WdColor.wdColorAutomatic
                    End With
                    WFS.mController.排版ListView(WFS.Cout_PB, "表格", m_i.ToString, "清除底纹", "√", "", 24, WFS.中文_表标题.Color_颜色)
                End With
            Next

            ' After the tables, character-level shading is cleared over the whole document in one
            ' call.
            With WFS.W0.Range.Font.Shading
                .Texture = Word.WdTextureIndex.wdTextureNone
                .ForegroundPatternColor = Word.WdColor.wdColorAutomatic
                .BackgroundPatternColor = Word.WdColor.wdColorAutomatic
            End With
            WFS.mController.排版ListView(WFS.Cout_PB, "字体", "1", "清除底纹", "√", "", 111, WFS.Col_默认颜色)
            ' Paragraph shading is separate from character shading, so it is reset as well.
            With WFS.W0.Range.ParagraphFormat.Shading
                .Texture = Word.WdTextureIndex.wdTextureNone
                .ForegroundPatternColor = Word.WdColor.wdColorAutomatic
                .BackgroundPatternColor = Word.WdColor.wdColorAutomatic
            End With
            WFS.mController.排版ListView(WFS.Cout_PB, "段落", "1", "清除底纹", "√", "", 111, WFS.Col_默认颜色)
        Catch ex As Exception
            MsgBox(ex.Message & vbLf & "1.清除文档底纹失败,请重新打开要处理的Word文档并锁定文档" & vbLf & "2.可能需要重新启动Word和软件！" & vbLf & "3.如果Word被意外关闭或挂机,强烈建议将文档分成几部分单独处理,再用批量处理工具合并", MsgBoxStyle.SystemModal + MsgBoxStyle.Exclamation)
        End Try
    End Sub


    Private Sub GetReady_预处理_底纹转突出显示()
        Dim mrange As Word.Range
        Dim I_str, I_1 As Integer
        Dim mrange2 As Word.Range
        Try
            WFS.mController.SetPercent(0)
            WFS.mController.Display("底纹转突出显示...")
            WFS.mController.设置总完成量("强烈建议不要终止！")
            Pri_SelectRange = WFS.oWORD.Selection
            With Pri_SelectRange
                .HomeKey(Unit:=Word.WdUnits.wdStory)
                .Find.ClearFormatting()
                .Find.Replacement.ClearFormatting()
                ' Mirrors the highlight search, but matches on shading of the font instead.
                With .Find
                    .Font.Shading.BackgroundPatternColorIndex = True
                    .Text = ""
                    .Replacement.Text = ""
                    .Forward = True
                    .Wrap = Word.WdFindWrap.wdFindContinue
                    .Format = True
                    .MatchCase = False
                    .MatchWholeWord = False
                    .MatchByte = True
                    .MatchWildcards = False
                    .MatchSoundsLike = False
                    .MatchAllWordForms = False
                End With
                Do While .Find.Execute
                    If WFS.mController.Running Then
                        WFS.mController.SetPercent(CInt(.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100)
                    Else
                        If WFS.Chk_Valid Then
                            MsgBox("终止{" & WFS.W0.Name & "}中所有底纹转突出显示！" & vbLf & "提示：" & vbLf & "    1：此过程强烈建议不要退出" & vbLf & "    2：突出显示和底纹可能会发生混乱，建议不要保存文档")
                            WFS.mController.Completed(True)
                            Exit Sub
                        Else
                            WFS.W0.Range.Font = WFS.数字_5Ji.Word_Font
                            WFS.W0.Range.ParagraphFormat = WFS.数字_5Ji.Word_Paragraphs
                            WFS.mController.Completed(True)
                            Exit Sub
                        End If
                    End If
                    mrange = .Range
                    ' A mixed shading index across the match reports 9999999, so the characters
                    ' are split one by one as in the highlight routine.
                    If mrange.Shading.BackgroundPatternColorIndex = 9999999 Then
                        '分解双色
                        mrange = .Range
                        I_str = mrange.Characters.Count
                        mrange2 = mrange
                        For I_1 = 0 To I_str - 1
                            mrange2 = WFS.W0.Range(mrange.Start + I_1, mrange.Start + I_1 + 1)
                            ' Moves each character's shading index into its highlight before
                            ' resetting the shading.
                            mrange2.HighlightColorIndex = mrange2.Shading.BackgroundPatternColorIndex
                            mrange2.Shading.BackgroundPatternColorIndex = Word.WdColorIndex.wdNoHighlight
                        Next
                        mrange2 = Nothing
                    ' Same end-of-document stop as the highlight routine.
                    ElseIf .End + 1 < WFS.W0.Range.End Then
                        mrange.HighlightColorIndex = mrange.Shading.BackgroundPatternColorIndex
                        mrange.Shading.BackgroundPatternColorIndex = Word.WdColorIndex.wdNoHighlight
                    Else
                        Exit Do
                    End If
                    ' Collapsing to the match end makes the next Execute start after the converted
                    ' text.
                    .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
                Loop
                .Find.ClearFormatting()
            End With
            Pri_SelectRange = Nothing
            mrange = Nothing
        Catch ex As Exception
            ' As above, the failure is reported and swallowed.
            MsgBox(ex.Message & vbLf & "1.底纹转突出显示终止,请重新打开要处理的Word文档并锁定文档" & vbLf & "2.可能需要重新启动Word和软件！" & vbLf & "3.如果Word被意外关闭或挂机,强烈建议将文档分成几部分单独处理,再用批量处理工具合并", MsgBoxStyle.SystemModal + MsgBoxStyle.Exclamation)
        End Try
    End Sub

End Class
