' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word): Range.Information. Pages come from page and section breaks
' (chr 12) and PageBreakBefore; lines and positions are estimated from the text: a full-width character is as wide as
' its font size, any other half of it, and text wraps at the page's text width.

Namespace Microsoft.Office.Interop.Word

    Partial Public Class Range

        ''' <summary>Where pos lies: its page, its line on the page (from 1), its column (from 1) and its x offset from the text's left edge.</summary>
        Friend Function Layout(pos As Integer) As (Page As Integer, Line As Integer, Column As Integer, X As Single)
            Dim s = mStory, page = 1, line = 1, column = 1, x = 0.0F
            If s IsNot Document.Main Then Return (1, 1, pos + 1, 0)
            Dim setup = Document.SectionAt(s, pos).PageSetup
            Dim width = setup.PageWidth - setup.LeftMargin - setup.RightMargin
            Dim paraStart = True
            For i = 0 To Math.Min(pos, s.Length) - 1
                Dim c = s.Text(i)
                If paraStart AndAlso i > 0 AndAlso CInt(s.Chars(s.MarkAt(i)).Para.GetValueOrDefault("PageBreakBefore", 0)) <> 0 Then page += 1 : line = 1 : column = 1 : x = 0
                paraStart = s.IsParagraphEnd(i)
                If c = ChrW(12) Then
                    Dim sec = TryCast(s.Chars(i).Tag, Section)
                    If sec Is Nothing OrElse CInt(sec.Setup.GetValueOrDefault("SectionStart", WdSectionStart.wdSectionNewPage)) <> WdSectionStart.wdSectionContinuous Then
                        page += 1 : line = 1 : column = 1 : x = 0
                        Continue For
                    End If
                End If
                If paraStart OrElse c = ChrW(11) Then
                    If c <> ChrW(13) OrElse Not (i + 1 < s.Length AndAlso s.Text(i + 1) = ChrW(7)) Then line += 1 : column = 1 : x = 0
                    Continue For
                End If
                Dim w = CharWidth(s, i)
                If x + w > width AndAlso x > 0 Then line += 1 : column = 1 : x = 0
                x += w : column += 1
            Next
            ' The character at pos goes to the next line when it does not fit on this one.
            If pos < s.Length AndAlso x > 0 AndAlso x + CharWidth(s, pos) > width Then line += 1 : column = 1 : x = 0
            Return (page, line, column, x)
        End Function

        Private Shared Function CharWidth(s As Story, i As Integer) As Single
            Dim size = CSng(s.Chars(i).Font.GetValueOrDefault("Size", 10.5F))
            Return If(AscW(s.Text(i)) >= &H2E80, size, size / 2)
        End Function

        Public Function Information(Type As WdInformation) As Object
            Dim activeEnd = If(mEnd > mStart, mEnd - 1, mEnd)
            Dim cell = If(mStart < mStory.Length, mStory.Chars(mStart).Cell, Nothing)
            Dim endCell = If(activeEnd < mStory.Length, mStory.Chars(activeEnd).Cell, Nothing)
            Select Case Type
                Case WdInformation.wdActiveEndPageNumber, WdInformation.wdActiveEndAdjustedPageNumber
                    Return Layout(activeEnd).Page
                Case WdInformation.wdNumberOfPagesInDocument
                    Return Layout(Document.Main.Length - 1).Page
                Case WdInformation.wdActiveEndSectionNumber
                    Return Document.SectionAt(mStory, activeEnd).Index
                Case WdInformation.wdFirstCharacterLineNumber
                    Return Layout(mStart).Line
                Case WdInformation.wdFirstCharacterColumnNumber
                    Return Layout(mStart).Column
                Case WdInformation.wdHorizontalPositionRelativeToPage, WdInformation.wdHorizontalPositionRelativeToTextBoundary
                    Dim f = New ParagraphFormat(New Range(mStory, mStart, mStart))
                    Dim lay = Layout(mStart)
                    Dim x = f.LeftIndent + lay.X + If(lay.Column = 1 OrElse mStory.ParagraphStart(mStart) = mStart, f.FirstLineIndent, 0)
                    If Type = WdInformation.wdHorizontalPositionRelativeToPage Then x += Document.SectionAt(mStory, mStart).PageSetup.LeftMargin
                    Return x
                Case WdInformation.wdVerticalPositionRelativeToPage, WdInformation.wdVerticalPositionRelativeToTextBoundary
                    Dim f = New ParagraphFormat(New Range(mStory, mStart, mStart))
                    Dim size = New Font(New Range(mStory, mStart, Math.Min(mStart + 1, mStory.Length))).Size
                    Dim lineHeight = If(f.LineSpacingRule = WdLineSpacing.wdLineSpaceExactly, f.LineSpacing, size * 1.3F)
                    Dim y = (Layout(mStart).Line - 1) * lineHeight
                    If Type = WdInformation.wdVerticalPositionRelativeToPage Then y += Document.SectionAt(mStory, mStart).PageSetup.TopMargin
                    Return y
                Case WdInformation.wdWithInTable
                    Return cell IsNot Nothing
                Case WdInformation.wdAtEndOfRowMarker
                    Return cell IsNot Nothing AndAlso cell.IsRowEnd
                Case WdInformation.wdStartOfRangeRowNumber, WdInformation.wdEndOfRangeRowNumber
                    Dim c = If(Type = WdInformation.wdStartOfRangeRowNumber, cell, endCell)
                    Return If(c Is Nothing, -1, c.RowIndex)
                Case WdInformation.wdStartOfRangeColumnNumber, WdInformation.wdEndOfRangeColumnNumber
                    Dim c = If(Type = WdInformation.wdStartOfRangeColumnNumber, cell, endCell)
                    Return If(c Is Nothing OrElse c.IsRowEnd, -1, c.ColumnIndex)
                Case WdInformation.wdMaximumNumberOfRows
                    Return If(cell Is Nothing, -1, cell.Table.RowList().Count)
                Case WdInformation.wdMaximumNumberOfColumns
                    Return If(cell Is Nothing, -1, cell.Table.Columns.Count)
                Case WdInformation.wdInHeaderFooter
                    Return mStory.Kind >= WdStoryType.wdEvenPagesHeaderStory AndAlso mStory.Kind <> WdStoryType.wdTextFrameStory
                Case WdInformation.wdInFootnote, WdInformation.wdInFootnoteEndnotePane
                    Return mStory.Kind = WdStoryType.wdFootnotesStory OrElse (Type = WdInformation.wdInFootnoteEndnotePane AndAlso mStory.Kind = WdStoryType.wdEndnotesStory)
                Case WdInformation.wdInEndnote
                    Return mStory.Kind = WdStoryType.wdEndnotesStory
                Case WdInformation.wdInCommentPane
                    Return mStory.Kind = WdStoryType.wdCommentsStory
                Case WdInformation.wdRevisionMarking
                    Return Document.TrackRevisions
                Case WdInformation.wdZoomPercentage
                    Return Document.ActiveWindow.View.Zoom
                Case WdInformation.wdHeaderFooterType, WdInformation.wdReferenceOfType
                    Return -1
                Case Else
                    Return False
            End Select
        End Function
    End Class

End Namespace
