' Scans a Word document with a wildcard search and, for each match, either swaps one listed
' character for its counterpart or only highlights it. Each case is logged to the layout list and,
' when the report option is on, to the paragraph report. Control starts at a fixed start point and
' runs through repeated Find.Execute calls on the live selection: Find moves the selection onto
' each match, and MoveRight then steps past it. A controller flag lets the run be cancelled
' midway, and a page ratio drives the progress bar. A second routine highlights a head span of a
' range and a tail span of its paragraph, and a third picks one of two colour-replacement routines
' by a checkbox.
Imports Microsoft.Office.Core
Imports System.Runtime.InteropServices
Imports Word = Microsoft.Office.Interop.Word
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Microsoft.Office.Interop
Imports WdFlySet.CtlSet
Partial Public Class Tools
#Region "单字符批量替换_纠错工具"
    ''' <summary>
    ''' Str_查找字符串 is a wildcard pattern, and Str_原字符串 and Str_替换字符串 pair up by position. Only the
    ''' first character of a match that appears in Str_原字符串 is handled, so each match yields at most
    ''' one fix or mark.
    ''' </summary>
    Private Sub 单字符批量替换_纠错工具(ByVal Str_查找字符串 As String, ByVal Str_原字符串 As String, ByVal Str_替换字符串 As String, ByVal Bol_限于段首 As Boolean, ByVal Len_段首范围 As Integer, ByVal Bol_是否替换 As Boolean, ByVal Str_提示 As String)
        '输入数据：Str_查找字符串, Str_原字符串, Str_替换字符串, Bol_限于段首, Len_段首范围, Bol_是否替换, Str_提示
        '输出数据：无
        '功能简介：按条件逐个替换单个字符
        Me.WFS.mController.设置总完成量("请最小化Word以提高速度")
        Me.WFS.mController.Display("符号修正：" & Str_查找字符串)
        ' Starting from the stored start point rather than the user's current selection fixes
        ' where the forward-only search begins.
        Me.WFS.C_选择区域.Rng_开始点.Select()
        ' The shared field holds the live Selection, not a copy. Each successful Execute inside
        ' the With block therefore moves it onto the new match.
        Pri_SelectRange = Me.WFS.oWORD.Selection
        Dim LS_range, lsCont As Word.Range
        Dim i, Num_符号位置 As Integer
        Dim Str_替换字符 As String
        With Pri_SelectRange
            With .Find
                .ClearFormatting()
                .Replacement.ClearFormatting()
                .Text = Str_查找字符串
                ' The empty replacement text is never applied, because Execute is called without a
                ' Replace argument. Find only locates matches, and the characters are changed one
                ' by one below.
                .Replacement.Text = ""
                .Forward = True
                ' The search stops at the document end and does not wrap to the top.
                .Wrap = Word.WdFindWrap.wdFindStop
                .Format = False
                .MatchCase = False
                .MatchWholeWord = False
                .MatchByte = False
                .MatchAllWordForms = False
                .MatchSoundsLike = False
                .MatchWildcards = True
            End With
            ' Execute returns False once no match remains before the document end, which ends the
            ' loop.
            While .Find.Execute
                ' This takes a Range of the current match, so later character edits work on the
                ' match itself while the selection keeps its own position.
                lsCont = Me.WFS.oWORD.Selection.Range
                ' This spans from the start of the match's paragraph to the end of the match. It
                ' supplies the paragraph-lead text for the reports and the character count used by
                ' the paragraph-start limit.
                LS_range = Me.WFS.W0.Range(CInt(.Paragraphs(1).Range.Start), CInt(.End))
                Try
                    If Me.WFS.mController.Running Then
                        ' The ratio is the page holding the match over the total page count. For
                        ' example, page 3 of 12 gives 3 / 12 * 100 = 25.
                        Me.WFS.mController.SetPercent(CInt(.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100)
                    Else
                        ' When the controller is no longer running, the find text is cleared, the
                        ' controller is marked completed, and the routine returns at once without
                        ' restoring the start point.
                        .Find.ClearFormatting()
                        .Find.text = ""
                        Me.WFS.mController.Completed(True)
                        Exit Sub
                    End If

                    If Me.WFS.Chk_限于选定区域 Then
                        ' The loop stops at the first match outside the chosen area, so matches
                        ' after it are never examined.
                        If .InRange(Me.WFS.C_选择区域.Rng_选择范围) = False Then Exit While
                    End If
                    For i = 1 To lsCont.Characters.Count
                        ' InStr returns the 1-based position of the character in the original set,
                        ' which then selects the counterpart character.
                        If InStr(Str_原字符串, lsCont.Characters(i).Text) > 0 Then
                            Num_符号位置 = InStr(Str_原字符串, lsCont.Characters(i).Text)
                            ' With a one-character original set, the whole replacement string is
                            ' used. Otherwise Mid picks the character at the same position; for
                            ' example, original ",;" and replacement "，；" turn ";" (position 2)
                            ' into "；". If the replacement string is shorter, Mid yields an empty
                            ' string.
                            If Str_原字符串.Length = 1 Then
                                Str_替换字符 = Str_替换字符串
                            Else
                                Str_替换字符 = Mid(Str_替换字符串, Num_符号位置, 1)
                            End If
                            If Bol_限于段首 Then
                                ' For example, with a limit of 5, a match ending at the 4th
                                ' character of its paragraph is handled and one ending at the 8th
                                ' is skipped. The Exit For still runs, so no other character of
                                ' that match is tried.
                                If LS_range.Characters.Count <= Len_段首范围 Then
                                    ' Table cells follow a separate branch that only acts when the
                                    ' enterprise setting includes tables.
                                    If Not CBool(.Information(Word.WdInformation.wdWithInTable)) Then
                                        If Bol_是否替换 Then
                                            Me.WFS.mController.排版ListView(Me.WFS.Cout_PB, "符号修正", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, LS_range.Text _
                                            , lsCont.Characters(i).Text & "→" & Str_替换字符 & Str_提示, "", 39, Me.WFS.Col_警告颜色)
                                            ' The report entry shows at most the first 15
                                            ' characters of the paragraph lead, with tabs turned
                                            ' into spaces.
                                            If Me.WFS.Chk_生成纠错报告 Then Me.WFS.mController.段落ListView(Me.WFS.Cout_Par, "符号修正", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(LS_range.Text, vbTab, " ", , , CompareMethod.Binary), 15), lsCont.Characters(i).Text & "→" & Str_替换字符 & Str_提示, "39", Me.WFS.Col_警告颜色)
                                            ' Turquoise marks characters that were replaced, and
                                            ' pink marks characters that were only flagged.
                                            lsCont.Characters(i).HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                                            lsCont.Characters(i).Text = Str_替换字符
                                        Else
                                            '仅标识，不替换
                                            lsCont.Characters(i).HighlightColorIndex = Word.WdColorIndex.wdPink
                                            Me.WFS.mController.排版ListView(Me.WFS.Cout_PB, "符号提醒", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, LS_range.Text _
                                          , lsCont.Characters(i).Text & "→?" & Str_提示, "", 39, Me.WFS.Col_未处理颜色)
                                            If Me.WFS.Chk_生成纠错报告 Then Me.WFS.mController.段落ListView(Me.WFS.Cout_Par, "符号提醒", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(LS_range.Text, vbTab, " ", , , CompareMethod.Binary), 15), lsCont.Characters(i).Text & "→?" & Str_提示, "39", Me.WFS.Col_未处理颜色)
                                        End If
                                    Else
                                        '处理表
                                        If Me.WFS.C_企业化设置.纠错报告_符号修正包括表格区域 Then
                                            If Bol_是否替换 Then
                                                Me.WFS.mController.排版ListView(Me.WFS.Cout_PB, "符号修正", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, LS_range.Text _
                                                , lsCont.Characters(i).Text & "→" & Str_替换字符 & Str_提示 & "(表)", "", 39, Me.WFS.Col_表格颜色)
                                                If Me.WFS.Chk_生成纠错报告 Then Me.WFS.mController.段落ListView(Me.WFS.Cout_Par, "符号修正", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(LS_range.Text, vbTab, " ", , , CompareMethod.Binary), 15), lsCont.Characters(i).Text & "→" & Str_替换字符 & Str_提示 & "(表)", "39", Me.WFS.Col_警告颜色)
                                                lsCont.Characters(i).HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                                                lsCont.Characters(i).Text = Str_替换字符
                                            Else
                                                '仅标识，不替换
                                                lsCont.Characters(i).HighlightColorIndex = Word.WdColorIndex.wdPink
                                                Me.WFS.mController.排版ListView(Me.WFS.Cout_PB, "符号提醒", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, LS_range.Text _
                                                              , lsCont.Characters(i).Text & "→?" & Str_提示 & "(表)", "", 39, Me.WFS.Col_未处理颜色)
                                                If Me.WFS.Chk_生成纠错报告 Then Me.WFS.mController.段落ListView(Me.WFS.Cout_Par, "符号提醒", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(LS_range.Text, vbTab, " ", , , CompareMethod.Binary), 15), lsCont.Characters(i).Text & "→?" & Str_提示 & "(表)", "39", Me.WFS.Col_未处理颜色)
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                ' Without the paragraph-start limit, every match goes through the
                                ' same table and replace-or-flag branching as above.
                                If Not CBool(.Information(Word.WdInformation.wdWithInTable)) Then
                                    If Bol_是否替换 Then
                                        Me.WFS.mController.排版ListView(Me.WFS.Cout_PB, "符号修正", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, LS_range.Text _
                                        , lsCont.Characters(i).Text & "→" & Str_替换字符 & Str_提示, "", 39, Me.WFS.Col_警告颜色)
                                        If Me.WFS.Chk_生成纠错报告 Then Me.WFS.mController.段落ListView(Me.WFS.Cout_Par, "符号修正", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(LS_range.Text, vbTab, " ", , , CompareMethod.Binary), 15), lsCont.Characters(i).Text & "→" & Str_替换字符 & Str_提示, "39", Me.WFS.Col_警告颜色)
                                        lsCont.Characters(i).HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                                        lsCont.Characters(i).Text = Str_替换字符
                                    Else
                                        '仅标识，不替换
                                        lsCont.Characters(i).HighlightColorIndex = Word.WdColorIndex.wdPink
                                        Me.WFS.mController.排版ListView(Me.WFS.Cout_PB, "符号提醒", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, LS_range.Text _
                                       , lsCont.Characters(i).Text & "→?" & Str_提示, "", 39, Me.WFS.Col_未处理颜色)
                                        If Me.WFS.Chk_生成纠错报告 Then Me.WFS.mController.段落ListView(Me.WFS.Cout_Par, "符号提醒", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(LS_range.Text, vbTab, " ", , , CompareMethod.Binary), 15), lsCont.Characters(i).Text & "→?" & Str_提示, "39", Me.WFS.Col_未处理颜色)
                                    End If
                                Else
                                    '处理表
                                    If Me.WFS.C_企业化设置.纠错报告_符号修正包括表格区域 Then
                                        If Bol_是否替换 Then
                                            Me.WFS.mController.排版ListView(Me.WFS.Cout_PB, "符号修正", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, LS_range.Text _
                                            , lsCont.Characters(i).Text & "→" & Str_替换字符 & Str_提示 & "(表)", "", 39, Me.WFS.Col_表格颜色)
                                            If Me.WFS.Chk_生成纠错报告 Then Me.WFS.mController.段落ListView(Me.WFS.Cout_Par, "符号修正", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(LS_range.Text, vbTab, " ", , , CompareMethod.Binary), 15), lsCont.Characters(i).Text & "→" & Str_替换字符 & Str_提示 & "(表)", "39", Me.WFS.Col_警告颜色)
                                            lsCont.Characters(i).HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                                            lsCont.Characters(i).Text = Str_替换字符
                                        Else
                                            '仅标识，不替换
                                            lsCont.Characters(i).HighlightColorIndex = Word.WdColorIndex.wdPink
                                            Me.WFS.mController.排版ListView(Me.WFS.Cout_PB, "符号提醒", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, LS_range.Text _
                                                          , lsCont.Characters(i).Text & "→?" & Str_替换字符 & Str_提示 & "(表)", "", 39, Me.WFS.Col_未处理颜色)
                                            If Me.WFS.Chk_生成纠错报告 Then Me.WFS.mController.段落ListView(Me.WFS.Cout_Par, "符号提醒", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(LS_range.Text, vbTab, " ", , , CompareMethod.Binary), 15), lsCont.Characters(i).Text & "→?" & Str_替换字符 & Str_提示 & "(表)", "39", Me.WFS.Col_未处理颜色)
                                        End If
                                    End If
                                End If
                            End If
                            ' Leaving after the first listed character keeps each match to a
                            ' single edit, even if it holds several listed characters.
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                    ' A failure is logged with the ignore colour and the loop carries on. One
                    ' failing match, for example text inside a field, does not end the run.
                    Me.WFS.mController.排版ListView(Me.WFS.Cout_PB, "符号修正", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, LS_range.Text _
                                             , "符号修正失败（如果在目录等域内请手工更新），" & ex.Message, "", 39, Me.WFS.Col_忽略颜色)
                End Try
                ' Moving right takes the selection off the current match, so the next Execute
                ' searches from after it instead of finding the same text again.
                .MoveRight(Unit:=Word.WdUnits.wdCharacter, count:=1)
            End While
            ' The start point is selected again, so the cursor ends where the scan began.
            Me.WFS.C_选择区域.Rng_开始点.Select()
        End With
        ' Dropping the references lets the Word COM objects be released once the routine ends.
        lsCont = Nothing
        Pri_SelectRange = Nothing
        LS_range = Nothing
    End Sub
#End Region

#Region "标识提示"
    '标识连接平台批注
    Private Sub 标识提示(ByVal lsRange As Word.Range, ByVal 前部提示长度 As Integer, ByVal 尾部提示长度 As Integer, ByVal 标识颜色 As Word.WdColorIndex)
        ' Any Word error, for example a tail span reaching before the paragraph start, is skipped,
        ' and the remaining statements still run.
        On Error Resume Next
        Dim lsPrefix As Word.Range
        Dim lsApendix As Word.Range
        With lsRange
            If 前部提示长度 > 0 Then
                ' Duplicate gives an independent range, so narrowing it leaves the caller's
                ' lsRange unchanged.
                lsPrefix = lsRange.Duplicate
                ' The head span covers the first 前部提示长度 characters from the start of lsRange.
                lsPrefix.SetRange(lsPrefix.Start, lsPrefix.Start + 前部提示长度)
                ' Only text with no highlight is recoloured, so existing highlight
                ' colours are kept.
                If lsPrefix.HighlightColorIndex = Word.WdColorIndex.wdNoHighlight Then
                    lsPrefix.HighlightColorIndex = 标识颜色
                End If
            End If
            If 尾部提示长度 > 0 Then
                lsApendix = .Paragraphs(1).Range
                ' End - 1 leaves out the paragraph mark. For a paragraph ending at 20 with a tail
                ' length of 3, the span runs from 16 to 19.
                lsApendix.SetRange(lsApendix.End - 1 - 尾部提示长度, lsApendix.End - 1)
                If lsApendix.HighlightColorIndex = Word.WdColorIndex.wdNoHighlight Then
                    lsApendix.HighlightColorIndex = 标识颜色
                End If
            End If
        End With
    End Sub
#End Region

#Region "颜色工具_颜色替换按钮状态改变"
    Private Sub Tools_颜色工具_颜色替换()
        ' The checkbox decides which of the two colour-replacement routines runs; exactly one of
        ' them is called.
        If Me.WFS.Chk_清除提示颜色 Then
            颜色比较替换方式()
        Else
            颜色整体替换方式()
        End If
    End Sub


#End Region

End Class
