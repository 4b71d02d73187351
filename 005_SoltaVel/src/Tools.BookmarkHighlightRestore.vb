' Moves formatting between Word ranges and named bookmarks in both directions. The function tags a
' range that carries a recognised highlight colour with a bookmark named by a colour prefix plus a
' caller-supplied counter, and logs it. The sub walks the bookmarks inside the stored selection
' range, cuts each name back to its prefix and re-applies the formatting that prefix stands for,
' when the matching user setting is on. Both report each handled item through
' WFS.mController.排版ListView. The highlight prefixes and colour indices used by the function are
' the same ones the sub's highlight cases match, so bookmarks it creates can be turned back into
' highlighting.
Imports System.Drawing
Imports Microsoft.Office.Interop
Partial Public Class Tools
    '=================================================================
    ' 说明：突出显示定义书签，恢复格式
    '=================================================================
    Private Function 子函数_突出显示定义书签(lsRange As Word.Range, Count As Integer) As Boolean
        ' Returns True after adding and logging a bookmark, or False, with nothing added, when the
        ' range's highlight index is not one of the listed values. BookmarkName is left unassigned
        ' only on the Case Else path, which returns before the name is used.
        Dim BookmarkName As String
        ' Black is the default because the index 1 case assigns no colour, so that entry is logged
        ' in black.
        Dim 颜色 As Color = Color.Black
        ' The index is read once for the whole range. Any value not listed, such as 0 for no
        ' highlight, goes to Case Else.
        Select Case lsRange.HighlightColorIndex
            ' Example: index 7 with Count 3 gives the bookmark name "格式_突出显示黄色_3" and a yellow
            ' list entry.
            Case = 7 '黄色
                BookmarkName = "格式_突出显示黄色_"
                颜色 = Color.Yellow
            Case = 4 '鲜绿
                BookmarkName = "格式_突出显示鲜绿_"
                颜色 = Color.LimeGreen
            Case = 3 '青绿
                BookmarkName = "格式_突出显示青绿_"
                颜色 = Color.Turquoise

            Case = 5 '粉红
                BookmarkName = "格式_突出显示粉红_"
                颜色 = Color.Fuchsia
            Case = 2 '蓝色
                BookmarkName = "格式_突出显示蓝色_"
                颜色 = Color.Blue
            Case = 6 '红色
                BookmarkName = "格式_突出显示红色_"
                颜色 = Color.Red
            Case = 9 '深蓝
                BookmarkName = "格式_突出显示深蓝_"
                颜色 = Color.DarkBlue
            Case = 10 '青色
                BookmarkName = "格式_突出显示青色_"
                颜色 = Color.Teal
            Case = 11 '绿色
                BookmarkName = "格式_突出显示绿色_"
                颜色 = Color.Green
            Case = 12 '紫罗兰
                BookmarkName = "格式_突出显示紫罗兰_"
                颜色 = Color.Violet
            Case = 13 '深红
                BookmarkName = "格式_突出显示深红_"
                颜色 = Color.DarkRed
            ' Index 14 is logged here as Orange, while the restore case for this prefix logs
            ' DarkOrange, so the two directions show different list colours.
            Case = 14 '深黄
                BookmarkName = "格式_突出显示深黄_"
                颜色 = Color.Orange
            ' Index 16 maps to the 25% grey prefix and index 15 to the 50% grey prefix. The
            ' restore cases use the same pairing, so both places must change together.
            Case = 16 '灰色25%
                BookmarkName = "格式_突出显示灰色25_"
                颜色 = Color.LightGray
            Case = 15 '灰色50%
                BookmarkName = "格式_突出显示灰色50_"
                颜色 = Color.DarkGray
            Case = 1 '黑色


                ' No colour is set here, so the Black default from the declaration is what gets
                ' passed to the list.
                BookmarkName = "格式_突出显示黑色_"
            Case Else
                Return False
        End Select
        ' The counter is appended after the trailing underscore so that different Count values
        ' give different bookmark names. The restore sub strips everything after the last
        ' underscore to recover the prefix.
        WFS.W0.Bookmarks.Add(BookmarkName & Count.ToString, lsRange)
        ' Logs the page number at the end of the range, the range text, the full bookmark name,
        ' the value 43 and the chosen colour.
        WFS.mController.排版ListView(WFS.Cout_PB, "格式→书签", lsRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, lsRange.Text, BookmarkName & Count.ToString, "", 43, 颜色)
        Return True
    End Function

    ''' <summary>
    ''' Reapplies formatting from bookmark names. Each name is reduced to the text up to and
    ''' including its last underscore, and that prefix selects a formatting action. An action runs
    ''' only when its My.Settings switch is True. Progress is reported per bookmark, and the loop
    ''' stops early if the controller is no longer running.
    ''' </summary>
    Private Sub 定义书签恢复格式()
        Dim ii As Integer, Mj As Word.Bookmark
        Dim C_TotalCount As Integer
        Try

            ' The count is taken once before the loop and used as the progress denominator. With
            ' zero bookmarks the loop body never runs, so there is no division by zero.
            C_TotalCount = WFS.C_选择区域.Rng_选择范围.Bookmarks.Count


            ii = 0
            WFS.mController.Display("正在处理书签....共" & C_TotalCount)
            WFS.mController.设置总完成量("请最小化Word以提高速度")

            With WFS.W0
                ' Only bookmarks within WFS.C_选择区域.Rng_选择范围 are visited. The loop changes their
                ' formatting but does not add or delete bookmarks.
                For Each Mj In WFS.C_选择区域.Rng_选择范围.Bookmarks
                    ii = ii + 1
                    ' Cancellation is checked before each bookmark. Bookmarks already handled keep
                    ' their new formatting, and Completed(True) is called only on this early exit,
                    ' not when the loop ends normally.
                    If WFS.mController.Running Then
                        ' Example: the 3rd of 12 bookmarks gives (3 / 12) * 100 = 25.
                        WFS.mController.SetPercent((ii / C_TotalCount) * 100)
                    Else
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    ' InStrRev finds the last underscore and Left keeps everything up to it.
                    ' "格式_大纲2_5" becomes "格式_大纲2_", and a name that already ends in "_" is kept
                    ' whole. A name with no underscore gives 0 and an empty prefix, which lands in
                    ' Case Else.
                    Dim S As String = Left(Mj.Name, InStrRev(Mj.Name, "_"))
                    ' Prefixes must match exactly. When a case matches but its setting is off, the
                    ' bookmark is neither formatted nor logged, not even as invalid.
                    Select Case S
                        Case "格式_上标_"
                            If My.Settings.VS_书签与格式_上标 Then
                                Mj.Range.Font.Superscript = True
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If



                        Case "格式_下标_"
                            If My.Settings.VS_书签与格式_下标 Then
                                Mj.Range.Font.Subscript = True
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If
                        Case "格式_斜体_"
                            If My.Settings.VS_书签与格式_斜体 Then
                                Mj.Range.Font.Italic = True
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If
                        Case "格式_加粗_"
                            If My.Settings.VS_书签与格式_加粗 Then
                                Mj.Range.Font.Bold = True
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If
                        Case "格式_下划线_"
                            If My.Settings.VS_书签与格式_下划线 Then
                                Mj.Range.Font.Underline = Word.WdUnderline.wdUnderlineSingle
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If

                        Case "格式_居中对齐_"
                            If My.Settings.VS_书签与格式_居中对齐 Then
                                ' 1 is Word's centred paragraph alignment. Assigning through
                                ' Paragraphs applies it to every paragraph the bookmark touches,
                                ' not just the bookmarked characters.
                                Mj.Range.Paragraphs.Alignment = 1
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If
                        Case "格式_右对齐_"
                            If My.Settings.VS_书签与格式_右对齐 Then
                                ' 2 is Word's right paragraph alignment, applied to every
                                ' paragraph the bookmark touches.
                                Mj.Range.Paragraphs.Alignment = 2
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If
                        ' The East Asian and ASCII font cases share one switch and one font name
                        ' setting. Each bookmark changes only its own script's font.
                        Case "格式_字体中文_"
                            If My.Settings.VS_书签与格式_字体 Then
                                ' NameFarEast sets the font Word uses for East Asian characters in
                                ' the range.
                                Mj.Range.Font.NameFarEast = My.Settings.VS_书签与格式_字体值
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If
                        Case "格式_字体英文_"
                            If My.Settings.VS_书签与格式_字体 Then
                                ' NameAscii sets the font Word uses for Latin characters in the
                                ' range.
                                Mj.Range.Font.NameAscii = My.Settings.VS_书签与格式_字体值
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If

                        Case "格式_字号_"
                            If My.Settings.VS_书签与格式_字号 Then
                                ' Every "格式_字号_" bookmark gets the same size from the settings,
                                ' whatever size it had when tagged.
                                Mj.Range.Font.Size = My.Settings.VS_书签与格式_字号值
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If

                        Case "格式_大纲1_"
                            If My.Settings.VS_书签与格式_大纲 Then
                                ' The nine outline cases share one switch. Each sets OutlineLevel
                                ' to the digit in its prefix, from 1 to 9, on every paragraph the
                                ' bookmark touches.
                                Mj.Range.Paragraphs.OutlineLevel = 1
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If

                        Case "格式_大纲2_"
                            If My.Settings.VS_书签与格式_大纲 Then
                                Mj.Range.Paragraphs.OutlineLevel = 2
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If

                        Case "格式_大纲3_"
                            If My.Settings.VS_书签与格式_大纲 Then
                                Mj.Range.Paragraphs.OutlineLevel = 3
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If

                        Case "格式_大纲4_"
                            If My.Settings.VS_书签与格式_大纲 Then
                                Mj.Range.Paragraphs.OutlineLevel = 4
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If
                        Case "格式_大纲5_"
                            If My.Settings.VS_书签与格式_大纲 Then
                                Mj.Range.Paragraphs.OutlineLevel = 5
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If
                        Case "格式_大纲6_"
                            If My.Settings.VS_书签与格式_大纲 Then
                                Mj.Range.Paragraphs.OutlineLevel = 6
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If

                        Case "格式_大纲7_"
                            If My.Settings.VS_书签与格式_大纲 Then
                                Mj.Range.Paragraphs.OutlineLevel = 7
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If
                        Case "格式_大纲8_"
                            If My.Settings.VS_书签与格式_大纲 Then
                                Mj.Range.Paragraphs.OutlineLevel = 8
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If
                        Case "格式_大纲9_"
                            If My.Settings.VS_书签与格式_大纲 Then
                                Mj.Range.Paragraphs.OutlineLevel = 9
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, WFS.Col_表格颜色)
                            End If





                        Case "格式_颜色_"
                            If My.Settings.VS_书签与格式_颜色 Then
                                ' VB's RGB packs the value as red + green*256 + blue*65536, the
                                ' integer form Word's Font.Color uses. Pure red (255, 0, 0) gives
                                ' 255.
                                Mj.Range.Font.Color = RGB(My.Settings.VS_书签与格式_颜色值.R, My.Settings.VS_书签与格式_颜色值.G, My.Settings.VS_书签与格式_颜色值.B)

                                ' This entry is logged in the configured font colour rather than
                                ' the shared table colour used by the other formatting cases.
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, My.Settings.VS_书签与格式_颜色值)
                            End If
                        ' The highlight cases share one switch. Each writes back the colour index
                        ' that the highlight function maps to the same prefix.
                        Case "格式_突出显示黄色_"
                            If My.Settings.VS_书签与格式_突出显示 Then
                                ' 7 is the index the highlight function reads as yellow.
                                Mj.Range.HighlightColorIndex = 7
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, Color.Yellow)
                            End If
                        Case "格式_突出显示鲜绿_"
                            If My.Settings.VS_书签与格式_突出显示 Then
                                ' 4 matches the bright-green prefix in the highlight function.
                                Mj.Range.HighlightColorIndex = 4
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, Color.LimeGreen)
                            End If
                        Case "格式_突出显示青绿_"
                            If My.Settings.VS_书签与格式_突出显示 Then
                                ' 3 matches the turquoise prefix in the highlight function.
                                Mj.Range.HighlightColorIndex = 3
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, Color.Turquoise)
                            End If


                        Case "格式_突出显示粉红_"
                            If My.Settings.VS_书签与格式_突出显示 Then
                                ' 5 matches the pink prefix, logged in Fuchsia in both directions.
                                Mj.Range.HighlightColorIndex = 5
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, Color.Fuchsia)
                            End If
                        Case "格式_突出显示蓝色_"
                            If My.Settings.VS_书签与格式_突出显示 Then
                                ' 2 matches the blue prefix in the highlight function.
                                Mj.Range.HighlightColorIndex = 2
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, Color.Blue)
                            End If
                        Case "格式_突出显示红色_"
                            If My.Settings.VS_书签与格式_突出显示 Then
                                ' 6 matches the red prefix in the highlight function.
                                Mj.Range.HighlightColorIndex = 6
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, Color.Red)
                            End If
                        Case "格式_突出显示深蓝_"
                            If My.Settings.VS_书签与格式_突出显示 Then
                                ' 9 matches the dark-blue prefix in the highlight function.
                                Mj.Range.HighlightColorIndex = 9
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, Color.DarkBlue)
                            End If
                        Case "格式_突出显示青色_"
                            If My.Settings.VS_书签与格式_突出显示 Then
                                ' 10 matches the teal prefix in the highlight function.
                                Mj.Range.HighlightColorIndex = 10
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, Color.Teal)
                            End If
                        Case "格式_突出显示绿色_"
                            If My.Settings.VS_书签与格式_突出显示 Then
                                ' 11 matches the green prefix in the highlight function.
                                Mj.Range.HighlightColorIndex = 11
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, Color.Green)
                            End If
                        Case "格式_突出显示紫罗兰_"
                            If My.Settings.VS_书签与格式_突出显示 Then
                                ' 12 matches the violet prefix in the highlight function.
                                Mj.Range.HighlightColorIndex = 12
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, Color.Violet)
                            End If
                        Case "格式_突出显示深红_"
                            If My.Settings.VS_书签与格式_突出显示 Then
                                ' 13 matches the dark-red prefix in the highlight function.
                                Mj.Range.HighlightColorIndex = 13
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, Color.DarkRed)
                            End If
                        Case "格式_突出显示深黄_"
                            If My.Settings.VS_书签与格式_突出显示 Then
                                ' 14 matches the prefix the highlight function logs as Orange;
                                ' here it is logged as DarkOrange.
                                Mj.Range.HighlightColorIndex = 14
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, Color.DarkOrange)
                            End If
                        Case "格式_突出显示灰色25_"
                            If My.Settings.VS_书签与格式_突出显示 Then
                                ' Index 16 goes with the 25% grey prefix, the same pairing as in
                                ' the highlight function.
                                Mj.Range.HighlightColorIndex = 16
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, Color.LightGray)
                            End If
                        Case "格式_突出显示灰色50_"
                            If My.Settings.VS_书签与格式_突出显示 Then
                                ' Index 15 goes with the 50% grey prefix, the same pairing as in
                                ' the highlight function.
                                Mj.Range.HighlightColorIndex = 15
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, Color.DarkGray)
                            End If
                        Case "格式_突出显示黑色_"
                            If My.Settings.VS_书签与格式_突出显示 Then
                                ' 1 matches the black prefix, the one case where the highlight
                                ' function logs its default colour.
                                Mj.Range.HighlightColorIndex = 1
                                WFS.mController.排版ListView(WFS.Cout_PB, "书签→格式", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 43, Color.Black)
                            End If
                        Case Else
                            ' Any unrecognised prefix, including bookmarks this tool did not
                            ' create, is logged as "无效" with 11 and the ignore colour. The
                            ' bookmark's range is left unchanged.
                            WFS.mController.排版ListView(WFS.Cout_PB, "无效", Mj.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Mj.Range.Text, Mj.Name, "", 11, WFS.Col_忽略颜色)
                    End Select
                Next
            End With
        Catch ex As Exception
            ' Any exception, such as one raised by a Word call on a bookmark, ends the whole pass.
            ' Bookmarks processed before it keep their new formatting, and the message is shown in
            ' a system-modal critical box.
            MsgBox(ex.Message & vbLf & "书签与格式处理失败！", vbSystemModal + vbCritical)
        End Try

    End Sub

End Class
