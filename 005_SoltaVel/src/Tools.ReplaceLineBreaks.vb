' Replaces wildcard matches of a search string across the Word document, either in one replace-all
' pass or hit by hit. The hit-by-hit mode reports progress, can be cancelled and logs one row per
' hit. Pri_SelectRange holds the Word selection whose Find object drives both modes. The start
' point stored in WFS.C_选择区域 is selected before searching and selected again afterwards.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports WdFlySet.ClsShareFunctions
Imports WdFlySet.ClsTools
Imports WdFlySet.ClsSet
Imports System.Math
Imports System.Data.OleDb
Partial Public Class Tools
    Private Sub 批量替换_手工换行(ByVal Str_查找字符串 As String, ByVal Str_替换字符串 As String, ByVal 提示信息 As String)
        WFS.mController.设置总完成量("请最小化Word以提高速度")
        WFS.mController.Display(提示信息 + "：" + Str_查找字符串)
        WFS.C_选择区域.Rng_开始点.Select()
        Pri_SelectRange = WFS.oWORD.Selection
        Dim Rng_Range_Big As Range
        Dim Rng_Temp As Word.Range
        With Pri_SelectRange.Find
            .ClearFormatting()
            .Replacement.ClearFormatting()
            .Text = Str_查找字符串
            .Replacement.Text = Str_替换字符串
            .Forward = True
            ' In per-item mode the search stops at the document end, so the Do loop ends when
            ' Execute returns False. Replace-all wraps instead, so text before the start point is
            ' covered too.
            .Wrap = If(My.Settings.VS_批量替换模式_字符串逐个处理, Word.WdFindWrap.wdFindStop, Word.WdFindWrap.wdFindContinue)
            .Format = False
            .MatchCase = False
            .MatchWholeWord = False
            .MatchByte = False
            .MatchAllWordForms = False
            .MatchSoundsLike = False
            .MatchWildcards = True
        End With
        If My.Settings.VS_批量替换模式_字符串逐个处理 = False Then
            Pri_SelectRange.Find.Execute(Replace:=Word.WdReplace.wdReplaceAll)
            WFS.mController.排版ListView(WFS.Cout_PB, "单字符全文替换", Pri_SelectRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "全文替换", Str_查找字符串 & "→" & Str_替换字符串, "", 39, WFS.Col_警告颜色)
        Else
            ' Each successful Execute moves the selection onto the hit, so Pri_SelectRange is the
            ' match itself.
            Do While Pri_SelectRange.Find.Execute()
                Rng_Temp = WFS.oWORD.Selection.Range
                If WFS.mController.Running Then
                    ' Progress is the current page over the page count; for example, page 3 of 12
                    ' gives 25.
                    WFS.mController.SetPercent(CInt(Pri_SelectRange.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(Pri_SelectRange.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100)
                Else
                    ' On cancellation the search text is cleared and the run marked complete,
                    ' returning before the start point is reselected.
                    Pri_SelectRange.Find.ClearFormatting()
                    Pri_SelectRange.Find.Text = ""
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
                If WFS.Chk_限于选定区域 Then
                    ' Ends the loop at the first hit outside the stored selection range.
                    If Pri_SelectRange.InRange(WFS.C_选择区域.Rng_选择范围) = False Then Exit Do
                End If
                Try
                    ' The log's context text runs from the start of the hit's last paragraph to
                    ' the hit's end, falling back to the hit alone on failure.
                    Rng_Range_Big = WFS.W0.Range(CType(Pri_SelectRange.Range.Paragraphs.Last.Range.Start, Integer), CType(Pri_SelectRange.End, Integer))
                Catch
                    Rng_Range_Big = WFS.oWORD.Selection.Range
                End Try
                Try
                    ' Because of Exit For, the body runs at most once, and not at all if the hit
                    ' has no characters.
                    For k As Integer = 1 To Rng_Temp.Characters.Count
                        If Pri_SelectRange.Information(Word.WdInformation.wdWithInTable) = False Then
                            If My.Settings.VS_批量替换模式_替换模式 Then
                                Rng_Temp.Text = Str_替换字符串
                            End If
                            WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Pri_SelectRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Rng_Range_Big.Text, "^l→删除合并为一个段落", "", 39, WFS.Col_警告颜色)
                        ElseIf My.Settings.VS_批量替换_包括表格内容 Then
                            If My.Settings.VS_批量替换模式_替换模式 Then
                                Rng_Temp.Text = Str_替换字符串
                            End If
                            WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Pri_SelectRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Rng_Range_Big.Text, "（表内）^l→删除合并为一个段落", "", 39, WFS.Col_表格颜色)
                        End If
                        Exit For
                    Next
                Catch err As Exception
                    WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Pri_SelectRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Rng_Range_Big.Text, "替换失败（如果在目录等域内请手工更新），" + err.Message, "", 39, WFS.Col_忽略颜色)
                End Try
                ' Moving one character right collapses the selection past the hit so the next
                ' Execute finds the following match.
                Pri_SelectRange.MoveRight(Unit:=Word.WdUnits.wdCharacter, Count:=1)
            Loop
        End If
        WFS.C_选择区域.Rng_开始点.Select()
        Pri_SelectRange = Nothing
        Rng_Temp = Nothing
        Rng_Range_Big = Nothing
    End Sub
End Class
