' Runs a batch find-and-replace through the Word selection, one match at a time, using a wildcard
' pattern and a replacement string taken from the settings. 批量替换_依次处理 prepares the progress
' controller and then picks either the item-by-item routine or the whole-string routine below. The
' whole-string routine filters each match by its distance from the paragraph start, by table
' membership and by the chosen region. It highlights each match that passes, optionally replaces
' it, and logs it to the controller's list view. Both routines share Pri_SelectRange, the live
' Word selection, and the cursor is put back at WFS.C_选择区域.Rng_开始点 when the run ends.
Option Strict Off
Imports WdFlySet
Imports WdFlySet.ClsExcel
Imports WdFlySet.zdgModWord
Imports WdFlySet.ClsEndnote

Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop.Word

Imports WdFlySet.zdgModWord2

Partial Public Class Tools
    ''' <summary>
    ''' Pri_SelectRange is the live Selection, so each successful Execute moves it onto the match;
    ''' the loop relies on that and on the MoveRight step at its end.
    ''' </summary>
    Private Sub 批量替换_依次处理_字符串整体处理(ByVal Str_查找字符串 As String, ByVal 提示信息 As String)
        WFS.C_选择区域.Rng_开始点.Select()
        Pri_SelectRange = WFS.oWORD.Selection

        With Pri_SelectRange.Find
            .ClearFormatting()
            .Replacement.ClearFormatting()
            .Text = Str_查找字符串
            .Replacement.Text = My.Settings.VS_批量替换_替换字符串
            .Forward = True
            ' Stopping at the document end instead of wrapping lets the loop finish once no
            ' further match lies ahead.
            .Wrap = WdFindWrap.wdFindStop
            .Format = False
            .MatchCase = False
            .MatchWholeWord = False
            .MatchByte = False
            .MatchAllWordForms = False
            .MatchSoundsLike = False
            ' The search string is read as a Word wildcard pattern, not as literal text.
            .MatchWildcards = True
        End With

        Dim Tmp_Rng, Rng_CurrentPara As Microsoft.Office.Interop.Word.Range

        Dim Int_段前长度 As Integer
        Dim tmpEx As Exception

        While Pri_SelectRange.Find.Execute '找到一处  限于段前固定字符数以内
            Rng_CurrentPara = WFS.oWORD.Selection.Range
            Try
                ' This spans from the start of the paragraph holding the match to the end of the
                ' match; if the match ends 5 characters into its paragraph, Int_段前长度 becomes 5.
                Tmp_Rng = WFS.W0.Range(Pri_SelectRange.Range.Paragraphs.Last.Range.Start, Pri_SelectRange.End)
            Catch
                Tmp_Rng = WFS.oWORD.Selection.Range
            End Try

            Int_段前长度 = Tmp_Rng.Characters.Count


            Try
                If WFS.mController.Running Then
                    ' The percentage is the page where the match ends over the total page count,
                    ' so page 3 of 12 gives 25.
                    WFS.mController.SetPercent(Pri_SelectRange.Information(WdInformation.wdActiveEndPageNumber) / Pri_SelectRange.Information(WdInformation.wdNumberOfPagesInDocument) * 100)
                Else
                    ' When the controller has stopped running, the search text is cleared, the run
                    ' is marked completed and control leaves through e2.
                    Pri_SelectRange.Find.ClearFormatting()
                    Pri_SelectRange.Find.text = ""
                    WFS.mController.Completed(True)
                    GoTo e2
                End If

                If WFS.Chk_限于选定区域 Then
                    ' Because the search only moves forward, the first match outside the chosen
                    ' region ends the whole loop.
                    If Pri_SelectRange.InRange(WFS.C_选择区域.Rng_选择范围) = False Then Exit While
                End If

                With My.Settings
                    If .VS_批量替换_限于段前固定字符数以内 Then
                        ' Only matches ending within the configured count from the paragraph start
                        ' are handled; with a limit of 10, the 5 from the example qualifies, and
                        ' later ones are skipped silently.
                        If Tmp_Rng.Characters.Count <= .VS_批量替换_段前长度 Then
                            If Tmp_Rng.Information(WdInformation.wdWithInTable) = False Then
                                Rng_CurrentPara.HighlightColorIndex = WdColorIndex.wdBrightGreen
                                ' In replace mode the found text is replaced; otherwise it is only
                                ' highlighted and listed.
                                If .VS_批量替换模式_替换模式 Then
                                    WFS.oWORD.Selection.Find.Execute(Replace:=WdReplace.wdReplaceOne)
                                End If
                                ' The list entry shows the paragraph text up to the end of the
                                ' match, plus the page number and the pattern with its
                                ' replacement.
                                WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Pri_SelectRange.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(Tmp_Rng.Paragraphs.Last.Range.Text, Int_段前长度), Str_查找字符串 & "→" & .VS_批量替换_替换字符串, "", 39, WFS.Col_警告颜色)
                            ElseIf .VS_批量替换_包括表格内容 Then
                                Rng_CurrentPara.HighlightColorIndex = WdColorIndex.wdBrightGreen '在表内
                                If .VS_批量替换模式_替换模式 Then
                                    WFS.oWORD.Selection.Find.Execute(Replace:=WdReplace.wdReplaceOne)
                                End If
                                WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Pri_SelectRange.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(Tmp_Rng.Paragraphs.Last.Range.Text, Int_段前长度), "（表内）" & Str_查找字符串 & "→" & .VS_批量替换_替换字符串, "", 39, WFS.Col_表格颜色)
                            End If
                        End If
                    Else
                        If Tmp_Rng.Information(WdInformation.wdWithInTable) = False Then
                            Rng_CurrentPara.HighlightColorIndex = WdColorIndex.wdBrightGreen
                            If .VS_批量替换模式_替换模式 Then
                                WFS.oWORD.Selection.Find.Execute(Replace:=WdReplace.wdReplaceOne)
                            End If
                            WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Pri_SelectRange.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(Tmp_Rng.Paragraphs.Last.Range.Text, Int_段前长度), Str_查找字符串 & "→" & .VS_批量替换_替换字符串, "", 39, WFS.Col_警告颜色)
                        ElseIf .VS_批量替换_包括表格内容 Then
                            Rng_CurrentPara.HighlightColorIndex = WdColorIndex.wdBrightGreen '在表内
                            If .VS_批量替换模式_替换模式 Then
                                WFS.oWORD.Selection.Find.Execute(Replace:=WdReplace.wdReplaceOne)
                            End If
                            WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Pri_SelectRange.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(Tmp_Rng.Paragraphs.Last.Range.Text, Int_段前长度), "（表内）" & Str_查找字符串 & "→" & .VS_批量替换_替换字符串, "", 39, WFS.Col_表格颜色)
                        End If
                    End If
                End With

            Catch tmpEx
                ' A failure on one match is logged in the ignore colour and the loop carries on to
                ' the next match.
                WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Pri_SelectRange.Information(WdInformation.wdActiveEndPageNumber).ToString, Tmp_Rng.Text, "替换失败（如果在目录等域内请手工更新），" & tmpEx.Message, "", 39, WFS.Col_忽略颜色)
            End Try
            ' This steps the selection past the current match so the next Execute does not find
            ' the same text again.
            Pri_SelectRange.MoveRight(Unit:=WdUnits.wdCharacter, Count:=1)
        End While
e2:
        ' The cursor is returned to the starting point, whether the search ran out or was stopped.
        WFS.C_选择区域.Rng_开始点.Select()
        Pri_SelectRange = Nothing
    End Sub


    Private Sub 批量替换_依次处理(ByVal Str_查找字符串 As String, ByVal 提示信息 As String)
        WFS.mController.设置总完成量("请最小化Word以提高速度")
        WFS.mController.Display(提示信息 + "：" & Str_查找字符串)
        ' The setting picks per-item handling of the search string or handling it as one whole
        ' pattern.
        If My.Settings.VS_批量替换模式_字符串逐个处理 Then
            批量替换_依次处理_字符串逐个处理(Str_查找字符串, 提示信息)
        Else
            批量替换_依次处理_字符串整体处理(Str_查找字符串, 提示信息)
        End If
    End Sub

End Class
