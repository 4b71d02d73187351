' Selects, in the Word document held by WFS.W0, the text of those bookmarks in the chosen range
' whose name prefix stands for a format that is switched on in My.Settings, and lists each match
' in the controller's result view. First it clears every everyone-editable range in the document.
' It then grants everyone-edit permission to the range of each matching non-empty bookmark.
' Finally it calls SelectAllEditableRanges, so the granted ranges become one selection, and
' removes the permissions again. Progress and cancellation go through WFS.mController, whose
' Running flag is checked once per bookmark, and marking stops once more than 200 ranges have been
' granted.
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class Tools
#Region "公式设置"
#Region "书签与格式处理"
    ''' <summary>
    ''' Uses Word's editable-range permissions as a temporary marker, because
    ''' SelectAllEditableRanges can select many separate ranges in one step. The method leaves the
    ''' matching text selected and returns nothing.
    ''' </summary>
    Private Sub 选择定义格式的书签()
        Try '选择所有指定格式的书签
            Dim s As String

            ' Cout is the bookmark count of the chosen range and is the denominator of the
            ' progress percent. If it is zero the loop body never runs, so no division by zero
            ' takes place.
            Dim Cout As Integer = WFS.C_选择区域.Rng_选择范围.Bookmarks.Count '总进度提示
            WFS.mController.Display("正在处理书签....共" & Cout)
            WFS.mController.设置总完成量("请最小化Word以提高速度")


            '开始处理工作
            Dim A0 As Word.Document = WFS.W0
            ' Moves the selection to the first paragraph before the old editable ranges are
            ' cleared, so the selection no longer points at whatever was selected before the run.
            A0.Paragraphs.First.Range.Select()
            ' Removes any everyone-editable ranges left in the document, so the final
            ' SelectAllEditableRanges picks up only the ranges granted by this run.
            A0.DeleteAllEditableRanges(Word.WdEditorType.wdEditorEveryone)

            Dim I As Integer
            ' N counts only ranges that were actually granted, not bookmarks that were merely
            ' listed. It drives the 200-range cap at the end of the loop.
            Dim N As Integer = 0
            Dim BB As Word.Bookmark


            With My.Settings
                ' Only bookmarks inside the chosen range are visited, but the editable ranges that
                ' are cleared and selected belong to the whole document A0.
                For Each BB In WFS.C_选择区域.Rng_选择范围.Bookmarks
                    I += 1
                    If WFS.mController.Running Then
                        ' I / Cout is a floating-point division, so with 12 bookmarks the third
                        ' one reports (3 / 12) * 100 = 25 percent.
                        WFS.mController.SetPercent((I / Cout) * 100)
                    Else
                        ' When the user has stopped the run, the ranges granted so far have their
                        ' permissions removed without being selected, and the method returns
                        ' without listing the remaining bookmarks.
                        WFS.mController.Completed(True)
                        A0.DeleteAllEditableRanges(Word.WdEditorType.wdEditorEveryone)
                        Exit Sub
                    End If

                    ' The prefix runs up to and including the last underscore, so "格式_上标_12" gives
                    ' "格式_上标_" and any trailing number is ignored. A name with no underscore
                    ' matches no case and ends up listed as invalid.
                    s = Left(BB.Name, InStrRev(BB.Name, "_"))
                    ' Every case follows the same pattern: check the matching setting, grant the
                    ' range if it is non-empty, then list the bookmark whether or not it was
                    ' granted.
                    Select Case s
                        Case "格式_上标_"
                            If .VS_书签与格式_上标 Then
                                ' A bookmark whose start equals its end covers no text, so there
                                ' is nothing to select. It is listed but neither granted nor
                                ' counted.
                                If BB.Range.Start < BB.Range.End Then
                                    ' Granting wdEditorEveryone adds the range to the document's
                                    ' editable ranges, which is what the final
                                    ' SelectAllEditableRanges collects.
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_下标_"
                            If .VS_书签与格式_下标 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_斜体_"
                            If .VS_书签与格式_斜体 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_加粗_"
                            If .VS_书签与格式_加粗 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_下划线_"
                            If .VS_书签与格式_下划线 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_居中对齐_"
                            If .VS_书签与格式_居中对齐 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_右对齐_"
                            ' My.Settings is the same object the With block refers to, so this
                            ' check behaves like the other cases.
                            If My.Settings.VS_书签与格式_右对齐 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        ' The Chinese-font and English-font prefixes share the single font
                        ' setting, so switching it on selects both kinds.
                        Case "格式_字体中文_"
                            If .VS_书签与格式_字体 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_字体英文_"
                            If .VS_书签与格式_字体 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_字号_"
                            If .VS_书签与格式_字号 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_大纲1_"
                            ' An outline level is taken only when outline selection is on and the
                            ' configured start value is at or below that level. With a start value
                            ' of 3, levels 1 and 2 are skipped and levels 3 through 9 are
                            ' selected. And evaluates both operands, which does not matter here
                            ' because neither has side effects.
                            If .VS_书签与格式_大纲 And .VS_书签与格式_大纲开始值 <= 1 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_大纲2_"
                            ' Same rule as level 1, with 2 as the threshold.
                            If .VS_书签与格式_大纲 And .VS_书签与格式_大纲开始值 <= 2 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_大纲3_"
                            If .VS_书签与格式_大纲 And .VS_书签与格式_大纲开始值 <= 3 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_大纲4_"
                            If .VS_书签与格式_大纲 And .VS_书签与格式_大纲开始值 <= 4 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_大纲5_"
                            If .VS_书签与格式_大纲 And .VS_书签与格式_大纲开始值 <= 5 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_大纲6_"
                            If .VS_书签与格式_大纲 And .VS_书签与格式_大纲开始值 <= 6 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_大纲7_"
                            If .VS_书签与格式_大纲 And .VS_书签与格式_大纲开始值 <= 7 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_大纲8_"
                            If .VS_书签与格式_大纲 And .VS_书签与格式_大纲开始值 <= 8 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_大纲9_"
                            If .VS_书签与格式_大纲 And .VS_书签与格式_大纲开始值 <= 9 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        Case "格式_颜色_"
                            ' One colour setting covers every bookmark with this prefix, whatever
                            ' colour the bookmark stands for.
                            If .VS_书签与格式_颜色 Then
                                If BB.Range.Start < BB.Range.End Then
                                    BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                    N += 1
                                End If
                                '结果排版
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                            End If

                        ' All fifteen highlight prefixes share one branch. The highlight filter
                        ' text then decides which colours pass.
                        Case "格式_突出显示黄色_", "格式_突出显示鲜绿_", "格式_突出显示青绿_", "格式_突出显示粉红_", "格式_突出显示蓝色_", "格式_突出显示红色_", "格式_突出显示深蓝_", "格式_突出显示青色_", "格式_突出显示绿色_", "格式_突出显示紫罗兰_", "格式_突出显示深红_", "格式_突出显示深黄_", "格式_突出显示灰色50_", "格式_突出显示灰色25_", "格式_突出显示黑色_"
                            If .VS_书签与格式_突出显示 Then
                                ' InStr returns the 1-based position of the filter text in the
                                ' full bookmark name, and any nonzero position counts as True. For
                                ' example, filter text "黄色" accepts "格式_突出显示黄色_3" but not
                                ' "格式_突出显示深黄_3".
                                If InStr(BB.Name, .VS_书签与格式_突出显示文本) Then
                                    If BB.Range.Start < BB.Range.End Then
                                        BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                        N += 1
                                    End If
                                    '结果排版
                                    WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)
                                ' The value "全部" accepts every highlight colour. It is only tested
                                ' when the name does not already contain the filter text, so each
                                ' bookmark is granted and listed at most once.
                                ElseIf .VS_书签与格式_突出显示文本 = "全部" Then
                                    If BB.Range.Start < BB.Range.End Then
                                        BB.Range.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                        N += 1
                                    End If
                                    '结果排版
                                    WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 43, WFS.Col_默认颜色)

                                End If
                            End If

                        ' Prefixes outside the known list, including names without an underscore,
                        ' are listed as invalid with the ignore colour and are never granted.
                        Case Else
                            '无效指令
                            WFS.mController.排版ListView(WFS.Cout_PB, "无效", BB.Range.Information(Word.WdInformation.wdStartOfRangeRowNumber).ToString, BB.Range.Text, BB.Name, "", 11, WFS.Col_忽略颜色)
                    End Select
                    ' The cap is checked after each bookmark, so the loop ends once the 201st
                    ' range has been granted. Later bookmarks are neither granted nor listed.
                    If N > 200 Then Exit For
                Next
            End With

            '恢复可编辑为原始状态
            A0.SelectAllEditableRanges(Word.WdEditorType.wdEditorEveryone)
            ' Selecting has to come before deleting, because once the permissions are gone there
            ' are no editable ranges left to select. Together the two calls leave the granted
            ' ranges selected and the document's permissions cleared.
            A0.DeleteAllEditableRanges(Word.WdEditorType.wdEditorEveryone)


            ' Drops the local reference to the document; the document itself stays open in Word.
            A0 = Nothing

        Catch ex As Exception
            ' Any failure during the run ends the method here with a system-modal message that
            ' adds a note saying bookmark and format processing failed.
            MsgBox(ex.Message & vbLf & "书签与格式处理失败！", vbCritical + vbSystemModal)
        End Try
    End Sub

#End Region
#End Region
End Class
