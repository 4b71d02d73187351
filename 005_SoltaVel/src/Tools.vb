' Scans a Word document for a wildcard pattern and, for each hit, swaps one character found in the
' settings' source string for its counterpart in the replacement string. Paired straight double
' quotes are replaced with two alternating characters instead. The run starts from the start point
' stored on the shared WFS object and reports progress through WFS.mController. It logs each
' change or failure as a row in the controller's list view. User settings decide whether text is
' only highlighted or actually replaced, whether tables are included, and whether hits must lie
' near a paragraph's start.
Imports Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Imports Microsoft.Office.Core.MsoTriState
Imports Microsoft.Office.Interop.Word
Imports AutoCAD = Autodesk.AutoCAD.Interop
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing.Bitmap
Imports System.Drawing.Graphics
Partial Public Class  Tools

    ''' <summary>
    ''' Shared context for the run: the Word application (oWORD), the document (W0), the progress
    ''' controller, the selection bounds and the row colours used in the log.
    ''' </summary>
    Dim WFS As WdFlySet.ClsSet
    ''' <summary>
    ''' Holds the Word Selection while a run is in progress and is set to Nothing when it finishes,
    ''' so no COM reference outlives the call.
    ''' </summary>
    Dim Pri_SelectRange As Object

#Region "批量替换  -------(设置替换区域)"
    ''=======================================================
    ''批量替换  
    ''=======================================================

    Private Sub 批量替换_正反引号(ByVal Str_查找字符串 As String, ByVal 提示信息 As String)
        Dim Rng1 As Microsoft.Office.Interop.Word.Range
        Dim Rng2 As Microsoft.Office.Interop.Word.Range
        Dim Int_WordCount, Int_k As Integer
        Dim Str_原字符, Str_现字符 As String
        Dim VS_顺序对调 As Boolean
        ''=======================================================
        WFS.mController.设置总完成量("请最小化Word以提高速度")
        WFS.mController.Display("批量替换：" & Str_查找字符串)
        ' Selecting the stored start point first means Find.Execute searches from there rather
        ' than from wherever the user's cursor happens to be.
        WFS.C_选择区域.Rng_开始点.Select()
        Pri_SelectRange = WFS.oWORD.Selection
        With Pri_SelectRange
            '-------------查找和替换----------------------------------------
            With .Find
                .ClearFormatting()
                .Replacement.ClearFormatting()
                .Text = Str_查找字符串
                ' The empty replacement is never applied, because Execute is called without a
                ' Replace argument; Find only locates hits, and the edits are made by hand further
                ' down.
                .Replacement.Text = ""
                .Forward = True
                .Wrap = Microsoft.Office.Interop.Word.WdFindWrap.wdFindStop
                .Format = False
                .MatchCase = False
                .MatchWholeWord = False
                .MatchByte = False
                .MatchAllWordForms = False
                .MatchSoundsLike = False
                ' With wildcards on, Str_查找字符串 is read as a Word wildcard pattern, not as literal
                ' text.
                .MatchWildcards = True
            End With
            ' The search starts at the selection and uses wdFindStop, so it stops at the end of
            ' the document. The loop ends only when Execute finds nothing, a hit falls
            ' outside the selected area, or the controller stops.
            Do While .Find.Execute
                Rng2 = WFS.oWORD.Selection.Range
                Try
                    ' Rng1 runs from the start of the hit's paragraph to the end of the hit, so
                    ' its character count says how far into the paragraph the hit ends. If
                    ' building it fails, Rng1 falls back to the hit alone.
                    Rng1 = WFS.W0.Range(CInt(.Range.Paragraphs.Last.Range.Start), CInt(.End))
                Catch
                    Rng1 = WFS.oWORD.Selection.Range
                End Try
                Try
                    If WFS.mController.Running Then
                        ' Progress is the page of the hit over the total page count. For example,
                        ' page 3 of 12 gives 3 / 12 * 100 = 25.
                        WFS.mController.SetPercent(CInt(CInt(.Information(WdInformation.wdActiveEndPageNumber)) / CInt(.Information(WdInformation.wdNumberOfPagesInDocument)) * 100))
                    Else
                        ' Clearing the Find text before leaving on a stop request means the
                        ' pattern does not linger in Word's Find settings.
                        .Find.ClearFormatting()
                        .Find.Text = ""
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    If WFS.Chk_限于选定区域 = True Then
                        If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then
                            Exit Do
                        End If
                    End If
                    With My.Settings
                        ' Characters of the hit are scanned in order, and only the first one that
                        ' appears in the source string is handled (see Exit For below).
                        For Int_k = 1 To Rng2.Characters.Count
                            If InStr(.VS_批量替换_原字符串, Rng2.Characters(Int_k).Text) > 0 Then
                                Int_WordCount = InStr(.VS_批量替换_原字符串, Rng2.Characters(Int_k).Text)
                                ' A one-character source string maps to the whole replacement
                                ' string. Otherwise the mapping is by position: with source "ab"
                                ' and replacement "xy", a "b" (position 2) becomes Mid("xy", 2, 1)
                                ' = "y".
                                If .VS_批量替换_原字符串.Length = 1 Then
                                    Str_现字符 = .VS_批量替换_替换字符串
                                Else
                                    Str_现字符 = Mid(.VS_批量替换_替换字符串, Int_WordCount, 1)
                                End If
                                Str_原字符 = Rng2.Characters(Int_k).Text
                                If .VS_批量替换_限于段前固定字符数以内 Then
                                    ' A hit is handled only if the paragraph text up to its end
                                    ' has no more characters than VS_批量替换_段前长度. For example, with
                                    ' a limit of 10, a hit ending at character 12 of its paragraph
                                    ' is skipped.
                                    If Rng1.Characters.Count <= .VS_批量替换_段前长度 Then
                                        If CBool(Rng1.Information(WdInformation.wdWithInTable)) = False Then
                                            ' When the source is a pair of straight double quotes,
                                            ' the whole selected hit is overwritten with one of
                                            ' two alternating characters, not mapped by position.
                                            ' VS_顺序对调 starts False on each call, so the first
                                            ' quote of a run gets the first form.
                                            If .VS_批量替换_原字符串 = Chr(34) & Chr(34) Then
                                                If .VS_批量替换模式_替换模式 Then
                                                    If VS_顺序对调 = False Then
                                                        WFS.oWORD.Selection.Text = Chr(-24144)
                                                    Else
                                                        WFS.oWORD.Selection.Text = Chr(-24143)
                                                    End If
                                                End If
                                                ' The toggle flips even when replace mode is off, so
                                                ' the pairing order matches between a preview pass
                                                ' and a replacing pass.
                                                VS_顺序对调 = Not (VS_顺序对调)
                                            Else
                                                ' The whole hit is highlighted in both modes, so a
                                                ' preview pass marks every place a replacement would
                                                ' be made.
                                                Rng2.HighlightColorIndex = WdColorIndex.wdTurquoise
                                                If .VS_批量替换模式_替换模式 Then
                                                    Rng2.Characters(Int_k).Text = Str_现字符
                                                End If
                                            End If
                                            ' Each handled hit becomes one row: page number,
                                            ' paragraph text up to the hit, and the "original→new"
                                            ' pair.
                                            WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Rng1.Information(WdInformation.wdActiveEndPageNumber).ToString, Rng1.Text, Str_原字符 & "→" & Str_现字符, "", 39, WFS.Col_警告颜色)
                                        ' Hits inside a table are handled only when the setting to
                                        ' include table content is on. Their rows are prefixed
                                        ' "（表内）" and shown in the table colour.
                                        ElseIf .VS_批量替换_包括表格内容 Then
                                            If .VS_批量替换_原字符串 = Chr(34) & Chr(34) Then
                                                If .VS_批量替换模式_替换模式 Then
                                                    If VS_顺序对调 = False Then
                                                        WFS.oWORD.Selection.Text = Chr(-24144)
                                                    Else
                                                        WFS.oWORD.Selection.Text = Chr(-24143)
                                                    End If
                                                End If
                                                VS_顺序对调 = Not (VS_顺序对调)
                                            Else
                                                Rng2.HighlightColorIndex = WdColorIndex.wdTurquoise
                                                If .VS_批量替换模式_替换模式 Then
                                                    Rng2.Characters(Int_k).Text = Str_现字符
                                                End If
                                            End If
                                            WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Rng1.Information(WdInformation.wdActiveEndPageNumber).ToString, Rng1.Text, "（表内）" & Str_原字符 & "→" & Str_现字符, "", 39, WFS.Col_表格颜色)
                                        End If
                                    End If
                                Else
                                    ' This branch repeats the same outside-table and inside-table
                                    ' handling, but without the distance-from-paragraph-start
                                    ' limit.
                                    If CBool(Rng1.Information(WdInformation.wdWithInTable)) = False Then
                                        If .VS_批量替换_原字符串 = Chr(34) & Chr(34) Then
                                            If .VS_批量替换模式_替换模式 Then
                                                If VS_顺序对调 = False Then
                                                    WFS.oWORD.Selection.Text = Chr(-24144).ToString
                                                Else
                                                    WFS.oWORD.Selection.Text = Chr(-24143).ToString
                                                End If
                                            End If
                                            VS_顺序对调 = Not (VS_顺序对调)
                                        Else
                                            Rng2.HighlightColorIndex = WdColorIndex.wdTurquoise
                                            If .VS_批量替换模式_替换模式 Then
                                                Rng2.Characters(Int_k).Text = Str_现字符
                                            End If
                                        End If
                                        WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Rng1.Information(WdInformation.wdActiveEndPageNumber).ToString, Rng1.Text, Str_原字符 & "→" & Str_现字符, "", 39, WFS.Col_警告颜色)
                                    ElseIf .VS_批量替换_包括表格内容 Then
                                        If .VS_批量替换_原字符串 = Chr(34) & Chr(34) Then
                                            If .VS_批量替换模式_替换模式 Then
                                                If VS_顺序对调 = False Then
                                                    WFS.oWORD.Selection.Text = Chr(-24144).ToString
                                                Else
                                                    WFS.oWORD.Selection.Text = Chr(-24143).ToString
                                                End If
                                            End If
                                            VS_顺序对调 = Not (VS_顺序对调)
                                        Else
                                            Rng2.HighlightColorIndex = WdColorIndex.wdTurquoise
                                            If .VS_批量替换模式_替换模式 Then
                                                Rng2.Characters(Int_k).Text = Str_现字符
                                            End If
                                        End If
                                        WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, Rng1.Information(WdInformation.wdActiveEndPageNumber).ToString, Rng1.Text, "（表内）" & Str_原字符 & "→" & Str_现字符, "", 39, WFS.Col_表格颜色)
                                    End If
                                End If
                                ' Leaving after the first matching character means at most one
                                ' character is changed per hit.
                                Exit For
                            End If
                        Next
                    End With
                Catch ex As Exception
                    ' A failed hit is logged in the ignore colour and the loop carries on to the
                    ' next hit.
                    WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, .Information(WdInformation.wdActiveEndPageNumber).ToString, Rng1.Text, "替换失败（如果在目录等域内请手工更新），" & ex.Message, "", 39, WFS.Col_忽略颜色)
                End Try
                '------------------------------------------
                .MoveRight(Unit:=WdUnits.wdCharacter, Count:=1)
            Loop
            ' The selection goes back to the start point once the loop ends, whether it ran out of
            ' hits or left the selected area.
            WFS.C_选择区域.Rng_开始点.Select()
        End With
        ' The Word range and selection references are released here. The stop-request path leaves
        ' earlier and skips this step.
        Rng2 = Nothing
        Pri_SelectRange = Nothing
        Rng1 = Nothing
    End Sub
#End Region


End Class
