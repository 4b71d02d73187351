' Prepares a Word document for later formatting by accepting or listing tracked revisions, listing
' or repositioning frames, and finding or clearing empty paragraphs, with each step reported as
' rows in the shared WFS controller's ListView. All methods work on the document WFS.W0, and most
' use WFS.oWORD.Selection, so they move the user's selection as they run. The revision, frame and
' empty-paragraph scans check mController.Running on each outer pass and stop with Completed(True)
' when it is false. The empty-paragraph scan relies on the ranges in WFS.C_选择区域 and on the
' character limit held in VS_查找清除空段落_限制段落字符数.
Imports Microsoft.Office.Interop.Word
Imports WdFlySet.clsPublicFunction
Imports VB = Microsoft.VisualBasic
Imports WdFlySet.clsPublicDeclare
Imports Microsoft.VisualBasic.ControlChars
Imports WdFlySet
Partial Public Class Getready

    ''' <summary>
    ''' Character-count threshold for an empty paragraph: a paragraph whose Characters.Count is at
    ''' or below this value is treated as empty. A paragraph holding only its mark counts as one
    ''' character, so a value of 1 matches only bare paragraph marks.
    ''' </summary>
    Private VS_查找清除空段落_限制段落字符数 As Integer

    Private Sub GetReady_预处理_接受所有修订()
        ' Errors are ignored so that a failure while accepting revisions or changing the view does
        ' not stop the rest of the preparation run. The count is read before AcceptAll because it
        ' is zero afterwards.
        On Error Resume Next
        Dim tmpCount As Integer = WFS.W0.Range.Revisions.Count
        WFS.mController.SetPercent(0)
        WFS.mController.设置总完成量("请最小化Word以提高速度")
        WFS.mController.Display("接受所有修订,共{" & tmpCount.ToString & "},请等待...")
        WFS.W0.Range.Revisions.AcceptAll()
        WFS.mController.排版ListView(WFS.Cout_PB, "接受修订", "", "共{" & tmpCount.ToString & "}修订", "接受对文档的所有修订", "", iProcesss.查找显示处理, WFS.Col_默认颜色)
        ' Only when the enterprise setting asks for it does the window switch to the final view
        ' with tracking turned off, so edits made by later steps are not recorded as new
        ' revisions.
        If WFS.C_企业化设置.一键处理_接受修订 Then
            With WFS.oWORD.ActiveWindow.View
                .ShowRevisionsAndComments = False
                .RevisionsView = WdRevisionsView.wdRevisionsViewFinal
            End With
            WFS.W0.TrackRevisions = False '修复隐藏，显示后，WORD仍然保留显示的问题
        End If
        WFS.mController.排版ListView(WFS.Cout_PB, "接受修订", "", "", "显示最终结果", "", iProcesss.查找显示处理, WFS.Col_默认颜色)
    End Sub


    Private Sub GetReady_预处理_查找修订()
        Try
            Dim Revisions_Type As String = String.Empty
            Dim Revisions_Text As String = String.Empty
            Dim gdstrTemp As Revisions = WFS.W0.Range.Revisions
            Dim reCount As Integer = gdstrTemp.Count
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("处理修订...共{" & CStr(reCount) & "}")
            ' Moving to the start of the story makes NextRevision visit revisions in document
            ' order, beginning with the first.
            WFS.oWORD.Selection.HomeKey(WdUnits.wdStory)
            For i As Integer = 1 To reCount
                If WFS.mController.Running Then
                    ' Progress is i / reCount * 100, so the 3rd of 12 revisions shows 25. The loop
                    ' always runs reCount times, whether or not NextRevision finds a revision.
                    WFS.mController.SetPercent(CInt(i / reCount * 100))
                Else
                    WFS.mController.Completed(True)
                    Return
                End If
                ' Revisions_Type and Revisions_Text are declared outside the loop, so when
                ' NextRevision returns Nothing or throws, the row is written with the values from
                ' the previous pass.
                Try
                    Dim myRevision As Revision = WFS.oWORD.Selection.NextRevision(True)
                    If Not myRevision Is Nothing Then
                        Revisions_Type = myRevision.Type.ToString
                        Revisions_Text = myRevision.Range.Text
                    End If
                Catch ex As Exception

                End Try
                WFS.mController.排版ListView(WFS.Cout_PB, "查找修订", "", Revisions_Text, Revisions_Type, "", iProcesss.查找显示处理, WFS.Col_默认颜色)
            Next
        Catch ex As Exception
            ' Any error outside the per-revision block, such as reading the Revisions collection,
            ' ends the scan with a modal message box.
            MsgBox(ex.Message & "选中区域没有修订（Revisions）！", MsgBoxStyle.SystemModal + MsgBoxStyle.Critical)
        End Try
    End Sub


    Private Sub GetReady_预处理_修正图文框(ByVal 是否修正 As Boolean)
        Try
            WFS.mController.Display("正在修正图文框格式....共" & CStr(WFS.W0.Frames.Count) & "个")
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            ' Only frames inside the selected range are visited, but the progress total can
            ' include frames before it.
            Dim rlt As Frames = WFS.C_选择区域.Rng_选择范围.Frames
            Dim myx, lo As Integer
            ' When the scan is limited to the selection, numbering starts after the frames in the
            ' front range, and myx is the frame total through the end of the selection. With 2
            ' frames before it and 3 inside it, frames are numbered 3 to 5 and progress reaches
            ' 100. If the sum exceeds the document's frame count, for example 6 against 5, myx
            ' becomes 5 and lo drops by one.
            If WFS.Chk_限于选定区域 Then
                lo = WFS.C_选择区域.Rng_前部范围.Frames.Count
                myx = WFS.C_选择区域.Rng_前部范围.Frames.Count + WFS.C_选择区域.Rng_选择范围.Frames.Count
                If myx > WFS.W0.Range.Frames.Count Then
                    myx = WFS.W0.Range.Frames.Count
                    lo = lo - 1
                End If
            Else
                ' Without the limit, frames are numbered from 1 and progress is measured against
                ' every frame in the document.
                lo = 0
                myx = WFS.W0.Range.Frames.Count
            End If
            For Each rlt_Shp As Frame In rlt
                lo = lo + 1
                If WFS.mController.Running Then
                    WFS.mController.SetPercent(CInt(lo / myx * 100))
                Else
                    WFS.mController.Completed(True)
                    Return
                End If
                ' When 是否修正 is True, each frame's horizontal position is overwritten before it is
                ' listed; otherwise the frame is only listed, in the unprocessed colour.
                If 是否修正 Then
                    rlt_Shp.HorizontalPosition = -999995
                    WFS.mController.排版ListView(WFS.Cout_PB, "图文框", lo.ToString, "第{" & lo & "}个图文框修正", "√，高{ " & rlt_Shp.Height & " }，宽{ " & rlt_Shp.Width & " }，-1为自动高度和宽度", "", iProcesss.查找修正处理, WFS.Col_默认颜色)
                Else
                    WFS.mController.排版ListView(WFS.Cout_PB, "图文框", lo.ToString, "第{" & lo & "}个图文框", "高{ " & rlt_Shp.Height & " }，宽{ " & rlt_Shp.Width & " }，-1为自动高度和宽度", "", iProcesss.查找修正处理, WFS.Col_未处理颜色)

                End If
            Next
        Catch
            ' Any error ends the frame loop with a single warning row that shows the page number
            ' at the selection.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, "没有不能自动修正", "请手工确认图文框格式！", "", iProcesss.查找修正处理, WFS.Col_警告颜色)
        End Try

    End Sub

    ''' <summary>
    ''' 需要返回选择段落
    ''' </summary>
    Private Sub GetReady_预处理_查找空段落()
        ' sg_n counts the paragraphs in the current empty run and shpCount counts the steps whose
        ' selection contains shapes. Both are reset on each outer pass.
        Dim sg_n, shpCount As Integer
        ' The field holds the selection start reached by the previous move. A move that does not
        ' go past it means the selection cannot advance, so the loop exits. Starting at -1 lets a
        ' first move that lands on position 0 count as progress.
        Dim preEndChar_为切换页面而循环 As Integer = -1
        WFS.C_选择区域.Rng_开始点.Select()
        WFS.mController.SetPercent(0)
        WFS.mController.设置总完成量("请最小化Word以提高速度")

        With WFS.oWORD.Selection
            Do While .InRange(WFS.C_选择区域.Rng_选择范围)

                Dim rng As Range
                Try
                    If WFS.mController.Running Then
                        ' Progress is the last recorded start divided by the end of the range, so
                        ' a start of 2500 in a range ending at 10000 shows 25. On the first pass,
                        ' -1 rounds to 0.
                        WFS.mController.SetPercent(CInt(preEndChar_为切换页面而循环 / WFS.C_选择区域.Rng_选择范围.End * 100))
                        WFS.mController.Display("查找文档中的空段落...")
                    Else
                        WFS.mController.Completed(True)
                        Return
                    End If
                    rng = .Paragraphs(1).Range
                    rng.Select()
                    sg_n = 0
                    shpCount = 0
                    ' For a paragraph in a table, the whole table is selected so that the MoveDown
                    ' below leaves it in one step.
                    If Not CBool(.Information(WdInformation.wdWithInTable)) Then
                        If rng.Characters.Count <= VS_查找清除空段落_限制段落字符数 Then
                            ' When the document has shapes, each step of the run is also checked
                            ' for shapes. A run that contains any is reported in the warning
                            ' colour with its shape count.
                            If WFS.W0.Shapes.Count > 0 Then
                                Do
                                    sg_n = sg_n + 1
                                    If .Range.ShapeRange.Count > 0 Then
                                        shpCount = shpCount + 1
                                    End If
                                    .MoveDown(WdUnits.wdParagraph, 1, WdMovementType.wdMove) '向前移动
                                    If .Start <= preEndChar_为切换页面而循环 Then Exit Do
                                    preEndChar_为切换页面而循环 = .Start
                                Loop While .Paragraphs(1).Range.Characters.Count <= VS_查找清除空段落_限制段落字符数 And Not CBool(.Information(WdInformation.wdWithInTable))
                                If shpCount = 0 Then
                                    WFS.mController.排版ListView(WFS.Cout_PB, "查找空段落", .Information(WdInformation.wdActiveEndPageNumber).ToString, Left(.Range.Paragraphs(1).Previous.Range.Text, 15), CStr(sg_n) & "段落", "", iProcesss.查找显示处理, WFS.Col_默认颜色)
                                Else
                                    WFS.mController.排版ListView(WFS.Cout_PB, "查找空段落", .Information(WdInformation.wdActiveEndPageNumber).ToString, Left(.Range.Paragraphs(1).Previous.Range.Text, 15), CStr(shpCount) & "图形," & CStr(sg_n) & "段落", "", iProcesss.查找显示处理, WFS.Col_警告颜色)
                                End If
                            Else
                                Do
                                    sg_n = sg_n + 1
                                    .MoveDown(WdUnits.wdParagraph, 1, WdMovementType.wdMove)
                                    If .Start <= preEndChar_为切换页面而循环 Then Exit Do
                                    preEndChar_为切换页面而循环 = .Start
                                Loop While .Paragraphs(1).Range.Characters.Count <= VS_查找清除空段落_限制段落字符数 And Not CBool(.Information(WdInformation.wdWithInTable))
                                ' Unlike the branch for documents with shapes, this branch lists
                                ' the preceding paragraph's full text without truncating it.
                                WFS.mController.排版ListView(WFS.Cout_PB, "查找空段落", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Range.Paragraphs(1).Previous.Range.Text, CStr(sg_n) & "段落", "", iProcesss.查找显示处理, WFS.Col_默认颜色)
                            End If
                        End If
                    Else
                        sg_n = 0 '将表格行归零，表格优先。
                        shpCount = 0
                        rng.Tables(1).Select()
                    End If
                    .MoveDown(WdUnits.wdParagraph, 1, WdMovementType.wdMove) '如果首行为段落，返回start则为0，总是不满足大于0会造成死循环，所以必须添加preEndChar> .Start条件。
                    If .Start <= preEndChar_为切换页面而循环 Then Exit Do
                    preEndChar_为切换页面而循环 = .Start
                Catch
                    ' An error inside a pass adds one to the run count and lists the selection's
                    ' text. The outer loop then tests the same selection again.
                    sg_n = sg_n + 1
                    WFS.mController.排版ListView(WFS.Cout_PB, "查找空段落", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Range.Text, "{" & CStr(sg_n) & "}处连续空段落", "", iProcesss.查找显示处理, WFS.Col_默认颜色)
                End Try
            Loop
        End With

    End Sub


    Private Sub GetReady_预处理_一键清除空白段落()
        Dim mtbReRng As Range = WFS.C_选择区域.Rng_选择范围
        ' With wildcards, ^13{1,} matches one or more consecutive paragraph marks and ^p writes
        ' back exactly one, so three marks in a row become a single mark.
        ReplaceBlank(mtbReRng, "^13{1,}", "^p", True)
        '如果第一个段落是空的，就删除
        If VB.Len(mtbReRng.Paragraphs.First.Range.Text) = 1 Then
            mtbReRng.Paragraphs.First.Range.Delete()
        End If
        ' A text length of 1 means the paragraph holds only its mark, so the trailing paragraph is
        ' removed just as the leading one is.
        If VB.Len(mtbReRng.Paragraphs.Last.Range.Text) = 1 Then
            mtbReRng.Paragraphs.Last.Range.Delete()
        End If
    End Sub

    ''' <summary>
    ''' 查找替换空白段落的替换办法,findRange为替换范围
    ''' </summary>
    ''' <param name="findText">查找内容。如果要替换成段落，则"^p",如果替换换行符，则为"^l"</param>
    ''' <param name="replaceText">替换内容</param>
    ''' <param name="isMatch">是否使用通配符</param> 
    Private Function ReplaceBlank(ByVal findRange As Range, ByVal findText As String, ByVal replaceText As String, ByVal isMatch As Boolean) As Boolean
        ' Errors are ignored so that a failed replace still reaches UndoClear. The function
        ' returns rtlBool, which keeps its default False.
        On Error Resume Next
        Dim rtlBool As Boolean
        With findRange
            ' ClearFormatting drops formatting criteria that earlier searches left on the Find
            ' object, which would otherwise narrow this match.
            .Find.ClearFormatting()
            .Find.Text = findText
            ' //要注意是否需要通配符替换 
            .Find.MatchWildcards = isMatch
            With .Find.Replacement
                .Text = replaceText
            End With
            .Find.Execute(Replace:=WdReplace.wdReplaceAll)      ' //全部替换 
        End With
        ' Clearing the undo history after the replace-all means the replacement cannot be undone
        ' from Word.
        WFS.W0.UndoClear()
        Return rtlBool
    End Function

    '其中一段
    Private Sub 清除当前非表格空段落子程序(ByVal lsRange As Range, 段落内容 As String)
        ' pi and k count the paragraphs emptied in their respective branches.
        Dim pi, k As Integer
        With WFS.oWORD.Selection
            Try
                '删除不可见字符
                'lsRange有Information wdWithInTable=False且代码处理
                '非表格段落逻辑：【非空,准备另处理】非图形(段段落包含)，lsRange没有图形，没有域【将段落置空，包括段落标记】
                If WFS.W0.Shapes.Count = 0 Then   '只有无图形的文档才能走“非表格自动删除模式”，其他走复核删除模式
                    '1，判断是否有域
                    If lsRange.Fields.Count = 0 Then
                        ' Setting a paragraph's Range.Text to "" removes its text and its mark, so
                        ' the next paragraph moves under the selection. The loop repeats while
                        ' that paragraph starts with a paragraph mark (code 13), is outside a
                        ' table and has no fields.
                        pi = 0
                        Do
                            pi = pi + 1
                            .Paragraphs(1).Range.Text = ""
                            ' Stopping within two characters of the document end leaves the final
                            ' paragraph mark in place, since Word does not allow that mark to be
                            ' removed.
                            If .Range.End + 2 >= WFS.W0.Range.End Then Exit Do
                        Loop While VB.Asc(.Paragraphs(1).Range.Text) = 13 And Not CBool(.Information(WdInformation.wdWithInTable)) And .Paragraphs(1).Range.Fields.Count = 0
                        'VB.Asc(.Paragraphs.first.range.text) = 13 的段落置空，包括ASC=13，表示的是（Chr,13&chr13）
                        WFS.mController.排版ListView(WFS.Cout_PB, "清除空段落", .Information(WdInformation.wdActiveEndPageNumber).ToString, Left(.Range.Paragraphs(1).Previous.Range.Text, 15), CStr(pi) & "段落", "", iProcesss.查找显示处理, WFS.Col_默认颜色)
                    Else
                        '不是表段落满足可以直接删除的逻辑，即提示【前空段、段落为换行符、不是表段落】，图形多次出现原因
                        WFS.mController.排版ListView(WFS.Cout_PB, "清除空段落", .Information(WdInformation.wdActiveEndPageNumber).ToString, 段落内容, "未清除，包含域或者图形", "", iProcesss.查找不处理, WFS.Col_警告颜色)
                    End If
                ElseIf lsRange.Fields.Count = 0 And lsRange.ShapeRange.Count = 0 Then
                    '有图形的文档走这里,极具危险性，尚未完成的代码建议尽量不要使用。
                    'lsRange只有非表格去处理，删除空行（如果只有空段落（再加新的未涉及到的判断逻辑），图形，域等，就没删除，会出现因为满足删除空段落的范围而继续循环的问题【此部分需另写代码解决】
                    k = 0
                    ' In a document with shapes, the same emptying loop runs only when lsRange has
                    ' no fields or shapes, and each further paragraph must also have no shapes.
                    Do
                        k = k + 1
                        .Paragraphs(1).Range.Text = ""
                        If .Range.End + 2 >= WFS.W0.Range.End Then Exit Do
                    Loop While VB.Asc(.Paragraphs(1).Range.Text) = 13 And Not CBool(.Information(WdInformation.wdWithInTable)) And .Paragraphs(1).Range.Fields.Count = 0 And .Paragraphs(1).Range.ShapeRange.Count = 0
                    WFS.mController.排版ListView(WFS.Cout_PB, "清除空段落", .Information(WdInformation.wdActiveEndPageNumber).ToString, Left(.Range.Paragraphs(1).Previous.Range.Text, 15), CStr(k) & "段落", "", iProcesss.查找显示处理, WFS.Col_默认颜色)
                Else
                    '已经包含图形的文档进入这个循环，有图形和域的情况，不做处理
                    WFS.mController.排版ListView(WFS.Cout_PB, "清除空段落", .Information(WdInformation.wdActiveEndPageNumber).ToString, 段落内容, "未清除，包含域或者图形", "", iProcesss.查找不处理, WFS.Col_警告颜色)
                End If
            Catch

                ' Any error lists 段落内容 as not cleared, in the unprocessed colour, and leaves the
                ' paragraph as it is.
                WFS.mController.排版ListView(WFS.Cout_PB, "清除空段落", .Information(WdInformation.wdActiveEndPageNumber).ToString, 段落内容, "清除失败，或者首行有空段落", "", iProcesss.查找不处理, WFS.Col_未处理颜色)
            End Try
        End With
    End Sub
End Class
