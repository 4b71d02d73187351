' Walks the active Word document with a formatting-only Find and adds a numbered bookmark over
' each run that matches one chosen format, such as superscript, an outline level, a font colour or
' highlighting. The key passed in picks the Find criterion, and each key is gated by its own user
' setting. Matches are found through the shared Selection held in Pri_SelectRange, so each Execute
' moves the selection onto the next match and the loop then steps past it. Progress and a list row
' per bookmark are reported through WFS.mController, which can also stop the run.
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class Tools

    ''' <summary>
    ''' 提示信息 is both the format key matched in the Select Case and the prefix of each bookmark name,
    ''' so a third bold match becomes "格式_加粗_3". 步骤 only appears in the status text.
    ''' </summary>
    Private Sub 格式区域定义书签(ByVal 提示信息 As String, ByVal 步骤 As String)
        Dim myrange As Word.Range
        Try

            WFS.mController.SetPercent(0)
            WFS.mController.Display("正在定义书签" & 步骤 & "：" & 提示信息)
            ' The Find below runs on the Selection, so placing it at the region's start point
            ' decides where the search begins.
            WFS.C_选择区域.Rng_开始点.Select()

            Dim J As Integer = 0
            ' The document end is captured once and used as the loop's stop point and as the limit
            ' for skipping field paragraphs.
            Dim 范围尾 = WFS.W0.Range.End
            ' Pri_SelectRange is a class-level field that holds the live Selection, not a copy.
            ' Find.Execute on it moves the selection itself onto each match.
            Pri_SelectRange = WFS.oWORD.Selection
            With Pri_SelectRange
                .Find.ClearFormatting()
                .Find.Replacement.ClearFormatting()
                ' If the setting for the chosen key is off, the method exits before searching and
                ' adds no bookmarks. Both font-name keys share one flag and one font value, and
                ' all nine outline keys share the outline flag.
                Select Case 提示信息
                    Case "格式_上标_"
                        If My.Settings.VS_书签与格式_上标 Then
                            .Find.Font.Superscript = vbTrue
                        Else
                            Exit Sub
                        End If
                    Case "格式_下标_"
                        If My.Settings.VS_书签与格式_下标 Then
                            .Find.Font.Subscript = vbTrue
                        Else
                            Exit Sub
                        End If
                    Case "格式_斜体_"
                        If My.Settings.VS_书签与格式_斜体 Then
                            .Find.Font.Italic = vbTrue
                        Else
                            Exit Sub
                        End If
                    Case "格式_加粗_"
                        If My.Settings.VS_书签与格式_加粗 Then
                            .Find.Font.Bold = vbTrue
                        Else
                            Exit Sub
                        End If
                    Case "格式_下划线_"
                        If My.Settings.VS_书签与格式_下划线 Then
                            .Find.Font.Underline = Word.WdUnderline.wdUnderlineSingle
                        Else
                            Exit Sub
                        End If
                    Case "格式_居中对齐_"
                        If My.Settings.VS_书签与格式_居中对齐 Then
                            With .Find.ParagraphFormat
                                .Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
                            End With
                        Else
                            Exit Sub
                        End If
                    Case "格式_右对齐_"
                        If My.Settings.VS_书签与格式_右对齐 Then
                            .Find.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphRight
                        Else
                            Exit Sub
                        End If
                    Case "格式_字体中文_"
                        If My.Settings.VS_书签与格式_字体 Then
                            .Find.font.NameFarEast = My.Settings.VS_书签与格式_字体值
                        Else
                            Exit Sub
                        End If
                    Case "格式_字体英文_"
                        If My.Settings.VS_书签与格式_字体 Then
                            .Find.font.NameAscii = My.Settings.VS_书签与格式_字体值
                        Else
                            Exit Sub
                        End If
                    Case "格式_字号_"
                        If My.Settings.VS_书签与格式_字号 Then
                            .Find.font.size = My.Settings.VS_书签与格式_字号值
                        Else
                            Exit Sub
                        End If
                    Case "格式_大纲1_"
                        If My.Settings.VS_书签与格式_大纲 Then
                            .Find.ParagraphFormat.OutlineLevel = Word.WdOutlineLevel.wdOutlineLevel1
                        Else
                            Exit Sub
                        End If
                    Case "格式_大纲2_"
                        If My.Settings.VS_书签与格式_大纲 Then
                            .Find.ParagraphFormat.OutlineLevel = Word.WdOutlineLevel.wdOutlineLevel2
                        Else
                            Exit Sub
                        End If
                    Case "格式_大纲3_"
                        If My.Settings.VS_书签与格式_大纲 Then
                            .Find.ParagraphFormat.OutlineLevel = Word.WdOutlineLevel.wdOutlineLevel3
                        Else
                            Exit Sub
                        End If
                    Case "格式_大纲4_"
                        If My.Settings.VS_书签与格式_大纲 Then
                            .Find.ParagraphFormat.OutlineLevel = Word.WdOutlineLevel.wdOutlineLevel4
                        Else
                            Exit Sub
                        End If
                    Case "格式_大纲5_"
                        If My.Settings.VS_书签与格式_大纲 Then
                            .Find.ParagraphFormat.OutlineLevel = Word.WdOutlineLevel.wdOutlineLevel5
                        Else
                            Exit Sub
                        End If
                    Case "格式_大纲6_"
                        If My.Settings.VS_书签与格式_大纲 Then
                            .Find.ParagraphFormat.OutlineLevel = Word.WdOutlineLevel.wdOutlineLevel6
                        Else
                            Exit Sub
                        End If
                    Case "格式_大纲7_"
                        If My.Settings.VS_书签与格式_大纲 Then
                            .Find.ParagraphFormat.OutlineLevel = Word.WdOutlineLevel.wdOutlineLevel7
                        Else
                            Exit Sub
                        End If
                    Case "格式_大纲8_"
                        If My.Settings.VS_书签与格式_大纲 Then
                            .Find.ParagraphFormat.OutlineLevel = Word.WdOutlineLevel.wdOutlineLevel8
                        Else
                            Exit Sub
                        End If
                    Case "格式_大纲9_"
                        If My.Settings.VS_书签与格式_大纲 Then
                            .Find.ParagraphFormat.OutlineLevel = Word.WdOutlineLevel.wdOutlineLevel9
                        Else
                            Exit Sub
                        End If
                    Case "格式_颜色_"
                        If My.Settings.VS_书签与格式_颜色 Then
                            ' RGB packs the colour as R + G*256 + B*65536, for example pure red
                            ' (255,0,0) gives 255, and that integer is cast to WdColor for the
                            ' Find font colour.
                            .Find.Font.Color = CType(RGB(My.Settings.VS_书签与格式_颜色值.R, My.Settings.VS_书签与格式_颜色值.G, My.Settings.VS_书签与格式_颜色值.B), Word.WdColor)
                        Else
                            Exit Sub
                        End If
                    Case "格式_突出显示_"
                        If My.Settings.VS_书签与格式_突出显示 Then
                            .Find.Highlight = True
                        Else
                            Exit Sub
                        End If
                End Select
            End With

            '查找的参数
            With Pri_SelectRange.Find
                ' An empty search text with Format = True makes Find match by formatting alone, so
                ' each hit is a run carrying the criterion set above.
                .Text = ""
                .Replacement.Text = ""
                .Forward = True
                ' wdFindStop ends the search after the last match in the document, alongside the
                ' exits for the selected range and the document end.
                .Wrap = Word.WdFindWrap.wdFindStop
                .Format = True
                .MatchCase = False
                .MatchWholeWord = False
                .MatchByte = True
                .MatchWildcards = False
                .MatchSoundsLike = False
                .MatchAllWordForms = False
            End With
            While Pri_SelectRange.Find.Execute 'Find查找符合条件的每一个文本
                If WFS.mController.Running Then
                    ' Progress is the page holding the match's end over the total page count, for
                    ' example page 3 of 12 gives 3/12*100 = 25.
                    WFS.mController.SetPercent(CInt(Pri_SelectRange.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(Pri_SelectRange.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100)
                    WFS.mController.设置总完成量("请最小化Word以提高速度")
                    myrange = Pri_SelectRange.Range
                Else
                    ' When the controller is no longer running, the Find criteria are cleared so
                    ' they do not linger in Word's Find state, the run is marked completed and the
                    ' method returns early.
                    Pri_SelectRange.Find.ClearFormatting()
                    Pri_SelectRange.Find.Text = ""
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
                ' With the selected-region limit on, the first match outside that region ends the
                ' whole loop. Matches are found in forward order, so later hits would also lie
                ' outside it.
                If WFS.Chk_限于选定区域 Then
                    If Pri_SelectRange.InRange(WFS.C_选择区域.Rng_选择范围) = False Then
                        Exit While
                    End If
                End If
                ' J counts matches and numbers the bookmarks. It is incremented before the table
                ' check and undone below when table content is excluded.
                J = J + 1
                Dim mytext As String
                If Pri_SelectRange.Range.Information(Word.WdInformation.wdWithInTable) = True Then
                    '单元格
                    If My.Settings.VS_书签与格式_包括表格内容 = True Then
                        ' When the match is in a centre-aligned table and the key is the
                        ' centre-alignment key, the whole table is selected and becomes the
                        ' bookmarked range instead of the single match.
                        If Pri_SelectRange.Tables(1).Range.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter AndAlso (My.Settings.VS_书签与格式_居中对齐 = True And 提示信息 = "格式_居中对齐_") Then
                            Pri_SelectRange.Tables(1).Select()
                            myrange = Pri_SelectRange.Tables(1).Range
                        End If
                        '有表格的情况
                        If 提示信息 = "格式_突出显示_" Then
                            '突出显示
                            If 子函数_突出显示定义书签(Pri_SelectRange.range, J) = False Then
                                ' If the helper returns False, the match is split into runs of
                                ' equal HighlightColorIndex and the helper is called once per run.
                                ' For indexes 7,7,4 it is called on characters 1–2 and then on 3
                                ' to the end. Every run gets the same J.
                                With WFS.oWORD.Selection
                                    '有表格的情况
                                    Dim myfont As Integer '出现的第一个字体颜色，
                                    Dim st As Integer '开始字符index
                                    Dim sd As Integer '循环中的字符index
                                    myfont = .Range.Characters(1).HighlightColorIndex '得到第一个字符颜色
                                    st = 1
                                    For sd = 2 To .Range.Characters.Count
                                        If myfont <> .Range.Characters(sd).HighlightColorIndex Then
                                            子函数_突出显示定义书签(WFS.W0.Range(.Range.Characters(st).Start, .Range.Characters(sd).Start), J)
                                            st = sd
                                        End If
                                        myfont = .Range.Characters(sd).HighlightColorIndex
                                    Next
                                    子函数_突出显示定义书签(WFS.W0.Range(.Range.Characters(st).Start, .Range.End), J)
                                End With
                            End If
                        Else
                            ' Rows for matches inside tables use the table colour, and other rows
                            ' use the default colour.
                            WFS.mController.排版ListView(WFS.Cout_PB, "格式→书签(表)", Pri_SelectRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), myrange.Text, 提示信息 & J.ToString, "", 43, WFS.Col_表格颜色)
                            WFS.W0.Bookmarks.Add(提示信息 & J.ToString, myrange)
                        End If
                        If Pri_SelectRange.Paragraphs(1).Range.Fields.Count > 0 Then
                            mytext = UCase(Pri_SelectRange.Paragraphs(1).Range.Fields(1).Code.Text)
                            ' And binds tighter than Or, so the AUTOCAD exclusion applies only to
                            ' the TOC test, while HYPERLINK and PAGEREF codes match on their own.
                            If InStr(mytext, "HYPERLINK") > 0 Or InStr(mytext, "PAGEREF") > 0 Or InStr(mytext, "TOC") > 0 And InStr(mytext, "AUTOCAD") = 0 Then
                                '如果是超链接带域，则跳过后续的选择
                                Do While Pri_SelectRange.Paragraphs(1).Range.Fields.Count > 0 AndAlso Pri_SelectRange.Paragraphs(1).Range.End < 范围尾
                                    ' Moves one paragraph at a time while paragraphs still hold
                                    ' fields and stay before the captured end. This skips the rest
                                    ' of a hyperlink, page-reference or contents block instead of
                                    ' bookmarking each piece of it.
                                    Pri_SelectRange.MoveDown(Unit:=Word.WdUnits.wdParagraph, Count:=1, Extend:=Word.WdMovementType.wdMove)
                                Loop
                            End If
                        End If
                    Else
                        ' Table content is excluded here, so the count is taken back and the
                        ' selection is put on the table's last character. The move right below
                        ' then resumes the search after the table.
                        J = J - 1
                        Pri_SelectRange.Tables(1).Range.Characters.Last.Select()
                    End If
                Else
                    '非单元格
                    If 提示信息 = "格式_突出显示_" Then
                        '突出显示
                        If 子函数_突出显示定义书签(Pri_SelectRange.range, J) = False Then
                            Dim myfont As Integer '出现的第一个字体颜色，
                            Dim st As Integer '开始字符index
                            Dim sd As Integer '循环中的字符index
                            myfont = Pri_SelectRange.Range.Characters(1).HighlightColorIndex '得到第一个字符颜色
                            st = 1
                            For sd = 2 To Pri_SelectRange.Range.Characters.Count
                                If myfont <> Pri_SelectRange.Range.Characters(sd).HighlightColorIndex Then
                                    子函数_突出显示定义书签(WFS.W0.Range(Pri_SelectRange.Range.Characters(st).Start, Pri_SelectRange.Range.Characters(sd).Start), J)
                                    st = sd
                                End If
                                myfont = Pri_SelectRange.Range.Characters(sd).HighlightColorIndex
                            Next
                            子函数_突出显示定义书签(WFS.W0.Range(Pri_SelectRange.Range.Characters(st).Start, Pri_SelectRange.Range.End), J)
                        End If
                    Else
                        WFS.W0.Bookmarks.Add(提示信息 & J.ToString, myrange)
                        WFS.mController.排版ListView(WFS.Cout_PB, "格式→书签", Pri_SelectRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), myrange.Text, 提示信息 & J.ToString, "", 43, WFS.Col_默认颜色)
                    End If
                    If Pri_SelectRange.Paragraphs(1).Range.Fields.Count > 0 Then
                        mytext = UCase(Pri_SelectRange.Paragraphs(1).Range.Fields(1).Code.Text)
                        If InStr(mytext, "HYPERLINK") > 0 Or InStr(mytext, "PAGEREF") > 0 Or InStr(mytext, "TOC") > 0 And InStr(mytext, "AUTOCAD") = 0 Then
                            '如果是超链接带域，则跳过后续的选择
                            Do While Pri_SelectRange.Paragraphs(1).Range.Fields.Count > 0 AndAlso Pri_SelectRange.Paragraphs(1).Range.End < 范围尾
                                Pri_SelectRange.MoveDown(Unit:=Word.WdUnits.wdParagraph, Count:=1, Extend:=Word.WdMovementType.wdMove)
                            Loop
                        End If
                    End If
                End If
                ' Moving one character right with wdMove takes the selection off the current
                ' match, so the next Execute does not find the same run again.
                Pri_SelectRange.MoveRight(Unit:=Word.WdUnits.wdCharacter, Count:=1, Extend:=Word.WdMovementType.wdMove)
                ' Stops once the current paragraph reaches the document end captured at the start.
                If Pri_SelectRange.Paragraphs(1).Range.End >= 范围尾 Then
                    Exit While
                End If
            End While
            Pri_SelectRange = Nothing
            myrange = Nothing
            ' Empties the document's undo list after the bookmarks have been added.
            WFS.W0.UndoClear()
        Catch ex As Exception
            ' Any COM or runtime error aborts the remaining matches and is reported in a
            ' system-modal box. Bookmarks already added stay in place.
            MsgBox(ex.Message & vbLf & "书签与格式处理失败！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.SystemModal)
        End Try
    End Sub
End Class
