' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word): the collections. Each is a 1-based list of what the
' document holds in a range at the moment it is asked for; Add methods change the document.

Namespace Microsoft.Office.Interop.Word

    ''' <summary>A 1-based list with Count, Item, First, Last and For Each, as Word's collections have.</summary>
    Public Class WordList(Of T)
        Implements IEnumerable
        Friend ReadOnly Items As List(Of T)

        Friend Sub New(items As IEnumerable(Of T))
            Me.Items = items.ToList()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public Overridable ReadOnly Property Item(Index As Object) As T
            Get
                Return Items(CInt(Index) - 1)
            End Get
        End Property

        Public ReadOnly Property First As T
            Get
                Return Items.FirstOrDefault()
            End Get
        End Property

        Public ReadOnly Property Last As T
            Get
                Return Items.LastOrDefault()
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Partial Public Class Characters
        Inherits WordList(Of Range)
        Friend Sub New(items As IEnumerable(Of Range))
            MyBase.New(items)
        End Sub
    End Class

    Partial Public Class Words
        Inherits WordList(Of Range)
        Friend Sub New(items As IEnumerable(Of Range))
            MyBase.New(items)
        End Sub
    End Class

    Partial Public Class Sentences
        Inherits WordList(Of Range)
        Friend Sub New(items As IEnumerable(Of Range))
            MyBase.New(items)
        End Sub
    End Class

    ''' <summary>Paragraphs; Format (and OutlineLevel, Alignment) read and set all of them at once.</summary>
    Partial Public Class Paragraphs
        Inherits WordList(Of Paragraph)
        Friend Sub New(items As IEnumerable(Of Paragraph))
            MyBase.New(items)
        End Sub

        Public Property Format As ParagraphFormat
            Get
                If Items.Count = 0 Then Return New ParagraphFormat
                Dim first = Items(0).Range
                Return New ParagraphFormat(New Range(first.mStory, first.mStart, Items(Items.Count - 1).Range.mEnd))
            End Get
            Set(v As ParagraphFormat)
                Format.CopyFrom(v)
            End Set
        End Property

        Public Property OutlineLevel As WdOutlineLevel
            Get
                Return Format.OutlineLevel
            End Get
            Set(v As WdOutlineLevel)
                Format.OutlineLevel = v
            End Set
        End Property

        Public Property Alignment As WdParagraphAlignment
            Get
                Return Format.Alignment
            End Get
            Set(v As WdParagraphAlignment)
                Format.Alignment = v
            End Set
        End Property
    End Class

    Partial Public Class ListParagraphs
        Inherits WordList(Of Paragraph)
        Friend Sub New(items As IEnumerable(Of Paragraph))
            MyBase.New(items)
        End Sub
    End Class

    Partial Public Class Cells
        Inherits WordList(Of Cell)
        Friend Sub New(items As IEnumerable(Of Cell))
            MyBase.New(items)
        End Sub
    End Class

    Partial Public Class Rows
        Inherits WordList(Of Row)
        Friend ReadOnly Table As Table
        Friend Sub New(table As Table, items As IEnumerable(Of Row))
            MyBase.New(items)
            Me.Table = table
        End Sub

        Public Property HeadingFormat As Integer
            Get
                Return If(Items.Count > 0 AndAlso Items.All(Function(r) r.HeadingFormat <> 0), -1, 0)
            End Get
            Set(v As Integer)
                For Each r In Items : r.HeadingFormat = v : Next
            End Set
        End Property

        Public Property Alignment As WdRowAlignment
            Get
                Return Table.Value("Rows.Alignment")
            End Get
            Set(v As WdRowAlignment)
                Table.Assign("Rows.Alignment", v)
            End Set
        End Property
    End Class

    Partial Public Class Columns
        Inherits WordList(Of Column)
        Friend Sub New(items As IEnumerable(Of Column))
            MyBase.New(items)
        End Sub
    End Class

    Partial Public Class Tables
        Inherits WordList(Of Table)
        Private ReadOnly Document As Document
        Friend Sub New(document As Document, items As IEnumerable(Of Table))
            MyBase.New(items)
            Me.Document = document
        End Sub

        ''' <summary>Replaces Range by a new table of empty cells.</summary>
        Public Function Add(Range As Range, NumRows As Integer, NumColumns As Integer, Optional DefaultTableBehavior As Object = Nothing, Optional AutoFitBehavior As Object = Nothing) As Table
            Range.Replace("")
            Dim rows = Enumerable.Range(0, NumRows).Select(Function(r) Enumerable.Repeat("", NumColumns).ToList()).ToList()
            Return Table.Build(Range.mStory, Range.mStart, rows)
        End Function
    End Class

    Partial Public Class InlineShapes
        Inherits WordList(Of InlineShape)
        Private ReadOnly Document As Document, Where As Range
        Friend Sub New(document As Document, where As Range, items As IEnumerable(Of InlineShape))
            MyBase.New(items)
            Me.Document = document : Me.Where = where
        End Sub

        ''' <summary>Inserts a picture (chr 1) at Range, or at the start of the range the collection came from; its size is
        ''' read from the image file when it can be, else 100 x 100 points.</summary>
        Public Function AddPicture(FileName As String, Optional LinkToFile As Object = Nothing, Optional SaveWithDocument As Object = Nothing, Optional Range As Object = Nothing) As InlineShape
            Dim at As Range = If(TryCast(Range, Range), Where)
            Dim shape As New InlineShape With {.Type = WdInlineShapeType.wdInlineShapePicture, .Width = 100, .Height = 100}
            Try
                Using img = Drawing.Image.FromFile(FileName)
                    shape.Width = img.Width * 72.0F / img.HorizontalResolution
                    shape.Height = img.Height * 72.0F / img.VerticalResolution
                End Using
            Catch ex As Exception
            End Try
            at.Replace(ChrW(1))
            at.mStory.Chars(at.mStart).Tag = shape
            shape.Story = at.mStory
            Return shape
        End Function
    End Class

    Partial Public Class ShapeRange
        Inherits WordList(Of Shape)
        Friend Sub New(items As IEnumerable(Of Shape))
            MyBase.New(items)
        End Sub
    End Class

    Partial Public Class Shapes
        Inherits WordList(Of Shape)
        Private ReadOnly Document As Document
        Friend Sub New(document As Document)
            MyBase.New(document.ShapeList)
            Me.Document = document
        End Sub

        Default Public Overrides ReadOnly Property Item(Index As Object) As Shape
            Get
                If TypeOf Index Is String Then Return Items.First(Function(s) s.Name = CStr(Index))
                Return MyBase.Item(Index)
            End Get
        End Property

        Private Function Place(shape As Shape, left As Single, top As Single, width As Single, height As Single, anchor As Object) As Shape
            shape.Left = left : shape.Top = top : shape.Width = width : shape.Height = height
            Dim a As Range = If(TryCast(anchor, Range), Document.Application.Selection.Range)
            shape.Anchor = New Range(a.mStory, a.mStart, a.mStart)
            shape.Document = Document
            If shape.Name = "" Then shape.Name = shape.Type.ToString().Substring(3) & " " & (Document.ShapeList.Count + 1)
            Document.ShapeList.Add(shape)
            Document.Touch()
            Return shape
        End Function

        Public Function AddShape(Type As Integer, Left As Single, Top As Single, Width As Single, Height As Single, Optional Anchor As Object = Nothing) As Shape
            Return Place(New Shape With {.Type = Core.MsoShapeType.msoAutoShape, .AutoShapeType = CType(Type, Core.MsoAutoShapeType)}, Left, Top, Width, Height, Anchor)
        End Function

        Public Function AddTextbox(Orientation As Integer, Left As Single, Top As Single, Width As Single, Height As Single, Optional Anchor As Object = Nothing) As Shape
            Return Place(New Shape With {.Type = Core.MsoShapeType.msoTextBox}, Left, Top, Width, Height, Anchor)
        End Function

        Public Function AddPicture(FileName As String, Optional LinkToFile As Object = Nothing, Optional SaveWithDocument As Object = Nothing, Optional Left As Object = Nothing,
                                   Optional Top As Object = Nothing, Optional Width As Object = Nothing, Optional Height As Object = Nothing, Optional Anchor As Object = Nothing) As Shape
            Return Place(New Shape With {.Type = Core.MsoShapeType.msoPicture}, If(Left, 0), If(Top, 0), If(Width, 100), If(Height, 100), Anchor)
        End Function

        Public Function AddLine(BeginX As Single, BeginY As Single, EndX As Single, EndY As Single, Optional Anchor As Object = Nothing) As Shape
            Return Place(New Shape With {.Type = Core.MsoShapeType.msoLine}, Math.Min(BeginX, EndX), Math.Min(BeginY, EndY), Math.Abs(EndX - BeginX), Math.Abs(EndY - BeginY), Anchor)
        End Function
    End Class

    Partial Public Class Fields
        Inherits WordList(Of Field)
        Private ReadOnly Document As Document, Where As Range
        Friend Sub New(document As Document, where As Range, items As IEnumerable(Of Field))
            MyBase.New(items)
            Me.Document = document : Me.Where = where
        End Sub

        ''' <summary>Replaces Range by a field: chr 19, the code, chr 20, the result (empty until updated), chr 21.</summary>
        Public Function Add(Range As Range, Optional Type As Object = Nothing, Optional Text As Object = Nothing, Optional PreserveFormatting As Object = Nothing) As Field
            Dim kind = If(Type Is Nothing, WdFieldType.wdFieldEmpty, CType(CInt(Type), WdFieldType))
            Dim code = If(kind = WdFieldType.wdFieldEmpty, "", Field.KeywordOf(kind) & " ") & CStr(If(Text, ""))
            Return Field.Build(Range.mStory, Range.mStart, Range.mEnd, code, "", kind)
        End Function

        Public Function Unlink() As Integer
            For Each f In Items.AsEnumerable().Reverse() : f.Unlink() : Next
            Return Items.Count
        End Function

        Public Function Update() As Integer
            For Each f In Items : f.Update() : Next
            Return 0
        End Function

        Public Sub ToggleShowCodes()
            For Each f In Items : f.ShowCodes = Not f.ShowCodes : Next
        End Sub
    End Class

    Partial Public Class Sections
        Inherits WordList(Of Section)
        Private ReadOnly Document As Document
        Friend Sub New(document As Document, items As IEnumerable(Of Section))
            MyBase.New(items)
            Me.Document = document
        End Sub

        Public ReadOnly Property PageSetup As PageSetup
            Get
                Return New PageSetup(Items)
            End Get
        End Property
    End Class

    Partial Public Class Styles
        Inherits WordList(Of Style)
        Private ReadOnly Document As Document
        Friend Sub New(document As Document)
            MyBase.New(Style.Standard())
            Me.Document = document
        End Sub

        ''' <summary>A style by name or WdBuiltinStyle number; a name the document lacks is added as a paragraph style.</summary>
        Default Public Overrides ReadOnly Property Item(Index As Object) As Style
            Get
                If TypeOf Index Is String Then
                    Dim name = CStr(Index)
                    Dim found = Items.FirstOrDefault(Function(s) s.NameLocal = name OrElse s.EnglishName = name)
                    Return If(found, Add(name))
                End If
                Dim n = CInt(Index)
                If n < 0 Then Return Items.First(Function(s) s.BuiltinId = n)
                Return MyBase.Item(n)
            End Get
        End Property

        Public Function Add(Name As String, Optional Type As Object = WdStyleType.wdStyleTypeParagraph) As Style
            Dim st As New Style(Name, CType(CInt(Type), WdStyleType))
            Items.Add(st)
            Return st
        End Function
    End Class

    Partial Public Class Hyperlinks
        Inherits WordList(Of Hyperlink)
        Private ReadOnly Document As Document
        Friend Sub New(document As Document, items As IEnumerable(Of Hyperlink))
            MyBase.New(items)
            Me.Document = document
        End Sub

        Public Function Add(Anchor As Object, Optional Address As Object = Nothing, Optional SubAddress As Object = Nothing, Optional ScreenTip As Object = Nothing, Optional TextToDisplay As Object = Nothing) As Hyperlink
            Dim r = DirectCast(Anchor, Range)
            If TextToDisplay IsNot Nothing Then r.Text = CStr(TextToDisplay)
            Dim h As New Hyperlink With {.Address = CStr(If(Address, "")), .SubAddress = CStr(If(SubAddress, ""))}
            Return Document.Anchor(Document.HyperlinkList, h, r)
        End Function
    End Class

    Partial Public Class Frames
        Inherits WordList(Of Frame)
        Friend Sub New(document As Document, items As IEnumerable(Of Frame))
            MyBase.New(items)
        End Sub
    End Class

    Partial Public Class Footnotes
        Inherits WordList(Of Footnote)
        Private ReadOnly Document As Document
        Friend Sub New(document As Document, items As IEnumerable(Of Footnote))
            MyBase.New(items)
            Me.Document = document
        End Sub

        ''' <summary>Adds a reference mark (chr 2) after Range and a note holding Text.</summary>
        Public Function Add(Range As Range, Optional Reference As Object = Nothing, Optional Text As Object = Nothing) As Footnote
            Dim r = Range.Duplicate
            r.Collapse(WdCollapseDirection.wdCollapseEnd)
            r.Replace(ChrW(2))
            Dim note As New Footnote
            note.Body = New Story(Document, WdStoryType.wdFootnotesStory, CStr(If(Text, "")) & vbCr)
            Return Document.Anchor(Document.FootnoteList, note, r)
        End Function
    End Class

    Partial Public Class Endnotes
        Inherits WordList(Of Endnote)
        Private ReadOnly Document As Document
        Friend Sub New(document As Document, items As IEnumerable(Of Endnote))
            MyBase.New(items)
            Me.Document = document
        End Sub

        Public Function Add(Range As Range, Optional Reference As Object = Nothing, Optional Text As Object = Nothing) As Endnote
            Dim r = Range.Duplicate
            r.Collapse(WdCollapseDirection.wdCollapseEnd)
            r.Replace(ChrW(2))
            Dim note As New Endnote
            note.Body = New Story(Document, WdStoryType.wdEndnotesStory, CStr(If(Text, "")) & vbCr)
            Return Document.Anchor(Document.EndnoteList, note, r)
        End Function
    End Class

    Partial Public Class Comments
        Inherits WordList(Of Comment)
        Private ReadOnly Document As Document
        Friend Sub New(document As Document, items As IEnumerable(Of Comment))
            MyBase.New(items)
            Me.Document = document
        End Sub

        Public Function Add(Range As Range, Optional Text As Object = Nothing) As Comment
            Dim c As New Comment With {.Author = Document.Application.UserName}
            c.Body = New Story(Document, WdStoryType.wdCommentsStory, CStr(If(Text, "")) & vbCr)
            Return Document.Anchor(Document.CommentList, c, Range)
        End Function
    End Class

    Partial Public Class Revisions
        Inherits WordList(Of Revision)
        Friend Sub New(document As Document, items As IEnumerable(Of Revision))
            MyBase.New(items)
        End Sub

        Public Sub AcceptAll()
            For Each r In Items.AsEnumerable().Reverse() : r.Accept() : Next
        End Sub

        Public Sub RejectAll()
            For Each r In Items.AsEnumerable().Reverse() : r.Reject() : Next
        End Sub
    End Class

    Partial Public Class Bookmarks
        Inherits WordList(Of Bookmark)
        Private ReadOnly Document As Document
        Friend Sub New(document As Document, items As IEnumerable(Of Bookmark))
            MyBase.New(items.OrderBy(Function(b) b.Name, StringComparer.Ordinal))
            Me.Document = document
        End Sub

        Default Public Overrides ReadOnly Property Item(Index As Object) As Bookmark
            Get
                If TypeOf Index Is String Then Return Items.First(Function(b) b.Name = CStr(Index))
                Return MyBase.Item(Index)
            End Get
        End Property

        Public Function Exists(Name As String) As Boolean
            Return Items.Any(Function(b) b.Name = Name)
        End Function

        Public Function Add(Name As String, Optional Range As Object = Nothing) As Bookmark
            Document.BookmarkList.RemoveAll(Function(b) b.Name = Name)
            Dim r As Range = If(TryCast(Range, Range), Document.Application.Selection.Range)
            Return Document.Anchor(Document.BookmarkList, New Bookmark With {.Name = Name}, r)
        End Function
    End Class

End Namespace
