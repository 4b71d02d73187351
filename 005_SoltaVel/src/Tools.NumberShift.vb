' Shifts a run of heading numbers in the active Word document by a fixed amount, for example
' turning 3.2–3.5 into 3.4–3.7. Three class-level fields carry the start number, the end number
' and the shift amount into the single routine. The routine picks one of three variants:
' same-level numbers split at the first separator, deeper numbers split at the last separator, or
' bare chapter numbers followed by the separator. Each variant handles one number per pass and
' reruns Word's Find from a stored start point each time. Matches at the start of non-table
' paragraphs are rewritten, highlighted pink and logged to the controller's list view, while
' progress and cancellation go through WFS.mController.
Imports Microsoft.Office.Core
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop.Word

Partial Public Class Tools

#Region "---序号工具---"

#Region "编号平移"
    ''' <summary>
    ''' Start number of the range to shift, kept as typed text; its prefix is compared as text and
    ''' its tail is converted with CInt/CDbl, so a non-numeric tail throws into the outer Catch.
    ''' </summary>
    Private VS_编号处理_开始平移 As String
    ''' <summary>
    ''' End number of the range; it must share the start's prefix and must not be smaller, otherwise
    ''' the routine reports a mismatch and stops.
    ''' </summary>
    Private VS_编号处理_终止平移 As String
    ''' <summary>
    ''' Shift amount, which may be negative; the routine can overwrite it so the start number lands
    ''' no lower than 1, and that change stays in the field afterwards.
    ''' </summary>
    Private VS_编号处理_平移量 As Integer

#Region "当前节"

    ''' <summary>
    ''' 编号平移
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Tools_序号工具_编号平移()
        Try

            Dim mCount As Integer
            Dim lCount As Integer
            Dim nCount As Integer
            Dim mRange As Range         '循环使用的对象变量
            Dim mLH As String, mSZ As String, mLH_E As String, mSZ_E As String
            Dim ype_int As Integer, i As Integer

            WFS.mController.设置总完成量("请最小化Word以提高速度")

            ' Both numbers must contain the separator to be treated as multi-level; if either
            ' lacks it, the bare chapter branch below runs and converts both values with CInt.
            If InStr(VS_编号处理_开始平移, WFS.C_章与节.分隔符1) > 0 And InStr(VS_编号处理_终止平移, WFS.C_章与节.分隔符1) > 0 Then
                ' IsNumeric decides the split point: with a point separator, a two-level value
                ' such as 3.2 parses as a number and is split at its first separator, while 3.2.1
                ' does not and goes to the last-separator branch.
                If IsNumeric(VS_编号处理_开始平移) And IsNumeric(VS_编号处理_终止平移) Then
                    '---同级编号平移---
                    '编号格式检查---------------------------
                    mLH = Mid(VS_编号处理_开始平移, 1, InStr(VS_编号处理_开始平移, WFS.C_章与节.分隔符1))
                    ' mLH keeps the prefix including the separator (for "3.2" with "." it is "3."
                    ' and mSZ is "2"); only mSZ is shifted.
                    mSZ = Mid(VS_编号处理_开始平移, InStr(VS_编号处理_开始平移, WFS.C_章与节.分隔符1) + 1)
                    mLH_E = Mid(VS_编号处理_终止平移, 1, InStr(VS_编号处理_终止平移, WFS.C_章与节.分隔符1))
                    mSZ_E = Mid(VS_编号处理_终止平移, InStr(VS_编号处理_终止平移, WFS.C_章与节.分隔符1) + 1)
                    ' Numbers under different parents, or a reversed range, cannot be shifted
                    ' together, so the routine marks the controller complete and ends.
                    If mLH <> mLH_E Or CDbl(mSZ) > CDbl(mSZ_E) Then
                        WFS.mController.Display("开始编号和中止编号不匹配！")
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    ' If the shift would take the start to zero or below, the shift becomes 1 -
                    ' start; e.g. start 3 with shift -5 gives -2, so the shift is reset to -2 and
                    ' the start becomes 1.
                    If CInt(mSZ) + VS_编号处理_平移量 <= 0 Then
                        VS_编号处理_平移量 = -CInt(mSZ) + 1
                    End If

                    '编号平移-- -
                    ype_int = CInt(mSZ_E) - CInt(mSZ)  '平移的总量
                    ' Pri_SelectRange holds Word's live Selection, so selecting the start point
                    ' below moves the place where the Find and the cursor moves act.
                    Pri_SelectRange = WFS.oWORD.Selection
                    With Pri_SelectRange

                        ' Numbers are processed in an order that keeps a freshly written number
                        ' from being searched for again: a positive shift runs from the end down
                        ' (lCount = i), a negative one from the start up. E.g. 3.2–3.4 shifted by
                        ' +1 renames 3.4 to 3.5 before 3.3 becomes 3.4.
                        For i = 0 To ype_int
                            If VS_编号处理_平移量 > 0 Then
                                lCount = i
                            Else
                                lCount = ype_int - i
                            End If
                            ' Each pass restarts from the stored start point, so every number is
                            ' searched over the same span.
                            WFS.C_选择区域.Rng_开始点.Select()
                            With .Find
                                .ClearFormatting()
                                .Replacement.ClearFormatting()
                                .Text = mLH_E & (CInt(mSZ_E) - lCount).ToString '文本替换
                                .Replacement.Text = ""
                                .Forward = True
                                ' wdFindStop makes Execute return False at the document end, which
                                ' ends the Do loop for this pass.
                                .Wrap = WdFindWrap.wdFindStop
                                .Format = False
                                .MatchCase = False
                                .MatchWholeWord = False
                                .MatchByte = False
                                .MatchAllWordForms = False
                                .MatchSoundsLike = False
                            End With
                            Do While .Find.Execute
                                If WFS.mController.Running Then
                                    ' The percentage is the page share within the current pass
                                    ' plus the share of finished passes; e.g. 3 passes, i = 1,
                                    ' page 5 of 10 gives CInt(0.5/3*100) = 17 plus CInt(1/3*100) =
                                    ' 33, so 50.
                                    WFS.mController.SetPercent(CInt(CInt(.Information(WdInformation.wdActiveEndPageNumber)) / CInt(.Information(WdInformation.wdNumberOfPagesInDocument)) / (ype_int + 1) * 100) + CInt(i / (ype_int + 1) * 100))
                                    WFS.mController.Display("编号平移...")
                                Else
                                    ' A controller that is no longer running means the run was
                                    ' cancelled; the routine stops at once and keeps the edits
                                    ' made so far.
                                    WFS.mController.Completed(True)
                                    Exit Sub
                                End If

                                mRange = .Paragraphs(1).Range
                                ' With the selection-only option on, the first hit outside the
                                ' chosen range ends this pass, because Find only moves forward.
                                If WFS.Chk_限于选定区域 = True Then
                                    If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then
                                        Exit Do
                                    End If
                                End If

                                ' Hits inside tables are not renumbered; the whole table is
                                ' selected instead, so the move below starts from the table.
                                If Not .Information(WdInformation.wdWithInTable) Then

                                    ' Only a paragraph that begins with the searched number is
                                    ' changed; a hit in a paragraph that does not start that way
                                    ' is passed over.
                                    If mRange.Text Like mLH_E & (CInt(mSZ_E) - lCount).ToString() & "*" Then
                                        ' Looking one character past the hit keeps 3.2 from
                                        ' matching the start of 3.21: the rewrite runs only if
                                        ' that character is not a digit.
                                        .MoveRight(Unit:=WdUnits.wdCharacter, Count:=1, Extend:=WdMovementType.wdExtend)
                                        If IsNumeric(Right(.Text, 1)) = False Then
                                            ' Shrinking the selection back restores it to the
                                            ' exact hit before it is highlighted and overwritten.
                                            .MoveLeft(Unit:=WdUnits.wdCharacter, Count:=1, Extend:=WdMovementType.wdExtend)
                                            .Range.HighlightColorIndex = WdColorIndex.wdPink
                                            ' The new number is the old number plus the shift,
                                            ' e.g. prefix "3." with old 4 and shift 1 gives "3.5".
                                            .Text = mLH_E & (CInt(mSZ_E) - lCount + VS_编号处理_平移量).ToString

                                            ' Each change is logged with its page, the shift and
                                            ' the paragraph text; 111 and the colour are passed
                                            ' through as given.
                                            WFS.mController.排版ListView(WFS.Cout_PB, "编号平移", .Information(WdInformation.wdActiveEndPageNumber).ToString(), VS_编号处理_平移量.ToString(), mRange.Text, "", 111, WFS.Col_表格颜色)

                                            mCount = mCount + 1
                                        End If
                                    End If

                                Else
                                    WFS.oWORD.Selection.Tables(1).Select()
                                End If
                                Try
                                    ' Moving one paragraph down before the next Execute keeps Find
                                    ' from matching the same heading again; if Word cannot move,
                                    ' the pass ends.
                                    .MoveDown(Unit:=WdUnits.wdParagraph, Count:=1, Extend:=WdMovementType.wdMove)
                                Catch
                                    Exit Do
                                End Try
                                nCount = nCount + 1
                            Loop
                        Next
                    End With
                    '---同级编号平移---
                Else
                    '章节都平移，应按标题号分别平移
                    '编号格式检查---------------------------
                    mLH = Mid(VS_编号处理_开始平移, 1, InStrRev(VS_编号处理_开始平移, WFS.C_章与节.分隔符1))
                    ' Deeper numbers are split at the last separator instead, so for "3.2.1" the
                    ' prefix is "3.2." and only "1" is shifted; the rest of this branch mirrors
                    ' the one above but logs with Col_未处理颜色.
                    mSZ = Mid(VS_编号处理_开始平移, InStrRev(VS_编号处理_开始平移, WFS.C_章与节.分隔符1) + 1)
                    mLH_E = Mid(VS_编号处理_终止平移, 1, InStrRev(VS_编号处理_终止平移, WFS.C_章与节.分隔符1))
                    mSZ_E = Mid(VS_编号处理_终止平移, InStrRev(VS_编号处理_终止平移, WFS.C_章与节.分隔符1) + 1)
                    If mLH <> mLH_E Or CDbl(mSZ) > CDbl(mSZ_E) Then
                        WFS.mController.Display("开始编号和中止编号不匹配！")
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    If CInt(mSZ) + VS_编号处理_平移量 <= 0 Then
                        VS_编号处理_平移量 = -CInt(mSZ) + 1
                    End If
                    '-------------------------

                    '编号平移-- -
                    ype_int = CInt(mSZ_E) - CInt(mSZ)  '平移的总量
                    Pri_SelectRange = WFS.oWORD.Selection
                    With Pri_SelectRange

                        For i = 0 To ype_int
                            If VS_编号处理_平移量 > 0 Then
                                lCount = i
                            Else
                                lCount = ype_int - i
                            End If
                            WFS.C_选择区域.Rng_开始点.Select()
                            With .Find
                                .ClearFormatting()
                                .Replacement.ClearFormatting()
                                .Text = mLH_E & (CInt(mSZ_E) - lCount).ToString '文本替换
                                .Replacement.Text = ""
                                .Forward = True
                                .Wrap = WdFindWrap.wdFindStop
                                .Format = False
                                .MatchCase = False
                                .MatchWholeWord = False
                                .MatchByte = False
                                .MatchAllWordForms = False
                                .MatchSoundsLike = False
                            End With
                            Do While .Find.Execute
                                If WFS.mController.Running Then
                                    WFS.mController.SetPercent(CInt(CInt(.Information(WdInformation.wdActiveEndPageNumber)) / CInt(.Information(WdInformation.wdNumberOfPagesInDocument)) / (ype_int + 1) * 100) + CInt(i / (ype_int + 1) * 100))
                                    WFS.mController.Display("编号平移...")
                                Else
                                    WFS.mController.Completed(True)
                                    Exit Sub
                                End If

                                mRange = .Paragraphs(1).Range
                                If WFS.Chk_限于选定区域 = True Then
                                    If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then
                                        Exit Do
                                    End If
                                End If

                                If Not .Information(WdInformation.wdWithInTable) Then
                                    If mRange.Text Like mLH_E & (CInt(mSZ_E) - lCount).ToString() & "*" Then
                                        .MoveRight(Unit:=WdUnits.wdCharacter, Count:=1, Extend:=WdMovementType.wdExtend)
                                        If IsNumeric(Right(.Text, 1)) = False Then
                                            .MoveLeft(Unit:=WdUnits.wdCharacter, Count:=1, Extend:=WdMovementType.wdExtend)
                                            .Range.HighlightColorIndex = WdColorIndex.wdPink
                                            .Text = mLH_E & (CInt(mSZ_E) - lCount + VS_编号处理_平移量).ToString
                                            WFS.mController.排版ListView(WFS.Cout_PB, "编号平移", .Information(WdInformation.wdActiveEndPageNumber).ToString(), VS_编号处理_平移量.ToString(), mRange.Text, "", 111, WFS.Col_未处理颜色)

                                            mCount = mCount + 1
                                        End If
                                    End If

                                Else
                                    WFS.oWORD.Selection.Tables(1).Select()
                                End If
                                Try
                                    .MoveDown(Unit:=WdUnits.wdParagraph, Count:=1, Extend:=WdMovementType.wdMove)
                                Catch
                                    Exit Do
                                End Try
                                nCount = nCount + 1
                            Loop
                        Next
                    End With
                    '章节都平移，应按标题号分别平移
                End If
            Else
                '章都平移

                '编号格式检查---------------------------
                If CInt(VS_编号处理_开始平移) > CInt(VS_编号处理_终止平移) Then
                    WFS.mController.Display("开始编号和中止编号不匹配！")
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
                If CInt(VS_编号处理_开始平移) + VS_编号处理_平移量 <= 0 Then
                    VS_编号处理_平移量 = -CInt(VS_编号处理_开始平移) + 1
                End If
                '-------------------------
                '编号平移-- -
                ype_int = CInt(VS_编号处理_终止平移) - CInt(VS_编号处理_开始平移)  '平移的总量
                Pri_SelectRange = WFS.oWORD.Selection
                With Pri_SelectRange

                    For i = 0 To ype_int
                        If VS_编号处理_平移量 > 0 Then
                            lCount = i
                        Else
                            lCount = ype_int - i
                        End If
                        WFS.C_选择区域.Rng_开始点.Select()

                        With .Find
                            .ClearFormatting()
                            .Replacement.ClearFormatting()
                            ' The search text is the chapter number followed by the separator,
                            ' e.g. "4." for chapter 4 with a point separator.
                            .Text = (CInt(VS_编号处理_终止平移) - lCount).ToString & WFS.C_章与节.分隔符1 '文本替换
                            .Replacement.Text = ""
                            .Forward = True
                            .Wrap = WdFindWrap.wdFindStop
                            .Format = False
                            .MatchCase = False
                            .MatchWholeWord = False
                            .MatchByte = False
                            .MatchAllWordForms = False
                            .MatchSoundsLike = False
                        End With

                        Do While .Find.Execute
                            If WFS.mController.Running Then
                                WFS.mController.SetPercent(CInt(CInt(.Information(WdInformation.wdActiveEndPageNumber)) / CInt(.Information(WdInformation.wdNumberOfPagesInDocument)) / (ype_int + 1) * 100) + CInt(i / (ype_int + 1) * 100))
                                WFS.mController.Display("编号平移...")
                            Else
                                WFS.mController.Completed(True)
                                Exit Sub
                            End If

                            mRange = .Paragraphs(1).Range
                            If WFS.Chk_限于选定区域 = True Then
                                If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then
                                    Exit Do
                                End If
                            End If
                            If Not .Information(WdInformation.wdWithInTable) Then
                                If mRange.Text Like (CInt(VS_编号处理_终止平移) - lCount).ToString & WFS.C_章与节.分隔符1 & "*" Then
                                    ' Two characters past the hit are taken in, and the rewrite
                                    ' runs only if the second one sorts below ":" (digits and most
                                    ' punctuation) or above "z" by character code under VB's
                                    ' default binary comparison.
                                    .MoveRight(Unit:=WdUnits.wdCharacter, Count:=2, Extend:=WdMovementType.wdExtend)
                                    If Right(.Text, 1) < ":" Or Right(.Text, 1) > "z" Then
                                        ' Moving left by the same two characters returns the
                                        ' selection to the hit before it is replaced.
                                        .MoveLeft(Unit:=WdUnits.wdCharacter, Count:=2, Extend:=WdMovementType.wdExtend)
                                        .Range.HighlightColorIndex = WdColorIndex.wdPink
                                        ' The separator is rewritten along with the new chapter
                                        ' number, e.g. "4." shifted by -1 becomes "3.".
                                        .Text = (CInt(VS_编号处理_终止平移) - lCount + VS_编号处理_平移量).ToString & WFS.C_章与节.分隔符1
                                        WFS.mController.排版ListView(WFS.Cout_PB, "编号平移", .Information(WdInformation.wdActiveEndPageNumber).ToString(), VS_编号处理_平移量.ToString(), mRange.Text, "", 111, WFS.Col_默认颜色)

                                        mCount = mCount + 1
                                    End If
                                End If
                            Else
                                WFS.oWORD.Selection.Tables(1).Select()
                            End If
                            Try
                                .MoveDown(Unit:=WdUnits.wdParagraph, Count:=1, Extend:=WdMovementType.wdMove)
                            Catch
                                Exit Do
                            End Try
                            nCount = nCount + 1
                        Loop
                    Next
                End With
                ' Only this branch clears the shared selection field after its passes.
                Pri_SelectRange = Nothing

            End If

        Catch ex As Exception
            ' Any failure, including CInt/CDbl conversion of malformed numbers, ends here; edits
            ' already made stay in the document.
            MsgBox(ex.Message + Chr(10) + "，编号平移 失败！", MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
        End Try
    End Sub

#End Region


#End Region
#End Region
End Class
