' Highlights the text in the active Word document that has one font format: superscript,
' subscript, italic, single underline or bold. The prompt string passed in picks the format, and
' each result is reported to the controller's list view. The selection is moved to the document
' start, and a formatting-only Find is built. Then either one replace-all pass runs with a single
' summary row, or a find loop highlights and logs each match with its page and text. Afterwards
' the undo list is cleared.
Imports Microsoft.Office.Interop
Imports WdFlySet

Partial Public Class OneKey

#Region "选择性排版"

#Region "格式设置"

    
    ''' <summary>
    ''' The prompt must be one of the listed strings. It picks the format, is shown to the
    ''' controller and is written into every list row.
    ''' </summary>
    Private Sub Auto_颜色工具_突出显示字体(ByVal 提示信息 As String)
        Dim ColorTYPE As Color
        Dim RG As Word.Range, Counter As Integer

        Try
            WFS.mController.Display(提示信息)

            Pri_SelectRange = WFS.oWORD.Selection 'set

            With Pri_SelectRange
                .HomeKey(Unit:=Word.WdUnits.wdStory) '转到文档开头

                .Find.ClearFormatting()
                .Find.Replacement.ClearFormatting()

                Select Case 提示信息 '设置查找条件
                    Case "{突出显示上标}", "保存上标"
                        ' Each case sets the application-wide default highlight colour. Both
                        ' branches below use it: replace-all through Replacement.Highlight, and
                        ' the loop by copying it.
                        WFS.oWORD.Options.DefaultHighlightColorIndex = Word.WdColorIndex.wdBrightGreen
                        ColorTYPE = WFS.Col_上标颜色
                        .Find.Font.Superscript = Microsoft.VisualBasic.TriState.True
                    Case "{突出显示下标}", "保存下标"
                        WFS.oWORD.Options.DefaultHighlightColorIndex = Word.WdColorIndex.wdRed
                        ColorTYPE = WFS.Col_下标颜色
                        .Find.Font.Subscript = Microsoft.VisualBasic.TriState.True
                    Case "{突出显示斜体}", "保存斜体"
                        WFS.oWORD.Options.DefaultHighlightColorIndex = Word.WdColorIndex.wdYellow
                        ColorTYPE = WFS.Col_斜体颜色
                        .Find.Font.Italic = Microsoft.VisualBasic.TriState.True
                    Case "{突出显示下划线}", "保存下划线"
                        WFS.oWORD.Options.DefaultHighlightColorIndex = Word.WdColorIndex.wdDarkYellow
                        ColorTYPE = WFS.Col_下划线颜色
                        .Find.Font.Underline = Word.WdUnderline.wdUnderlineSingle
                    Case "{突出显示加粗}", "保存加粗"
                        WFS.oWORD.Options.DefaultHighlightColorIndex = Word.WdColorIndex.wdGreen
                        ColorTYPE = WFS.Col_加粗颜色
                        .Find.Font.Bold = Microsoft.VisualBasic.TriState.True
                End Select
                .Find.Replacement.Highlight = Microsoft.VisualBasic.TriState.True
                With .Find
                    ' Empty search text with Format set to True matches purely on the font
                    ' criterion chosen above.
                    .Text = ""
                    .Replacement.Text = ""
                    .Forward = True '向文档尾搜索
                    ' Stopping at the end of the document without wrapping is what lets the Do
                    ' While loop end.
                    .Wrap = Word.WdFindWrap.wdFindStop
                    .Format = True '格式
                    .MatchCase = False
                    .MatchWholeWord = False
                    .MatchByte = True
                    .MatchWildcards = False
                    .MatchSoundsLike = False
                    .MatchAllWordForms = False
                End With

                If WFS.Chk_Word2007以上版本 = True Then
                    ' One call highlights every match, so the list row that follows has no page or
                    ' text.
                    .Find.Execute(Replace:=Word.WdReplace.wdReplaceAll)
                    .Find.ClearFormatting()
                    If WFS.Chk_表格列表显示信息 = False Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "格式设置", "", 提示信息, "", "", 19, ColorTYPE)
                    Else
                        WFS.mController.表格ListView(WFS.Cout_PB, "格式设置", "", "", 提示信息, "√", 0, ColorTYPE)
                    End If
                Else
                    Counter = 0
                    Do While .Find.Execute
                        ' Running goes False when the user stops the job. Completed(True) is
                        ' signalled and the loop ends early.
                        If WFS.mController.Running = False Then
                            WFS.mController.Completed(True)
                            Exit Do
                        End If
                        ' Counter keeps the end of the previous match. If the new match ends at
                        ' the same position, for example 120 and 120, the selection steps one
                        ' character right so the search can move on.
                        If Counter = .Range.End Then .MoveRight(Unit:=Word.WdUnits.wdCharacter, Count:=1)
                        RG = .Range
                        Counter = RG.End
                        RG.HighlightColorIndex = WFS.oWORD.Options.DefaultHighlightColorIndex
                        If WFS.Chk_表格列表显示信息 = False Then
                            ' The page shown is the page where the match ends.
                            WFS.mController.排版ListView(WFS.Cout_PB, "格式设置", RG.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, 提示信息, RG.Text, "", 19, ColorTYPE)
                        Else
                            WFS.mController.表格ListView(WFS.Cout_PB, "格式设置", RG.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "", 提示信息, "√" & RG.Text, 0, ColorTYPE) '当前排版颜色
                        End If
                    Loop
                End If
            End With
            ' Clearing the undo list means the highlights cannot be undone.
            WFS.W0.UndoClear() '清空按钮，回退列表
            Pri_SelectRange = Nothing
        Catch ex As Exception
            MsgBox(ex.Message & vbLf & 提示信息 & "失败！", vbCritical + Microsoft.VisualBasic.MsgBoxStyle.SystemModal + Microsoft.VisualBasic.MsgBoxStyle.Question)
        End Try
    End Sub

#End Region

#End Region
End Class
