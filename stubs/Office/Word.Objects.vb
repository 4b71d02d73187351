' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word): the objects in a document. Tables, cells, inline shapes,
' fields and section breaks are marked on the characters of the story (CharInfo.Cell / .Tag), so they move with the text;
' floating shapes, bookmarks, comments, notes, links, frames and revisions hang on live ranges.
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Word

    ''' <summary>A paragraph: its range, and its formatting read and set directly (Paragraph.Alignment ...).</summary>
    Partial Public Class Paragraph
        Inherits ParagraphFormat

        Friend Sub New(range As Range)
            MyBase.New(range)
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Return Target
            End Get
        End Property

        Public Property Format As ParagraphFormat
            Get
                Return New ParagraphFormat(Target)
            End Get
            Set(v As ParagraphFormat)
                Call New ParagraphFormat(Target).CopyFrom(v)
            End Set
        End Property

        Public Function [Next](Optional Count As Object = 1) As Paragraph
            Dim s = Target.mStory, e = Target.mEnd
            For k = 2 To CInt(Count)
                If e >= s.Length Then Return Nothing
                e = s.ParagraphEnd(e)
            Next
            If e >= s.Length Then Return Nothing
            Return New Paragraph(New Range(s, e, s.ParagraphEnd(e)))
        End Function

        Public Function Previous(Optional Count As Object = 1) As Paragraph
            Dim s = Target.mStory, a = Target.mStart
            For k = 1 To CInt(Count)
                If a <= 0 Then Return Nothing
                a = s.ParagraphStart(a - 1)
            Next
            Return New Paragraph(New Range(s, a, s.ParagraphEnd(a)))
        End Function

        Public ReadOnly Property ListFormat As ListFormat
            Get
                Return New ListFormat(Target)
            End Get
        End Property
    End Class

    ''' <summary>List numbering of paragraphs: ListString (the number text shown before the paragraph), kept on the mark.</summary>
    Partial Public Class ListFormat
        Private ReadOnly Target As Range

        Friend Sub New(target As Range)
            Me.Target = target
        End Sub

        Public Property ListString As String
            Get
                Return Target.ParagraphFormat.Value("ListString")
            End Get
            Set(v As String)
                Target.ParagraphFormat.Assign("ListString", v)
            End Set
        End Property

        Public Property ListLevelNumber As Integer
            Get
                Return Math.Max(1, CInt(Target.ParagraphFormat.Value("ListLevel")))
            End Get
            Set(v As Integer)
                Target.ParagraphFormat.Assign("ListLevel", v)
            End Set
        End Property

        Public ReadOnly Property ListType As WdListType
            Get
                Dim s = ListString
                If s = "" Then Return WdListType.wdListNoNumbering
                Return If(s.Any(Function(c) Char.IsLetterOrDigit(c)), WdListType.wdListSimpleNumbering, WdListType.wdListBullet)
            End Get
        End Property

        ''' <summary>Writes each paragraph's number text (and a tab) into the text and removes the numbering.</summary>
        Public Sub ConvertNumbersToText(Optional NumberType As Object = Nothing)
            For Each p In Target.Paragraphs.Cast(Of Paragraph)().Reverse()
                Dim s = CStr(p.Value("ListString"))
                If s = "" Then Continue For
                p.Assign("ListString", "")
                p.Range.InsertBefore(s & vbTab)
            Next
        End Sub

        Public Sub RemoveNumbers(Optional NumberType As Object = Nothing)
            Target.ParagraphFormat.Assign("ListString", "")
        End Sub
    End Class

    ' ---- tables ----

    ''' <summary>A table: the cells marked on its characters. Each cell ends with chr 13 + chr 7, each row with one more.</summary>
    Partial Public Class Table
        Inherits FormatBag
        Friend Story As Story

        Friend Overrides Function DefaultOf(key As String) As Object
            If key.StartsWith("Shading.") OrElse key.StartsWith("Border") Then Return Shading.DefaultOf(key)
            Return 0
        End Function

        ''' <summary>Inserts at pos a table holding the given cell texts and returns it.</summary>
        Friend Shared Function Build(story As Story, pos As Integer, rows As List(Of List(Of String))) As Table
            Dim t As New Table With {.Story = story}
            Dim text As New Text.StringBuilder, owners As New List(Of Cell)
            For Each row In rows
                For Each s In row
                    Dim c As New Cell With {.Table = t}
                    text.Append(s).Append(ChrW(13)).Append(ChrW(7))
                    owners.AddRange(Enumerable.Repeat(c, s.Length + 2))
                Next
                Dim rowEnd As New Cell With {.Table = t, .IsRowEnd = True}
                text.Append(ChrW(13)).Append(ChrW(7))
                owners.Add(rowEnd) : owners.Add(rowEnd)
            Next
            Dim basis = If(story.Length > 0, story.Chars(Math.Min(pos, story.Length - 1)).CopyFormat(), New CharInfo)
            basis.Cell = Nothing
            story.Insert(pos, text.ToString(), basis)
            For i = 0 To owners.Count - 1
                story.Chars(pos + i).Cell = owners(i)
            Next
            Return t
        End Function

        Friend Function CellList() As List(Of Cell)
            Dim result As New List(Of Cell), last As Cell = Nothing
            For Each ch In Story.Chars
                If ch.Cell IsNot Nothing AndAlso ch.Cell.Table Is Me AndAlso ch.Cell IsNot last Then
                    result.Add(ch.Cell) : last = ch.Cell
                End If
            Next
            Return result
        End Function

        Friend Function RowList() As List(Of Row)
            Dim result As New List(Of Row), cells As New List(Of Cell)
            For Each c In CellList()
                If c.IsRowEnd Then
                    result.Add(New Row(Me, result.Count + 1, cells, c))
                    cells = New List(Of Cell)
                Else
                    cells.Add(c)
                End If
            Next
            Return result
        End Function

        Public ReadOnly Property Range As Range
            Get
                Dim first = Story.Chars.FindIndex(Function(c) c.Cell IsNot Nothing AndAlso c.Cell.Table Is Me)
                Dim last = Story.Chars.FindLastIndex(Function(c) c.Cell IsNot Nothing AndAlso c.Cell.Table Is Me)
                Return New Range(Story, Math.Max(first, 0), last + 1)
            End Get
        End Property

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(Me, RowList())
            End Get
        End Property

        Public ReadOnly Property Columns As Columns
            Get
                Dim rows = RowList()
                Dim n = If(rows.Count = 0, 0, rows.Max(Function(r) r.CellList.Count))
                Return New Columns(Enumerable.Range(1, n).Select(Function(i) New Column(Me, i)))
            End Get
        End Property

        Public Function Cell(Row As Integer, Column As Integer) As Cell
            Return RowList()(Row - 1).CellList(Column - 1)
        End Function

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Me, "Border")
            End Get
        End Property

        Public ReadOnly Property Shading As Shading
            Get
                Return New Shading(Me, "Shading.")
            End Get
        End Property

        Public ReadOnly Property NestingLevel As Integer
            Get
                Return 1
            End Get
        End Property

        Public ReadOnly Property Uniform As Boolean
            Get
                Return RowList().Select(Function(r) r.CellList.Count).Distinct().Count() <= 1
            End Get
        End Property

        Public Property Style As Object
            Get
                Return Value("Style")
            End Get
            Set(v As Object)
                Assign("Style", If(TypeOf v Is Style, DirectCast(v, Style).NameLocal, CStr(v)))
            End Set
        End Property

        Public Property PreferredWidth As Single
            Get
                Return Value("PreferredWidth")
            End Get
            Set(v As Single)
                Assign("PreferredWidth", v)
            End Set
        End Property

        Public Property AllowAutoFit As Boolean
            Get
                Return CBool(Value("AllowAutoFit"))
            End Get
            Set(v As Boolean)
                Assign("AllowAutoFit", v)
            End Set
        End Property

        Public Sub AutoFitBehavior(Behavior As WdAutoFitBehavior)
            Assign("AutoFitBehavior", Behavior)
        End Sub

        Public Sub [Select]()
            Range.Select()
        End Sub

        Public Sub Delete()
            Dim r = Range
            Story.Remove(r.mStart, r.mEnd)
        End Sub

        ''' <summary>Replaces the table by its text: cells joined by Separator (a tab by default), rows as paragraphs.</summary>
        Public Function ConvertToText(Optional Separator As Object = Nothing, Optional NestedTables As Object = Nothing) As Range
            Dim sep = If(Separator Is Nothing, vbTab, If(TypeOf Separator Is String, CStr(Separator), ChrW(CInt(Separator)).ToString()))
            If sep = ChrW(0) OrElse sep = ChrW(1) Then sep = vbTab
            Dim r = Range, a = r.mStart
            Dim lines = RowList().Select(Function(row) String.Join(sep, row.CellList.Select(Function(c) c.Text)))
            r.Replace(String.Join(vbCr, lines) & vbCr)
            For i = r.mStart To r.mEnd - 1 : Story.Chars(i).Cell = Nothing : Next
            Return New Range(Story, a, r.mEnd)
        End Function
    End Class

    Partial Public Class Row
        Friend ReadOnly Table As Table, CellList As List(Of Cell), RowEnd As Cell
        Public ReadOnly Property Index As Integer

        Friend Sub New(table As Table, index As Integer, cells As List(Of Cell), rowEnd As Cell)
            Me.Table = table : Me.Index = index : CellList = cells : Me.RowEnd = rowEnd
        End Sub

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(CellList)
            End Get
        End Property

        Public ReadOnly Property Range As Range
            Get
                Return New Range(Table.Story, If(CellList.Count > 0, CellList(0).Range.mStart, RowEnd.Range.mStart), RowEnd.Range.mEnd)
            End Get
        End Property

        Public ReadOnly Property IsFirst As Boolean
            Get
                Return Index = 1
            End Get
        End Property

        Public ReadOnly Property IsLast As Boolean
            Get
                Return Index = Table.RowList().Count
            End Get
        End Property

        ''' <summary>Repeat as heading row on each page (-1) or not (0); kept on the row's end mark.</summary>
        Public Property HeadingFormat As Integer
            Get
                Return RowEnd.Value("HeadingFormat")
            End Get
            Set(v As Integer)
                RowEnd.Assign("HeadingFormat", v)
            End Set
        End Property

        Public Property Height As Single
            Get
                Return RowEnd.Value("Height")
            End Get
            Set(v As Single)
                RowEnd.Assign("Height", v)
            End Set
        End Property

        Public Property AllowBreakAcrossPages As Integer
            Get
                Return RowEnd.Value("AllowBreakAcrossPages")
            End Get
            Set(v As Integer)
                RowEnd.Assign("AllowBreakAcrossPages", v)
            End Set
        End Property

        Public ReadOnly Property Shading As Shading
            Get
                Return New Shading(RowEnd, "Shading.")
            End Get
        End Property

        Public Sub [Select]()
            Range.Select()
        End Sub

        Public Sub Delete()
            Dim r = Range
            Table.Story.Remove(r.mStart, r.mEnd)
        End Sub
    End Class

    Partial Public Class Column
        Friend ReadOnly Table As Table
        Public ReadOnly Property Index As Integer

        Friend Sub New(table As Table, index As Integer)
            Me.Table = table : Me.Index = index
        End Sub

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells(Table.RowList().Where(Function(r) r.CellList.Count >= Index).Select(Function(r) r.CellList(Index - 1)))
            End Get
        End Property

        Public Property Width As Single
            Get
                Return Cells.First.Width
            End Get
            Set(v As Single)
                For Each c As Cell In Cells : c.Width = v : Next
            End Set
        End Property

        Public Sub [Select]()
            Dim cs = Cells
            Table.Story.Document.Selection.MoveTo(Table.Story, cs.First.Range.mStart, cs.Last.Range.mEnd)
        End Sub
    End Class

    ''' <summary>A table cell: the characters that carry it, and its own values (width, shading, borders ...).</summary>
    Partial Public Class Cell
        Inherits FormatBag
        Friend Table As Table
        Friend IsRowEnd As Boolean

        Friend Overrides Function DefaultOf(key As String) As Object
            If key = "Width" Then Return 72.0F
            If key.StartsWith("Shading.") OrElse key.StartsWith("Border") Then Return Shading.DefaultOf(key)
            Return 0
        End Function

        ''' <summary>The cell's text with its end mark (chr 13 + chr 7), as Word gives it.</summary>
        Public ReadOnly Property Range As Range
            Get
                Dim s = Table.Story
                Dim first = s.Chars.FindIndex(Function(c) c.Cell Is Me)
                Return New Range(s, first, s.Chars.FindLastIndex(Function(c) c.Cell Is Me) + 1)
            End Get
        End Property

        Friend ReadOnly Property Text As String
            Get
                Dim t = Range.Text
                Return t.Substring(0, Math.Max(0, t.Length - 2))
            End Get
        End Property

        Public ReadOnly Property Row As Row
            Get
                Return Table.RowList().First(Function(r) r.CellList.Contains(Me) OrElse r.RowEnd Is Me)
            End Get
        End Property

        Public ReadOnly Property RowIndex As Integer
            Get
                Return Row.Index
            End Get
        End Property

        Public ReadOnly Property ColumnIndex As Integer
            Get
                Return Row.CellList.IndexOf(Me) + 1
            End Get
        End Property

        Public ReadOnly Property Column As Column
            Get
                Return New Column(Table, ColumnIndex)
            End Get
        End Property

        Public ReadOnly Property [Next] As Cell
            Get
                Dim cells = Table.CellList().Where(Function(c) Not c.IsRowEnd).ToList()
                Dim i = cells.IndexOf(Me)
                Return If(i + 1 < cells.Count, cells(i + 1), Nothing)
            End Get
        End Property

        Public Property Width As Single
            Get
                Return Value("Width")
            End Get
            Set(v As Single)
                Assign("Width", v)
            End Set
        End Property

        Public Property Height As Single
            Get
                Return Value("Height")
            End Get
            Set(v As Single)
                Assign("Height", v)
            End Set
        End Property

        Public Property VerticalAlignment As WdCellVerticalAlignment
            Get
                Return Value("VerticalAlignment")
            End Get
            Set(v As WdCellVerticalAlignment)
                Assign("VerticalAlignment", v)
            End Set
        End Property

        Public ReadOnly Property Shading As Shading
            Get
                Return New Shading(Me, "Shading.")
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Me, "Border")
            End Get
        End Property

        Public Sub [Select]()
            Range.Select()
        End Sub
    End Class

    ' ---- pictures and shapes ----

    ''' <summary>A picture in the text: the character chr 1 that carries it, and its size.</summary>
    Partial Public Class InlineShape
        Inherits FormatBag
        Friend Story As Story
        Public Property Type As WdInlineShapeType = WdInlineShapeType.wdInlineShapePicture

        Friend Overrides Function DefaultOf(key As String) As Object
            If key.StartsWith("Scale") Then Return 100.0F
            If key.StartsWith("Shading.") OrElse key.StartsWith("Border") Then Return Shading.DefaultOf(key)
            Return 0
        End Function

        Public ReadOnly Property Range As Range
            Get
                Dim i = Story.Chars.FindIndex(Function(c) c.Tag Is Me)
                Return New Range(Story, i, i + 1)
            End Get
        End Property

        Public Property Width As Single
            Get
                Return Value("Width")
            End Get
            Set(v As Single)
                Assign("Width", v)
            End Set
        End Property

        Public Property Height As Single
            Get
                Return Value("Height")
            End Get
            Set(v As Single)
                Assign("Height", v)
            End Set
        End Property

        Public Property ScaleWidth As Single
            Get
                Return Value("ScaleWidth")
            End Get
            Set(v As Single)
                Assign("ScaleWidth", v)
            End Set
        End Property

        Public Property ScaleHeight As Single
            Get
                Return Value("ScaleHeight")
            End Get
            Set(v As Single)
                Assign("ScaleHeight", v)
            End Set
        End Property

        Public Property LockAspectRatio As Core.MsoTriState
            Get
                Return Value("LockAspectRatio")
            End Get
            Set(v As Core.MsoTriState)
                Assign("LockAspectRatio", v)
            End Set
        End Property

        Public Property AlternativeText As String = ""

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Me, "Border")
            End Get
        End Property

        Public ReadOnly Property PictureFormat As PictureFormat
            Get
                Return New PictureFormat(Me)
            End Get
        End Property

        Public Sub [Select]()
            Range.Select()
        End Sub

        Public Sub Delete()
            Dim r = Range
            Story.Remove(r.mStart, r.mEnd)
        End Sub

        ''' <summary>Takes the picture out of the text and floats it, anchored where it stood.</summary>
        Public Function ConvertToShape() As Shape
            Dim r = Range, doc = Story.Document
            Dim s As New Shape With {.Type = Core.MsoShapeType.msoPicture, .Width = Width, .Height = Height, .Document = doc}
            Story.Remove(r.mStart, r.mEnd)
            s.Anchor = New Range(Story, r.mStart, r.mStart)
            s.Name = "Picture " & (doc.ShapeList.Count + 1)
            doc.ShapeList.Add(s)
            Return s
        End Function
    End Class

    ''' <summary>A picture's crop: as in Word, what is cropped off a side is taken off the shown height (top, bottom) or width (left, right).</summary>
    Partial Public Class PictureFormat
        Private ReadOnly Owner As FormatBag

        Friend Sub New(owner As FormatBag)
            Me.Owner = owner
        End Sub

        Public Property CropTop As Single
            Get
                Return Owner.Value("CropTop")
            End Get
            Set(v As Single)
                Owner.Assign("Height", CSng(Owner.Value("Height")) - (v - CSng(Owner.Value("CropTop"))))
                Owner.Assign("CropTop", v)
            End Set
        End Property
        Public Property CropBottom As Single
            Get
                Return Owner.Value("CropBottom")
            End Get
            Set(v As Single)
                Owner.Assign("Height", CSng(Owner.Value("Height")) - (v - CSng(Owner.Value("CropBottom"))))
                Owner.Assign("CropBottom", v)
            End Set
        End Property
        Public Property CropLeft As Single
            Get
                Return Owner.Value("CropLeft")
            End Get
            Set(v As Single)
                Owner.Assign("Width", CSng(Owner.Value("Width")) - (v - CSng(Owner.Value("CropLeft"))))
                Owner.Assign("CropLeft", v)
            End Set
        End Property
        Public Property CropRight As Single
            Get
                Return Owner.Value("CropRight")
            End Get
            Set(v As Single)
                Owner.Assign("Width", CSng(Owner.Value("Width")) - (v - CSng(Owner.Value("CropRight"))))
                Owner.Assign("CropRight", v)
            End Set
        End Property
    End Class

    ''' <summary>A floating shape, anchored at a point of the text.</summary>
    Partial Public Class Shape
        Inherits FormatBag
        Friend Document As Document
        Public Property Name As String = ""
        Public Property Type As Core.MsoShapeType
        Public Property AutoShapeType As Core.MsoAutoShapeType
        Public Property Anchor As Range
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property Height As Single
        Public Property Rotation As Single
        Public Property AlternativeText As String = ""

        Friend Overrides Function DefaultOf(key As String) As Object
            Return 0
        End Function

        Public ReadOnly Property WrapFormat As WrapFormat
            Get
                Return New WrapFormat(Me)
            End Get
        End Property

        Public Sub [Select](Optional Replace As Object = Nothing)
            Anchor?.Select()
        End Sub

        Public Sub Delete()
            Document.ShapeList.Remove(Me)
            Document.Touch()
        End Sub

        ''' <summary>Puts the shape into the text at its anchor as an inline picture of the same size.</summary>
        Public Function ConvertToInlineShape() As InlineShape
            Dim s As New InlineShape With {.Width = Width, .Height = Height, .Story = Anchor.mStory}
            Dim at = Anchor.mStart
            Anchor.mStory.Insert(at, ChrW(1))
            Anchor.mStory.Chars(at).Tag = s
            Document.ShapeList.Remove(Me)
            Return s
        End Function
    End Class

    Partial Public Class WrapFormat
        Private ReadOnly Owner As FormatBag

        Friend Sub New(owner As FormatBag)
            Me.Owner = owner
        End Sub

        Public Property Type As WdWrapType
            Get
                Return Owner.Value("Wrap.Type")
            End Get
            Set(v As WdWrapType)
                Owner.Assign("Wrap.Type", v)
            End Set
        End Property
    End Class

    ' ---- fields ----

    ''' <summary>A field: chr 19, its code, chr 20, its result, chr 21; the object rides on the chr 19.</summary>
    Partial Public Class Field
        Friend Story As Story
        Friend mStart As Integer, mSeparator As Integer, mEnd As Integer
        Public Property Type As WdFieldType
        Public Property Locked As Boolean
        Public Property ShowCodes As Boolean

        Private Shared ReadOnly Aliases As New Dictionary(Of String, WdFieldType)(StringComparer.OrdinalIgnoreCase) From {
            {"SEQ", WdFieldType.wdFieldSequence}, {"EQ", WdFieldType.wdFieldFormula}, {"=", WdFieldType.wdFieldExpression},
            {"TC", WdFieldType.wdFieldTOCEntry}, {"XE", WdFieldType.wdFieldIndexEntry}}

        ''' <summary>The field type named by the first word of a code (PAGE, TOC, HYPERLINK, SEQ, EQ ...).</summary>
        Friend Shared Function TypeOfCode(code As String) As WdFieldType
            Dim word = code.Trim().Split(" "c)(0)
            Dim t As WdFieldType
            If Aliases.TryGetValue(word, t) Then Return t
            If word <> "" AndAlso [Enum].TryParse("wdField" & word, True, t) Then Return t
            Return WdFieldType.wdFieldEmpty
        End Function

        Friend Shared Function KeywordOf(t As WdFieldType) As String
            Dim a = Aliases.FirstOrDefault(Function(kv) kv.Value = t)
            If a.Key IsNot Nothing Then Return a.Key
            Return t.ToString().Substring(7).ToUpperInvariant()
        End Function

        Friend Shared Function Build(story As Story, a As Integer, b As Integer, code As String, result As String, type As WdFieldType) As Field
            Dim r As New Range(story, a, b)
            r.Replace(ChrW(19) & code & ChrW(20) & result & ChrW(21))
            Dim f As New Field With {.Story = story, .Type = type}
            story.Chars(r.mStart).Tag = f
            Return f
        End Function

        Public ReadOnly Property Code As Range
            Get
                Return New Range(Story, mStart + 1, If(mSeparator > 0, mSeparator, mEnd - 1))
            End Get
        End Property

        Public ReadOnly Property Result As Range
            Get
                Return If(mSeparator > 0, New Range(Story, mSeparator + 1, mEnd - 1), New Range(Story, mEnd, mEnd))
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return Story.Document.FieldsIn(Story).IndexOf(Me) + 1
            End Get
        End Property

        ''' <summary>Replaces the field by its result text.</summary>
        Public Sub Unlink()
            Story.Document.FieldsIn(Story)
            Dim text = Result.Text
            Dim r As New Range(Story, mStart, mEnd)
            r.Replace(text)
        End Sub

        Public Sub Delete()
            Story.Document.FieldsIn(Story)
            Story.Remove(mStart, mEnd)
        End Sub

        ''' <summary>PAGE, NUMPAGES and SECTION get their value; other results stay as they are.</summary>
        Public Function Update() As Boolean
            Story.Document.FieldsIn(Story)
            Dim r = Result, value As String = Nothing
            Select Case Type
                Case WdFieldType.wdFieldPage : value = CStr(r.Information(WdInformation.wdActiveEndPageNumber))
                Case WdFieldType.wdFieldNumPages : value = CStr(r.Information(WdInformation.wdNumberOfPagesInDocument))
                Case WdFieldType.wdFieldSection : value = CStr(r.Information(WdInformation.wdActiveEndSectionNumber))
            End Select
            If value IsNot Nothing AndAlso mSeparator > 0 Then r.Replace(value)
            Return True
        End Function

        Public Sub [Select]()
            Story.Document.FieldsIn(Story)
            Call New Range(Story, mStart, mEnd).Select()
        End Sub
    End Class

    ' ---- sections, page setup, headers and footers ----

    Partial Public Class Section
        Friend Document As Document
        Friend ReadOnly Setup As New Dictionary(Of String, Object)
        Friend ReadOnly Stories As New Dictionary(Of String, Story)
        Friend ReadOnly Linked As New Dictionary(Of String, Boolean)
        Friend mStart As Integer, mEnd As Integer

        ''' <summary>The settings for a section made by a break inside this one; its headers and footers link to the previous.</summary>
        Friend Function CopyForBreak() As Section
            Dim s As New Section With {.Document = Document}
            For Each kv In Setup : s.Setup(kv.Key) = kv.Value : Next
            Return s
        End Function

        Public ReadOnly Property Index As Integer
            Get
                Return Document.SectionList().IndexOf(Me) + 1
            End Get
        End Property

        Public ReadOnly Property Range As Range
            Get
                Document.SectionList()
                Return New Range(Document.Main, mStart, mEnd)
            End Get
        End Property

        Public ReadOnly Property PageSetup As PageSetup
            Get
                Return New PageSetup({Me})
            End Get
        End Property

        Public ReadOnly Property Headers As HeadersFooters
            Get
                Return New HeadersFooters(Me, True)
            End Get
        End Property

        Public ReadOnly Property Footers As HeadersFooters
            Get
                Return New HeadersFooters(Me, False)
            End Get
        End Property
    End Class

    ''' <summary>Page settings of one or more sections: read from the first, set on all.</summary>
    Partial Public Class PageSetup
        Friend ReadOnly Owners As Section()

        Friend Sub New(owners As IEnumerable(Of Section))
            Me.Owners = owners.ToArray()
        End Sub

        Friend Function Value(key As String) As Object
            Dim v As Object = Nothing
            If Owners.Length > 0 AndAlso Owners(0).Setup.TryGetValue(key, v) Then Return v
            Return If(Defaults.TryGetValue(key, v), v, 0)
        End Function

        Friend Sub Assign(key As String, v As Object)
            For Each s In Owners : s.Setup(key) = v : Next
            If Owners.Length > 0 Then Owners(0).Document?.Touch()
        End Sub

        Public ReadOnly Property TextColumns As TextColumns
            Get
                Return New TextColumns(Me)
            End Get
        End Property

        ''' <summary>Turning the page swaps its width and height, as in Word.</summary>
        Public Property Orientation As WdOrientation
            Get
                Return Value("Orientation")
            End Get
            Set(v As WdOrientation)
                If v <> Orientation Then
                    Dim w = PageWidth
                    PageWidth = PageHeight : PageHeight = w
                End If
                Assign("Orientation", v)
            End Set
        End Property

        Friend Shared ReadOnly Defaults As New Dictionary(Of String, Object) From {
            {"TopMargin", 72.0F},
            {"BottomMargin", 72.0F},
            {"LeftMargin", 90.0F},
            {"RightMargin", 90.0F},
            {"Gutter", 0.0F},
            {"PageWidth", 595.3F},
            {"PageHeight", 841.9F},
            {"HeaderDistance", 42.55F},
            {"FooterDistance", 49.6F},
            {"SectionStart", WdSectionStart.wdSectionNewPage},
            {"DifferentFirstPageHeaderFooter", 0},
            {"OddAndEvenPagesHeaderFooter", 0},
            {"VerticalAlignment", 0},
            {"MirrorMargins", 0},
            {"LinesPage", 44.0F},
            {"CharsLine", 39.0F},
            {"LayoutMode", 0},
            {"GutterPos", 0}}

        Public Property TopMargin As Single
            Get
                Return Value("TopMargin")
            End Get
            Set(v As Single)
                Assign("TopMargin", v)
            End Set
        End Property
        Public Property BottomMargin As Single
            Get
                Return Value("BottomMargin")
            End Get
            Set(v As Single)
                Assign("BottomMargin", v)
            End Set
        End Property
        Public Property LeftMargin As Single
            Get
                Return Value("LeftMargin")
            End Get
            Set(v As Single)
                Assign("LeftMargin", v)
            End Set
        End Property
        Public Property RightMargin As Single
            Get
                Return Value("RightMargin")
            End Get
            Set(v As Single)
                Assign("RightMargin", v)
            End Set
        End Property
        Public Property Gutter As Single
            Get
                Return Value("Gutter")
            End Get
            Set(v As Single)
                Assign("Gutter", v)
            End Set
        End Property
        Public Property PageWidth As Single
            Get
                Return Value("PageWidth")
            End Get
            Set(v As Single)
                Assign("PageWidth", v)
            End Set
        End Property
        Public Property PageHeight As Single
            Get
                Return Value("PageHeight")
            End Get
            Set(v As Single)
                Assign("PageHeight", v)
            End Set
        End Property
        Public Property HeaderDistance As Single
            Get
                Return Value("HeaderDistance")
            End Get
            Set(v As Single)
                Assign("HeaderDistance", v)
            End Set
        End Property
        Public Property FooterDistance As Single
            Get
                Return Value("FooterDistance")
            End Get
            Set(v As Single)
                Assign("FooterDistance", v)
            End Set
        End Property
        Public Property SectionStart As WdSectionStart
            Get
                Return Value("SectionStart")
            End Get
            Set(v As WdSectionStart)
                Assign("SectionStart", v)
            End Set
        End Property
        Public Property DifferentFirstPageHeaderFooter As Integer
            Get
                Return Value("DifferentFirstPageHeaderFooter")
            End Get
            Set(v As Integer)
                Assign("DifferentFirstPageHeaderFooter", v)
            End Set
        End Property
        Public Property OddAndEvenPagesHeaderFooter As Integer
            Get
                Return Value("OddAndEvenPagesHeaderFooter")
            End Get
            Set(v As Integer)
                Assign("OddAndEvenPagesHeaderFooter", v)
            End Set
        End Property
        Public Property VerticalAlignment As Integer
            Get
                Return Value("VerticalAlignment")
            End Get
            Set(v As Integer)
                Assign("VerticalAlignment", v)
            End Set
        End Property
        Public Property MirrorMargins As Integer
            Get
                Return Value("MirrorMargins")
            End Get
            Set(v As Integer)
                Assign("MirrorMargins", v)
            End Set
        End Property
        Public Property LinesPage As Single
            Get
                Return Value("LinesPage")
            End Get
            Set(v As Single)
                Assign("LinesPage", v)
            End Set
        End Property
        Public Property CharsLine As Single
            Get
                Return Value("CharsLine")
            End Get
            Set(v As Single)
                Assign("CharsLine", v)
            End Set
        End Property
        Public Property LayoutMode As Integer
            Get
                Return Value("LayoutMode")
            End Get
            Set(v As Integer)
                Assign("LayoutMode", v)
            End Set
        End Property
        Public Property GutterPos As Integer
            Get
                Return Value("GutterPos")
            End Get
            Set(v As Integer)
                Assign("GutterPos", v)
            End Set
        End Property
    End Class

    ''' <summary>The text columns of a page setup: their count and the spacing between them.</summary>
    Partial Public Class TextColumns
        Private ReadOnly Owner As PageSetup

        Friend Sub New(owner As PageSetup)
            Me.Owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Math.Max(1, CInt(Owner.Value("TextColumns.Count")))
            End Get
        End Property

        Public Property Spacing As Single
            Get
                Dim v = Owner.Value("TextColumns.Spacing")
                Return If(CSng(v) = 0, 21.0F, CSng(v))
            End Get
            Set(v As Single)
                Owner.Assign("TextColumns.Spacing", v)
            End Set
        End Property

        Public Property EvenlySpaced As Integer = -1

        ''' <summary>The width of each column: the text width less the spacing, shared equally.</summary>
        Public ReadOnly Property Width As Single
            Get
                Return (Owner.PageWidth - Owner.LeftMargin - Owner.RightMargin - Spacing * (Count - 1)) / Count
            End Get
        End Property

        Public Sub SetCount(NumColumns As Integer)
            Owner.Assign("TextColumns.Count", NumColumns)
        End Sub
    End Class

    Partial Public Class HeadersFooters
        Implements IEnumerable
        Private ReadOnly Section As Section, IsHeader As Boolean

        Friend Sub New(section As Section, isHeader As Boolean)
            Me.Section = section : Me.IsHeader = isHeader
        End Sub

        Default Public ReadOnly Property Item(Index As WdHeaderFooterIndex) As HeaderFooter
            Get
                Return New HeaderFooter(Section, IsHeader, Index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return 3
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return {Item(WdHeaderFooterIndex.wdHeaderFooterPrimary), Item(WdHeaderFooterIndex.wdHeaderFooterFirstPage), Item(WdHeaderFooterIndex.wdHeaderFooterEvenPages)}.GetEnumerator()
        End Function
    End Class

    ''' <summary>A header or footer of a section: a story of its own, or the previous section's while linked to it.</summary>
    Partial Public Class HeaderFooter
        Private ReadOnly Section As Section
        Public ReadOnly Property IsHeader As Boolean
        Public ReadOnly Property Index As WdHeaderFooterIndex

        Friend Sub New(section As Section, isHeader As Boolean, index As WdHeaderFooterIndex)
            Me.Section = section : Me.IsHeader = isHeader : Me.Index = index
        End Sub

        Private ReadOnly Property Key As String
            Get
                Return If(IsHeader, "H", "F") & CInt(Index)
            End Get
        End Property

        Private ReadOnly Property PreviousSection As Section
            Get
                Dim list = Section.Document.SectionList()
                Dim i = list.IndexOf(Section)
                Return If(i > 0, list(i - 1), Nothing)
            End Get
        End Property

        Public Property LinkToPrevious As Boolean
            Get
                Dim v As Boolean
                If PreviousSection Is Nothing Then Return False
                Return If(Section.Linked.TryGetValue(Key, v), v, Not Section.Stories.ContainsKey(Key))
            End Get
            Set(v As Boolean)
                If Not v AndAlso LinkToPrevious Then
                    Dim own = OwnStory()
                    Dim from = New HeaderFooter(PreviousSection, IsHeader, Index).Range
                    Call New Range(own, 0, own.Length).Replace(from.Text)
                End If
                Section.Linked(Key) = v
            End Set
        End Property

        Private Function OwnStory() As Story
            Dim s As Story = Nothing
            If Not Section.Stories.TryGetValue(Key, s) Then
                Dim kind = If(IsHeader, WdStoryType.wdPrimaryHeaderStory, WdStoryType.wdPrimaryFooterStory)
                If Index = WdHeaderFooterIndex.wdHeaderFooterFirstPage Then kind = If(IsHeader, WdStoryType.wdFirstPageHeaderStory, WdStoryType.wdFirstPageFooterStory)
                If Index = WdHeaderFooterIndex.wdHeaderFooterEvenPages Then kind = If(IsHeader, WdStoryType.wdEvenPagesHeaderStory, WdStoryType.wdEvenPagesFooterStory)
                s = New Story(Section.Document, kind)
                Section.Stories(Key) = s
            End If
            Return s
        End Function

        Friend ReadOnly Property Story As Story
            Get
                If LinkToPrevious Then Return New HeaderFooter(PreviousSection, IsHeader, Index).Story
                Return OwnStory()
            End Get
        End Property

        Public ReadOnly Property Range As Range
            Get
                Dim s = Story
                Return New Range(s, 0, s.Length)
            End Get
        End Property

        Public ReadOnly Property Exists As Boolean
            Get
                Return Index = WdHeaderFooterIndex.wdHeaderFooterPrimary OrElse Section.Stories.ContainsKey(Key)
            End Get
        End Property

        Public ReadOnly Property Shapes As ShapeRange
            Get
                Return Range.ShapeRange
            End Get
        End Property
    End Class

    ' ---- styles ----

    Partial Public Class Style
        Public Property NameLocal As String
        Friend EnglishName As String = ""
        Friend BuiltinId As Integer
        Public Property Type As WdStyleType
        Public Property Font As New Font
        Public Property ParagraphFormat As New ParagraphFormat
        Public Property BaseStyle As Object = ""
        Public Property NextParagraphStyle As Object = ""
        Public Property Description As String = ""

        Friend Sub New(name As String, type As WdStyleType)
            NameLocal = name : Me.Type = type
        End Sub

        ''' <summary>正文 and 标题 1..9 with Word's usual Chinese defaults.</summary>
        Friend Shared Iterator Function Standard() As IEnumerable(Of Style)
            Yield New Style("正文", WdStyleType.wdStyleTypeParagraph) With {.EnglishName = "Normal", .BuiltinId = WdBuiltinStyle.wdStyleNormal}
            Dim sizes = {22.0F, 16.0F, 16.0F, 14.0F, 14.0F, 12.0F, 12.0F, 10.5F, 10.5F}
            For n = 1 To 9
                Dim st As New Style("标题 " & n, WdStyleType.wdStyleTypeParagraph) With {.EnglishName = "Heading " & n, .BuiltinId = -1 - n, .BaseStyle = "正文"}
                st.Font.Bold = -1 : st.Font.Size = sizes(n - 1)
                st.ParagraphFormat.OutlineLevel = CType(n, WdOutlineLevel)
                st.ParagraphFormat.KeepWithNext = -1
                Yield st
            Next
            Yield New Style("默认段落字体", WdStyleType.wdStyleTypeCharacter) With {.EnglishName = "Default Paragraph Font"}
            Yield New Style("页眉", WdStyleType.wdStyleTypeParagraph) With {.EnglishName = "Header"}
            Yield New Style("页脚", WdStyleType.wdStyleTypeParagraph) With {.EnglishName = "Footer"}
        End Function

        Public ReadOnly Property Name As String
            Get
                Return NameLocal
            End Get
        End Property

        Public ReadOnly Property BuiltIn As Boolean
            Get
                Return BuiltinId <> 0
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return NameLocal
        End Function

        Public Shared Widening Operator CType(s As Style) As String
            Return s?.NameLocal
        End Operator
        Public Shared Operator =(a As Style, b As String) As Boolean
            Return a?.NameLocal = b
        End Operator
        Public Shared Operator <>(a As Style, b As String) As Boolean
            Return a?.NameLocal <> b
        End Operator
    End Class

    ' ---- things hung on a range ----

    ''' <summary>An item hung on a live range of the text (bookmark, comment, note, link, frame, revision).</summary>
    Public MustInherit Class Anchored
        Friend Document As Document
        Friend mRange As Range
        Friend MustOverride ReadOnly Property Owner As IList

        Public ReadOnly Property Range As Range
            Get
                Return mRange
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return Owner.IndexOf(Me) + 1
            End Get
        End Property

        Public Overridable Sub Delete()
            Owner.Remove(Me)
            Document.Touch()
        End Sub

        Public Sub [Select]()
            mRange.Select()
        End Sub
    End Class

    Partial Public Class Bookmark
        Inherits Anchored
        Public Property Name As String = ""
        Friend Overrides ReadOnly Property Owner As IList
            Get
                Return Document.BookmarkList
            End Get
        End Property
        Public ReadOnly Property Start As Integer
            Get
                Return mRange.Start
            End Get
        End Property
        Public ReadOnly Property [End] As Integer
            Get
                Return mRange.End
            End Get
        End Property
        Public ReadOnly Property Empty As Boolean
            Get
                Return mRange.Start = mRange.End
            End Get
        End Property
    End Class

    ''' <summary>A note or comment: its anchor in the text and its own text story.</summary>
    Public MustInherit Class NoteItem
        Inherits Anchored
        Friend Body As Story
        Public ReadOnly Property Reference As Range
            Get
                Return mRange
            End Get
        End Property
        Public ReadOnly Property Scope As Range
            Get
                Return mRange
            End Get
        End Property
        Public Shadows ReadOnly Property Range As Range
            Get
                Return New Range(Body, 0, Math.Max(0, Body.Length - 1))
            End Get
        End Property
    End Class

    Partial Public Class Comment
        Inherits NoteItem
        Public Property Author As String = ""
        Public Property Initial As String = ""
        Friend Overrides ReadOnly Property Owner As IList
            Get
                Return Document.CommentList
            End Get
        End Property
    End Class

    Partial Public Class Footnote
        Inherits NoteItem
        Friend Overrides ReadOnly Property Owner As IList
            Get
                Return Document.FootnoteList
            End Get
        End Property
        ''' <summary>Removes the note and its reference mark.</summary>
        Public Overrides Sub Delete()
            mRange.Replace("")
            MyBase.Delete()
        End Sub
    End Class

    Partial Public Class Endnote
        Inherits NoteItem
        Friend Overrides ReadOnly Property Owner As IList
            Get
                Return Document.EndnoteList
            End Get
        End Property
        Public Overrides Sub Delete()
            mRange.Replace("")
            MyBase.Delete()
        End Sub
    End Class

    Partial Public Class Hyperlink
        Inherits Anchored
        Public Property Address As String = ""
        Public Property SubAddress As String = ""
        Friend Overrides ReadOnly Property Owner As IList
            Get
                Return Document.HyperlinkList
            End Get
        End Property
        Public Property TextToDisplay As String
            Get
                Return mRange.Text
            End Get
            Set(v As String)
                mRange.Text = v
            End Set
        End Property
    End Class

    Partial Public Class Frame
        Inherits Anchored
        Friend Overrides ReadOnly Property Owner As IList
            Get
                Return Document.FrameList
            End Get
        End Property
    End Class

    ''' <summary>A tracked change: inserted text stays when accepted, deleted text goes; rejecting does the opposite.</summary>
    Partial Public Class Revision
        Inherits Anchored
        Public Property Type As WdRevisionType = WdRevisionType.wdRevisionInsert
        Public Property Author As String = ""
        Friend Overrides ReadOnly Property Owner As IList
            Get
                Return Document.RevisionList
            End Get
        End Property
        Public Sub Accept()
            If Type = WdRevisionType.wdRevisionDelete Then mRange.Replace("")
            MyBase.Delete()
        End Sub
        Public Sub Reject()
            If Type = WdRevisionType.wdRevisionInsert Then mRange.Replace("")
            MyBase.Delete()
        End Sub
    End Class

End Namespace
