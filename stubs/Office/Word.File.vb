' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word): the document file format and the dump (stubs/README.md,
' "Office"). A document file is UTF-8 text, one paragraph per line, with a few line forms for tables and their borders,
' breaks, headers, footers and list numbers, and {{...}} tokens for pictures, fields, line breaks, equations and text
' boxes. The dump lists the text with its formatting.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Word

    Friend Module DocumentFile
        Private ReadOnly Token As New Regex("\{\{(pic|field|br|omath|textbox)( [^}]*)?\}\}")
        Private ReadOnly ListLine As New Regex("^<list (.+?) (\d+)>(.*)$")
        Private ReadOnly BordersLine As New Regex("^<borders (\w+) (\w+)>$")

        ''' <summary>Reads a file into an empty document.</summary>
        Friend Sub Load(d As Document, path As String)
            Dim s = d.Main
            Dim pending As New Section With {.Document = d}
            Dim rows As New List(Of List(Of String))
            Dim any = False
            For Each line In File.ReadAllLines(path, Encoding.UTF8)
                If line.Length > 1 AndAlso line.StartsWith("|") AndAlso line.EndsWith("|") Then
                    rows.Add(line.Substring(1, line.Length - 2).Split("|"c).ToList())
                    Continue For
                End If
                If rows.Count > 0 Then
                    Dim t = Table.Build(s, s.Length - 1, rows) : rows = New List(Of List(Of String))
                    Dim b = BordersLine.Match(line)
                    If b.Success Then t.Borders.OutsideLineStyle = LineStyle(b.Groups(1).Value) : t.Borders.InsideLineStyle = LineStyle(b.Groups(2).Value) : Continue For
                End If
                any = True
                Dim list = ListLine.Match(line)
                If line = "<page>" Then
                    s.Insert(s.Length - 1, ChrW(12) & vbCr)
                ElseIf line = "<section>" Then
                    s.Insert(s.Length - 1, ChrW(12))
                    s.Chars(s.Length - 2).Tag = pending
                    pending = New Section With {.Document = d}
                ElseIf line.StartsWith("<header>") OrElse line.StartsWith("<footer>") Then
                    Dim hf = If(line.StartsWith("<header>"), pending.Headers, pending.Footers)(WdHeaderFooterIndex.wdHeaderFooterPrimary)
                    hf.LinkToPrevious = False
                    hf.Range.Text = line.Substring(8)
                ElseIf list.Success Then
                    Dim at = s.Length - 1
                    AppendParagraph(s, list.Groups(3).Value)
                    Dim f = New Range(s, at, at).ListFormat
                    f.ListString = list.Groups(1).Value : f.ListLevelNumber = CInt(list.Groups(2).Value)
                Else
                    AppendParagraph(s, line)
                End If
            Next
            If rows.Count > 0 Then Table.Build(s, s.Length - 1, rows)
            If any AndAlso rows.Count = 0 AndAlso s.Length > 1 AndAlso s.Text(s.Length - 2) = ChrW(13) Then s.Remove(s.Length - 1, s.Length)
            For Each kv In pending.Stories : d.LastSection.Stories(kv.Key) = kv.Value : Next
            For Each kv In pending.Linked : d.LastSection.Linked(kv.Key) = kv.Value : Next
        End Sub

        Private Function LineStyle(name As String) As WdLineStyle
            Return [Enum].Parse(GetType(WdLineStyle), "wdLineStyle" & name, True)
        End Function

        Private Function Number(parts As String(), i As Integer, fallback As Single) As Single
            Return If(parts.Length > i, Single.Parse(parts(i), Globalization.CultureInfo.InvariantCulture), fallback)
        End Function

        Private Sub AppendParagraph(s As Story, line As String)
            Dim pos = 0, boxes As New List(Of Tuple(Of Integer, String))
            For Each m As Match In Token.Matches(line)
                s.Insert(s.Length - 1, line.Substring(pos, m.Index - pos))
                Dim arg = m.Groups(2).Value.Trim()
                Select Case m.Groups(1).Value
                    Case "br" : s.Insert(s.Length - 1, ChrW(11))
                    Case "pic"
                        Dim size = arg.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                        Dim shape As New InlineShape With {.Story = s, .Width = Number(size, 0, 100), .Height = Number(size, 1, 100)}
                        If size.Length > 2 Then shape.PictureFormat.Brightness = Number(size, 2, 0.5F) : shape.PictureFormat.Contrast = Number(size, 3, 0.5F)
                        s.Insert(s.Length - 1, ChrW(1))
                        s.Chars(s.Length - 2).Tag = shape
                    Case "field"
                        Dim parts = arg.Split({"|"c}, 2)
                        Dim at = s.Length - 1
                        Field.Build(s, at, at, parts(0), If(parts.Length > 1, parts(1), ""), Field.TypeOfCode(parts(0)))
                    Case "omath"
                        Dim at = s.Length - 1
                        s.Insert(at, arg)
                        s.Document.Anchor(s.Document.OMathList, New OMath, New Range(s, at, at + arg.Length))
                    Case "textbox" : boxes.Add(Tuple.Create(s.Length - 1, arg))
                End Select
                pos = m.Index + m.Length
            Next
            s.Insert(s.Length - 1, line.Substring(pos) & vbCr)
            ' Anchored once the paragraph is in, so that the text added after them does not move them.
            For Each b In boxes
                Dim parts = b.Item2.Split({"|"c}, 2), size = parts(0).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                Dim box = s.Document.Shapes.AddTextbox(1, 0, 0, Number(size, 0, 100), Number(size, 1, 100), New Range(s, b.Item1, b.Item1))
                box.TextFrame.TextRange.Text = If(parts.Length > 1, parts(1), "").Replace("|", vbCr) & vbCr
            Next
        End Sub

        ''' <summary>Writes the document back in the file format (other formatting goes to the dump only).</summary>
        Friend Sub Save(d As Document, path As String)
            Dim lines As New List(Of String)
            Dim s = d.Main
            Dim sections = d.SectionList()
            For Each sec In sections
                For Each pair In {("<header>", sec.Headers), ("<footer>", sec.Footers)}
                    Dim hf = pair.Item2(WdHeaderFooterIndex.wdHeaderFooterPrimary)
                    If Not hf.LinkToPrevious AndAlso sec.Stories.ContainsKey(If(hf.IsHeader, "H1", "F1")) Then lines.Add(pair.Item1 & hf.Range.Text.TrimEnd(ChrW(13)))
                Next
                Dim row As New List(Of String), cellText As New StringBuilder, i = sec.mStart
                Dim line As New StringBuilder
                While i < sec.mEnd
                    Dim c = s.Text(i), info = s.Chars(i)
                    Dim eq = d.OMathList.FirstOrDefault(Function(o) o.mRange.mStory Is s AndAlso o.mRange.mStart = i AndAlso o.mRange.mEnd > i AndAlso Not o.mRange.Text.Contains(vbCr))
                    For Each b In d.ShapeList.Where(Function(x) info.Cell Is Nothing AndAlso x.Type = Core.MsoShapeType.msoTextBox AndAlso x.Anchor.mStory Is s AndAlso x.Anchor.mStart = i)
                        line.Append(String.Format(Globalization.CultureInfo.InvariantCulture, "{{{{textbox {0} {1}|{2}}}}}", b.Width, b.Height, b.TextFrame.TextRange.Text.TrimEnd(ChrW(13)).Replace(vbCr, "|")))
                    Next
                    If info.Cell IsNot Nothing Then
                        If c = ChrW(7) Then
                            If info.Cell.IsRowEnd Then
                                lines.Add("|" & String.Join("|", row) & "|") : row.Clear()
                                Dim b = info.Cell.Table.Borders
                                If (i + 1 = s.Length OrElse s.Chars(i + 1).Cell?.Table IsNot info.Cell.Table) AndAlso (b.OutsideLineStyle <> WdLineStyle.wdLineStyleNone OrElse b.InsideLineStyle <> WdLineStyle.wdLineStyleNone) Then
                                    lines.Add($"<borders {b.OutsideLineStyle.ToString().Substring(11)} {b.InsideLineStyle.ToString().Substring(11)}>")
                                End If
                            Else
                                row.Add(cellText.ToString().TrimEnd(ChrW(13))) : cellText.Clear()
                            End If
                        Else
                            If Not info.Cell.IsRowEnd Then cellText.Append(c)
                        End If
                    ElseIf TypeOf info.Tag Is Section Then
                        If line.Length > 0 Then lines.Add(line.ToString()) : line.Clear()
                        lines.Add("<section>")
                    ElseIf c = ChrW(13) Then
                        Dim list = CStr(info.Para.GetValueOrDefault("ListString", ""))
                        If list <> "" Then line.Insert(0, $"<list {list} {Math.Max(1, CInt(info.Para.GetValueOrDefault("ListLevel", 1)))}>")
                        lines.Add(If(line.ToString() = ChrW(12), "<page>", line.ToString())) : line.Clear()
                    ElseIf c = ChrW(11) Then
                        line.Append("{{br}}")
                    ElseIf TypeOf info.Tag Is InlineShape Then
                        Dim p = DirectCast(info.Tag, InlineShape), f = p.PictureFormat
                        line.Append(String.Format(Globalization.CultureInfo.InvariantCulture, "{{{{pic {0} {1}" & If(f.Brightness <> 0.5F OrElse f.Contrast <> 0.5F, " {2} {3}", "") & "}}}}", p.Width, p.Height, f.Brightness, f.Contrast))
                    ElseIf c = ChrW(19) Then
                        Dim f = d.FieldsIn(s).First(Function(x) x.mStart = i)
                        line.Append("{{field " & f.Code.Text & "|" & f.Result.Text & "}}")
                        i = f.mEnd - 1
                    ElseIf eq IsNot Nothing Then
                        line.Append("{{omath " & eq.mRange.Text & "}}")
                        i = eq.mRange.mEnd - 1
                    Else
                        line.Append(c)
                    End If
                    i += 1
                End While
                If line.Length > 0 Then lines.Add(line.ToString())
            Next
            File.WriteAllLines(path, lines, New UTF8Encoding(False))
        End Sub

        ''' <summary>Shows control characters: \r \a \f \v \t, and other codes below 32 as \xNN.</summary>
        Friend Function Visible(t As String) As String
            Dim sb As New StringBuilder
            For Each c In t
                Select Case c
                    Case ChrW(13) : sb.Append("\r")
                    Case ChrW(7) : sb.Append("\a")
                    Case ChrW(12) : sb.Append("\f")
                    Case ChrW(11) : sb.Append("\v")
                    Case ChrW(9) : sb.Append("\t")
                    Case "\"c : sb.Append("\\")
                    Case Else
                        If AscW(c) < 32 Then sb.Append("\x" & AscW(c).ToString("X2")) Else sb.Append(c)
                End Select
            Next
            Return sb.ToString()
        End Function

        Private Function Values(d As Dictionary(Of String, Object)) As String
            If d Is Nothing OrElse d.Count = 0 Then Return ""
            Return "{" & String.Join(", ", d.OrderBy(Function(kv) kv.Key, StringComparer.Ordinal).Select(
                Function(kv) kv.Key & "=" & Convert.ToString(kv.Value, Globalization.CultureInfo.InvariantCulture))) & "}"
        End Function

        Friend Function DumpPath(d As Document) As String
            Return If(d.FullName <> "", d.FullName, Path.Combine(Environment.CurrentDirectory, d.Name)) & ".dump.txt"
        End Function

        ''' <summary>Writes the dump: sections and their page setup, headers and footers, each paragraph with its style,
        ''' paragraph values and text, runs of character values, then tables, pictures, shapes, fields and marks.</summary>
        Friend Sub Dump(d As Document)
            Dim w As New StringBuilder
            w.AppendLine("document " & d.Name)
            For Each sec In d.SectionList()
                w.AppendLine($"section {sec.Index} [{sec.mStart}-{sec.mEnd}] page setup {Values(sec.Setup)}")
                For Each kv In sec.Stories.OrderBy(Function(x) x.Key)
                    w.AppendLine($"  {If(kv.Key(0) = "H"c, "header", "footer")} {kv.Key.Substring(1)}: ""{Visible(kv.Value.Text.ToString())}""")
                Next
            Next
            DumpStory(w, d.Main)
            Dim n = 0
            For Each t In d.TablesIn(d.Main)
                n += 1
                Dim rows = t.RowList()
                w.AppendLine($"table {n} [{t.Range.mStart}-{t.Range.mEnd}] {rows.Count} rows {Values(t.Own)}")
                For Each r In rows
                    w.AppendLine($"  row {r.Index} {Values(r.RowEnd.Own)}: " & String.Join(" | ", r.CellList.Select(Function(c) """" & Visible(c.Text) & """" & Values(c.Own))))
                Next
            Next
            For i = 0 To d.Main.Length - 1
                Dim p = TryCast(d.Main.Chars(i).Tag, InlineShape)
                If p IsNot Nothing Then w.AppendLine($"inline shape at {i} {p.Type} {Values(p.Own)}")
            Next
            For Each s In d.ShapeList
                w.AppendLine($"shape ""{s.Name}"" {s.Type} at {s.Anchor?.mStart} left={s.Left} top={s.Top} width={s.Width} height={s.Height} {Values(s.Own)}")
            Next
            For Each f In d.FieldsIn(d.Main)
                w.AppendLine($"field [{f.mStart}-{f.mEnd}] {f.Type} code ""{Visible(f.Code.Text)}"" result ""{Visible(f.Result.Text)}""")
            Next
            For Each b In d.BookmarkList : w.AppendLine($"bookmark {b.Name} [{b.Range.mStart}-{b.Range.mEnd}]") : Next
            For Each c In d.CommentList : w.AppendLine($"comment [{c.Scope.mStart}-{c.Scope.mEnd}] ""{Visible(c.Range.Text)}""") : Next
            For Each r In d.RevisionList : w.AppendLine($"revision {r.Type} [{r.Range.mStart}-{r.Range.mEnd}]") : Next
            For Each h In d.HyperlinkList : w.AppendLine($"hyperlink [{h.Range.mStart}-{h.Range.mEnd}] {h.Address}") : Next
            For Each f In d.FootnoteList : w.AppendLine($"footnote at {f.Reference.mStart} ""{Visible(f.Range.Text)}""") : Next
            For Each f In d.EndnoteList : w.AppendLine($"endnote at {f.Reference.mStart} ""{Visible(f.Range.Text)}""") : Next
            DumpToolState(d, w)
            File.WriteAllText(DumpPath(d), w.ToString(), New UTF8Encoding(False))
        End Sub

        Private Sub DumpStory(w As StringBuilder, s As Story)
            Dim n = 0
            For Each span In s.ParagraphSpans(0, s.Length)
                n += 1
                Dim mark = s.Chars(s.MarkAt(span.Item1)).Para
                Dim style = CStr(mark.GetValueOrDefault("Style", "正文"))
                Dim others = mark.Where(Function(kv) kv.Key <> "Style").ToDictionary(Function(kv) kv.Key, Function(kv) kv.Value)
                w.AppendLine($"paragraph {n} [{span.Item1}-{span.Item2}] style={style} {Values(others)} ""{Visible(s.Text.ToString(span.Item1, span.Item2 - span.Item1))}""")
                Dim i = span.Item1
                While i < span.Item2
                    Dim j = i + 1
                    While j < span.Item2 AndAlso s.Chars(j).Font Is s.Chars(i).Font : j += 1 : End While
                    If s.Chars(i).Font.Count > 0 Then w.AppendLine($"  chars [{i}-{j}] {Values(s.Chars(i).Font)}")
                    i = j
                End While
            Next
        End Sub
    End Module

End Namespace
