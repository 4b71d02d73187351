' Pre-processing passes over the open Word document that report what they find as rows in the
' controller's list view, with progress shown on its bar. One pass removes characters that sit
' just before paragraph marks, using a wildcard Find loop. Another lists automatic numbering, a
' third turns all numbering into plain text, and a fourth lists the fields in the chosen range.
' The loops that walk items check mController.Running before each one and call Completed(True) and
' leave when it is False. All of them share WFS for the document, the selection range, the option
' flags and the row colors.
Imports WdFlySet.ClsSet
Imports Microsoft.Office.Interop.Word
Imports WdFlySet
Imports System.Math

Partial Public Class Getready

    ''' <summary>
    ''' When True, GetReady_预处理_查找域 gives each field it finds a gray 25% highlight; that method is
    ''' the only place it is read.
    ''' </summary>
    Private VS_突出显示查找到的域 As Boolean

    ''' <summary>
    ''' Removes the run of characters from 尾部空格字符 that sits right before each paragraph mark,
    ''' reports each paragraph it changed, and does tables cell by cell only when 清除空格_表格 is set.
    ''' The same string is used as a wildcard character class and for InStr tests, so both must
    ''' accept its characters.
    ''' </summary>
    Private Sub bak子程序_清空段尾空格(ByVal 尾部空格字符 As String)
        Dim eachParagraph As Paragraph
        Dim I As Integer, J As Integer
        Dim AscCode As Integer
        Dim WDR As Range
        Dim Char_Chr As String
        Dim LngAsc As String

        Try
            WFS.mController.SetPercent(0)

            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("清段尾特殊字符1/3...")
            ' Placing the cursor at the start point makes the forward Find below begin there.
            WFS.C_选择区域.Rng_开始点.Select()

            Pri_SelectRange = WFS.oWORD.Selection
            With Pri_SelectRange
                .Find.ClearFormatting()
                With .Find
                    ' Matches one listed character followed by a paragraph mark; the loop below
                    ' then removes the whole run. For example, with a space in the set, "text   ¶"
                    ' matches on its last space.
                    .text = "[" & 尾部空格字符 & "]" & vbCr
                    .Forward = True
                    ' The search stops at the document end; in selection mode the InRange check
                    ' below stops it outside the range.
                    .Wrap = Microsoft.Office.Interop.Word.WdFindWrap.wdFindStop
                    .Format = False
                    .MatchCase = False
                    .MatchWholeWord = False
                    .MatchAllWordForms = False
                    .MatchSoundsLike = False
                    .MatchWildcards = True
                End With
                ' Each successful Execute moves the Selection, which is also Pri_SelectRange, onto
                ' the next match; the loop ends when none is left.
                While (.Find.Execute())
                    Try
                        If WFS.mController.Running Then
                            ' Progress is based on pages, e.g. a match on page 3 of 12 gives
                            ' 3/12*100 = 25.
                            WFS.mController.SetPercent(CInt(CInt(.Information(WdInformation.wdActiveEndPageNumber)) / CInt(.Information(WdInformation.wdNumberOfPagesInDocument)) * 100))
                        Else
                            ' Clearing the Find text on cancel keeps later Find calls from
                            ' inheriting the pattern.
                            .Find.ClearFormatting()
                            .Find.text = ""
                            WFS.mController.Completed(True)
                            Exit Sub
                        End If
                        If WFS.Chk_限于选定区域 Then
                            ' The search only moves forward, so the first match outside the
                            ' selected range means all later ones are outside too.
                            If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then Exit While
                        End If
                        WDR = .Paragraphs(1).Range
                        I = 0 : LngAsc = String.Empty

                        If Not CBool(.Information(WdInformation.wdWithInTable)) Then
                            ' Starts at Count-1 to skip the paragraph mark and walks backward, so
                            ' deleting character J leaves lower indexes valid. For "ab  ¶" with a
                            ' space in the set, J=4 and J=3 are removed, J=2 is "b" and ends the
                            ' loop: I=2, LngAsc="32;32".
                            For J = WDR.Characters.Count - 1 To 1 Step -1
                                Char_Chr = WDR.Characters(J).Text
                                AscCode = Asc(Char_Chr)
                                If InStr(尾部空格字符, Char_Chr) > 0 Then
                                    With WDR.Characters(J)
                                        ' A character holding a picture, shape or field is kept
                                        ' and not counted, and the loop goes on to the character
                                        ' before it.
                                        If .InlineShapes.Count = 0 And .ShapeRange.Count = 0 And .Fields.Count = 0 Then
                                            .Text = String.Empty
                                            I += 1
                                            If LngAsc = String.Empty Then
                                                LngAsc = AscCode.ToString
                                            Else
                                                LngAsc = LngAsc & ";" & AscCode.ToString
                                            End If
                                            ' After the 201st deletion the paragraph gets a
                                            ' warning row and the scan stops; characters already
                                            ' removed stay removed.
                                            If I > 200 Then
                                                WFS.mController.排版ListView(WFS.Cout_PB, "清段尾特殊字符", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(WDR.Text, 15), "该段落尾部有超长空格，请手工删除", "", 111, WFS.Col_警告颜色)
                                                Exit For
                                            End If
                                        End If
                                    End With
                                Else
                                    Exit For
                                End If
                            Next
                            ' One row per changed paragraph, with the count and the
                            ' semicolon-joined character codes.
                            If I > 0 Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "清段尾特殊字符", .Information(WdInformation.wdActiveEndPageNumber).ToString, Left(WDR.Text, 15), "删{" & I & "}个;Asc={" & LngAsc & "}", "", 111, WFS.Col_未处理颜色)
                            End If
                        Else
                            ' The first match inside a table handles the whole table at once, cell
                            ' paragraphs included.
                            If WFS.C_企业化设置.清除空格_表格 Then
                                For Each eachParagraph In .Tables(1).Range.Paragraphs
                                    I = 0 : LngAsc = String.Empty
                                    WDR = eachParagraph.Range
                                    For J = WDR.Characters.Count - 1 To 1 Step -1
                                        Char_Chr = WDR.Characters(J).Text
                                        AscCode = Asc(Char_Chr)
                                        If InStr(尾部空格字符, Char_Chr) > 0 Then
                                            With WDR.Characters(J)
                                                If .InlineShapes.Count = 0 And .ShapeRange.Count = 0 And .Fields.Count = 0 Then
                                                    .Text = String.Empty
                                                    I += 1
                                                    If LngAsc = String.Empty Then
                                                        LngAsc = AscCode.ToString
                                                    Else
                                                        LngAsc = LngAsc & ";" & AscCode.ToString
                                                    End If
                                                    If I > 200 Then
                                                        If I > 200 Then WFS.mController.排版ListView(WFS.Cout_PB, "清段尾特殊字符", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(WDR.Text, 15), "表格内段落尾部超长空格，请手工删除", "", 111, WFS.Col_警告颜色)
                                                        Exit For
                                                    End If
                                                End If
                                            End With
                                        Else
                                            Exit For
                                        End If
                                    Next
                                    If I > 0 Then
                                        WFS.mController.排版ListView(WFS.Cout_PB, "清段尾特殊字符", .Information(WdInformation.wdActiveEndPageNumber).ToString, Left(WDR.Text, 15), "删表内{" & I & "}个;Asc={" & LngAsc & "}", "", 111, WFS.Col_表格颜色)
                                    End If
                                Next
                                ' Selecting the table's last character lets the MoveDown below
                                ' leave the table, so the next Find does not match inside it
                                ' again.
                                .Tables(1).Range.Characters.Last.Select()
                            Else

                                ' With table cleaning off, the table is skipped the same way
                                ' without changes.
                                .Tables(1).Range.Characters.Last.Select()
                            End If
                        End If
                        ' Moving one paragraph past the current one keeps the next Execute from
                        ' finding the same paragraph mark again.
                        .MoveDown(Unit:=WdUnits.wdParagraph, Count:=1, Extend:=WdMovementType.wdMove)
                    Catch ex As Exception
                        ' Any Word error ends the scan and is listed. Find is still cleared below.
                        WFS.mController.排版ListView(WFS.Cout_PB, "清段尾特殊字符", "", "[" & 尾部空格字符 & "] 清除中断", ex.Message & "", "", 1, WFS.Col_警告颜色)
                        Exit While
                    End Try
                End While
                ' Find settings are reset after the loop ends, whether it ended normally, by
                ' leaving the range or through the catch above.
                .Find.ClearFormatting()
                .Find.text = ""
            End With
            Pri_SelectRange = Nothing
            WDR = Nothing
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误，请重启Word", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, "[" & 尾部空格字符 & "] 清除失败，可能文档中不存在！", ex.Message & "", "", 1, WFS.Col_警告颜色)
        End Try
    End Sub
    Private Sub GetReady_预处理_查找自动编号()
        Dim mNum As Integer
        Dim J As Integer, I As Integer
        Try
            ' The list count is read once and drives both the loop bound and the progress
            ' percentage.
            mNum = WFS.W0.Lists.Count
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("查找自动编号,共{" & mNum & "}...")
            For I = 1 To mNum
                ' With Chk_自动编号 set, one row is written per list, taken from its first paragraph.
                ' Otherwise one row is written for every paragraph of every list, and the
                ' percentage starts over for each list.
                If WFS.Chk_自动编号 Then
                    WFS.W0.Lists(I).ListParagraphs(1).Range.Select()
                    If WFS.mController.Running Then
                        WFS.mController.SetPercent(CInt(I / mNum * 100))
                        WFS.mController.Display("查找自动编号{" & I & "/" & mNum & "}")
                        ' The 级别 part shows the list index over the list's numbered item count.
                        WFS.mController.排版ListView(WFS.Cout_PB, "自动编号", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(WFS.oWORD.Selection.Paragraphs(1).Range.Text, 15), "{" & WFS.oWORD.Selection.Range.ListFormat.ListString & "} ;编号{" & WFS.oWORD.Selection.Range.ListFormat.ListValue & "};级别{" & I & "/" & WFS.W0.Lists(I).CountNumberedItems & "}", "", 111, WFS.Col_默认颜色)
                    Else
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                Else
                    Dim mParaphS As ListParagraphs
                    mParaphS = WFS.W0.Lists(I).ListParagraphs
                    For J = 1 To mParaphS.Count
                        mParaphS(J).Range.Select()
                        If WFS.mController.Running Then
                            WFS.mController.SetPercent(CInt(J / mParaphS.Count * 100))
                            WFS.mController.Display("查找自动编号{" & I & "/" & mNum & "}")
                            ' Here the 级别 part shows the list index, the list's paragraph count
                            ' and this paragraph's outline level.
                            WFS.mController.排版ListView(WFS.Cout_PB, "自动编号", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, Left(WFS.oWORD.Selection.Paragraphs(1).Range.Text, 15), "{" & WFS.oWORD.Selection.Range.ListFormat.ListString & "} ;编号{" & WFS.oWORD.Selection.Range.ListFormat.ListValue & "};级别{" & I & "/" & mParaphS.Count & "/" & mParaphS(J).OutlineLevel & "}", "", 111, WFS.Col_表格颜色)

                        Else
                            WFS.mController.Completed(True)
                            Exit Sub
                        End If
                    Next
                End If

            Next

        Catch ex As Exception
            ' Any error stops the walk and shows a modal message; rows written before it stay in
            ' the list.
            MsgBox(ex.Message & vbLf & "，检查自动编号错误！", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical)
        End Try

    End Sub
    Private Sub GetReady_预处理_转化自动编号()

        '*************************************************************************************
        '***********************三个步骤检查自动编号******************************************
        '***********************第一步，转换自动编号******************************************
        '*************************************************************************************

        '批量转换自动编号
        On Error Resume Next
        WFS.mController.设置总完成量("请最小化Word以提高速度")
        WFS.mController.Display("转化自动编号,请等待...")
        ' The count is read before converting, so the success row reports how many lists existed
        ' before the numbering became text.
        Dim mCount As Integer = WFS.W0.Lists.Count
        ' Clearing Err keeps errors from the calls above from being reported as a conversion
        ' failure.
        Err.Clear()
        ' The conversion is run on the whole document content, not only the selected range.
        WFS.W0.Content.ListFormat.ConvertNumbersToText()
        If Err.Number = 0 Then
            WFS.mController.排版ListView(WFS.Cout_PB, "转化自动编号", "", "自动编号转文本编号", "√，共{" & mCount & "}组", "", 111, WFS.Col_默认颜色)
        Else
            WFS.mController.排版ListView(WFS.Cout_PB, "转化自动编号", "", "自动编号转文本编号", "转换失败：" & Err.Description, "", 111, WFS.Col_警告颜色)
        End If

    End Sub
    Private Sub GetReady_预处理_查找域()
        Dim mNum As Integer
        Dim eachfield As Field
        Dim TF As String
        Dim FNum As Integer
        Dim mFields As Fields

        Try

            ' Only fields inside the selected range are listed.
            mFields = WFS.C_选择区域.Rng_选择范围.Fields

            mNum = mFields.Count
            WFS.mController.Display("查找域,共{" & mNum & "}...")
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            With WFS.oWORD.Selection
                For Each eachfield In mFields
                    FNum += 1
                    ' TF holds the enum member name, e.g. "wdFieldTOC", and is used both in the
                    ' row text and in the test below.
                    TF = eachfield.Type.ToString()
                    ' Selecting the field lets the Selection supply its page number and text for
                    ' the row.
                    eachfield.Select()
                    If VS_突出显示查找到的域 Then .Range.HighlightColorIndex = WdColorIndex.wdGray25
                    If WFS.mController.Running Then
                        ' When the range has no fields the loop body never runs, so mNum is never
                        ' zero here.
                        WFS.mController.SetPercent(CInt(FNum / mNum * 100))
                        ' A table of contents gets the unprocessed color, embedded objects get the
                        ' warning color, and all other fields get the default color.
                        If eachfield.Type = WdFieldType.wdFieldTOC Then
                            WFS.mController.排版ListView(WFS.Cout_PB, "{域}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Range.Text, "类型{" & TF & "};代码{" & eachfield.Code.Text & "}", "", 111, WFS.Col_未处理颜色)
                        ElseIf InStr("EMBEDwdFieldEmbed", TF) > 0 Then
                            WFS.mController.排版ListView(WFS.Cout_PB, "{域}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Range.Text, "类型{" & TF & "};代码{" & eachfield.Code.Text & "}", "", 111, WFS.Col_警告颜色)
                        Else
                            WFS.mController.排版ListView(WFS.Cout_PB, "{域}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Range.Text, "类型{" & TF & "};代码{" & eachfield.Code.Text & "}", "", 111, WFS.Col_默认颜色)
                        End If
                    Else
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                Next
            End With

        Catch ex As Exception
            ' Any error stops the listing and shows a modal message; fields already highlighted
            ' keep their highlight.
            MsgBox(ex.Message & vbLf & "，查找域错误！", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical)
        End Try


    End Sub
End Class
