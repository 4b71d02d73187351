' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word): the members the layout library (004_WdFlyAuto) calls
' beyond the model of the other files, as Partial classes on the same state: row and column selection, cells' borders
' and shading, GoTo an equation, the next revision, lists, list values, equations (OMaths), frames, group items and a
' paragraph's outline level.

Namespace Microsoft.Office.Interop.Word

    Partial Public Class Document
        Friend ReadOnly OMathList As New List(Of OMath)

        ''' <summary>The lists: each run of adjacent numbered paragraphs (a list string set) is one list.</summary>
        Public ReadOnly Property Lists As Lists
            Get
                Dim result As New List(Of List)
                Dim current As List = Nothing
                For Each p As Paragraph In Content.Paragraphs
                    If CStr(p.Range.ParagraphFormat.Value("ListString")) <> "" Then
                        If current Is Nothing Then current = New List With {.Document = Me} : result.Add(current)
                        current.Members.Add(p)
                    Else
                        current = Nothing
                    End If
                Next
                Return New Lists(result)
            End Get
        End Property
    End Class

    Partial Public Class Lists
        Inherits WordList(Of List)
        Friend Sub New(items As IEnumerable(Of List))
            MyBase.New(items)
        End Sub
    End Class

    Partial Public Class List
        Friend Document As Document
        Friend ReadOnly Members As New List(Of Paragraph)

        Public ReadOnly Property ListParagraphs As ListParagraphs
            Get
                Return New ListParagraphs(Members)
            End Get
        End Property

        Public ReadOnly Property Range As Range
            Get
                Return Document.Range(Members.First().Range.Start, Members.Last().Range.End)
            End Get
        End Property

        Public Function CountNumberedItems(Optional NumberType As Object = Nothing, Optional Level As Object = Nothing) As Integer
            Return Members.Count
        End Function
    End Class

    Partial Public Class ListFormat
        ''' <summary>The number the list string shows (its digits), 0 when it shows none.</summary>
        Public ReadOnly Property ListValue As Integer
            Get
                Dim digits = New String(ListString.Where(Function(c) Char.IsDigit(c)).ToArray())
                Return If(digits = "", 0, CInt(digits))
            End Get
        End Property
    End Class

    Partial Public Class Paragraph
        Public Property OutlineLevel As WdOutlineLevel
            Get
                Return Range.ParagraphFormat.OutlineLevel
            End Get
            Set(v As WdOutlineLevel)
                Range.ParagraphFormat.OutlineLevel = v
            End Set
        End Property
    End Class

    ''' <summary>The format values of several cells at once: reads their common value, sets each.</summary>
    Friend NotInheritable Class CellGroupFormat
        Inherits FormatBag
        Private ReadOnly CellOf As New Dictionary(Of CharInfo, Cell)

        Friend Sub New(cells As IEnumerable(Of Cell))
            For Each c In cells : CellOf(New CharInfo) = c : Next
            If CellOf.Count > 0 Then Target = CellOf.Values.First().Range
        End Sub

        Friend Overrides Function DefaultOf(key As String) As Object
            Return Shading.DefaultOf(key)
        End Function
        Friend Overrides Function Slots() As List(Of CharInfo)
            Return CellOf.Keys.ToList()
        End Function
        Friend Overrides Function SlotValues(c As CharInfo) As Dictionary(Of String, Object)
            Return CellOf(c).Own
        End Function
        Friend Overrides Sub SetSlotValues(c As CharInfo, d As Dictionary(Of String, Object))
            Dim own = CellOf(c).Own
            For Each kv In d : own(kv.Key) = kv.Value : Next
        End Sub
    End Class

    Partial Public Class Cells
        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(New CellGroupFormat(Items), "Border")
            End Get
        End Property

        Public ReadOnly Property Shading As Shading
            Get
                Return New Shading(New CellGroupFormat(Items), "Shading.")
            End Get
        End Property
    End Class

    Partial Public Class Selection
        ''' <summary>Moves to the next (or previous) equation: an EQ or embedded equation field, or an OMath. Stays where it is
        ''' when there is none.</summary>
        Public Function [GoTo](Optional What As Object = Nothing, Optional Which As Object = Nothing, Optional Count As Object = Nothing, Optional Name As Object = Nothing) As Range
            If What IsNot Nothing AndAlso CInt(What) = WdGoToItem.wdGoToEquation Then
                Dim d = Document
                Dim starts = d.FieldsIn(mStory).Where(Function(f) f.Type = WdFieldType.wdFieldFormula OrElse f.Type = WdFieldType.wdFieldEmbed AndAlso InStr(f.Code.Text, "Equation", CompareMethod.Text) > 0 OrElse InStr(" " & f.Code.Text.Trim(), " EQ ", CompareMethod.Text) > 0).Select(Function(f) f.mStart) _
                    .Concat(d.OMathList.Where(Function(o) o.mRange.mStory Is mStory).Select(Function(o) o.mRange.mStart)).ToList()
                Dim x As Integer
                If Which IsNot Nothing AndAlso CInt(Which) = WdGoToDirection.wdGoToPrevious Then
                    x = starts.Where(Function(p) p < mStart).DefaultIfEmpty(-1).Max()
                Else
                    x = starts.Where(Function(p) p > mStart).DefaultIfEmpty(-1).Min()
                End If
                If x >= 0 Then SetRange(x, x)
            End If
            Return Range
        End Function

        ''' <summary>Selects the next revision after the selection and returns it; Nothing when there is none.</summary>
        Public Function NextRevision(Optional Wrap As Object = Nothing) As Revision
            Dim r = Document.RevisionList.Where(Function(x) x.mRange.mStory Is mStory AndAlso x.mRange.mStart >= mEnd).OrderBy(Function(x) x.mRange.mStart).FirstOrDefault()
            If r IsNot Nothing Then SetRange(r.mRange.mStart, r.mRange.mEnd)
            Return r
        End Function
    End Class

    Partial Public Class Range
        Public ReadOnly Property OMaths As OMaths
            Get
                Return New OMaths(Document, Me, Anchored(Document.OMathList))
            End Get
        End Property
    End Class

    Partial Public Class OMaths
        Inherits WordList(Of OMath)
        Private ReadOnly Document As Document

        Friend Sub New(document As Document, where As Range, items As IEnumerable(Of OMath))
            MyBase.New(items)
            Me.Document = document
        End Sub

        ''' <summary>Makes the range an equation.</summary>
        Public Function Add(Range As Range) As Range
            Document.Anchor(Document.OMathList, New OMath, Range)
            Return Range
        End Function
    End Class

    ''' <summary>An equation: a span of text that the document treats as one math object.</summary>
    Partial Public Class OMath
        Inherits Anchored
        Friend Overrides ReadOnly Property Owner As IList
            Get
                Return Document.OMathList
            End Get
        End Property
    End Class

    Partial Public Class Frames
        ''' <summary>Puts a frame around the range.</summary>
        Public Function Add(Range As Range) As Frame
            Dim d = Range.Document
            Return d.Anchor(d.FrameList, New Frame, Range)
        End Function
    End Class

    Partial Public Class Frame
        ''' <summary>-1 is automatic, as Word shows for a frame that fits its text.</summary>
        Public Property Width As Single = -1
        Public Property Height As Single = -1
        Public Property HorizontalPosition As Single
        Public Property VerticalPosition As Single
    End Class

    Partial Public Class Shape
        ''' <summary>The shapes of a group; Nothing for a shape that is no group.</summary>
        Friend GroupList As List(Of Shape)

        Public ReadOnly Property GroupItems As GroupShapes
            Get
                If GroupList Is Nothing Then Throw New InvalidOperationException("This member can only be accessed for a group.")
                Return New GroupShapes(GroupList)
            End Get
        End Property
    End Class

    Partial Public Class GroupShapes
        Inherits WordList(Of Shape)
        Friend Sub New(items As IEnumerable(Of Shape))
            MyBase.New(items)
        End Sub
    End Class

    Partial Public Class Selection
        ''' <summary>The cells of the column chosen by SelectColumn, while the selection still spans them.</summary>
        Private ColumnCells As List(Of Cell)
        Private ColumnSpan As Tuple(Of Integer, Integer)

        Public Shadows ReadOnly Property Cells As Cells
            Get
                If ColumnCells IsNot Nothing AndAlso ColumnSpan.Item1 = mStart AndAlso ColumnSpan.Item2 = mEnd Then Return New Cells(ColumnCells)
                Return MyBase.Cells
            End Get
        End Property

        ''' <summary>Selects the column of the first cell: the span from its top to its bottom cell.</summary>
        Public Sub SelectColumn()
            Dim c = CellHere()
            ColumnCells = c.Table.Range.Cells.Items.Where(Function(x) x.ColumnIndex = c.ColumnIndex).ToList()
            SetRange(ColumnCells.First().Range.Start, ColumnCells.Last().Range.End)
            ColumnSpan = Tuple.Create(mStart, mEnd)
        End Sub
    End Class

End Namespace
