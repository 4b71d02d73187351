' Two routines strip unwanted characters from paragraph ends and paragraph starts in the active
' Word document by running a wildcard Find on the shared Selection, held in Pri_SelectRange. The
' search starts at WFS.C_选择区域.Rng_开始点. Each hit updates the progress bar through WFS.mController.
' The scan stops when the controller is no longer Running, when the hit leaves WFS.C_选择区域.Rng_选择范围
' (if Chk_限于选定区域 is set), or when the document ends. Every edit is logged through 排版ListView, and
' the Find text and formatting are cleared before returning.
Imports Microsoft.Office.Interop
Imports WdFlySet
Imports Background
Partial Public Class Getready

    ''' <summary>
    ''' Finds each paragraph whose last character before the mark is in 尾部空格字符. It walks backwards
    ''' from the mark, deletes the whole run of matching characters, and logs their count and Asc
    ''' codes. Table paragraphs are handled only when 清除空格_表格 is on.
    ''' </summary>
    Private Sub 子程序_清空段尾空格(ByVal 尾部空格字符 As String)
        Try
            Dim CutRangeDup As Word.Range
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("清段尾特殊字符1/3...")
            ' The Selection, not a separate Range, carries the search, so each Find.Execute moves
            ' the selection to the next hit.
            WFS.C_选择区域.Rng_开始点.Select()
            Pri_SelectRange = WFS.oWORD.Selection
            With Pri_SelectRange
                .Find.ClearFormatting()
                With .Find
                    ' With 尾部空格字符 = " " the pattern is "[ ]" plus a paragraph mark, so a hit
                    ' covers the last trailing space and the mark.
                    .Text = "[" & 尾部空格字符 & "]" & Chr(13)
                    .Forward = True
                    ' wdFindStop keeps Find from wrapping back to the top, so Execute returns
                    ' False at the document end and the loop finishes.
                    .Wrap = Word.WdFindWrap.wdFindStop
                    .Format = False
                    .MatchCase = False
                    .MatchWholeWord = False
                    .MatchAllWordForms = False
                    .MatchSoundsLike = False
                    .MatchWildcards = True
                End With 'Find
                Do While .Find.Execute()
                    Try
                        If WFS.mController.Running Then '能否继续进行
                            ' The percentage is the current page over the total page count, so
                            ' page 3 of 12 gives 25.
                            WFS.mController.SetPercent(CInt(.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100)
                        Else
                            ' On cancel the Find object is reset the same way as on normal
                            ' completion, so the wildcard pattern does not stay in Word's Find
                            ' settings.
                            .Find.ClearFormatting()
                            .Find.Text = ""
                            WFS.mController.Completed(True)
                            Exit Sub
                        End If
                        If WFS.Chk_限于选定区域 Then
                            If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then Exit Do
                        End If
                        Dim NowEnd As Integer, NowAsc As Integer, NowChar As String
                        CutRangeDup = .Paragraphs(1).Range
                        ' Count_空格 starts at 1 so the first pass measures from .End - 2, which is
                        ' the character just before the paragraph mark.
                        Dim Count_空格 As Integer = 1
                        Dim AscList As String = String.Empty
                        If Not CBool(.Information(Word.WdInformation.wdWithInTable)) Then  '不处理表格内的问题
                            Dim CutRange As Word.Range = CutRangeDup.Duplicate
                            ' Worked example: for "abc  ¶", pass 2 and pass 3 each see a space,
                            ' pass 4 sees "c" and exits, leaving Count_空格 = 4.
                            For NowEnd = CutRangeDup.Characters.Count To 1 Step -1
                                Count_空格 += 1
                                CutRange.SetRange(.End - Count_空格, .End)     '切出最后一个字符
                                NowChar = CutRange.Characters.First.Text    '记录段尾这个字符
                                NowAsc = Asc(NowChar)   '获取这个字符的Asc
                                If InStr(尾部空格字符, NowChar) > 0 Then    '如果在空格特殊字符集合中就删除
                                    ' A matching character that carries a shape ends the scan. The
                                    ' range deleted below starts after it, so the shape is kept.
                                    If CutRange.ShapeRange.Count > 0 Then Exit For  '如果选中了图片退出
                                Else
                                    Exit For
                                End If
                                ' AscList records the codes from the paragraph end backwards,
                                ' separated by semicolons.
                                If AscList = String.Empty Then
                                    AscList = NowAsc.ToString
                                Else
                                    AscList &= ";" & NowAsc.ToString
                                End If
                            Next
                            ' .End - Count_空格 + 1 skips the character that stopped the scan, and
                            ' .End - 1 leaves the paragraph mark. For the "abc  ¶" example this
                            ' covers exactly the two spaces.
                            CutRange.SetRange(.End - Count_空格 + 1, .End - 1) '指向第一个不需要删除的行尾标记
                            Count_空格 = CutRange.Characters.Count    '计算删除后指向范围字符数
                            CutRange.Text = String.Empty  '删除多余空格
                            WFS.mController.排版ListView(WFS.Cout_PB, "清段尾特殊字符", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(CutRangeDup.Text, 15), "删{" & Count_空格 & "}个;Asc={" & AscList & "}", "", 111, WFS.Col_未处理颜色)
                        ElseIf WFS.C_企业化设置.清除空格_表格 Then    '清除表格内
                            Dim tCell As Word.Paragraph
                            For Each tCell In .Tables(1).Range.Paragraphs
                                Dim tRange As Word.Range = tCell.Range
                                Count_空格 = 1
                                AscList = String.Empty
                                Dim CutRange As Word.Range = tCell.Range.Duplicate
                                For NowEnd = tRange.Characters.Count To 1 Step -1
                                    Count_空格 += 1
                                    CutRange.SetRange(tRange.End - Count_空格, tRange.End)     '切出最后一个字符
                                    NowChar = CutRange.Characters.First.Text    '记录段尾这个字符
                                    NowAsc = Asc(NowChar)   '获取这个字符的Asc
                                    If InStr(尾部空格字符, NowChar) > 0 Then    '如果在空格特殊字符集合中就删除
                                        If CutRange.ShapeRange.Count > 0 Then Exit For  '如果选中了图片退出
                                    Else
                                        Exit For
                                    End If
                                    If AscList = String.Empty Then
                                        AscList = NowAsc.ToString
                                    Else
                                        AscList &= ";" & NowAsc.ToString
                                    End If
                                Next
                                ' Count_空格 = 2 means the scan stopped on the first character
                                ' before the mark, so there is nothing to delete.
                                If Count_空格 > 2 Then  '超过从行结尾标记开始算2个字符才删除
                                    CutRange.SetRange(tRange.End - Count_空格 + 1, tRange.End - 1) '指向第一个不需要删除的行尾标记
                                    Count_空格 = CutRange.Characters.Count    '计算删除后指向范围字符数
                                    CutRange.Text = String.Empty  '删除多余空格
                                    WFS.mController.排版ListView(WFS.Cout_PB, "清段尾特殊字符", tRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(tRange.Text, 15), "删表内{" & Count_空格 & "}个;Asc={" & AscList & "}", "", 111, WFS.Col_表格颜色)
                                End If
                                tRange = Nothing
                            Next
                            ' Selecting the table's last character makes the following MoveDown
                            ' and Find continue after the table, so each table is processed once.
                            .Tables(1).Range.Characters.Last.Select()
                        Else
                            .Tables(1).Range.Characters.Last.Select()
                        End If
                        ' Moving down one paragraph places the search start past the handled
                        ' paragraph mark, so the same hit is not found again.
                        .MoveDown(Unit:=Word.WdUnits.wdParagraph, Count:=1, Extend:=Word.WdMovementType.wdMove)
                    Catch ex As Exception
                        ' Any Word error ends the scan, but the Find reset after the loop still
                        ' runs.
                        Exit Do
                    End Try
                Loop
                .Find.ClearFormatting()
                .Find.Text = ""
            End With
            Pri_SelectRange = Nothing
            CutRangeDup = Nothing
        Catch ex As Exception
            ' The outer handler logs the failure with the current page and the character set that
            ' was being removed.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误，请重启Word", WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "[" & 尾部空格字符 & "] 清除失败，可能文档中不存在！", ex.Message & "", "", 1, WFS.Col_警告颜色)
        End Try
    End Sub
    ''' <summary>
    ''' Finds a break (paragraph mark, column break, manual page break or line break) followed by a
    ''' character from 空格和特殊字符. It isolates the paragraph that begins there and passes it to
    ''' 子程序_单个段落的处理 with 特殊字符.
    ''' </summary>
    Private Sub BAK子程序_清空段首空格(ByVal 空格和特殊字符 As String, ByVal 特殊字符 As String)
        Try
            Dim pRange As Word.Range
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("清段首特殊字符2/3...")
            WFS.C_选择区域.Rng_开始点.Select()
            Pri_SelectRange = WFS.oWORD.Selection
            With Pri_SelectRange
                .Find.ClearFormatting()
                With .Find
                    ' ^13, ^n, ^m and ^l are Word's codes for paragraph mark, column break, manual
                    ' page break and manual line break.
                    .Text = "[^13^n^m^l][" & 空格和特殊字符 & "]"
                    .Forward = True
                    .Wrap = Word.WdFindWrap.wdFindStop
                    .Format = False
                    .MatchCase = False
                    .MatchWholeWord = False
                    .MatchAllWordForms = False
                    .MatchSoundsLike = False
                    .MatchWildcards = True
                End With 'Find
                Do While .Find.Execute()
                    Try
                        If WFS.mController.Running Then '能否继续进行
                            WFS.mController.SetPercent(CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100)
                        Else
                            .Find.ClearFormatting()
                            .Find.Text = ""
                            WFS.mController.Completed(True)
                            Exit Sub
                        End If
                        If WFS.Chk_限于选定区域 Then
                            If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then Exit Do
                        End If
                        With WFS.oWORD.Selection
                            ' A hit inside one paragraph means the break was not a paragraph mark.
                            ' The hit is overwritten with CR LF, so the following text becomes its
                            ' own paragraph, which pRange then takes.
                            If .Paragraphs.Count = 1 Then   '选择范围只有一个段落，增加个回车
                                .Text = Chr(13) & Chr(10)
                                .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
                                pRange = .Paragraphs.Last.Range
                            Else
                                pRange = .Paragraphs.Last.Range
                                ' Without a paragraph mark in the hit, pRange is moved to start
                                ' one character past the hit start, so the break itself is not
                                ' handed to the processing step.
                                If InStr(.Text, Chr(13)) = 0 Then pRange.SetRange(.Start + 1, pRange.End)
                            End If
                            子程序_单个段落的处理(pRange, 特殊字符, WFS.Col_默认颜色)
                            ' After the processing call the selection is stepped one character
                            ' right. If its start did not advance, the document end has been
                            ' reached, and leaving the loop stops it from finding the same spot
                            ' forever.
                            Dim StartPos As Integer = .Start
                            .MoveRight(Unit:=Word.WdUnits.wdCharacter, Count:=1, Extend:=Word.WdMovementType.wdMove)
                            If .Start <= StartPos Then Exit Do
                        End With 'oWORD
                    Catch ex As Exception
                        Exit Do
                    End Try
                Loop
                .Find.ClearFormatting()
                .Find.Text = ""
            End With 'Pri_SelectRange
            Pri_SelectRange = Nothing
            pRange = Nothing
        Catch ex As Exception
            ' Failures are logged with code 7 and the warning colour, together with the Word error
            ' message.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "[" & 空格和特殊字符 & "] 清除失败，可能文档中不存在，错误：", ex.Message & "", "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

End Class
