' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word): Find and Replacement. The find text, with Word's special
' codes (^p ^13 ^t ^l ^m ^b ^n ^s ^# ^$ ^? ^w ^u...) and, with MatchWildcards, Word's wildcards, is translated to a .NET
' regular expression and run over the story; Format adds the conditions set on Find.Font, .ParagraphFormat, .Highlight, .Style.
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Word

    Partial Public Class Find
        Private ReadOnly Owner As Range
        Private lastStart As Integer = -1, lastEnd As Integer = -1, scope As Range

        Friend Sub New(owner As Range)
            Me.Owner = owner
            Replacement = New Replacement
        End Sub

        Public Property Text As String = ""
        Public ReadOnly Property Replacement As Replacement
        Public Property Forward As Boolean = True
        Public Property Wrap As WdFindWrap = WdFindWrap.wdFindStop
        Public Property Format As Boolean
        Public Property MatchCase As Boolean
        Public Property MatchWholeWord As Boolean
        Public Property MatchWildcards As Boolean
        Public Property MatchSoundsLike As Boolean
        Public Property MatchAllWordForms As Boolean
        Public Property MatchByte As Boolean
        Public Property MatchFuzzy As Boolean
        Public Property MatchPrefix As Boolean
        Public Property MatchSuffix As Boolean
        Public Property IgnoreSpace As Boolean
        Public Property IgnorePunct As Boolean
        ''' <summary>-1: only highlighted text, 0: only text without highlight, wdUndefined: either.</summary>
        Public Property Highlight As Integer = WdConstants.wdUndefined
        Public Property Style As Object
        Public Property Font As New Font
        Public Property ParagraphFormat As New ParagraphFormat
        Public ReadOnly Property Found As Boolean

        Public Sub ClearFormatting()
            Font = New Font : ParagraphFormat = New ParagraphFormat
            Highlight = WdConstants.wdUndefined : Style = Nothing
        End Sub

        Public Function Execute(Optional FindText As Object = Nothing, Optional MatchCase As Object = Nothing, Optional MatchWholeWord As Object = Nothing,
                                Optional MatchWildcards As Object = Nothing, Optional MatchSoundsLike As Object = Nothing, Optional MatchAllWordForms As Object = Nothing,
                                Optional Forward As Object = Nothing, Optional Wrap As Object = Nothing, Optional Format As Object = Nothing,
                                Optional ReplaceWith As Object = Nothing, Optional Replace As Object = Nothing, Optional MatchKashida As Object = Nothing,
                                Optional MatchDiacritics As Object = Nothing, Optional MatchAlefHamza As Object = Nothing, Optional MatchControl As Object = Nothing) As Boolean
            If FindText IsNot Nothing Then Text = CStr(FindText)
            If MatchCase IsNot Nothing Then Me.MatchCase = CBool(MatchCase)
            If MatchWholeWord IsNot Nothing Then Me.MatchWholeWord = CBool(MatchWholeWord)
            If MatchWildcards IsNot Nothing Then Me.MatchWildcards = CBool(MatchWildcards)
            If MatchSoundsLike IsNot Nothing Then Me.MatchSoundsLike = CBool(MatchSoundsLike)
            If MatchAllWordForms IsNot Nothing Then Me.MatchAllWordForms = CBool(MatchAllWordForms)
            If Forward IsNot Nothing Then Me.Forward = CBool(Forward)
            If Wrap IsNot Nothing Then Me.Wrap = CInt(Wrap)
            If Format IsNot Nothing Then Me.Format = CBool(Format)
            If ReplaceWith IsNot Nothing Then Replacement.Text = CStr(ReplaceWith)
            Dim mode = If(Replace Is Nothing, WdReplace.wdReplaceNone, CType(CInt(Replace), WdReplace))
            _Found = If(mode = WdReplace.wdReplaceAll, ReplaceAll(), FindNext(mode = WdReplace.wdReplaceOne))
            Return _Found
        End Function

        ' ---- translation to a regular expression ----

        Private Shared ReadOnly Codes As New Dictionary(Of Char, String) From {
            {"p"c, "\r"}, {"t"c, "\t"}, {"l"c, "\v"}, {"m"c, "\f"}, {"b"c, "\f"}, {"n"c, "\x0E"}, {"s"c, "\u00A0"},
            {"~"c, "\x1E"}, {"-"c, "\x1F"}, {"^"c, "\^"}, {"#"c, "\d"}, {"$"c, "\p{L}"}, {"?"c, "[\s\S]"}, {"w"c, "[ \t\u3000\u00A0]+"},
            {"g"c, "\x01"}, {"d"c, "\x13"}, {"f"c, "\x02"}, {"e"c, "\x02"}, {"a"c, "\x05"}}

        ''' <summary>A special code starting at s(i) = "^": the regex for it; i is left on its last character.</summary>
        Friend Shared Function SpecialCode(s As String, ByRef i As Integer) As String
            If i + 1 >= s.Length Then Return "\^"
            i += 1
            Dim c = s(i)
            If c = "u"c OrElse Char.IsDigit(c) Then
                Dim j = If(c = "u"c, i + 1, i), k = j
                While k < s.Length AndAlso Char.IsDigit(s(k)) AndAlso k - j < 5 : k += 1 : End While
                If k > j Then
                    Dim code = CInt(s.Substring(j, k - j))
                    i = k - 1
                    Return Regex.Escape(ChrW(code).ToString()).Replace(vbCr, "\r")
                End If
            End If
            Dim r As String = Nothing
            If Codes.TryGetValue(c, r) Then Return r
            Return Regex.Escape(c.ToString())
        End Function

        Friend Shared Function LiteralPattern(s As String) As String
            Dim sb As New StringBuilder
            Dim i = 0
            While i < s.Length
                If s(i) = "^"c Then sb.Append(SpecialCode(s, i)) Else sb.Append(Regex.Escape(s(i).ToString()).Replace(vbCr, "\r"))
                i += 1
            End While
            Return sb.ToString()
        End Function

        ''' <summary>Word wildcards: ? * @ &lt; &gt; [ ] [! ] { } ( ) \ and the special codes.</summary>
        Friend Shared Function WildcardPattern(s As String) As String
            Const WordChar = "[\p{L}\p{N}_]"
            Dim sb As New StringBuilder
            Dim i = 0
            While i < s.Length
                Dim c = s(i)
                Select Case c
                    Case "\"c
                        If i + 1 < s.Length Then i += 1 : sb.Append(Regex.Escape(s(i).ToString()))
                    Case "?"c : sb.Append("[\s\S]")
                    Case "*"c : sb.Append("[\s\S]*?")
                    Case "@"c : sb.Append("+")
                    Case "<"c : sb.Append("(?<!" & WordChar & ")(?=" & WordChar & ")")
                    Case ">"c : sb.Append("(?<=" & WordChar & ")(?!" & WordChar & ")")
                    Case "("c, ")"c : sb.Append(c)
                    Case "{"c
                        Dim j = s.IndexOf("}"c, i)
                        If j < 0 Then j = s.Length - 1
                        sb.Append(s.Substring(i, j - i + 1).Replace(";"c, ","c))
                        i = j
                    Case "["c
                        sb.Append("[")
                        i += 1
                        If i < s.Length AndAlso s(i) = "!"c Then sb.Append("^") : i += 1
                        While i < s.Length AndAlso s(i) <> "]"c
                            If s(i) = "^"c Then
                                Dim code = SpecialCode(s, i)
                                sb.Append(If(code.StartsWith("[") OrElse code.EndsWith("+"), code.Trim("["c, "]"c, "+"c), code))
                            ElseIf s(i) = "\"c AndAlso i + 1 < s.Length Then
                                i += 1 : sb.Append("\" & s(i))
                            ElseIf s(i) = "-"c Then
                                sb.Append("-")
                            Else
                                sb.Append(Regex.Escape(s(i).ToString()).Replace("]", "\]"))
                            End If
                            i += 1
                        End While
                        sb.Append("]")
                    Case "^"c : sb.Append(SpecialCode(s, i))
                    Case Else : sb.Append(Regex.Escape(c.ToString()).Replace(vbCr, "\r"))
                End Select
                i += 1
            End While
            Return sb.ToString()
        End Function

        Friend Function Pattern() As Regex
            Dim p = If(MatchWildcards, WildcardPattern(Text), LiteralPattern(Text))
            If MatchWholeWord AndAlso Not MatchWildcards Then p = "(?<![\p{L}\p{N}_])" & p & "(?![\p{L}\p{N}_])"
            Dim options = RegexOptions.None
            If Not MatchCase AndAlso Not MatchWildcards Then options = options Or RegexOptions.IgnoreCase
            Return New Regex(p, options)
        End Function

        ''' <summary>The replacement text for a match: \n (wildcards), ^&amp;, ^c and the special codes.</summary>
        Friend Function ReplacementFor(m As Match) As String
            Dim s = If(Replacement.Text, ""), sb As New StringBuilder
            Dim i = 0
            While i < s.Length
                Dim c = s(i)
                If c = "\"c AndAlso MatchWildcards AndAlso i + 1 < s.Length Then
                    i += 1
                    If Char.IsDigit(s(i)) Then sb.Append(m.Groups(AscW(s(i)) - 48).Value) Else sb.Append(s(i))
                ElseIf c = "^"c AndAlso i + 1 < s.Length Then
                    Dim n = s(i + 1)
                    If n = "&"c Then
                        sb.Append(m.Value) : i += 1
                    ElseIf n = "c"c Then
                        Dim clip = Owner.Application?.Clipboard
                        sb.Append(If(clip Is Nothing, "", clip.Text)) : i += 1
                    Else
                        Dim code = SpecialCode(s, i)
                        sb.Append(Regex.Unescape(code))
                    End If
                Else
                    sb.Append(c)
                End If
                i += 1
            End While
            Return sb.ToString()
        End Function

        ' ---- format conditions ----

        Private Function HasFormatConditions() As Boolean
            Return Format AndAlso (Font.Own.Count > 0 OrElse ParagraphFormat.Own.Count > 0 OrElse Highlight <> WdConstants.wdUndefined OrElse Style IsNot Nothing)
        End Function

        Private Function CharOk(story As Story, i As Integer) As Boolean
            ' ^m finds a page break and ^b a section break, both chr 12 (with wildcards ^m finds both)
            If story.Text(i) = ChrW(12) Then
                If If(TypeOf story.Chars(i).Tag Is Section, Not MatchWildcards AndAlso Text.Contains("^m"), Text.Contains("^b")) Then Return False
            End If
            If Not Format Then Return True
            Dim c = story.Chars(i), v As Object = Nothing
            For Each kv In Font.Own
                Dim have = If(c.Font.TryGetValue(kv.Key, v), v, Font.DefaultOf(kv.Key))
                If Not ValuesMatch(have, kv.Value) Then Return False
            Next
            If Highlight <> WdConstants.wdUndefined Then
                Dim h = CInt(If(c.Font.TryGetValue("HighlightColorIndex", v), v, 0))
                If (h <> 0) <> (Highlight <> 0) Then Return False
            End If
            If ParagraphFormat.Own.Count > 0 OrElse Style IsNot Nothing Then
                Dim mark = story.Chars(story.MarkAt(i))
                For Each kv In ParagraphFormat.Own
                    Dim have = If(mark.Para.TryGetValue(kv.Key, v), v, ParagraphFormat.DefaultOf(kv.Key))
                    If Not ValuesMatch(have, kv.Value) Then Return False
                Next
                If Style IsNot Nothing Then
                    Dim name = If(TypeOf Style Is Style, DirectCast(Style, Style).NameLocal, CStr(Style))
                    If CStr(If(mark.Para.TryGetValue("Style", v), v, "正文")) <> name Then Return False
                End If
            End If
            Return True
        End Function

        Private Shared Function ValuesMatch(have As Object, want As Object) As Boolean
            If TypeOf want Is String OrElse TypeOf have Is String Then Return CStr(have) = CStr(want)
            Return Math.Abs(CDbl(have) - CDbl(want)) < 0.001
        End Function

        ''' <summary>Matches in [a, b) in order, each as (start, end, match or Nothing for a format-only find).</summary>
        Private Iterator Function Matches(story As Story, text As String, a As Integer, b As Integer) As IEnumerable(Of Tuple(Of Integer, Integer, Match))
            If Me.Text = "" Then
                If Not HasFormatConditions() Then Return
                Dim i = a
                While i < b
                    If CharOk(story, i) Then
                        Dim j = i
                        While j < b AndAlso CharOk(story, j) : j += 1 : End While
                        Yield Tuple.Create(i, j, CType(Nothing, Match))
                        i = j
                    Else
                        i += 1
                    End If
                End While
                Return
            End If
            Dim at = Shown(story, text)
            Dim re = Pattern(), pos = ShownIndex(at, a), lim = ShownIndex(at, b)
            While pos <= lim
                Dim m = re.Match(text, pos, lim - pos)
                If Not m.Success Then Return
                If m.Length = 0 Then
                    pos = m.Index + 1
                    Continue While
                End If
                If Enumerable.Range(m.Index, m.Length).All(Function(k) CharOk(story, If(at Is Nothing, k, at(k)))) Then
                    If at Is Nothing Then Yield Tuple.Create(m.Index, m.Index + m.Length, m) Else Yield Tuple.Create(at(m.Index), at(m.Index + m.Length - 1) + 1, m)
                    pos = m.Index + m.Length
                Else
                    pos = m.Index + 1
                End If
            End While
        End Function

        ''' <summary>While the document's field codes are hidden (Word's default), Find sees the text as Word shows it: text becomes
        ''' the story's text less the codes of its fields (their marks stay, so ^d finds a field), and the result gives each
        ''' character shown its position in the story; Nothing where the text is searched as it stands.</summary>
        Private Shared Function Shown(story As Story, ByRef text As String) As List(Of Integer)
            If text.IndexOf(ChrW(19)) < 0 OrElse (story.Document IsNot Nothing AndAlso story.Document.ActiveWindow.View.ShowFieldCodes) Then Return Nothing
            Dim at As New List(Of Integer), sb As New StringBuilder, fields As New Stack(Of Boolean), codes = 0
            For i = 0 To text.Length - 1
                Select Case text(i)
                    Case ChrW(19) : fields.Push(True) : codes += 1
                    Case ChrW(20) : If fields.Count > 0 AndAlso fields.Pop() Then codes -= 1
                        fields.Push(False)
                    Case ChrW(21) : If fields.Count > 0 AndAlso fields.Pop() Then codes -= 1
                End Select
                ' a field's own marks are shown where no outer field's code holds them
                If codes = 0 OrElse (text(i) = ChrW(19) AndAlso codes = 1) Then at.Add(i) : sb.Append(text(i))
            Next
            text = sb.ToString()
            Return at
        End Function

        ''' <summary>The index in the shown text of the first character shown at or after the story position.</summary>
        Private Shared Function ShownIndex(at As List(Of Integer), position As Integer) As Integer
            If at Is Nothing Then Return position
            Dim k = at.BinarySearch(position)
            Return If(k < 0, Not k, k)
        End Function

        ''' <summary>The spans searched, in order: the owner range, or from a collapsed owner to the story's end (start when backward),
        ''' then the rest of the story with wdFindContinue; a search after a find goes on from the found text.</summary>
        Private Function Windows(Optional ByRef continuing As Boolean = False) As List(Of Tuple(Of Integer, Integer))
            Dim story = Owner.mStory, len = story.Length, s = Owner.mStart, e = Owner.mEnd
            Dim result As New List(Of Tuple(Of Integer, Integer))
            continuing = scope IsNot Nothing AndAlso scope.mStory Is story AndAlso
                ((s = lastStart AndAlso e = lastEnd) OrElse (s = e AndAlso s >= lastStart AndAlso s <= scope.mEnd))
            If continuing Then
                If Forward Then result.Add(Tuple.Create(e, Math.Max(e, scope.mEnd))) Else result.Add(Tuple.Create(scope.mStart, s))
                Return result
            End If
            If s = e OrElse (TypeOf Owner Is Selection AndAlso Wrap = WdFindWrap.wdFindContinue) Then
                If Forward Then
                    result.Add(Tuple.Create(s, len))
                    If Wrap = WdFindWrap.wdFindContinue Then result.Add(Tuple.Create(0, s))
                Else
                    result.Add(Tuple.Create(0, s))
                    If Wrap = WdFindWrap.wdFindContinue Then result.Add(Tuple.Create(s, len))
                End If
            Else
                result.Add(Tuple.Create(s, e))
            End If
            Return result
        End Function

        Private Function FindNext(replaceOne As Boolean) As Boolean
            Dim story = Owner.mStory
            Dim continuing As Boolean
            Dim wins = Windows(continuing)
            If Not continuing Then
                scope = New Range(story, wins.Min(Function(w) w.Item1), wins.Max(Function(w) w.Item2))
            End If
            Dim text = story.Text.ToString()
            ' As the Replace button of Word's dialog: a ReplaceOne whose owner is still the last hit, and still matches, replaces that hit.
            If replaceOne AndAlso continuing AndAlso Owner.mStart = lastStart AndAlso Owner.mEnd = lastEnd AndAlso
               Matches(story, text, lastStart, lastEnd).Any(Function(h) h.Item1 = lastStart AndAlso h.Item2 = lastEnd) Then wins.Insert(0, Tuple.Create(lastStart, lastEnd))
            For Each w In wins
                Dim ms = Matches(story, text, w.Item1, w.Item2).ToList()
                If ms.Count = 0 Then Continue For
                Dim hit = If(Forward, ms.First(), ms.Last())
                Owner.SetRange(hit.Item1, hit.Item2)
                If replaceOne Then ReplaceAt(story, hit)
                lastStart = Owner.mStart : lastEnd = Owner.mEnd
                Return True
            Next
            scope = Nothing : lastStart = -1
            Return False
        End Function

        Private Function ReplaceAll() As Boolean
            Dim story = Owner.mStory, text = story.Text.ToString()
            Dim all As New List(Of Tuple(Of Integer, Integer, Match))
            For Each w In Windows()
                all.AddRange(Matches(story, text, w.Item1, w.Item2))
            Next
            For Each hit In all.OrderByDescending(Function(h) h.Item1)
                ReplaceAt(story, hit)
            Next
            scope = Nothing : lastStart = -1
            Return all.Count > 0
        End Function

        ''' <summary>Replaces one match (keeping the text when the replacement is empty and only formats) and applies the
        ''' replacement formatting; the owner range, when it was the match, spans the result.</summary>
        Private Sub ReplaceAt(story As Story, hit As Tuple(Of Integer, Integer, Match))
            Dim r As New Range(story, hit.Item1, hit.Item2)
            Dim formats = Replacement.Font.Own.Count > 0 OrElse Replacement.ParagraphFormat.Own.Count > 0 OrElse
                          Replacement.Highlight <> WdConstants.wdUndefined OrElse Replacement.Style IsNot Nothing
            If Not (Replacement.Text = "" AndAlso formats AndAlso Format) Then
                Dim newText = If(hit.Item3 Is Nothing, Replacement.Text, ReplacementFor(hit.Item3))
                Dim wasOwner = Owner.mStart = hit.Item1 AndAlso Owner.mEnd = hit.Item2
                r.Replace(newText)
                If wasOwner Then Owner.SetRange(r.mStart, r.mEnd)
            End If
            If Format Then
                r.Font.CopyFrom(Replacement.Font)
                r.ParagraphFormat.CopyFrom(Replacement.ParagraphFormat)
                If Replacement.Highlight <> WdConstants.wdUndefined Then
                    r.HighlightColorIndex = If(Replacement.Highlight = 0, WdColorIndex.wdNoHighlight, Owner.Application.Options.DefaultHighlightColorIndex)
                End If
                If Replacement.Style IsNot Nothing Then r.Style = Replacement.Style
            End If
        End Sub
    End Class

    Partial Public Class Replacement
        Public Property Text As String = ""
        Public Property Highlight As Integer = WdConstants.wdUndefined
        Public Property Style As Object
        Public Property Font As New Font
        Public Property ParagraphFormat As New ParagraphFormat

        Public Sub ClearFormatting()
            Font = New Font : ParagraphFormat = New ParagraphFormat
            Highlight = WdConstants.wdUndefined : Style = Nothing
        End Sub
    End Class

End Namespace
