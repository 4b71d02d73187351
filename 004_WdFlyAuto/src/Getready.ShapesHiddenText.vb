' Runs preparatory checks on the Word document held by WFS. It lists floating and inline shapes
' page by page, finds or deletes text formatted as hidden, and lists or deletes review comments.
' Each routine reports progress through WFS.mController and stops with Completed(True) once the
' controller is no longer Running. Every finding becomes one row, with a colour, in the
' WFS.Cout_PB list. The shape and hidden-text routines drive Word's live Selection and so move the
' cursor, and the hidden-text pair keep that Selection in the Pri_SelectRange field while a search
' runs.
Imports Word = Microsoft.Office.Interop.Word
Partial Public Class Getready

    ''' <summary>
    ''' When false, the inline-shape branch below is skipped entirely, so no inline shapes are
    ''' listed.
    ''' </summary>
    Dim VS_图形分析_显示嵌入式图形分析结果 As Boolean
    ''' <summary>
    ''' When false, a page's floating shapes are not listed, and the page falls through to the
    ''' inline-shape check even if it has floating shapes.
    ''' </summary>
    Dim VS_图形分析_显示浮动式图形分析结果 As Boolean
    ''' <summary>
    ''' Only affects inline shapes shorter than 42 points; taller ones are listed regardless.
    ''' </summary>
    Dim VS_图形分析_只显示有疑问嵌入式图形分析结果 As Boolean
    ''' <summary>
    ''' Walks the document one page at a time by browsing the Selection to each next page and takes
    ''' the range from the previous page start to the new position as that page's content.
    ''' </summary>
    Private Sub GetReady_预处理_分析图形()

        ' Selecting the whole body makes Selection.Start and End the bounds the page loop runs
        ' between.
        WFS.W0.Select()
        Dim start As Integer = WFS.oWORD.Selection.Start
        Dim SelStart As Integer = start
        Dim selend As Integer = WFS.oWORD.Selection.End

        Dim AA As Word.Range

        Dim PageIndex As Integer

        WFS.mController.SetPercent(0)
        WFS.mController.Display("分析图形...")
        WFS.mController.设置总完成量("请最小化Word以提高速度")

        Dim oShape As Word.Shape
        Dim sTmp As String
        Dim InsShpTmp As Word.InlineShape

        Dim sels As Word.Selection
        Dim ShapeRangecount As Integer
        Dim InlineShapecount As Integer
        Dim ShapeRang As Word.ShapeRange
        Dim InlineShapeRang As Word.InlineShapes
        Try
            '上句较上一更好,因为有些图片是"衬于底文"难以定位！
            sels = WFS.oWORD.Selection
            ' Collapsing to the start puts the cursor on the first page, so the first browse step
            ' yields page one's range.
            sels.Collapse(Word.WdCollapseDirection.wdCollapseStart)

            While SelStart < selend
                ' Read before browsing, so PageIndex is the page whose content AA will hold.
                PageIndex = CInt(sels.Information(Word.WdInformation.wdActiveEndPageNumber))
                If WFS.mController.Running Then
                    ' Progress is the current page over the total, e.g. page 3 of 12 gives 0.25 ×
                    ' 100 = 25.
                    WFS.mController.SetPercent(CInt(PageIndex / CInt(sels.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100))
                Else
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
                WFS.oWORD.Browser.Target = Word.WdBrowseTarget.wdBrowsePage
                ' Moves the Selection to the start of the next page, so sels.End marks where the
                ' current page's content stops.
                WFS.oWORD.Browser.Next()
                SelStart = sels.End
                ' On the last page browsing cannot advance, so the range is stretched to the
                ' document end instead of being empty.
                If SelStart = start Then SelStart = selend
                AA = WFS.W0.Range(start, SelStart)


                '图片处理
                If AA.ShapeRange.Count > 0 And VS_图形分析_显示浮动式图形分析结果 Then
                    ' A page is reported either for floating shapes or for inline shapes, never
                    ' both, because the inline check is an ElseIf.
                    ShapeRang = AA.ShapeRange
                    ShapeRangecount = ShapeRang.Count
                    Try
                        For Each oShape In ShapeRang
                            '输出一下图形的信息,先不改进了
                            Try
                                ' GroupItems is only readable on grouped shapes; when reading it
                                ' fails, the Catch below lists the shape with zero sub-items in
                                ' the unhandled colour.
                                WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形(Shape)", PageIndex.ToString, "子项:" & oShape.GroupItems.Count, "第" & PageIndex & "页,共{" & ShapeRangecount & "}图", "", 111, WFS.Col_默认颜色)
                            Catch
                                WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形(Shape)", PageIndex.ToString, "子项:0", "第" & PageIndex & "页,共{" & ShapeRangecount & "}图,包含未组合图形", "", 1, WFS.Col_未处理颜色)
                            End Try
                        Next
                    Catch
                    End Try
                ElseIf AA.InlineShapes.Count > 0 And VS_图形分析_显示嵌入式图形分析结果 Then
                    ' Runs when the page has inline shapes and either has no floating shapes or
                    ' floating results are switched off.
                    sTmp = String.Empty
                    InlineShapeRang = AA.InlineShapes
                    InlineShapecount = InlineShapeRang.Count
                    For Each InsShpTmp In InlineShapeRang

                        '双梯形中的手工记忆图形是最小的
                        If InsShpTmp.Height >= 42 Then
                            '原本想调试二级标题,提示图的高度和宽度的,发现图太大不用提示
                            WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形(InLineShape)", PageIndex.ToString, "高{" & InsShpTmp.Height & "×宽{" & InsShpTmp.Width & "}", "第" & PageIndex & "页,共{" & InlineShapecount & "}图,包含较大图形", "", 1, WFS.Col_未处理颜色)
                        Else
                            ' Inline shapes of 42 points or taller are always listed as unhandled;
                            ' smaller ones are listed only when this option is not set.
                            If Not VS_图形分析_只显示有疑问嵌入式图形分析结果 Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形(InLineShape)", PageIndex.ToString, "高{" & InsShpTmp.Height & "×宽{" & InsShpTmp.Width & "}", "第" & PageIndex & "页,共{" & InlineShapecount & "}图", "", 111, WFS.Col_默认颜色)
                            End If
                        End If
                    Next
                End If
                '开始都一样,会死循环的,如果崩溃就不再查找了！！
                If start = SelStart Then SelStart = selend
                ' The next page begins where this one ended. If browsing did not advance, SelStart
                ' was set to selend, so the last page is analysed and the loop ends.
                start = sels.End
            End While
            ' Any COM error during the walk falls to the empty Catch, which silently ends the
            ' analysis for the rest of the document.
            sels = Nothing
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Lists every run of hidden-formatted text without changing the document, one row per match
    ''' with its page and paragraph.
    ''' </summary>
    Private Sub GetReady_预处理_查找隐藏文字()
        Try
            ' Because this is the live Selection, each successful Execute selects the match, so
            ' Range, Paragraphs and Information below describe that match.
            Pri_SelectRange = WFS.oWORD.Selection


            With Pri_SelectRange
                ' Starting at the beginning of the main story lets a single forward pass cover the
                ' whole body.
                .HomeKey(Unit:=Word.WdUnits.wdStory)
                .Find.ClearFormatting()
                With .Find.Font
                    ' Hidden font is the only criterion, so matches are found by formatting alone.
                    .Hidden = TriState.True
                End With
                ' An empty search text with Format set to True makes Find match any text carrying
                ' the font criteria above.
                With .Find
                    '格式化等也会隐藏
                    'http://club.excelhome.net/thread-294368-1-1.html
                    .Text = ""
                    .Replacement.Text = ""
                    .Forward = True
                    ' wdFindStop keeps the search from wrapping to the top, which is what lets the
                    ' While loop end at the document's end.
                    .Wrap = Word.WdFindWrap.wdFindStop
                    .Format = True
                    .MatchCase = False
                    .MatchWholeWord = False
                    .MatchByte = True
                    .MatchWildcards = False
                    '自由度太大了！
                    .MatchSoundsLike = False
                    .MatchAllWordForms = False
                End With
                While .Find.Execute
                    If WFS.mController.Running Then
                        WFS.mController.SetPercent(CInt(CInt(.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100))
                    Else
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    WFS.mController.排版ListView(WFS.Cout_PB, "隐藏文字", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString,
                                                    "删除：" & .Range.Text,
                                                    "段落：" & .Paragraphs(1).Range.Text, "", 4, WFS.Col_未处理颜色)
                    Try
                        ' Collapsing the selection one character right moves it past the match, so
                        ' the next Execute searches onward; if the move fails or cannot pass the
                        ' document's last paragraph mark, searching stops.
                        Dim EndPos As Integer = .End
                        .MoveRight(Unit:=Word.WdUnits.wdCharacter, Count:=1)
                        If .Start < EndPos Then Exit While
                    Catch
                        Exit While
                    End Try
                End While
            End With
            ' Drops the held Selection so the field does not keep referring to it after the
            ' search.
            Pri_SelectRange = Nothing
        Catch ex As Exception
            MsgBox(ex.Message & vbLf & "，隐藏文字查找失败！", MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
        End Try
    End Sub
    ''' <summary>
    ''' Same search as the listing routine, but each match is written to the list and then removed
    ''' from the document.
    ''' </summary>
    Private Sub GetReady_预处理_删除隐藏文字()
        Try

            Pri_SelectRange = WFS.oWORD.Selection
            With Pri_SelectRange
                .HomeKey(Unit:=Word.WdUnits.wdStory)

                .Find.ClearFormatting()
                With .Find.Font
                    .Hidden = TriState.True
                End With
                With .Find
                    '格式化等也会隐藏
                    'http://club.excelhome.net/thread-294368-1-1.html
                    .Text = ""
                    .Replacement.Text = ""
                    .Forward = True
                    .Wrap = Word.WdFindWrap.wdFindStop
                    .Format = True
                    .MatchCase = False
                    .MatchWholeWord = False
                    .MatchByte = True
                    .MatchWildcards = False
                    '自由度太大了！
                    .MatchSoundsLike = False
                    .MatchAllWordForms = False
                End With

                While .Find.Execute
                    If WFS.mController.Running Then
                        WFS.mController.SetPercent(CInt(CInt(.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100))
                    Else
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    ' The row is written before deletion because the matched text no longer exists
                    ' afterwards.
                    WFS.mController.排版ListView(WFS.Cout_PB, "隐藏文字", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString,
                                                     .Range.Text,
                                                    "段落：" & .Paragraphs(1).Range.Text, "", 1, WFS.Col_警告颜色)
                    Try
                        ' Each match is deleted before moving on, so Execute returns False once no
                        ' hidden text is left. The document's last paragraph mark cannot be deleted,
                        ' so the loop also stops when the selection does not advance.
                        Dim StartPos As Integer = .Start
                        .Range.Text = String.Empty
                        .MoveRight(Unit:=Word.WdUnits.wdCharacter, Count:=1)
                        ' Unlike the listing routine, an equal start also stops the loop, since
                        ' after a deletion the selection normally sits past the old start.
                        If .Start <= StartPos Then Exit While
                    Catch
                        Exit While
                    End Try

                End While
            End With
            Pri_SelectRange = Nothing
        Catch ex As Exception
            MsgBox(ex.Message & vbLf & "，隐藏文字查找失败！", MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
        End Try
    End Sub
    ''' <summary>
    ''' Lists every comment in the document body; when the argument is True, each listed comment is
    ''' also deleted.
    ''' </summary>
    Private Sub GetReady_预处理_处理批注(ByVal 是否清除 As Boolean)
        Dim iCout, i As Integer
        Dim AA As Word.Comment
        Dim cnts As Word.Comments
        Try
            ' With zero comments the loop body never runs, so no division by zero occurs in the
            ' percentage.
            cnts = WFS.W0.Range.Comments
            iCout = cnts.Count
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("处理批注...共{" & iCout & "}")
            ' Copying the comments into a List first keeps the enumeration steady while Delete
            ' removes items from the live Comments collection.
            For Each AA In cnts.Cast(Of Word.Comment)().ToList()
                i = i + 1
                If WFS.mController.Running Then
                    ' For example, the 3rd of 12 comments gives 3 / 12 × 100 = 25.
                    WFS.mController.SetPercent(CInt(i / iCout * 100))
                Else
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
                Try
                    ' Selecting the comment's range lets Selection.Information report the page it
                    ' sits on.
                    AA.Range.Select()
                    If 是否清除 Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "清除批注", WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, AA.Range.Text, "", AA.Author, 111, WFS.Col_未处理颜色)
                        AA.Delete()
                    Else
                        WFS.mController.排版ListView(WFS.Cout_PB, "查找批注", WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, AA.Range.Text, "", AA.Author, 111, WFS.Col_默认颜色)
                    End If

                Catch ex As Exception
                    ' A failure on one comment is logged as a warning row, and the loop carries on
                    ' with the next comment.
                    WFS.mController.排版ListView(WFS.Cout_PB, "查找批注", WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "未知错误", "", ex.Message, 4, WFS.Col_警告颜色)
                End Try
            Next
        Catch eEx As Exception
            ' Errors outside the per-comment handler, such as reading the Comments collection, end
            ' the routine with a list row and a modal message box.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误，请重启Word", "", "发生在处理批注过程中", eEx.Message & "", "", 1, WFS.Col_警告颜色)
            MsgBox(eEx.Message & vbLf & "1.可能没有批注（Comments）,建议跳过该步骤," &
                   "请重新打开要处理的Word文档并锁定文档" & vbLf & "2.可能需要重新启动Word和软件！" &
                   vbLf & "3.如果Word被意外关闭或挂机,强烈建议将文档分成几部分单独处理,再用批量处理工具合并", MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
        End Try
    End Sub

End Class
