' Scans the active Word document for repeated paragraphs and for runs of repeated punctuation,
' listing each hit in the controller's list views and marking it pink. The entry routine first
' sets up the progress display, then runs each check only if its flag is on in the enterprise
' settings.
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Excel

Imports System.Drawing




Imports System.Windows.Forms

Imports Autodesk
Imports Autodesk.AutoCAD

Imports LaMarvin.Windows.Forms


Partial Public Class Tools

    '本类是纠错工具

    '************************************************
    '选择范围:应用于 设置只排选择范围、设置不排选择范围
    '************************************************

    Private Sub Tools_纠错工具_检查重复段落或字符()
        WFS.mController.设置总完成量("请最小化Word以提高速度")
        WFS.mController.Display("检查重复段落或字符...")
        With WFS
            If .C_企业化设置.纠错报告_重复段落 Then
                子函数_检查重复段落()
            End If
            ' The configured punctuation becomes a wildcard character class repeated two or more
            ' times; for example, content "，。" gives "[，。]{2,}", which matches "，，" or "。，。".
            If .C_企业化设置.纠错报告_重复标点 Then
                子函数_检查重复标点("[" & WFS.C_企业化设置.纠错报告_重复标点内容 & "]{2,}", "重复标点")
            End If
        End With
    End Sub

    Private Sub 子函数_检查重复标点(ByVal findStr As String, ByVal 提示信息 As String)
        Dim Rng As Word.Range
        Try
            Pri_SelectRange = WFS.oWORD.Selection
            With Pri_SelectRange
                ' Pri_SelectRange is the Selection itself, so selecting the start point moves the
                ' search origin there.
                WFS.C_选择区域.Rng_开始点.Select()
                With .Find
                    .ClearFormatting()
                    .Replacement.ClearFormatting()
                    .Text = findStr
                    .Replacement.Text = ""
                    .Forward = True
                    ' Stopping at the document end, rather than wrapping, is what lets the loop
                    ' finish.
                    .Wrap = Word.WdFindWrap.wdFindStop
                    .Format = False
                    .MatchCase = False
                    .MatchWholeWord = False
                    .MatchByte = False
                    .MatchAllWordForms = False
                    .MatchSoundsLike = False
                    .MatchWildcards = True
                End With
                ' Each successful Execute moves the Selection onto the next match, so .Text and
                ' .Information below describe that hit.
                Do While .Find.Execute
                    If WFS.mController.Running Then
                        ' Progress is the page of the match end over the total page count; page 3
                        ' of 12 gives 25 percent.
                        WFS.mController.SetPercent(CInt(CInt(.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100))
                    Else
                        ' A stopped controller ends the run here.
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If

                    Rng = .Paragraphs(1).Range

                    ' Matches come in document order from the start point, so the first one
                    ' outside the chosen range ends the search.
                    If WFS.Chk_限于选定区域 Then
                        If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then
                            Exit Do
                        End If
                    End If

                    If Not CBool(.Information(Word.WdInformation.wdWithInTable)) Then
                        WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(Rng.Text, vbTab, " "), 15), .text, "", 4, VS_批量替换_颜色)
                        If WFS.Chk_生成纠错报告 Then
                            WFS.mController.段落ListView(WFS.Cout_Par, 提示信息, .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(Rng.Text, vbTab, " "), 15), .Text, "4", VS_批量替换_颜色)
                        End If
                        标识提示(.Range, 2, 0, Word.WdColorIndex.wdPink)
                    Else
                        ' For a table cell, the paragraph's last character is dropped before
                        ' taking the first 15 characters as the preview. The hit is tagged "(表格内)"
                        ' and given code 111 with the table colour.
                        WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(Mid(Rng.Text, 1, Rng.Text.Length - 1), vbTab, " "), 15), .text & "(表格内)", "", 111, WFS.Col_表格颜色)
                        If WFS.Chk_生成纠错报告 Then
                            WFS.mController.段落ListView(WFS.Cout_Par, 提示信息, .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(Mid(Rng.Text, 1, Rng.Text.Length - 1), vbTab, " "), 15), .Text & "(表格内)", "111", WFS.Col_表格颜色)
                        End If
                        标识提示(.Range, 2, 0, Word.WdColorIndex.wdPink)
                    End If

                    Rng.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
                Loop
            End With
            Pri_SelectRange = Nothing
        Catch ex As Exception
            ' Any error during the search shows a modal message and ends this check.
            MsgBox(ex.Message & vbLf & "，检查重复段落或字符失败,请联系程序开发者！", MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
        End Try
    End Sub

End Class
