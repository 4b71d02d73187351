' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word): Range and Selection. A range is a start and end offset in
' a story, moved by edits as Word's are; everything it reads (text, formatting, the objects in it) comes from the story.
Imports System.Text

Namespace Microsoft.Office.Interop.Word

    Partial Public Class Range
        Friend mStory As Story
        Friend mStart As Integer, mEnd As Integer
        Private mFind As Find

        Friend Sub New(story As Story, start As Integer, [end] As Integer)
            mStory = story
            SetRange(start, [end])
            story.Track(Me)
        End Sub

        Private Function Clamp(x As Integer) As Integer
            Return Math.Max(0, Math.Min(x, mStory.Length))
        End Function

        Public Sub SetRange(Start As Integer, [End] As Integer)
            mStart = Clamp(Start)
            mEnd = Math.Max(mStart, Clamp([End]))
        End Sub

        Public ReadOnly Property Document As Document
            Get
                Return mStory.Document
            End Get
        End Property

        Public ReadOnly Property Application As Application
            Get
                Return Document?.Application
            End Get
        End Property

        Public ReadOnly Property StoryType As WdStoryType
            Get
                Return mStory.Kind
            End Get
        End Property

        Public ReadOnly Property StoryLength As Integer
            Get
                Return mStory.Length
            End Get
        End Property

        Public Property Start As Integer
            Get
                Return mStart
            End Get
            Set(v As Integer)
                mStart = Clamp(v)
                If mEnd < mStart Then mEnd = mStart
            End Set
        End Property

        Public Property [End] As Integer
            Get
                Return mEnd
            End Get
            Set(v As Integer)
                mEnd = Clamp(v)
                If mStart > mEnd Then mStart = mEnd
            End Set
        End Property

        ''' <summary>The text; setting it replaces the range (the story's last paragraph mark stays) and the range spans the new text.</summary>
        Public Property Text As String
            Get
                Return mStory.Text.ToString(mStart, mEnd - mStart)
            End Get
            Set(v As String)
                ' As in Word, a range that ends with a cell's end mark keeps the mark when its text is set.
                If mEnd - mStart >= 2 AndAlso mStory.Text(mEnd - 1) = ChrW(7) AndAlso mStory.Chars(mEnd - 1).Cell IsNot Nothing AndAlso
                   Not mStory.Chars(mEnd - 1).Cell.IsRowEnd AndAlso Not (v IsNot Nothing AndAlso v.EndsWith(ChrW(7))) Then
                    Dim inner As New Range(mStory, mStart, mEnd - 2)
                    inner.Replace(v)
                    mEnd = inner.mEnd + 2
                Else
                    Replace(v)
                End If
            End Set
        End Property

        ''' <summary>Replaces the range by s, formatted like the first character replaced.</summary>
        Friend Sub Replace(s As String, Optional basis As CharInfo = Nothing)
            Dim a = mStart, b = Math.Min(mEnd, mStory.Length - 1)
            If b < a Then b = a
            ' The story's last paragraph mark stays: a replacement of it that ends in a mark keeps it instead of adding one.
            Dim keepsMark = mEnd > b AndAlso s IsNot Nothing AndAlso s.EndsWith(vbCr)
            If keepsMark Then s = s.Substring(0, s.Length - 1)
            If basis Is Nothing AndAlso b > a Then basis = mStory.Chars(a).CopyFormat()
            ' As in Word, a range that encloses the replaced text spans the new text (the insertion would move a start at a past it).
            Dim enclosing = mStory.LiveRanges().Where(Function(r) b > a AndAlso r.mStart = a AndAlso r.mEnd >= b).ToList()
            mStory.Remove(a, b)
            mStory.Insert(a, If(s, ""), basis)
            enclosing.ForEach(Sub(r) r.mStart = a)
            mStart = a
            mEnd = a + If(s, "").Length + If(keepsMark, 1, 0)
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function

        ' ---- formatting ----

        ''' <summary>The characters the range's character formatting is read from and written to (a collapsed range: the one before it).</summary>
        Friend Function CharSlots() As List(Of CharInfo)
            If mEnd > mStart Then Return mStory.Chars.GetRange(mStart, mEnd - mStart)
            If mStory.Length = 0 Then Return New List(Of CharInfo)
            Return New List(Of CharInfo) From {mStory.Chars(If(mStart > 0, mStart - 1, 0))}
        End Function

        Friend Function MarkSlots() As List(Of CharInfo)
            If mStory.Length = 0 Then Return New List(Of CharInfo)
            Return mStory.ParagraphSpans(mStart, mEnd).Select(Function(p) mStory.Chars(mStory.MarkAt(p.Item1))).ToList()
        End Function

        Public Property Font As Font
            Get
                Return New Font(Me)
            End Get
            Set(v As Font)
                Call New Font(Me).CopyFrom(v)
            End Set
        End Property

        Public Property ParagraphFormat As ParagraphFormat
            Get
                Return New ParagraphFormat(Me)
            End Get
            Set(v As ParagraphFormat)
                Call New ParagraphFormat(Me).CopyFrom(v)
            End Set
        End Property

        ''' <summary>The paragraph style; setting it (a name or a Style) applies the style's values to the paragraphs.</summary>
        Public Property Style As Object
            Get
                Return Document.Styles(CStr(ParagraphFormat.Value("Style")))
            End Get
            Set(v As Object)
                Dim st As Style = If(TypeOf v Is Style, DirectCast(v, Style), Document.Styles(CStr(v)))
                Dim whole = mStory.Range(mStory.ParagraphStart(mStart), mStory.ParagraphEnd(Math.Max(mStart, mEnd - 1)))
                whole.ParagraphFormat.Assign("Style", st.NameLocal)
                whole.ParagraphFormat.CopyFrom(st.ParagraphFormat)
                whole.Font.CopyFrom(st.Font)
            End Set
        End Property

        Public Property HighlightColorIndex As WdColorIndex
            Get
                Return Font.Value("HighlightColorIndex")
            End Get
            Set(v As WdColorIndex)
                Font.Assign("HighlightColorIndex", v)
            End Set
        End Property

        Public Property Bold As Integer
            Get
                Return Font.Bold
            End Get
            Set(v As Integer)
                Font.Bold = v
            End Set
        End Property

        Public Property Italic As Integer
            Get
                Return Font.Italic
            End Get
            Set(v As Integer)
                Font.Italic = v
            End Set
        End Property

        Public ReadOnly Property Shading As Shading
            Get
                Return Font.Shading
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return Font.Borders
            End Get
        End Property

        Public ReadOnly Property ListFormat As ListFormat
            Get
                Return New ListFormat(Me)
            End Get
        End Property

        ''' <summary>A copy of the range (get); setting it replaces the range by the text and formatting of another range.</summary>
        Public Property FormattedText As Range
            Get
                Return Duplicate
            End Get
            Set(v As Range)
                Dim chars = v.mStory.Chars.GetRange(v.mStart, v.mEnd - v.mStart).ToList()
                ' A table that the source holds whole goes with it as a copy (the source keeps its own); cells held in part stay text.
                Dim copies As New Dictionary(Of FormatBag, FormatBag)
                For Each t In chars.Where(Function(c) c.Cell IsNot Nothing).Select(Function(c) c.Cell.Table).Distinct().ToList()
                    If Enumerable.Count(chars, Function(c) c.Cell?.Table Is t) = Enumerable.Count(t.Story.Chars, Function(c) c.Cell?.Table Is t) Then copies(t) = (New Table With {.Story = mStory}).OwnFrom(t)
                Next
                Replace(v.Text)
                For i = 0 To chars.Count - 1
                    mStory.Chars(mStart + i).Font = chars(i).Font
                    mStory.Chars(mStart + i).Para = chars(i).Para
                    ' A copy of the picture goes with its character (the source keeps its own).
                    Dim picture = TryCast(chars(i).Tag, InlineShape)
                    If picture IsNot Nothing Then
                        Dim copy As New InlineShape With {.Type = picture.Type, .AlternativeText = picture.AlternativeText, .Story = mStory}
                        For Each kv In picture.Own : copy.Own(kv.Key) = kv.Value : Next
                        mStory.Chars(mStart + i).Tag = copy
                    End If
                    Dim cell = chars(i).Cell
                    If cell IsNot Nothing AndAlso copies.ContainsKey(cell.Table) Then
                        If Not copies.ContainsKey(cell) Then copies(cell) = (New Cell With {.Table = copies(cell.Table), .IsRowEnd = cell.IsRowEnd}).OwnFrom(cell)
                        mStory.Chars(mStart + i).Cell = copies(cell)
                    End If
                Next
            End Set
        End Property

        ' ---- the units and objects in the range ----

        Public ReadOnly Property Duplicate As Range
            Get
                Return New Range(mStory, mStart, mEnd)
            End Get
        End Property

        ''' <summary>The characters of the range; a collapsed range has one, the character after it, as in Word.</summary>
        Public ReadOnly Property Characters As Characters
            Get
                Dim b = If(mStart = mEnd AndAlso mEnd < mStory.Length, mEnd + 1, mEnd)
                Return New Characters(Enumerable.Range(mStart, b - mStart).Select(Function(i) New Range(mStory, i, i + 1)))
            End Get
        End Property

        Public ReadOnly Property Words As Words
            Get
                Return New Words(WordSpans().Select(Function(w) New Range(mStory, w.Item1, w.Item2)))
            End Get
        End Property

        Public ReadOnly Property Sentences As Sentences
            Get
                Return New Sentences(SentenceSpans().Select(Function(w) New Range(mStory, w.Item1, w.Item2)))
            End Get
        End Property

        Public ReadOnly Property Paragraphs As Paragraphs
            Get
                Return New Paragraphs(mStory.ParagraphSpans(mStart, mEnd).Select(Function(p) New Paragraph(New Range(mStory, p.Item1, p.Item2))))
            End Get
        End Property

        ''' <summary>Words as Word counts them here: a run of ASCII letters and digits, or any other single character, with the spaces after it.</summary>
        Friend Function WordSpans(Optional a As Integer = -1, Optional b As Integer = -1) As List(Of Tuple(Of Integer, Integer))
            If a < 0 Then a = mStart : b = mEnd
            Dim result As New List(Of Tuple(Of Integer, Integer))
            Dim t = mStory.Text, i = WordStart(a)
            While i < Math.Max(b, a + 1) AndAlso i < t.Length
                Dim j = WordEnd(i)
                result.Add(Tuple.Create(i, j))
                i = j
            End While
            Return result
        End Function

        Private Shared Function IsWordChar(c As Char) As Boolean
            Return AscW(c) < 128 AndAlso Char.IsLetterOrDigit(c)
        End Function

        Friend Function WordEnd(i As Integer) As Integer
            Dim t = mStory.Text, j = i + 1
            If IsWordChar(t(i)) Then
                While j < t.Length AndAlso IsWordChar(t(j)) : j += 1 : End While
            End If
            If t(i) <> ChrW(13) Then
                While j < t.Length AndAlso t(j) = " "c : j += 1 : End While
            End If
            Return j
        End Function

        Friend Function WordStart(i As Integer) As Integer
            Dim t = mStory.Text
            If i >= t.Length Then Return t.Length
            While i > 0 AndAlso t(i) = " "c AndAlso t(i - 1) = " "c : i -= 1 : End While
            If t(i) = " "c AndAlso i > 0 Then i -= 1
            If IsWordChar(t(i)) Then
                While i > 0 AndAlso IsWordChar(t(i - 1)) : i -= 1 : End While
            End If
            Return i
        End Function

        Friend Function SentenceSpans() As List(Of Tuple(Of Integer, Integer))
            Dim result As New List(Of Tuple(Of Integer, Integer))
            Dim t = mStory.Text, s = mStory.ParagraphStart(mStart), i = s
            While i < t.Length AndAlso (s < mEnd OrElse result.Count = 0)
                Dim c = t(i)
                If "。！？.!?".Contains(c) OrElse mStory.IsParagraphEnd(i) Then
                    Dim j = i + 1
                    While j < t.Length AndAlso t(j) = " "c : j += 1 : End While
                    result.Add(Tuple.Create(s, j))
                    s = j : i = j
                Else
                    i += 1
                End If
            End While
            Return result
        End Function

        Friend Function Overlaps(a As Integer, b As Integer) As Boolean
            If mStart = mEnd Then Return a <= mStart AndAlso mStart < Math.Max(b, a + 1)
            Return a < mEnd AndAlso Math.Max(b, a + 1) > mStart
        End Function

        Private Function TaggedIn(Of T)() As List(Of T)
            Dim result As New List(Of T)
            For i = mStart To Math.Min(mEnd, mStory.Length) - 1
                If TypeOf mStory.Chars(i).Tag Is T Then result.Add(DirectCast(mStory.Chars(i).Tag, T))
            Next
            Return result
        End Function

        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return New InlineShapes(Document, Me, TaggedIn(Of InlineShape)())
            End Get
        End Property

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Document, Me, Document.FieldsIn(mStory).Where(Function(f) Overlaps(f.mStart, f.mEnd)))
            End Get
        End Property

        Public ReadOnly Property Tables As Tables
            Get
                Return New Tables(Document, Document.TablesIn(mStory).Where(Function(t) Overlaps(t.Range.mStart, t.Range.mEnd)))
            End Get
        End Property

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(mStory.Chars.Skip(mStart).Take(Math.Max(1, mEnd - mStart)).Select(Function(c) c.Cell).
                                 Where(Function(c) c IsNot Nothing AndAlso Not c.IsRowEnd).Distinct())
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Dim t = Tables
                If t.Count = 0 Then Return New Rows(Nothing, Array.Empty(Of Row)())
                Dim first = t(1).Rows.Cast(Of Row)().Where(Function(r) Overlaps(r.Range.mStart, r.Range.mEnd))
                Return New Rows(t(1), first)
            End Get
        End Property

        Public ReadOnly Property Sections As Sections
            Get
                Return New Sections(Document, Document.SectionList().Where(Function(s) Overlaps(s.Range.mStart, s.Range.mEnd)))
            End Get
        End Property

        ''' <summary>The page settings of the sections the range touches.</summary>
        Public ReadOnly Property PageSetup As PageSetup
            Get
                Return Sections.PageSetup
            End Get
        End Property

        Public ReadOnly Property ShapeRange As ShapeRange
            Get
                Return New ShapeRange(Document.ShapeList.Where(Function(s) s.Anchor IsNot Nothing AndAlso s.Anchor.mStory Is mStory AndAlso Overlaps(s.Anchor.mStart, s.Anchor.mEnd + 1)))
            End Get
        End Property

        Private Function Anchored(Of T As Anchored)(items As IEnumerable(Of T)) As List(Of T)
            Return items.Where(Function(x) x.Range.mStory Is mStory AndAlso Overlaps(x.Range.mStart, x.Range.mEnd)).ToList()
        End Function

        Public ReadOnly Property Hyperlinks As Hyperlinks
            Get
                Return New Hyperlinks(Document, Anchored(Document.HyperlinkList))
            End Get
        End Property
        Public ReadOnly Property Frames As Frames
            Get
                Return New Frames(Document, Anchored(Document.FrameList))
            End Get
        End Property
        Public ReadOnly Property Footnotes As Footnotes
            Get
                Return New Footnotes(Document, Anchored(Document.FootnoteList))
            End Get
        End Property
        Public ReadOnly Property Endnotes As Endnotes
            Get
                Return New Endnotes(Document, Anchored(Document.EndnoteList))
            End Get
        End Property
        Public ReadOnly Property Comments As Comments
            Get
                Return New Comments(Document, Anchored(Document.CommentList))
            End Get
        End Property
        Public ReadOnly Property Revisions As Revisions
            Get
                Return New Revisions(Document, Anchored(Document.RevisionList))
            End Get
        End Property
        Public ReadOnly Property Bookmarks As Bookmarks
            Get
                Return New Bookmarks(Document, Anchored(Document.BookmarkList))
            End Get
        End Property

        Public ReadOnly Property ListParagraphs As ListParagraphs
            Get
                Return New ListParagraphs(Paragraphs.Cast(Of Paragraph)().Where(Function(p) CStr(p.Value("ListString")) <> ""))
            End Get
        End Property

        ' ---- edits ----

        Public Sub InsertBefore(Text As String)
            Dim a = mStart, b = mEnd
            mStory.Insert(a, Text)
            mStart = a : mEnd = b + Text.Length
        End Sub

        ''' <summary>Inserts after the range and extends it; after the story's last paragraph mark the text goes before that mark.</summary>
        Public Sub InsertAfter(Text As String)
            Dim a = mStart, b = mEnd, at = If(mEnd >= mStory.Length, mStory.Length - 1, mEnd)
            mStory.Insert(at, Text)
            mStart = a : mEnd = Math.Max(b, at) + Text.Length
        End Sub

        Public Sub InsertParagraphAfter()
            InsertAfter(vbCr)
        End Sub

        Public Sub InsertParagraphBefore()
            InsertBefore(vbCr)
        End Sub

        Public Sub InsertParagraph()
            Replace(vbCr)
        End Sub

        ''' <summary>A page break is chr 12 in the text; a section break is chr 12 starting a new section with the same settings.</summary>
        Public Sub InsertBreak(Optional Type As Object = WdBreakType.wdPageBreak)
            Dim kind = CType(CInt(Type), WdBreakType)
            Select Case kind
                Case WdBreakType.wdLineBreak, WdBreakType.wdTextWrappingBreak : Replace(ChrW(11))
                Case WdBreakType.wdColumnBreak : Replace(ChrW(14))
                Case WdBreakType.wdPageBreak : Replace(ChrW(12))
                Case Else
                    Dim current = Document.SectionAt(mStory, mStart)
                    Replace(ChrW(12))
                    Dim added = current.CopyForBreak()
                    added.PageSetup.SectionStart = If(kind = WdBreakType.wdSectionBreakContinuous, WdSectionStart.wdSectionContinuous, WdSectionStart.wdSectionNewPage)
                    mStory.Chars(mStart).Tag = added
            End Select
            Collapse(WdCollapseDirection.wdCollapseEnd)
        End Sub

        ''' <summary>Deletes the range, or Count characters after (Count &lt; 0: before) a collapsed range. Returns the count deleted.</summary>
        Public Function Delete(Optional Unit As Object = Nothing, Optional Count As Object = Nothing) As Integer
            If mEnd = mStart Then
                Dim n = If(Count Is Nothing, 1, CInt(Count))
                If n > 0 Then mEnd = Clamp(mStart + n) Else mStart = Clamp(mStart + n)
            End If
            Dim before = mStory.Length
            Replace("")
            Return before - mStory.Length
        End Function

        Public Sub Collapse(Optional Direction As Object = WdCollapseDirection.wdCollapseStart)
            If CInt(Direction) = WdCollapseDirection.wdCollapseEnd Then mStart = mEnd Else mEnd = mStart
        End Sub

        Public Sub [Select]()
            Document.Selection.MoveTo(mStory, mStart, mEnd)
        End Sub

        Public Function InRange(Range As Range) As Boolean
            Return Range.mStory Is mStory AndAlso Range.mStart <= mStart AndAlso mEnd <= Range.mEnd
        End Function

        Public Function IsEqual(Range As Range) As Boolean
            Return Range.mStory Is mStory AndAlso Range.mStart = mStart AndAlso Range.mEnd = mEnd
        End Function

        ' ---- moving by units ----

        ''' <summary>The offset count units from x (count &gt; 0 forward), and how many units it went.</summary>
        Friend Function Step1(x As Integer, unit As WdUnits, count As Integer, ByRef moved As Integer) As Integer
            moved = 0
            Dim t = mStory.Text
            For k = 1 To Math.Abs(count)
                Dim y = x
                Select Case unit
                    Case WdUnits.wdStory
                        y = If(count > 0, mStory.Length, 0)
                    Case WdUnits.wdParagraph, WdUnits.wdLine, WdUnits.wdSentence
                        If count > 0 Then
                            y = If(x >= mStory.Length, x, mStory.ParagraphEnd(x))
                        Else
                            y = If(x <= 0, 0, mStory.ParagraphStart(If(x > 0 AndAlso x = mStory.ParagraphStart(x), x - 1, x)))
                        End If
                    Case WdUnits.wdWord
                        If count > 0 Then
                            y = If(x >= mStory.Length, x, WordEnd(x))
                        Else
                            y = If(x <= 0, 0, WordStart(x - 1))
                        End If
                    Case WdUnits.wdCell, WdUnits.wdRow, WdUnits.wdTable
                        Dim cell = If(x < mStory.Length, mStory.Chars(x).Cell, Nothing)
                        If cell Is Nothing Then Exit For
                        Dim cr = cell.Range
                        y = If(count > 0, cr.mEnd, cr.mStart)
                    Case Else
                        y = x + Math.Sign(count)
                        ' A field (its result shown) is passed over as one character, as in Word.
                        If unit = WdUnits.wdCharacter AndAlso Document IsNot Nothing AndAlso x < t.Length AndAlso x > 0 AndAlso t(If(count > 0, x, x - 1)) = If(count > 0, ChrW(19), ChrW(21)) Then
                            Dim f = Document.FieldsIn(mStory).FirstOrDefault(Function(g) If(count > 0, g.mStart = x, g.mEnd = x))
                            If f IsNot Nothing Then y = If(count > 0, f.mEnd, f.mStart)
                        End If
                End Select
                y = Clamp(y)
                If y = x Then Exit For
                x = y : moved += 1
            Next
            Return x
        End Function

        Public Function Move(Optional Unit As Object = WdUnits.wdCharacter, Optional Count As Object = 1) As Integer
            Dim moved As Integer
            Dim x = Step1(If(CInt(Count) > 0, mEnd, mStart), CInt(Unit), CInt(Count), moved)
            If mStart <> mEnd AndAlso moved = 0 Then moved = 1
            mStart = x : mEnd = x
            Return moved * Math.Sign(CInt(Count))
        End Function

        Public Function MoveStart(Optional Unit As Object = WdUnits.wdCharacter, Optional Count As Object = 1) As Integer
            Dim moved As Integer
            Start = Step1(mStart, CInt(Unit), CInt(Count), moved)
            Return moved * Math.Sign(CInt(Count))
        End Function

        Public Function MoveEnd(Optional Unit As Object = WdUnits.wdCharacter, Optional Count As Object = 1) As Integer
            Dim moved As Integer
            [End] = Step1(mEnd, CInt(Unit), CInt(Count), moved)
            Return moved * Math.Sign(CInt(Count))
        End Function

        Private Function MoveWhile(ByRef x As Integer, cset As String, count As Object, until As Boolean) As Integer
            Dim n = If(count Is Nothing, CInt(WdConstants.wdForward), CInt(count)), moved = 0
            Dim t = mStory.Text
            If n > 0 Then
                While moved < n AndAlso x < t.Length AndAlso (cset.IndexOf(t(x)) >= 0) <> until : x += 1 : moved += 1 : End While
            Else
                While moved < -n AndAlso x > 0 AndAlso (cset.IndexOf(t(x - 1)) >= 0) <> until : x -= 1 : moved += 1 : End While
            End If
            Return If(n > 0, moved, -moved)
        End Function

        Public Function MoveEndWhile(Cset As String, Optional Count As Object = Nothing) As Integer
            Dim x = mEnd, n = MoveWhile(x, Cset, Count, False)
            [End] = x
            Return n
        End Function
        Public Function MoveStartWhile(Cset As String, Optional Count As Object = Nothing) As Integer
            Dim x = mStart, n = MoveWhile(x, Cset, Count, False)
            Start = x
            Return n
        End Function
        Public Function MoveEndUntil(Cset As String, Optional Count As Object = Nothing) As Integer
            Dim x = mEnd, n = MoveWhile(x, Cset, Count, True)
            [End] = x
            Return n
        End Function
        Public Function MoveStartUntil(Cset As String, Optional Count As Object = Nothing) As Integer
            Dim x = mStart, n = MoveWhile(x, Cset, Count, True)
            Start = x
            Return n
        End Function

        ''' <summary>Widens the range to whole units (word, sentence, paragraph, cell, row, table, story).</summary>
        Public Function Expand(Optional Unit As Object = WdUnits.wdWord) As Integer
            Dim a = mStart, b = mEnd
            Select Case CType(CInt(Unit), WdUnits)
                Case WdUnits.wdStory : a = 0 : b = mStory.Length
                Case WdUnits.wdParagraph, WdUnits.wdLine, WdUnits.wdSentence
                    a = mStory.ParagraphStart(mStart) : b = mStory.ParagraphEnd(Math.Max(mStart, mEnd - 1))
                Case WdUnits.wdWord
                    a = WordStart(mStart) : b = If(mEnd > a, WordEnd(Math.Max(a, mEnd - 1)), WordEnd(a))
                Case WdUnits.wdCell, WdUnits.wdRow, WdUnits.wdTable
                    Dim c = If(mStart < mStory.Length, mStory.Chars(mStart).Cell, Nothing)
                    If c IsNot Nothing Then
                        Dim r = If(Unit = WdUnits.wdCell, c.Range, If(Unit = WdUnits.wdRow, c.Row.Range, c.Table.Range))
                        a = r.mStart : b = r.mEnd
                    End If
                Case Else : b = Math.Max(b, a + 1)
            End Select
            Dim grown = (mStart - a) + (b - mEnd)
            SetRange(a, b)
            Return grown
        End Function

        Public Function [Next](Optional Unit As Object = WdUnits.wdCharacter, Optional Count As Object = 1) As Range
            Dim r = Duplicate
            r.Collapse(WdCollapseDirection.wdCollapseEnd)
            For k = 2 To CInt(Count)
                r.Move(Unit, 1)
            Next
            If r.mStart >= mStory.Length Then Return Nothing
            r.Expand(Unit)
            Return r
        End Function

        Public Function Previous(Optional Unit As Object = WdUnits.wdCharacter, Optional Count As Object = 1) As Range
            Dim r = Duplicate
            r.Collapse(WdCollapseDirection.wdCollapseStart)
            If r.mStart = 0 Then Return Nothing
            r.Move(Unit, -CInt(Count))
            r.Expand(Unit)
            Return r
        End Function

        Public Function ComputeStatistics(Statistic As WdStatistic) As Integer
            Dim t = Text
            Select Case Statistic
                Case WdStatistic.wdStatisticCharacters : Return t.Count(Function(c) Not Char.IsWhiteSpace(c) AndAlso AscW(c) >= 32)
                Case WdStatistic.wdStatisticCharactersWithSpaces : Return t.Count(Function(c) c = " "c OrElse AscW(c) >= 32)
                Case WdStatistic.wdStatisticFarEastCharacters : Return t.Count(Function(c) AscW(c) >= &H2E80)
                Case WdStatistic.wdStatisticParagraphs : Return Paragraphs.Cast(Of Paragraph)().Count(Function(p) p.Range.Text.Trim(ChrW(13), ChrW(7), " "c) <> "")
                Case WdStatistic.wdStatisticLines
                    Dim first = Layout(mStart), last = Layout(Math.Max(mStart, mEnd - 1))
                    Return If(first.Page = last.Page, last.Line - first.Line + 1, last.Line + Paragraphs.Count)
                Case WdStatistic.wdStatisticPages : Return Information(WdInformation.wdActiveEndPageNumber) - Document.Range(mStart, mStart).Information(WdInformation.wdActiveEndPageNumber) + 1
                Case Else : Return Enumerable.Count(WordSpans(), Function(w) Not Char.IsWhiteSpace(mStory.Text(w.Item1)) AndAlso Not Char.IsPunctuation(mStory.Text(w.Item1)))
            End Select
        End Function

        Public ReadOnly Property Find As Find
            Get
                If mFind Is Nothing Then mFind = New Find(Me)
                Return mFind
            End Get
        End Property

        ' ---- clipboard ----

        Public Sub Copy()
            Application.Clipboard = Duplicate.FormattedCopy()
        End Sub

        Public Sub Cut()
            Copy()
            Delete()
        End Sub

        Public Sub Paste()
            Dim clip = Application.Clipboard
            If clip Is Nothing Then Return
            FormattedText = clip
        End Sub

        ''' <summary>A range on a story of its own holding a copy of this text and formatting.</summary>
        Friend Function FormattedCopy() As Range
            Dim s As New Story(Document, mStory.Kind, "")
            s.Text.Append(Text)
            s.Chars.AddRange(mStory.Chars.GetRange(mStart, mEnd - mStart).Select(Function(c) New CharInfo With {.Font = c.Font, .Para = c.Para, .Cell = c.Cell, .Tag = TryCast(c.Tag, InlineShape)}))
            Return New Range(s, 0, s.Length)
        End Function
    End Class

    ''' <summary>The selection of a document window: a range with the keyboard-like moves Word's selection has.</summary>
    Partial Public Class Selection
        Inherits Range

        Friend Sub New(story As Story, start As Integer, [end] As Integer)
            MyBase.New(story, start, [end])
        End Sub

        Friend Sub MoveTo(story As Story, start As Integer, [end] As Integer)
            If story IsNot mStory Then
                mStory = story
                story.Track(Me)
            End If
            SetRange(start, [end])
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Return New Range(mStory, mStart, mEnd)
            End Get
        End Property

        Public ReadOnly Property Type As WdSelectionType
            Get
                If mStart = mEnd Then Return WdSelectionType.wdSelectionIP
                If mEnd - mStart = 1 AndAlso TypeOf mStory.Chars(mStart).Tag Is InlineShape Then Return WdSelectionType.wdSelectionInlineShape
                Return WdSelectionType.wdSelectionNormal
            End Get
        End Property

        Public Sub TypeText(Text As String)
            Replace(Text)
            Collapse(WdCollapseDirection.wdCollapseEnd)
        End Sub

        Public Sub TypeParagraph()
            TypeText(vbCr)
        End Sub

        Public Sub TypeBackspace()
            If mStart = mEnd Then Delete(, -1) Else Delete()
        End Sub

        Public Sub WholeStory()
            SetRange(0, mStory.Length)
        End Sub

        ''' <summary>Whether the start is the end that moved when the selection was last extended (Word's active end).</summary>
        Private ActiveAtStart As Boolean, LastExtended As Tuple(Of Integer, Integer)

        Private Function KeyMove(x As Integer, unit As Object, count As Integer, extend As Object) As Integer
            Dim moved As Integer, anchor = If(count > 0, mStart, mEnd)
            If CInt(If(extend, 0)) = WdMovementType.wdExtend AndAlso mStart <> mEnd Then
                If Not Tuple.Create(mStart, mEnd).Equals(LastExtended) Then ActiveAtStart = False
                anchor = If(ActiveAtStart, mEnd, mStart) : x = If(ActiveAtStart, mStart, mEnd)
            End If
            ' Collapsing a selection counts as one move: by character, and by paragraph down from a selection that ends
            ' after a paragraph mark (it lands on the start of the next paragraph, as Word's does).
            If CInt(If(extend, 0)) = WdMovementType.wdMove AndAlso mStart <> mEnd AndAlso (CInt(unit) = WdUnits.wdCharacter OrElse
                (CInt(unit) = WdUnits.wdParagraph AndAlso count > 0 AndAlso mStory.ParagraphStart(mEnd) = mEnd)) Then
                x = If(count > 0, mEnd, mStart) : count -= Math.Sign(count) : moved = 1
            End If
            Dim n As Integer
            Dim y = Step1(x, CInt(unit), count, n)
            If CInt(If(extend, 0)) = WdMovementType.wdExtend Then
                SetRange(Math.Min(anchor, y), Math.Max(anchor, y))
                ActiveAtStart = y < anchor : LastExtended = Tuple.Create(mStart, mEnd)
            Else
                ' An insertion point stays before the story's last paragraph mark, as in Word, so a move from there
                ' past that mark moves nothing and counts as none.
                If x >= mStory.Length - 1 AndAlso y >= mStory.Length Then n = 0
                y = Math.Min(y, Math.Max(0, mStory.Length - 1))
                SetRange(y, y)
            End If
            Return moved + n
        End Function

        Public Function MoveRight(Optional Unit As Object = WdUnits.wdCharacter, Optional Count As Object = 1, Optional Extend As Object = Nothing) As Integer
            Return KeyMove(mEnd, Unit, CInt(Count), Extend)
        End Function
        Public Function MoveLeft(Optional Unit As Object = WdUnits.wdCharacter, Optional Count As Object = 1, Optional Extend As Object = Nothing) As Integer
            Return KeyMove(mStart, Unit, -CInt(Count), Extend)
        End Function
        Public Function MoveDown(Optional Unit As Object = WdUnits.wdLine, Optional Count As Object = 1, Optional Extend As Object = Nothing) As Integer
            Return KeyMove(mEnd, WdUnits.wdParagraph, CInt(Count), Extend)
        End Function
        Public Function MoveUp(Optional Unit As Object = WdUnits.wdLine, Optional Count As Object = 1, Optional Extend As Object = Nothing) As Integer
            Return KeyMove(mStart, WdUnits.wdParagraph, -CInt(Count), Extend)
        End Function

        ''' <summary>To the start of the line (paragraph here) or story.</summary>
        Public Function HomeKey(Optional Unit As Object = WdUnits.wdLine, Optional Extend As Object = Nothing) As Integer
            Dim y = If(CInt(Unit) = WdUnits.wdStory, 0, mStory.ParagraphStart(mStart))
            If CInt(If(Extend, 0)) = WdMovementType.wdExtend Then SetRange(y, mEnd) Else SetRange(y, y)
            Return 1
        End Function

        ''' <summary>To the end of the line (before its paragraph mark) or story (before the last mark).</summary>
        Public Function EndKey(Optional Unit As Object = WdUnits.wdLine, Optional Extend As Object = Nothing) As Integer
            Dim y = If(CInt(Unit) = WdUnits.wdStory, mStory.Length - 1, mStory.MarkAt(mEnd))
            If CInt(If(Extend, 0)) = WdMovementType.wdExtend Then SetRange(mStart, y) Else SetRange(y, y)
            Return 1
        End Function

        Public Sub EscapeKey()
        End Sub
    End Class

End Namespace
