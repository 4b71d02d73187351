' Two routines search the active Word document forward from a stored start point, handle each
' match in a loop and log it to a list view. Each pass updates a progress controller. A pass stops
' when the controller stops running, or, when limited to the selection, when a match falls outside
' it. The first routine either rewrites a matched unit symbol to the exact target characters, or
' makes the last matched character superscript or subscript with a highlight. The second routine
' highlights each match pink and pastes the clipboard over it. Both routines use the shared
' Pri_SelectRange field as their search cursor.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports WdFlySet.Constants

Partial Public Class Tools
#Region "上下标处理"
    ''' <summary>
    ''' The enum argument picks the handling for each match, and the two flags set the Find
    ''' MatchCase and MatchByte options.
    ''' </summary>
    Private Sub 单个单位符号及上下标字符处理(ByVal 单个字符串 As String, ByVal 上标下标单位符号 As Enmu_上标下标单位符号, ByVal 区分大小写 As Boolean, ByVal 区分全半角 As Boolean)
        Dim Pri_Rng As Word.Range
        Dim Pri_I As Integer
        ' Find runs on the Selection, so each Execute moves the selection onto the next match, and
        ' the search starts at the stored start point.
        WFS.C_选择区域.Rng_开始点.Select()
        Pri_SelectRange = WFS.oWORD.Selection
        With Pri_SelectRange
            With .Find
                .ClearFormatting()
                .Replacement.ClearFormatting()
                .Text = 单个字符串
                .Replacement.Text = ""
                .Forward = True
                ' wdFindStop ends the loop at the end of the document instead of wrapping back to
                ' the start and matching forever.
                .Wrap = Word.WdFindWrap.wdFindStop
                .Format = False
                .MatchCase = 区分大小写
                .MatchWholeWord = False
                .MatchByte = 区分全半角
                .MatchAllWordForms = False
                .MatchSoundsLike = False
                .MatchWildcards = False
            End With
            Do While .Find.Execute
                If WFS.mController.Running = True Then
                    ' Progress is the page of the match over the total page count, so page 3 of 12
                    ' gives 3/12*100 = 25.
                    WFS.mController.SetPercent(CInt(CInt(.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100))
                    WFS.mController.设置总完成量("请最小化Word以提高速度")
                Else
                    ' When the controller is no longer running, the pass is marked complete and
                    ' the routine exits at once, leaving later matches untouched.
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
                If WFS.Chk_限于选定区域 = True Then
                    ' The search only moves forward, so once a match lies outside the chosen
                    ' range, every later match does too.
                    If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then Exit Do
                End If
                Select Case 上标下标单位符号
                    Case Enmu_上标下标单位符号.单位符号
                        Pri_Rng = WFS.oWORD.Selection.Range
                        With Pri_Rng
                            ' A case- or width-insensitive search can match text that differs from
                            ' the target, and only such matches are logged and rewritten.
                            If StrComp(.Text, 单个字符串) <> 0 Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "单位符号{" & 单个字符串 & "}", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Pri_Rng.Text, 单个字符串, "", 32, WFS.Col_默认颜色)
                                For Pri_I = 1 To .Characters.Count
                                    With .Characters.Item(Pri_I)
                                        ' Only the characters that differ from the target are
                                        ' changed, and each one gets a red highlight so it can be
                                        ' checked.
                                        If StrComp(.Text, 单个字符串.Chars(Pri_I - 1)) <> 0 Then
                                            ' Small caps or all caps would make the new character
                                            ' display differently from the target, so both are
                                            ' cleared.
                                            If .Font.SmallCaps = True Then .Font.SmallCaps = False
                                            If .Font.AllCaps = True Then .Font.AllCaps = False
                                            .HighlightColorIndex = 3
                                            .Text = 单个字符串.Chars(Pri_I - 1)
                                        End If
                                    End With
                                Next
                                ' Selecting the range and moving right one character collapses the
                                ' selection after the match, so the next Execute continues past
                                ' it.
                                .Select()
                                WFS.oWORD.Selection.MoveRight(Word.WdUnits.wdCharacter, 1)
                            End If
                        End With
                    Case Enmu_上标下标单位符号.上标处理
                        ' This range runs from the start of the paragraph to the end of the match
                        ' and gives the log its context text.
                        Pri_Rng = WFS.W0.Range(CInt(.Paragraphs(1).Range.Start), CInt(.End))
                        WFS.mController.排版ListView(WFS.Cout_PB, "上标{" & 单个字符串 & "}", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Pri_Rng.Text, 单个字符串, "", 37, WFS.Col_表格颜色)
                        With Pri_Rng
                            ' Only the last character of the match is raised, so for a target like
                            ' m2 only the 2 becomes superscript.
                            .SetRange(.End - 1, .End)
                            .Font.Superscript = True
                            .HighlightColorIndex = Word.WdColorIndex.wdBrightGreen
                        End With
                    Case Enmu_上标下标单位符号.下标处理
                        Pri_Rng = WFS.W0.Range(CInt(.Paragraphs(1).Range.Start), CInt(.End))
                        WFS.mController.排版ListView(WFS.Cout_PB, "下标{" & 单个字符串 & "}", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Pri_Rng.Text, 单个字符串, "", 38, WFS.Col_重要颜色)
                        With Pri_Rng
                            .SetRange(.End - 1, .End)
                            .Font.Subscript = True
                            .HighlightColorIndex = Word.WdColorIndex.wdRed
                        End With
                End Select
            Loop
            Pri_SelectRange = Nothing
            Pri_Rng = Nothing
        End With
    End Sub
    Private Sub 子函数_专用文件上下标字符处理(ByVal 目标字符串 As String)
        Dim Pri_Rng As Word.Range
        WFS.C_选择区域.Rng_开始点.Select()
        Pri_SelectRange = WFS.oWORD.Selection
        With Pri_SelectRange
            .Find.ClearFormatting()
            .Find.Replacement.ClearFormatting()
            .Find.Replacement.Highlight = -1
            With .Find
                .Text = 目标字符串
                .Replacement.Text = ""
                .Forward = True
                .Wrap = Word.WdFindWrap.wdFindStop
                .Format = False
                .MatchCase = My.Settings.VS_上下标设置_区分大小写比对文件
                .MatchWholeWord = False
                .MatchByte = My.Settings.VS_上下标设置_区分全半角比对文件
                .MatchWildcards = False
                .MatchSoundsLike = False
                .MatchAllWordForms = False
            End With
            Do While .Find.Execute
                If WFS.mController.Running = True Then
                    WFS.mController.SetPercent(CInt(CInt(.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100))
                    WFS.mController.设置总完成量("请最小化Word以提高速度")
                    ' Pri_Rng is set only while the controller runs, and the log line below reads
                    ' its text.
                    Pri_Rng = WFS.W0.Range(CInt(.Paragraphs(1).Range.Start), CInt(.End))
                Else
                    ' Clearing the Find text on cancel keeps the search string from carrying over
                    ' to later Find use.
                    .Find.ClearFormatting()
                    .Find.text = ""
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
                If WFS.Chk_限于选定区域 = True Then
                    If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then Exit Do
                End If
                WFS.mController.排版ListView(WFS.Cout_PB, "比对上下标", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Pri_Rng.Text, 目标字符串, "", 37, WFS.Col_表格颜色)
                .Range.HighlightColorIndex = Word.WdColorIndex.wdPink
                ' The pasted clipboard content replaces the highlighted match and takes on the
                ' surrounding formatting.
                .PasteAndFormat(Word.WdRecoveryType.wdFormatSurroundingFormattingWithEmphasis)
            Loop
            Pri_SelectRange = Nothing
            Pri_Rng = Nothing
        End With
    End Sub
#End Region
End Class
