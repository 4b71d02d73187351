' Rebalances two-part heading paragraphs in Word, where the parts are separated by a run of spaces
' or tabs, and builds a rotated copy of a table in a new document. The two paragraph methods work
' the same way: trim outer whitespace, find the last whitespace run and measure on-page horizontal
' positions through the Word Selection. They then add or remove spaces inside that run until the
' front or back part is centered in its text column, re-measuring after every edit. Both store the
' passed settings object in the WFS field before reading keywords, the document and the Word
' application from it. The table method reads the first table in the current selection and writes
' a copy with rows and columns swapped, cell by cell, reporting progress through WFS.mController.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Application = Microsoft.Office.Interop.Word.Application
Imports Microsoft.VisualBasic

Partial Public Class Tools

    ''' <summary>
    ''' Centers the part before the last whitespace run in its column while the part after it stays
    ''' against the right margin. The paragraph is made right-aligned, so every space added to the
    ''' run pushes the front part left. The range is expected to end with its paragraph mark, which
    ''' is why Count - 1 is treated as the last text character.
    ''' </summary>
    Sub 段落中间插入空格使前部标题居中(WFS1 As WdFlySet.ClsSet, 待处理段落 As Word.Range)
        ' Every WFS reference below uses the object stored here, so it must be set before the
        ' first KeyWords lookup.
        WFS = WFS1
        Dim bm As Word.Range, A As Boolean, i%, j%, k%, Ys%, Yss%, n%, ts!, disd!, disy!, disr!
        Dim au1 As Word.Range = 待处理段落
        ' Characters are removed one at a time because each deletion moves the next character into
        ' first place; the loop ends at the first character not in the whitespace set.
        Do While InStr(WFS.KeyWords.Str_空格和制表符, au1.Characters.First.Text)
            au1.Characters.First.Text = ""
        Loop
        ' Trims the end the same way, leaving the final character (the paragraph mark) in place.
        Do While InStr(WFS.KeyWords.Str_空格和制表符, au1.Characters.Item(au1.Characters.Count - 1).Text)
            au1.Characters.Item(au1.Characters.Count - 1).Text = ""
        Loop
        ' Scans right to left, so j is the last whitespace character and the run covers j-k+1
        ' through j. For example, "AB  CD" plus its mark gives j=4, k=2 and a run of 3..4. If
        ' nothing is found, j stays 0 and the test below skips all layout changes.
        For i = au1.Characters.Count - 1 To 3 Step -1
            If InStr(WFS.KeyWords.Str_空格和制表符, au1.Characters.Item(i).Text) > 0 Then
                j = i
                k = 1
                Do While InStr(WFS.KeyWords.Str_空格和制表符, au1.Characters.Item(i - k).Text) > 0
                    k += 1
                Loop : Exit For
            End If
        Next
        ' The run's last whitespace must lie beyond the third character and before the last text
        ' character; otherwise only the trimming above is applied.
        If j > 3 And j < au1.Characters.Count - 1 Then
            au1.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphRight
            au1.ParagraphFormat.WordWrap = 0
            bm = WFS.W0.Range(au1.Start + j - 1, au1.End - 1)
            au1.Characters.First.Select()
            ' Yss is the x position of the first character and Ys that of the run's first
            ' whitespace, so ts = Ys - Yss is the printed width of the front part.
            Yss = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
            au1.Characters.Item(j - k + 1).Select()
            ' The selection stays on this character, so each later read of Selection.Information
            ' shows where the front part now ends.
            Ys = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
            n = 0
            A = False
            disd = WFS.oWORD.Selection.Sections(1).PageSetup.PageWidth()
            ts = (Ys - Yss)
            If WFS.oWORD.Selection.Sections(1).PageSetup.TextColumns.Count = 1 Then
                ' disd/2 + disy is the page x of the text-area center (half the page width plus
                ' half the margin difference), and adding ts/2 puts the front part's midpoint
                ' there. Example: width 595, left 90, right 70 gives disy=10; with ts=100 the
                ' target is 357.5.
                disy = (WFS.oWORD.Selection.Sections(1).PageSetup.LeftMargin() - WFS.oWORD.Selection.Sections(1).PageSetup.RightMargin()) / 2
                ' Each inserted space moves the right-aligned front part left by one space width.
                ' The loop is capped at 100 spaces, so it cannot run forever if the position never
                ' falls below the target.
                Do While (Ys > disd / 2 + ts / 2 + disy) And n < 100
                    au1.Characters.Item(j - k + 1).InsertAfter(Space(1))
                    Ys = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                    A = True
                    n += 1
                Loop
                ' Spaces are removed only when none were added, which moves the front part right.
                ' The run always keeps at least one whitespace character, because deletion stops
                ' once the next character is not whitespace.
                If A = False And InStr(WFS.KeyWords.Str_空格和制表符, au1.Characters.Item(j - k + 1).Text) > 0 Then
                    Do While Ys < (disd / 2 + ts / 2 + disy)
                        If InStr(WFS.KeyWords.Str_空格和制表符, au1.Characters.Item(j - k + 2).Text) > 0 Then
                            au1.Characters.Item(j - k + 1).Text = String.Empty
                            Ys = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                        Else : Exit Do
                        End If
                    Loop
                End If
            ElseIf WFS.oWORD.Selection.Sections(1).PageSetup.TextColumns.Count = 2 Then
                ' For two columns, each column center comes from half a margin minus a quarter of
                ' the column spacing. With width 595, both margins 72 and spacing 20, disy = disr
                ' = 31, giving 179.75 for the left column and 415.25 for the right: the centers of
                ' two 215.5-point columns.
                disy = WFS.oWORD.Selection.Sections(1).PageSetup.LeftMargin() / 2 - WFS.oWORD.Selection.Sections(1).PageSetup.TextColumns.Spacing / 4
                disr = WFS.oWORD.Selection.Sections(1).PageSetup.RightMargin() / 2 - WFS.oWORD.Selection.Sections(1).PageSetup.TextColumns.Spacing / 4
                ' A first character past the page midpoint places the paragraph in the right
                ' column.
                If Yss > disd / 2 Then
                    ' Uses the same add-then-trim scheme as the single-column case, but this loop
                    ' exits after the 101st space.
                    Do While Ys > ((disd * 3 / 4) + ts / 2 - disr)
                        au1.Characters.Item(j - k + 1).InsertAfter(Space(1))
                        Ys = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                        A = True : n += 1 : If n > 100 Then Exit Do
                    Loop
                    If A = False And InStr(WFS.KeyWords.Str_空格和制表符, au1.Characters.Item(j - k + 1).Text) > 0 Then
                        Do While Ys < (disd * 3 / 4 + ts / 2 - disr)
                            If InStr(WFS.KeyWords.Str_空格和制表符, au1.Characters.Item(j - k + 2).Text) > 0 Then
                                au1.Characters.Item(j - k + 1).Text = String.Empty
                                Ys = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                            Else : Exit Do
                            End If
                        Loop
                    End If
                Else
                    ' Left-column branch, aiming at the left-column center disd/4 + disy.
                    Do While Ys > ((disd * 1 / 4) + ts / 2 + disy)
                        au1.Characters.Item(j - k + 1).InsertAfter(Space(1))
                        Ys = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                        A = True : n += 1 : If n > 100 Then Exit Do
                    Loop
                    If A = False And InStr(WFS.KeyWords.Str_空格和制表符, au1.Characters.Item(j - k + 1).Text) > 0 Then
                        Do While Ys < (disd * 1 / 4) + ts / 2 + disy
                            If InStr(WFS.KeyWords.Str_空格和制表符, au1.Characters.Item(j - k + 2).Text) > 0 Then
                                au1.Characters.Item(j - k + 1).Text = String.Empty
                                Ys = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                            Else : Exit Do
                            End If
                        Loop
                    End If
                End If
            End If
        End If
        ' Only the local references are cleared; the document edits above remain.
        au1 = Nothing : 待处理段落 = Nothing
    End Sub
    ''' <summary>
    ''' Mirror of the previous method: the paragraph is left-aligned, so spaces added to the run
    ''' push the back part right. The back part is centered while the front part stays at the left
    ''' margin, and trimming and the run search are identical.
    ''' </summary>
    Sub 段落中间插入空格使后部标题居中(WFS1 As WdFlySet.ClsSet, 待处理段落 As Word.Range)
        WFS = WFS1
        Dim A As Boolean, i%, j%, k%, Ys%, Yss%, n%, ts!, disd!, disy!, disr!
        Dim aa1 As Word.Range = 待处理段落, bb1 As Word.Range
        Do While InStr(WFS.KeyWords.Str_空格和制表符, aa1.Characters.First.Text)
            aa1.Characters.First.Text = ""
        Loop
        Do While InStr(WFS.KeyWords.Str_空格和制表符, aa1.Characters.Item(aa1.Characters.Count - 1).Text)
            aa1.Characters.Item(aa1.Characters.Count - 1).Text = ""
        Loop
        For i = aa1.Characters.Count - 1 To 3 Step -1
            If InStr(WFS.KeyWords.Str_空格和制表符, aa1.Characters.Item(i).Text) > 0 Then
                j = i
                k = 1
                Do While InStr(WFS.KeyWords.Str_空格和制表符, aa1.Characters.Item(i - k).Text) > 0
                    k += 1
                Loop : Exit For
            End If
        Next
        If j > 3 And j < aa1.Characters.Count - 1 Then
            aa1.ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphLeft
            aa1.ParagraphFormat.WordWrap = 0
            ' bb1 starts at character j, the run's last whitespace, and ends before the paragraph
            ' mark.
            bb1 = WFS.W0.Range(aa1.Start + j - 1, aa1.End - 1)
            bb1.Characters.First.Select()
            ' Yss is where the back part begins and Ys, read at the range's last character, is
            ' where it ends. So ts is the back part's printed width, and Ys is the value moved
            ' toward center + ts/2.
            Yss = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
            aa1.Characters.Last.Select()
            Ys = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
            n = 0
            A = False
            disd = WFS.oWORD.Selection.Sections(1).PageSetup.PageWidth()
            ts = (Ys - Yss)
            If WFS.oWORD.Selection.Sections(1).PageSetup.TextColumns.Count = 1 Then
                disy = (WFS.oWORD.Selection.Sections(1).PageSetup.LeftMargin() - WFS.oWORD.Selection.Sections(1).PageSetup.RightMargin()) / 2
                ' The direction is reversed from the front-part method: spaces are added while the
                ' end lies left of the target and removed while it lies right of it.
                Do While (Ys < disd / 2 + ts / 2 + disy) And n < 100
                    aa1.Characters.Item(j - k + 1).InsertAfter(Space(1))
                    Ys = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                    A = True
                    n += 1
                Loop
                If A = False And InStr(WFS.KeyWords.Str_空格和制表符, aa1.Characters.Item(j - k + 1).Text) > 0 Then
                    Do While Ys > (disd / 2 + ts / 2 + disy)
                        If InStr(WFS.KeyWords.Str_空格和制表符, aa1.Characters.Item(j - k + 2).Text) > 0 Then
                            aa1.Characters.Item(j - k + 1).Text = String.Empty
                            Ys = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                        Else : Exit Do
                        End If
                    Loop
                End If
            ElseIf WFS.oWORD.Selection.Sections(1).PageSetup.TextColumns.Count = 2 Then
                disy = WFS.oWORD.Selection.Sections(1).PageSetup.LeftMargin() / 2 - WFS.oWORD.Selection.Sections(1).PageSetup.TextColumns.Spacing / 4
                disr = WFS.oWORD.Selection.Sections(1).PageSetup.RightMargin() / 2 - WFS.oWORD.Selection.Sections(1).PageSetup.TextColumns.Spacing / 4
                ' Here the column is chosen from the x position where the back part starts, not
                ' from the paragraph's first character.
                If Yss > disd / 2 Then
                    Do While Ys < ((disd * 3 / 4) + ts / 2 - disr)
                        aa1.Characters.Item(j - k + 1).InsertAfter(Space(1))
                        Ys = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                        A = True : n += 1 : If n > 100 Then Exit Do
                    Loop
                    If A = False And InStr(WFS.KeyWords.Str_空格和制表符, aa1.Characters.Item(j - k + 1).Text) > 0 Then
                        Do While Ys > (disd * 3 / 4 + ts / 2 - disr)
                            If InStr(WFS.KeyWords.Str_空格和制表符, aa1.Characters.Item(j - k + 2).Text) > 0 Then
                                aa1.Characters.Item(j - k + 1).Text = String.Empty
                                Ys = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                            Else : Exit Do
                            End If
                        Loop
                    End If
                Else
                    Do While Ys < ((disd * 1 / 4) + ts / 2 + disy)
                        aa1.Characters.Item(j - k + 1).InsertAfter(Space(1))
                        Ys = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                        A = True : n += 1 : If n > 100 Then Exit Do
                    Loop
                    If A = False And InStr(WFS.KeyWords.Str_空格和制表符, aa1.Characters.Item(j - k + 1).Text) > 0 Then
                        Do While Ys > (disd * 1 / 4) + ts / 2 + disy
                            If InStr(WFS.KeyWords.Str_空格和制表符, aa1.Characters.Item(j - k + 2).Text) > 0 Then
                                aa1.Characters.Item(j - k + 1).Text = String.Empty
                                Ys = CInt(WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToPage))
                            Else : Exit Do
                            End If
                        Loop
                    End If
                End If
            End If
        End If
        aa1 = Nothing : 待处理段落 = Nothing
    End Sub
    ''' <summary>
    ''' Builds a rotated copy of the first table in the selection in a new blank document, reading
    ''' the source table without changing it. A horizontal source becomes an upward-text table; any
    ''' other orientation becomes horizontal text on a landscape page.
    ''' </summary>
    Private Sub BAKTools_表格工具_旋转当前表格()
        ' Any failing Word call is skipped and execution continues with the next statement.
        On Error Resume Next
        Dim su As Word.Table, t As Word.Document, i%, j%, k%, l%, m%, sd3$, h%, y%, ys!, Ya$, vv!, jz!
        With WFS.oWORD.Selection.Range.Sections(1).PageSetup
            ' jz is the usable page height, used below to cap the rotated table's total height.
            jz = .PageHeight - (.TopMargin + .BottomMargin)
            vv = .PageWidth - (.LeftMargin + .RightMargin)
        End With
        If WFS.oWORD.Selection.Tables.Count = 0 Then Exit Sub
        su = WFS.oWORD.Selection.Tables(1)
        h = su.Rows.Count
        i = su.Columns.Count
        y = i
        ' The new table has as many rows as the source has columns, and as many columns as the
        ' source has rows.
        j = h
        k = 1
        If su.Range.Orientation = Word.WdTextOrientation.wdTextOrientationHorizontal Then
            ' Documents.Add makes the new document active, so the Selection passed to Tables.Add
            ' places the table there.
            t = WFS.oWORD.Documents.Add(DocumentType:=Word.WdNewDocumentType.wdNewBlankDocument)
            t.Tables.Add(WFS.oWORD.Selection.Range, NumRows:=y, NumColumns:=j, DefaultTableBehavior:=Word.WdDefaultTableBehavior.wdWord9TableBehavior, AutoFitBehavior:=Word.WdAutoFitBehavior.wdAutoFitFixed)
            WFS.oWORD.Application.WindowState = Word.WdWindowState.wdWindowStateMinimize
            sd3 = t.Name
            With t.Tables(1)
                WFS.mController.SetPercent(0)
                WFS.mController.设置总完成量("请最小化Word以提高速度")
                WFS.mController.Display("旋转当前表格...共{" & .Rows.Count.ToString & "行}*{" & .Columns.Count.ToString & "}列")
                ' Upward text makes the swapped rows and columns read as the original turned on
                ' its side.
                .Range.Orientation = Word.WdTextOrientation.wdTextOrientationUpward
                For l = 1 To h
                    .Columns(l).Width = su.Rows(l).Height
                    For m = 1 To i
                        ' Word cell text ends with a paragraph mark and an end-of-cell marker, so
                        ' the last two characters are dropped. New cell (m,l) takes source cell
                        ' (l, i-m+1): for a 2x3 source, source (1,3) lands at (1,1) and source
                        ' (1,1) at (3,1).
                        Ya = Mid(su.Cell(l, i - m + 1).Range.Text, 1, Len(su.Cell(l, i - m + 1).Range.Text) - 2)
                        ' Row heights come from source column widths and column widths from source
                        ' row heights, so each cell keeps its size.
                        .Rows(m).Height = su.Columns(i - m + 1).Width
                        ' ys adds every row height on each pass over l, so after h passes it holds
                        ' h times the total height. The later ys/h restores the total, and if that
                        ' exceeds jz each row is scaled by jz/total; for example, a total of 900
                        ' with jz of 700 scales rows by about 0.78.
                        ys += .Rows(m).Height
                        .Cell(m, l).Range.Text = Ya
                        .Cell(m, l).Range.ParagraphFormat.Alignment = su.Cell(l, i - m + 1).Range.ParagraphFormat.Alignment
                        .Cell(m, l).Range.Font.Size = su.Cell(l, i - m + 1).Range.Font.Size
                        .Cell(m, l).Range.Font.Color = su.Cell(l, i - m + 1).Range.Font.Color
                        .Cell(m, l).Range.Font.Bold = su.Cell(l, i - m + 1).Range.Font.Bold
                        If WFS.mController.Running Then
                            ' k counts the cells written so far, so k/h/i*100 is the share
                            ' completed; at cell 6 of a 3x4 table it reports 50.
                            WFS.mController.SetPercent(CInt(k / h / i * 100))
                            WFS.mController.表格ListView(WFS.Cout_PB, WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "{" & l.ToString & "}", "{" & m.ToString & "}", "{" & Ya & "}", "-90度旋转", 0, WFS.Col_默认颜色)
                        Else
                            ' If the controller is no longer running, the copy stops here and the
                            ' new table is left partly filled.
                            WFS.mController.Completed(True)
                            Exit Sub
                        End If
                        k += 1
                    Next m
                Next l
                '修正表格最大高度
                ys = ys / h : If ys > jz Then ys = jz / ys : For m = 1 To i : .Rows(m).Height = .Rows(m).Height * ys : Next
            End With
        Else
            t = WFS.oWORD.Documents.Add(DocumentType:=Word.WdNewDocumentType.wdNewBlankDocument)
            t.Tables.Add(WFS.oWORD.Selection.Range, NumRows:=y, NumColumns:=j, DefaultTableBehavior:=Word.WdDefaultTableBehavior.wdWord9TableBehavior, AutoFitBehavior:=Word.WdAutoFitBehavior.wdAutoFitFixed)
            WFS.oWORD.Application.WindowState = Word.WdWindowState.wdWindowStateMinimize
            sd3 = t.Name
            ' Landscape gives the restored horizontal table the wider page.
            t.PageSetup.Orientation = Word.WdOrientation.wdOrientLandscape
            ' This branch reaches the table through the Selection, which points into the new
            ' document after Documents.Add.
            With WFS.oWORD.Selection.Tables(1)
                .Range.Orientation = Word.WdTextOrientation.wdTextOrientationHorizontal
                For l = 1 To h
                    ' New cell (m,l) takes source cell (h-l+1, m), reading source rows from bottom
                    ' to top; for a 3-row source, new column 1 is filled from source row 3.
                    .Columns(l).Width = su.Rows(h - l + 1).Height
                    For m = 1 To i
                        Ya = Mid(su.Cell(h - l + 1, m).Range.Text, 1, Len(su.Cell(h - l + 1, m).Range.Text) - 2)
                        .Rows(m).Height = su.Columns(m).Width
                        .Cell(m, l).Range.Text = Ya
                        .Cell(m, l).Range.ParagraphFormat.Alignment = su.Cell(h - l + 1, m).Range.ParagraphFormat.Alignment
                        .Cell(m, l).Range.Font.Size = su.Cell(h - l + 1, m).Range.Font.Size
                        .Cell(m, l).Range.Font.Color = su.Cell(h - l + 1, m).Range.Font.Color
                        .Cell(m, l).Range.Font.Bold = su.Cell(h - l + 1, m).Range.Font.Bold
                        If WFS.mController.Running Then
                            WFS.mController.SetPercent(CInt(k / h / i * 100))
                            WFS.mController.表格ListView(WFS.Cout_PB, WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "{" & l.ToString & "}", "{" & m.ToString & "}", "{" & Ya & "}", "旋转为正常", 0, WFS.Col_默认颜色)
                        Else
                            WFS.mController.Completed(True)
                            Exit Sub
                        End If
                        k += 1
                    Next m
                Next l
            End With
        End If
        ' Only the reference is cleared; the new document stays open.
        t = Nothing
    End Sub
End Class
