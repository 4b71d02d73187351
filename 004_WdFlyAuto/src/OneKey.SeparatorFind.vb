' Searches a Word document, or only the user's selected range, for one special character sequence,
' and for each hit either logs it or tries to remove it, writing every outcome as a row in the
' controller's list view. A single sub drives Word's Find through the shared Selection, so each
' Execute moves the selection to the next hit. Before anything is removed, the paragraph after the
' hit is compared with the hit's own section for column count, paper size, orientation and table
' membership. Removal is left to 分隔符清除判断, and Title_标识提示 and Style_前期设置字体和段落格式 mark or restyle the
' text around the hit. The run goes on only while the controller reports Running, and it ends once
' the controller stops.
Imports Microsoft.VisualBasic.Constants
Imports Background
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports System.Math
Imports WdFlySet
Imports System.Drawing


Partial Public Class OneKey
#Region "清除特殊字符"


    ''' <summary>
    ''' 特殊字符 is the Find text, for example "^b", and 提示信息 is appended to the row labels. 颜色 colours
    ''' only the rows logged in find-only mode, 清除分隔符 chooses clearing over finding, and 替换字符 is
    ''' stored as the Find replacement text.
    ''' </summary>
    Private Sub 查找或清除特殊字符(ByVal 特殊字符 As String, ByVal 提示信息 As String, ByVal 颜色 As System.Drawing.Color, ByVal 清除分隔符 As Boolean, ByVal 替换字符 As String)
        Dim T查找范围, T实际法律条文 As Microsoft.Office.Interop.Word.Range
        Dim 任务栏, 查找或清除 As String
        Try
            ' With 提示信息 "分节符" and clearing on, the operation label becomes "清除分节符" and the warning
            ' prefix becomes "未处理分节符". In find-only mode the prefix is just the hint text.
            If 清除分隔符 = True Then
                查找或清除 = "清除" & 提示信息
                任务栏 = "未处理" & 提示信息
            Else
                查找或清除 = "查找" & 提示信息
                任务栏 = "" & 提示信息
            End If
            ' Pri_SelectRange holds Word's live Selection rather than a copy. Each Execute and
            ' MoveRight below therefore moves the same selection that WFS.oWORD.Selection reads
            ' inside the loop.
            WFS.C_选择区域.Rng_开始点.Select()
            Pri_SelectRange = WFS.oWORD.Selection
            With Pri_SelectRange
                ' Without the range limit, moves to the start of the whole document, so the search
                ' does not begin at the point selected just above.
                If Not WFS.Chk_限于选定区域 Then .HomeKey(Unit:=WdUnits.wdStory)
                With .Find
                    .ClearFormatting()
                    .Text = 特殊字符
                    With .Replacement
                        .Text = 替换字符

                    End With
                    .Forward = True
                    ' The search stops at the end of the document, so hits left in place are not
                    ' found again. The loop ends when Execute finds none, when a hit leaves the selected
                    ' range, or when the controller stops running.
                    .Wrap = WdFindWrap.wdFindStop
                    .Format = False
                    .MatchCase = False
                    .MatchWholeWord = False
                    .MatchByte = True '区分半角全角
                    .MatchSoundsLike = False
                    .MatchAllWordForms = False
                    .MatchWildcards = False '是否使用通配符
                End With

                WFS.mController.Display(查找或清除)
                WFS.mController.设置总完成量("请最小化Word以提高速度")
                Do While .Find.Execute
                    Try
                        If WFS.Chk_限于选定区域 Then
                            ' The range test is applied only after a hit, so the first hit lying
                            ' beyond the chosen range ends the loop instead of being processed.
                            If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then
                                Exit Do
                            End If
                        End If
                        ' This is the paragraph that follows the one holding the hit, and the
                        ' checks below compare its section's layout with the hit's own section.
                        ' For a hit in the last paragraph, Next returns Nothing and .Range throws,
                        ' which the inner Catch logs.
                        T实际法律条文 = WFS.oWORD.Selection.Paragraphs(1).Next.Range
                        If WFS.mController.Running Then
                            ' The progress value is the page at the selection's end divided by the
                            ' total page count, so a hit on page 3 of 12 gives 25.
                            WFS.mController.SetPercent(CInt(.Information(WdInformation.wdActiveEndPageNumber)) / CInt(.Information(WdInformation.wdNumberOfPagesInDocument)) * 100)
                            ' Header or footer text is saved only when it is longer than five
                            ' characters, so shorter ones leave the previously saved value
                            ' unchanged.
                            If T实际法律条文.Sections(1).Headers(WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Characters.Count > 5 Then WFS.Str_保留页眉内容 = T实际法律条文.Sections(1).Headers(WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text
                            If T实际法律条文.Sections(1).Footers(WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Characters.Count > 5 Then WFS.Str_保留页脚内容 = T实际法律条文.Sections(1).Footers(WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text
                            ' The layout checks run in order and only the first mismatch is
                            ' logged. Any mismatch leaves the hit in place and flags it with the
                            ' warning or table colour.
                            If T实际法律条文.Sections(1).PageSetup.TextColumns.Count <> .Sections(1).PageSetup.TextColumns.Count Then
                                WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, T实际法律条文.Text, 任务栏 & "分栏不同", "", 1, WFS.Col_警告颜色)
                            ElseIf T实际法律条文.Sections(1).PageSetup.PageHeight + T实际法律条文.Sections(1).PageSetup.PageWidth <> .Sections(1).PageSetup.PageHeight + .Sections(1).PageSetup.PageWidth Then
                                WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, T实际法律条文.Text, 任务栏 & "纸张大小不同", "", 1, WFS.Col_警告颜色)
                            ElseIf T实际法律条文.Sections(1).PageSetup.PageHeight <> .Sections(1).PageSetup.PageHeight Or T实际法律条文.Sections(1).PageSetup.PageWidth <> .Sections(1).PageSetup.PageWidth Then
                                WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, T实际法律条文.Text, 任务栏 & "页面方向不同", "", 1, WFS.Col_警告颜色)
                            ElseIf CBool(T实际法律条文.Information(WdInformation.wdWithInTable)) <> CBool(.Information(WdInformation.wdWithInTable)) Then
                                WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, T实际法律条文.Text, 任务栏 & "表格前后", "", 1, WFS.Col_表格颜色)
                            Else
                                ' When this enterprise setting is on and the search text is "^b",
                                ' any next section whose primary header or footer is not linked to
                                ' the previous one is logged. Continue Do then skips to the next
                                ' hit without clearing this one.
                                If WFS.C_企业化设置.分隔符处理_不清除断开续前节的分隔符 And 特殊字符 = "^b" Then
                                    If T实际法律条文.Sections(1).Headers(WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious = False Then
                                        WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, T实际法律条文.Text, 任务栏 & "页眉不续前节", "", 1, WFS.Col_表格颜色)
                                        Continue Do
                                    ElseIf T实际法律条文.Sections(1).Footers(WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious = False Then
                                        WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, T实际法律条文.Text, 任务栏 & "页脚不续前节", "", 1, WFS.Col_表格颜色)
                                        Continue Do
                                    End If
                                End If

                                ' Outside a table, find-only mode logs the first 15 characters of
                                ' the next paragraph in the caller's colour.
                                If Not CBool(.Information(WdInformation.wdWithInTable)) Then
                                    If 清除分隔符 = True Then
                                        ' This range runs from the start of the hit's paragraph up
                                        ' to the hit itself, which is the text that precedes the
                                        ' special character on its line.
                                        T查找范围 = WFS.W0.Range(WFS.oWORD.Selection.Paragraphs(1).Range.Start, WFS.oWORD.Selection.Start)
                                        ' A prefix of at most four characters that begins with a
                                        ' character listed in Str_数字和中文符号 takes the
                                        ' empty-third-argument test. Every other prefix takes the
                                        ' vbCr test in the ElseIf.
                                        If T查找范围.Characters.Count <= 4 And InStr(WFS.KeyWords.Str_数字和中文符号, T查找范围.Characters.First.Text) > 0 Then
                                            If 分隔符清除判断(T查找范围, 特殊字符, "") Then
                                                Title_标识提示(T查找范围, 1, 0, Microsoft.Office.Interop.Word.WdColorIndex.wdGray25)
                                                ' MoveRight collapses the extended selection past
                                                ' the hit, so the next Execute searches onward from
                                                ' there.
                                                .MoveRight(Unit:=WdUnits.wdCharacter, Count:=1)
                                                WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, T查找范围.Text, "已清除", "", 111, WFS.Col_未处理颜色)
                                            Else
                                                WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, T实际法律条文.Text, 任务栏 & "合理章节,可以:手工清除", "", 1, WFS.Col_未处理颜色)
                                            End If
                                        ElseIf 分隔符清除判断(T查找范围, 特殊字符, vbCr) Then
                                            Style_前期设置字体和段落格式(WFS.oWORD.Selection.Paragraphs(1).Range, WFS.数字_5Ji)
                                            Title_标识提示(T查找范围, 0, 2, Microsoft.Office.Interop.Word.WdColorIndex.wdGray25)
                                            .MoveRight(Unit:=WdUnits.wdCharacter, Count:=1)
                                            WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, T查找范围.Text, "已清除", "", 111, WFS.Col_未处理颜色)
                                        Else
                                            WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, T实际法律条文.Text, 任务栏 & "合理章节,可以:手工清除", "", 1, WFS.Col_未处理颜色)
                                        End If
                                    Else
                                        WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, Microsoft.VisualBasic.Left(T实际法律条文.Text, 15), "", "", 111, 颜色)
                                    End If
                                Else
                                    '是表格内
                                    If 清除分隔符 And WFS.C_企业化设置.分隔符处理_表格 Then
                                        T查找范围 = WFS.W0.Range(WFS.oWORD.Selection.Paragraphs(1).Range.Start, WFS.oWORD.Selection.Start)
                                        If T查找范围.Characters.Count <= 4 And InStr(WFS.KeyWords.Str_数字和中文符号, T查找范围.Characters.First.Text) > 0 Then
                                            If 分隔符清除判断(T查找范围, 特殊字符, "") Then
                                                Title_标识提示(T查找范围, 1, 0, Microsoft.Office.Interop.Word.WdColorIndex.wdGray25)
                                                .MoveRight(Unit:=WdUnits.wdCharacter, Count:=1)
                                                WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, T查找范围.Text, "已清除,表格内", "", 111, WFS.Col_表格颜色)
                                            Else
                                                WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, T实际法律条文.Text, 任务栏 & "合理章节,可以:手工清除", "", 1, WFS.Col_未处理颜色)
                                            End If
                                        ElseIf 分隔符清除判断(T查找范围, 特殊字符, vbCr) Then
                                            Style_前期设置字体和段落格式(WFS.oWORD.Selection.Paragraphs(1).Range, WFS.数字_5Ji)
                                            Title_标识提示(T查找范围, 0, 2, Microsoft.Office.Interop.Word.WdColorIndex.wdGray25)
                                            .MoveRight(Unit:=WdUnits.wdCharacter, Count:=1)
                                            WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, T查找范围.Text, "已清除,表格内", "", 111, WFS.Col_表格颜色)
                                        Else
                                            WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, T实际法律条文.Text, 任务栏 & "合理章节,可以:手工清除", "", 1, WFS.Col_未处理颜色)
                                        End If
                                    Else
                                        ' If either flag is off, a table hit is only logged,
                                        ' labelled "表格内".
                                        WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, Microsoft.VisualBasic.Left(T实际法律条文.Text, 15), "表格内", "", 111, WFS.Col_未处理颜色)
                                    End If
                                End If
                            End If
                        Else
                            ' Once the controller stops, the run is marked complete and the sub
                            ' returns at once, skipping the reference release after the loop.
                            WFS.mController.Completed(True)
                            Exit Sub
                        End If
                    Catch ex As Exception
                        ' A failure on one hit is logged with the text from its paragraph start to
                        ' the selection end, and the loop then goes on to the next Execute.
                        T查找范围 = WFS.W0.Range(WFS.oWORD.Selection.Paragraphs(1).Range.Start, WFS.oWORD.Selection.End)
                        WFS.mController.排版ListView(WFS.Cout_PB, 查找或清除, .Information(WdInformation.wdActiveEndPageNumber).ToString, T查找范围.Text, "未处理，未知问题：" & ex.Message & "", "", 7, WFS.Col_未处理颜色)

                    End Try
                Loop
            End With
            T实际法律条文 = Nothing
            Pri_SelectRange = Nothing
        Catch ex As Exception
            ' Any error outside the per-hit Try, such as during setup or in the loop condition
            ' itself, produces a single warning row and ends the sub.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误，请重启Word", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, 特殊字符 & " 清除分隔符 失败，可能文档中不存在！", ex.Message & "", "", 1, WFS.Col_警告颜色)
        End Try
    End Sub
#End Region
End Class
