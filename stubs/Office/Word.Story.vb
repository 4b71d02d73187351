' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word): the text store. A story (the main text, a header, a footer,
' a comment, a note) is a string with one CharInfo per character: its character formatting, the paragraph formatting
' (read on paragraph marks), the table cell it belongs to and the object it stands for. Ranges on a story move with edits.
Imports System.Runtime.CompilerServices
Imports System.Text

Namespace Microsoft.Office.Interop.Word

    ''' <summary>What one character carries. Font and Para are shared between characters and replaced, never changed.</summary>
    Public NotInheritable Class CharInfo
        Friend Shared ReadOnly NoValues As New Dictionary(Of String, Object)
        Friend Font As Dictionary(Of String, Object) = NoValues
        Friend Para As Dictionary(Of String, Object) = NoValues
        ''' <summary>The table cell the character belongs to (its end mark included), or Nothing.</summary>
        Friend Cell As Cell
        ''' <summary>The object the character stands for: InlineShape (chr 1), Field (chr 19), Section (a section break, chr 12).</summary>
        Friend Tag As Object

        Friend Function CopyFormat() As CharInfo
            Return New CharInfo With {.Font = Font, .Para = Para, .Cell = Cell}
        End Function
    End Class

    Partial Public NotInheritable Class Story
        Friend ReadOnly Document As Document
        Friend ReadOnly Kind As WdStoryType
        Friend ReadOnly Text As New StringBuilder
        Friend ReadOnly Chars As New List(Of CharInfo)
        Private ReadOnly Live As New List(Of WeakReference(Of Range))

        Friend Sub New(document As Document, kind As WdStoryType, Optional initial As String = vbCr)
            Me.Document = document : Me.Kind = kind
            Insert(0, initial)
        End Sub

        Friend ReadOnly Property Length As Integer
            Get
                Return Text.Length
            End Get
        End Property

        Friend Sub Track(r As Range)
            If Live.Count > 64 Then Live.RemoveAll(Function(w) Not w.TryGetTarget(Nothing))
            Live.Add(New WeakReference(Of Range)(r))
        End Sub

        Friend Iterator Function LiveRanges() As IEnumerable(Of Range)
            For Each w In Live.ToArray()
                Dim r As Range = Nothing
                If w.TryGetTarget(r) Then Yield r
            Next
        End Function

        ''' <summary>Inserts s at pos. New characters take the character format of the one before (at a paragraph start the
        ''' one after), the cell of the one after, and the paragraph format of the paragraph they land in.</summary>
        Friend Sub Insert(pos As Integer, s As String, Optional basis As CharInfo = Nothing)
            If String.IsNullOrEmpty(s) Then Return
            If basis Is Nothing Then
                If Chars.Count = 0 Then
                    basis = New CharInfo
                Else
                    Dim before = If(pos > 0 AndAlso Not IsParagraphEnd(pos - 1), Chars(pos - 1), Chars(Math.Min(pos, Chars.Count - 1)))
                    basis = before.CopyFormat()
                    basis.Cell = If(pos < Chars.Count, Chars(pos).Cell, Nothing)
                    basis.Para = Chars(MarkAt(Math.Min(pos, Chars.Count - 1))).Para
                End If
            End If
            Text.Insert(pos, s)
            Chars.InsertRange(pos, Enumerable.Range(0, s.Length).Select(Function(i) basis.CopyFormat()))
            For Each r In LiveRanges()
                If r.mStart >= pos Then r.mStart += s.Length
                If r.mEnd > pos OrElse (r.mEnd = pos AndAlso r.mStart >= pos + s.Length) Then r.mEnd += s.Length
            Next
            Document?.Touch()
        End Sub

        Friend Sub Remove(a As Integer, b As Integer)
            If b <= a Then Return
            Text.Remove(a, b - a)
            Chars.RemoveRange(a, b - a)
            For Each r In LiveRanges()
                r.mStart = Shift(r.mStart, a, b)
                r.mEnd = Shift(r.mEnd, a, b)
            Next
            Document?.Touch()
        End Sub

        Private Shared Function Shift(x As Integer, a As Integer, b As Integer) As Integer
            If x >= b Then Return x - (b - a)
            If x > a Then Return a
            Return x
        End Function

        ''' <summary>True where a paragraph ends: chr 13 (with the chr 7 of a cell or row end after it) or a section break.</summary>
        Friend Function IsParagraphEnd(i As Integer) As Boolean
            Dim c = Text(i)
            If c = ChrW(13) Then Return Not (i + 1 < Text.Length AndAlso Text(i + 1) = ChrW(7))
            If c = ChrW(7) Then Return i > 0 AndAlso Text(i - 1) = ChrW(13)
            Return c = ChrW(12) AndAlso TypeOf Chars(i).Tag Is Section
        End Function

        ''' <summary>The index of the paragraph mark (the chr 13 or section break) of the paragraph holding i.</summary>
        Friend Function MarkAt(i As Integer) As Integer
            Dim e = ParagraphEnd(i)
            Return If(Text(e - 1) = ChrW(7), e - 2, e - 1)
        End Function

        Friend Function ParagraphStart(i As Integer) As Integer
            Dim j = Math.Min(i, Text.Length) - 1
            While j >= 0 AndAlso Not IsParagraphEnd(j)
                j -= 1
            End While
            Return j + 1
        End Function

        Friend Function ParagraphEnd(i As Integer) As Integer
            Dim j = Math.Max(0, Math.Min(i, Text.Length - 1))
            While j < Text.Length - 1 AndAlso Not IsParagraphEnd(j)
                j += 1
            End While
            Return j + 1
        End Function

        ''' <summary>The paragraphs touching [a, b) as (start, end) pairs.</summary>
        Friend Function ParagraphSpans(a As Integer, b As Integer) As List(Of Tuple(Of Integer, Integer))
            Dim result As New List(Of Tuple(Of Integer, Integer))
            Dim s = ParagraphStart(a)
            Do
                Dim e = ParagraphEnd(s)
                result.Add(Tuple.Create(s, e))
                s = e
            Loop While s < b AndAlso s < Text.Length
            Return result
        End Function

        Friend Function Range(a As Integer, b As Integer) As Range
            Return New Range(Me, a, b)
        End Function
    End Class

    Friend Module FormatValues
        <Extension>
        Friend Function GetValueOrDefault(d As Dictionary(Of String, Object), key As String, fallback As Object) As Object
            Dim v As Object = Nothing
            Return If(d IsNot Nothing AndAlso d.TryGetValue(key, v), v, fallback)
        End Function
    End Module

End Namespace
