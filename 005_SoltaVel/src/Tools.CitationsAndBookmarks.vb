' Formats citations and handles bookmarks in the open Word document, within a region the user has
' chosen. The work covers bracketed reference numbers turned into green-highlighted superscripts,
' bookmarks browsed, multi-selected or deleted, and format-bookmark actions dispatched by a
' settings mode. Each long loop checks WFS.mController.Running on every pass and stops through
' Completed(True) once it is false. Otherwise the loop reports percent progress and writes one row
' per handled item through 排版ListView. WFS.C_选择区域 supplies the region: Rng_开始点 is where the
' citation search starts, and Rng_选择范围 bounds that search and supplies the bookmarks. Which action
' runs is chosen by comparing My.Settings strings to exact literals.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Imports ACAD = Autodesk.AutoCAD.Interop

Imports System.Drawing
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Interop.Common
Imports WdFlySet

Partial Public Class Tools

    ''' <summary>
    ''' Searches with Word's Selection rather than a separate Range, and each Execute moves the
    ''' Selection, so each pass continues from wherever the previous pass left it.
    ''' </summary>
    Private Sub 参考文献上下标字符处理()
        WFS.C_选择区域.Rng_开始点.Select()
        Pri_SelectRange = WFS.oWORD.Selection
        With Pri_SelectRange
            .Find.ClearFormatting()
            .Find.Replacement.ClearFormatting()
            With .Find
                ' Matches one character that is not a paragraph mark, then an ASCII or full-width
                ' opening bracket, a digit 1-9 followed by any text, and an ASCII or full-width
                ' closing bracket. The leading character is part of the match and is dropped
                ' before formatting.
                .Text = "[!^13][\[［]([1-9]*)[\]］]"
                .Replacement.Text = ""
                .Forward = True
                ' The search stops at the end of the document, so it ends when Execute finds
                ' nothing, the controller stops running, or the InRange check fails.
                .Wrap = WdFindWrap.wdFindStop
                .Format = True
                .MatchWholeWord = False
                .MatchSoundsLike = False
                .MatchAllWordForms = False
                .MatchWildcards = True
            End With

            Dim mRng As Microsoft.Office.Interop.Word.Range
            While .Find.Execute
                If WFS.mController.Running Then
                    ' Progress is the page holding the match's end divided by the page count, for
                    ' example page 3 of 12 gives 25.
                    WFS.mController.SetPercent(CInt(.Information(WdInformation.wdActiveEndPageNumber)) / CInt(.Information(WdInformation.wdNumberOfPagesInDocument)) * 100)

                    WFS.mController.设置总完成量("请最小化Word以提高速度")
                    ' Spans from the start of the match's paragraph to the end of the match and is
                    ' taken before the selection is trimmed, so the list row shows the paragraph
                    ' text leading up to the citation.
                    mRng = WFS.W0.Range(
                        CType(.Paragraphs(1).Range.Start, Integer),
                        CType(.End, Integer))
                Else
                    WFS.mController.Completed(True)
                    Exit Sub
                End If

                If WFS.Chk_限于选定区域 Then
                    ' The search runs forward, so the first match outside the chosen region ends
                    ' the loop; it is not skipped.
                    If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then Exit While
                End If

                ' Matches inside tables are left untouched: the selection stays on the match and
                ' the next Find resumes after it.
                If .Information(WdInformation.wdWithInTable) Then
                Else

                    ' A match that starts at its paragraph's first character is only reported as a
                    ' warning. Otherwise the leading character is dropped so that only the
                    ' bracketed number becomes superscript.
                    If .Start <> .Paragraphs(1).Range.Start Then
                        .MoveStart(Unit:=WdUnits.wdCharacter, Count:=1)
                        .Font.Superscript = -1 'True 上标，false下标
                        .Range.HighlightColorIndex = WdColorIndex.wdGreen '突出显示
                        .MoveRight(Unit:=WdUnits.wdCharacter, Count:=1)
                        ' Extends back to the line start and then collapses to the end of that
                        ' extension, so the next Find continues forward from the point after the
                        ' citation instead of matching it again.
                        .HomeKey(Unit:=WdUnits.wdLine, Extend:=WdMovementType.wdExtend)
                        WFS.mController.排版ListView(WFS.Cout_PB, "上标 [#,#,]", .Information(WdInformation.wdActiveEndPageNumber).ToString, mRng.Text, "参考文献", "", 37, WFS.Col_表格颜色)
                        .Collapse(WdCollapseDirection.wdCollapseEnd)

                    Else
                        WFS.mController.排版ListView(WFS.Cout_PB, "上标 [#,#,]", .Information(WdInformation.wdActiveEndPageNumber).ToString, mRng.Text, "未处理，位于段首", "", 1, WFS.Col_警告颜色)

                    End If
                End If
                mRng.Collapse(WdCollapseDirection.wdCollapseEnd)
            End While
            Pri_SelectRange = Nothing
            mRng = Nothing
        End With


    End Sub
    ''' <summary>
    ''' Counts the region's bookmarks once and uses that count as the progress denominator in every
    ''' mode. With zero bookmarks no loop body runs, so the division never sees zero.
    ''' </summary>
    Public Sub Tools_书签工具_处理与分析书签(ByVal WFS As ClsSet)
        Dim SelectRangeBKMCount As Integer = WFS.C_选择区域.Rng_选择范围.Bookmarks.Count
        Dim I As Integer
        WFS.mController.Display(
            "正在处理书签....共" & SelectRangeBKMCount
        )
        WFS.mController.设置总完成量("请最小化Word以提高速度")

        Dim EBieCount As Integer
        Dim BK As Microsoft.Office.Interop.Word.Bookmark
        With WFS.W0
            Try
                If My.Settings.VS_书签_分析或处理书签 = "浏览书签" Then

                    For Each BK In WFS.C_选择区域.Rng_选择范围.Bookmarks
                        I = I + 1
                        If WFS.mController.Running Then
                            WFS.mController.SetPercent(I / SelectRangeBKMCount * 100)
                        Else
                            WFS.mController.Completed(True)
                            Exit Sub
                        End If

                        If My.Settings.VS_书签_处理时限于特定前缀名称 Then
                            ' InStr returning 1 means the name begins with the prefix, for example
                            ' prefix 格式_ accepts 格式_上标_3 but not x格式_.
                            If InStr(BK.Name, My.Settings.VS_书签_书签前缀名称) = 1 Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "浏览书签", BK.Range.Information(WdInformation.wdActiveEndPageNumber).ToString, BK.Range.Text, BK.Name, "", 43, WFS.Col_默认颜色)
                            End If
                        Else
                            WFS.mController.排版ListView(WFS.Cout_PB, "浏览书签", BK.Range.Information(WdInformation.wdActiveEndPageNumber).ToString, BK.Range.Text, BK.Name, "", 43, WFS.Col_默认颜色)
                        End If

                    Next
                ElseIf My.Settings.VS_书签_分析或处理书签 = "选择书签" Then
                    ' Clears all existing Everyone editable ranges first, so the later
                    ' SelectAllEditableRanges picks up only the bookmarks marked in this run.
                    .Paragraphs.First.Range.Select()
                    .DeleteAllEditableRanges(WdEditorType.wdEditorEveryone)
                    For Each BK In WFS.C_选择区域.Rng_选择范围.Bookmarks
                        I = I + 1
                        If WFS.mController.Running Then
                            WFS.mController.SetPercent(I / SelectRangeBKMCount * 100)
                        Else
                            WFS.mController.Completed(True)
                            Exit Sub
                        End If

                        If My.Settings.VS_书签_处理时限于特定前缀名称 Then
                            If InStr(BK.Name, My.Settings.VS_书签_书签前缀名称) = 1 Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BK.Range.Information(WdInformation.wdActiveEndPageNumber).ToString, BK.Range.Text, BK.Name, "", 43, WFS.Col_默认颜色)
                                ' Collapsed bookmarks are still listed but get no editor, since
                                ' only ranges that contain text are marked.
                                If BK.Range.Start < BK.Range.End Then
                                    BK.Range.Editors.Add(WdEditorType.wdEditorEveryone)
                                    EBieCount += 1
                                End If
                            End If
                        Else
                            WFS.mController.排版ListView(WFS.Cout_PB, "选中书签", BK.Range.Information(WdInformation.wdActiveEndPageNumber).ToString, BK.Range.Text, BK.Name, "", 43, WFS.Col_默认颜色)
                            If BK.Range.Start < BK.Range.End Then
                                BK.Range.Editors.Add(WdEditorType.wdEditorEveryone)
                                EBieCount += 1
                            End If
                        End If

                        ' Marking stops once 201 ranges have been added, which caps the size of
                        ' the combined selection.
                        If EBieCount > 200 Then Exit For
                    Next
                    ' Selecting all Everyone editable ranges builds one multi-part selection over
                    ' the marked bookmarks. The permissions are then deleted again, so they serve
                    ' only to build that selection.
                    .SelectAllEditableRanges(WdEditorType.wdEditorEveryone)
                    .DeleteAllEditableRanges(WdEditorType.wdEditorEveryone)
                ElseIf My.Settings.VS_书签_分析或处理书签 = "删除书签" Then
                    Dim J As Integer
                    ' Runs from the last index down, so deleting item J does not shift the indexes
                    ' of bookmarks still to be visited.
                    For J = SelectRangeBKMCount To 1 Step -1
                        BK = WFS.C_选择区域.Rng_选择范围.Bookmarks.Item(J)
                        I = I + 1
                        If WFS.mController.Running Then
                            WFS.mController.SetPercent(I / SelectRangeBKMCount * 100)
                        Else
                            WFS.mController.Completed(True)
                            Exit Sub
                        End If
                        If My.Settings.VS_书签_处理时限于特定前缀名称 Then
                            If InStr(BK.Name, My.Settings.VS_书签_书签前缀名称) = 1 Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "删除书签", BK.Range.Information(WdInformation.wdActiveEndPageNumber).ToString, BK.Range.Text, BK.Name, "", 44, WFS.Col_默认颜色)
                                BK.Delete()
                            End If
                        Else
                            WFS.mController.排版ListView(WFS.Cout_PB, "删除书签", BK.Range.Information(WdInformation.wdActiveEndPageNumber).ToString, BK.Range.Text, BK.Name, "", 44, WFS.Col_默认颜色)
                            BK.Delete()
                        End If
                    Next
                End If

            Catch ex As Exception
                ' A failure in any mode ends processing and is logged as one warning row, using
                ' the page of the current selection.
                WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, "书签处理未完成", ex.Message & "，请手工确认！", "", 18, WFS.Col_警告颜色)
            End Try
        End With

    End Sub
    ''' <summary>
    ''' Dispatches on VS_书签与格式_模式. The first mode defines bookmarks for each format category in a
    ''' fixed order, and each call receives a name prefix and a string of the form k/21.
    ''' </summary>
    Private Sub Tools_书签工具_书签与特定格式()
        Dim theIntStr As String
        Dim I As Integer
        With My.Settings
            theIntStr = "21"
            Select Case .VS_书签与格式_模式
                Case "格式区域定义书签"
                    格式区域定义书签("格式_上标_", "1/" & theIntStr)
                    格式区域定义书签("格式_下标_", "2/" & theIntStr)
                    格式区域定义书签("格式_斜体_", "3/" & theIntStr)
                    格式区域定义书签("格式_加粗_", "4/" & theIntStr)
                    格式区域定义书签("格式_下划线_", "5/" & theIntStr)
                    格式区域定义书签("格式_居中对齐_", "6/" & theIntStr)
                    格式区域定义书签("格式_右对齐_", "7/" & theIntStr)
                    格式区域定义书签("格式_字体中文_", "8/" & theIntStr)
                    格式区域定义书签("格式_字体英文_", "9/" & theIntStr)
                    格式区域定义书签("格式_字号_", "10/" & theIntStr)
                    ' Outline levels are numbered 10 + level, so the range 1 to 9 yields 11/21
                    ' through 19/21 and meets the color and highlight calls at 20/21 and 21/21
                    ' with no gaps. A start above the end skips the outline calls entirely.
                    For I = .VS_书签与格式_大纲开始值 To .VS_书签与格式_大纲结束值
                        格式区域定义书签("格式_大纲" & I.ToString & "_", (10 + I).ToString & "/" & theIntStr)
                    Next
                    格式区域定义书签("格式_颜色_", "20/" & theIntStr)
                    格式区域定义书签("格式_突出显示_", "21/" & theIntStr)
                Case "定义书签恢复格式"
                    定义书签恢复格式()
                Case "选择定义格式的书签"
                    选择定义格式的书签()
                Case "删除定义格式的书签"
                    删除定义格式的书签()
            End Select

        End With
    End Sub



End Class
