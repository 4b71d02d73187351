' Recolors text in the Word document reached through WFS in one of four ways, chosen by whether
' the source and the target are a font color or a highlight. When the source is a font color, a
' single Replace All on the selection's Find rewrites every match, and one summary row goes to the
' controller's list view. When the source is a highlight, the method finds highlighted runs one at
' a time, reports progress by page, checks each run (or each of its characters) against the source
' highlight, and logs every change. Find settings live on the shared selection, so they are
' cleared before each search and again at the end.
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class Tools
#Region "颜色整体替换方式"
    '字体颜色
    Private Sub 颜色整体替换方式()
        ' ji and jj hold the source and target colors as RGB values; J and Idx drive the
        ' character-by-character walk over a run whose highlight is mixed.
        Dim ji, jj, J, Idx As Integer
        Dim rng, r2, 末字 As Word.Range
        ' Saved highlight and font color of the document's last character, put back in Finally.
        Dim 末字原突出 As Word.WdColorIndex
        Dim 末字原色 As Word.WdColor

        Try
            ' Every search goes through the Selection's Find, so each successful Execute moves the
            ' selection onto the match, and later .Range and .Information calls read that match.
            Pri_SelectRange = WFS.oWORD.Selection '选择区域
            With Pri_SelectRange
                ' Source given as a font color: both sub-branches match on color ji and rewrite
                ' all matches in one call.
                If VS_颜色替换_原目标为颜色 Then
                    '指定颜色
                    ji = RGB(VS_颜色替换_原颜色.R, VS_颜色替换_原颜色.G, VS_颜色替换_原颜色.B)
                    If VS_颜色替换_新目标为颜色 Then
                        ' VB's RGB packs R + 256·G + 65536·B, the same order WdColor uses, so
                        ' (255,0,0) gives 255 and (0,0,255) gives 16711680.
                        jj = RGB(VS_颜色替换_新颜色.R, VS_颜色替换_新颜色.G, VS_颜色替换_新颜色.B)
                        ' Clearing first keeps format criteria left by an earlier search from
                        ' narrowing this match.
                        .Find.ClearFormatting()
                        .Find.Font.Color = CType(ji, Word.WdColor)
                        With .Find.Replacement
                            .ClearFormatting()
                            .Font.Color = CType(jj, Word.WdColor)
                        End With

                        With .Find
                            ' Empty text with Format = True makes the search match on formatting
                            ' alone, so any text in color ji qualifies.
                            .Text = ""
                            .Replacement.Text = ""
                            .Forward = True
                            .Wrap = Word.WdFindWrap.wdFindContinue
                            .Format = True
                            .MatchCase = False
                            .MatchWholeWord = False
                            .MatchByte = True '半角全角一样
                            .MatchWildcards = False
                            .MatchSoundsLike = False
                            .MatchAllWordForms = False
                        End With

                        ' One Replace All with no per-match progress or abort check, followed by a
                        ' single list row giving old → new by name and by ARGB.
                        .Find.Execute(Replace:=Word.WdReplace.wdReplaceAll)
                        WFS.mController.段落ListView(WFS.Cout_PB, "颜色",
                                            "",
                                            VS_颜色替换_原颜色.Name & "→" & VS_颜色替换_新颜色.Name,
                                            VS_颜色替换_原颜色.ToArgb & "→" & VS_颜色替换_新颜色.ToArgb,
                                            "", VS_颜色替换_原颜色)
                    Else
                        '指定突出显示
                        WFS.oWORD.Options.DefaultHighlightColorIndex = CType(VS_颜色替换_新突出显示, Word.WdColorIndex)
                        ' DefaultHighlightColorIndex was set just above because
                        ' Replacement.Highlight = True applies Word's default highlight color,
                        ' which makes the new highlight the target.
                        .Find.ClearFormatting()
                        .Find.Font.Color = CType(ji, Word.WdColor)
                        With .Find.Replacement
                            .ClearFormatting()
                            .Highlight = TriState.True
                            ' Resetting the font to automatic drops the matched color, so the text
                            ' ends up highlighted instead of colored.
                            .Font.Color = Word.WdColor.wdColorAutomatic
                        End With
                        With .Find
                            .Text = ""
                            .Replacement.Text = ""
                            .Forward = True
                            .Wrap = Word.WdFindWrap.wdFindContinue
                            .Format = True
                            .MatchCase = False
                            .MatchWholeWord = False
                            .MatchByte = True '半角全角一样
                            .MatchWildcards = False
                            .MatchSoundsLike = False
                            .MatchAllWordForms = False
                        End With

                        .Find.Execute(Replace:=Word.WdReplace.wdReplaceAll)
                        ' The target shown in the log is read back from the default highlight
                        ' index set earlier.
                        WFS.mController.段落ListView(WFS.Cout_PB, "颜色",
                                            "",
                                            VS_颜色替换_原颜色.Name & "→" &
                                            CType(WFS.oWORD.Options.DefaultHighlightColorIndex, Word.WdColorIndex).ToString,
                                            VS_颜色替换_原颜色.ToArgb & "→" &
                                            CType(WFS.oWORD.Options.DefaultHighlightColorIndex, Word.WdColorIndex).ToString,
                                            "", VS_颜色替换_原颜色)
                    End If
                Else
                    '指定突出
                    WFS.C_选择区域.Rng_开始点.Select()
                    末字 = WFS.W0.Range().Characters.Last
                    末字原突出 = 末字.HighlightColorIndex
                    末字原色 = 末字.Font.Color
                    ' The last character gets gray 25 highlighting after its state is saved;
                    ' Finally restores it even after an Exit Sub or an exception.
                    WFS.W0.Range().Characters.Last.HighlightColorIndex = Word.WdColorIndex.wdGray25


                    If VS_颜色替换_新目标为颜色 Then
                        jj = RGB(VS_颜色替换_新颜色.R, VS_颜色替换_新颜色.G, VS_颜色替换_新颜色.B)
                        .Find.ClearFormatting()
                        With .Find.Replacement
                            .ClearFormatting()
                        End With
                        ' Find can only ask for highlighted or not highlighted, so it matches any
                        ' highlight, and the specific source highlight is tested per match below.
                        .Find.Highlight = TriState.True
                        With .Find
                            .Text = ""
                            .Replacement.Text = ""
                            .Forward = True
                            ' wdFindStop ends the loop at the end of the document instead of
                            ' wrapping back to the start.
                            .Wrap = Word.WdFindWrap.wdFindStop
                            .Format = True
                            .MatchCase = False
                            .MatchWholeWord = False
                            .MatchByte = True '半角全角一样
                            .MatchWildcards = False
                            .MatchSoundsLike = False
                            .MatchAllWordForms = False
                        End With


                        Do While .Find.Execute
                            If WFS.mController.Running Then
                                ' Progress is the current page over total pages, so page 3 of 12
                                ' gives 3 / 12 * 100 = 25.
                                WFS.mController.SetPercent(CInt(.Information(Word.WdInformation.wdActiveEndPageNumber)) /
                                                        CInt(.Information(Word.WdInformation.wdNumberOfPagesInDocument)) *
                                                        100)
                            Else
                                ' When the controller has stopped, the user is warned, the run is
                                ' marked complete, and the method leaves at once; Finally still
                                ' runs.
                                MsgBox("终止可能导致色彩混乱，是否退出？")
                                WFS.mController.Completed(True)
                                Exit Sub
                            End If

                            If WFS.Chk_限于选定区域 Then
                                ' Because the search goes forward without wrapping, the first
                                ' match that lies outside the chosen range ends the scan.
                                If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then Exit Do
                            End If

                            rng = .Range
                            ' A range with mixed highlights reports wdUndefined, so this test
                            ' passes only when the whole run carries the source highlight;
                            ' otherwise each character is checked on its own.
                            If rng.HighlightColorIndex = VS_颜色替换_原突出显示 Then
                                rng.Font.Color = jj
                                WFS.mController.段落ListView(WFS.Cout_PB, "颜色",
                                                         .Information(Word.WdInformation.wdActiveEndPageNumber).ToString,
                                                         .Range.Text,
                                                         rng.HighlightColorIndex.ToString & "→" & VS_颜色替换_新颜色.Name,
                                                         "", VS_颜色替换_新颜色)
                            Else
                                rng = .Range
                                J = rng.Characters.Count
                                r2 = rng

                                For Idx = 0 To J - 1
                                    ' One-character range at offset Idx, e.g. a run starting at
                                    ' 100 with 3 characters gives 100–101, 101–102 and 102–103.
                                    r2 = WFS.W0.Range(rng.Start + Idx, rng.Start + Idx + 1)
                                    ' Selecting each character moves the Selection, so .Range.Text
                                    ' in the log is that single character, and the next
                                    ' Find.Execute resumes after the last character of the run.
                                    r2.Select()
                                    If r2.HighlightColorIndex = VS_颜色替换_原突出显示 Then
                                        r2.Font.Color = jj
                                        WFS.mController.段落ListView(WFS.Cout_PB, "颜色",
                                                             .Information(Word.WdInformation.wdActiveEndPageNumber).ToString,
                                                             .Range.Text,
                                                             r2.HighlightColorIndex.ToString & "→" & VS_颜色替换_新颜色.Name,
                                                             "", VS_颜色替换_新颜色)
                                    End If
                                Next
                                r2 = Nothing
                            End If
                        Loop
                    Else
                        '指定突出单字
                        .Find.ClearFormatting()
                        With .Find.Replacement
                            .ClearFormatting()
                        End With
                        ' Same highlight-only search as above, but matching characters get the new
                        ' highlight instead of a font color.
                        .Find.Highlight = TriState.True
                        With .Find
                            .Text = ""
                            .Replacement.Text = ""
                            .Forward = True
                            .Wrap = Word.WdFindWrap.wdFindStop
                            .Format = True
                            .MatchCase = False
                            .MatchWholeWord = False
                            .MatchByte = True '半角全角一样
                            .MatchWildcards = False
                            .MatchSoundsLike = False
                            .MatchAllWordForms = False
                        End With

                        Do While .Find.Execute
                            If WFS.mController.Running Then
                                WFS.mController.SetPercent(CInt(.Information(Word.WdInformation.wdActiveEndPageNumber)) /
                                                        CInt(.Information(Word.WdInformation.wdNumberOfPagesInDocument)) *
                                                        100)
                            Else
                                MsgBox("终止可能导致色彩混乱，是否退出？")
                                WFS.mController.Completed(True)
                                Exit Sub
                            End If

                            If WFS.Chk_限于选定区域 Then
                                If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then Exit Do
                            End If

                            rng = .Range
                            If rng.HighlightColorIndex = VS_颜色替换_原突出显示 Then
                                ' The highlight is swapped and the font reset to automatic, so a
                                ' color set earlier does not survive on the rehighlighted text.
                                rng.HighlightColorIndex = VS_颜色替换_新突出显示
                                rng.Font.Color = Word.WdColor.wdColorAutomatic
                                WFS.mController.段落ListView(WFS.Cout_PB, "颜色",
                                                        .Information(Word.WdInformation.wdActiveEndPageNumber).ToString,
                                                        .Range.Text,
                                                        CType(VS_颜色替换_原突出显示, Word.WdColorIndex).ToString & "→" & VS_颜色替换_新突出显示,
                                                        "", WFS.Col_默认颜色)
                            Else
                                rng = .Range
                                J = rng.Characters.Count
                                r2 = rng

                                ' Character walk for mixed runs; only characters that carry the
                                ' source highlight are rehighlighted and logged.
                                For Idx = 0 To J - 1
                                    r2 = WFS.W0.Range(rng.Start + Idx, rng.Start + Idx + 1)
                                    r2.Select()
                                    If r2.HighlightColorIndex = VS_颜色替换_原突出显示 Then
                                        r2.HighlightColorIndex = VS_颜色替换_新突出显示
                                        r2.Font.Color = Word.WdColor.wdColorAutomatic
                                        WFS.mController.段落ListView(WFS.Cout_PB, "颜色",
                                                            .Information(Word.WdInformation.wdActiveEndPageNumber).ToString,
                                                            .Range.Text,
                                                            CType(VS_颜色替换_原突出显示, Word.WdColorIndex).ToString & "→" & VS_颜色替换_新突出显示,
                                                            "", WFS.Col_默认颜色)
                                    End If
                                Next
                                r2 = Nothing
                            End If
                        Loop
                    End If

                End If
                ' Clearing the format criteria keeps later searches through the shared Find from
                ' inheriting color or highlight filters.
                .Find.ClearFormatting()
            End With
            Pri_SelectRange = Nothing
            rng = Nothing

        Catch ex As Exception
            ' The error is shown as a system-modal box; the last character is still restored in
            ' Finally.
            MsgBox(ex.Message + vbLf + "，颜色整体替换失败！", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal)
        Finally
            ' 末字 is set only on the highlight-source path, so the Nothing check skips restoration
            ' for the font-color paths.
            If 末字 IsNot Nothing Then
                末字.HighlightColorIndex = 末字原突出
                末字.Font.Color = 末字原色
            End If
        End Try
    End Sub
#End Region

End Class
