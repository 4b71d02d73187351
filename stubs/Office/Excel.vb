' Stand-in for Microsoft Excel (Microsoft.Office.Interop.Excel): workbooks of sheets of cells. A sheet keeps each cell's
' value and formatting, row heights, column widths, merged areas, page breaks and shapes; a Range is a rectangle (or a
' union of rectangles) on one sheet. Workbooks are read from and written to tab-separated text files; the application
' opens the files named in OFFICE_STANDIN_EXCEL_FILES and dumps open workbooks when it quits or the process ends.
' Application.InputBox is answered by the setting OFFICE_STANDIN_EXCEL_INPUTBOX (empty: Cancel).
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Excel

    <ComVisible(True), ProgId("Excel.Application")>
    Partial Public Class Application
        Friend ReadOnly WorkbookList As New List(Of Workbook)
        Friend mActive As Workbook
        Private Shared ReadOnly Running As New List(Of Application)

        Public Sub New()
            SyncLock Running
                If Running.Count = 0 Then AddHandler AppDomain.CurrentDomain.ProcessExit, AddressOf WriteAllOnExit
                Running.Add(Me)
            End SyncLock
            Dim files = Environment.GetEnvironmentVariable("OFFICE_STANDIN_EXCEL_FILES")
            If Not String.IsNullOrEmpty(files) Then
                For Each f In files.Split({Path.PathSeparator}, StringSplitOptions.RemoveEmptyEntries)
                    Workbooks.Open(f)
                Next
            End If
        End Sub

        Private Shared Sub WriteAllOnExit(sender As Object, e As EventArgs)
            For Each app In Running.ToArray()
                For Each wb In app.WorkbookList.ToArray()
                    Try
                        wb.Dump()
                    Catch ex As Exception
                    End Try
                Next
            Next
        End Sub

        Public Property Visible As Boolean = True
        Public Property ScreenUpdating As Boolean = True
        Public Property DisplayAlerts As Boolean = True
        Public Property EnableEvents As Boolean = True
        Public Property Calculation As Integer
        Public ReadOnly Property Version As String = "16.0"

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return New Workbooks(Me)
            End Get
        End Property

        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                If mActive Is Nothing OrElse Not WorkbookList.Contains(mActive) Then mActive = WorkbookList.LastOrDefault()
                Return mActive
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return ActiveWorkbook?.ActiveSheet
            End Get
        End Property

        ''' <summary>The selected cells of the active sheet.</summary>
        Public ReadOnly Property Selection As Object
            Get
                Return ActiveSheet?.SelectionRange
            End Get
        End Property

        Public ReadOnly Property ActiveCell As Range
            Get
                Dim s = ActiveSheet?.SelectionRange
                Return s?.Cells(1, 1)
            End Get
        End Property

        Public ReadOnly Property WorksheetFunction As New WorksheetFunction

        ''' <summary>The areas of all the ranges; as in Excel, areas that together make one rectangle become one area.</summary>
        Public Function Union(Arg1 As Range, Arg2 As Range, ParamArray more() As Object) As Range
            Dim areas = Arg1.AreaList.Concat(Arg2.AreaList).Concat(more.OfType(Of Range)().SelectMany(Function(r) r.AreaList)).ToList()
            Dim joined = True
            While joined
                joined = False
                For i = 0 To areas.Count - 1
                    For j = 0 To areas.Count - 1
                        Dim a = areas(i), b = areas(j)
                        If i = j Then Continue For
                        Dim sameRows = a.Row1 = b.Row1 AndAlso a.Row2 = b.Row2 AndAlso b.Col1 <= a.Col2 + 1 AndAlso a.Col1 <= b.Col2 + 1
                        Dim sameCols = a.Col1 = b.Col1 AndAlso a.Col2 = b.Col2 AndAlso b.Row1 <= a.Row2 + 1 AndAlso a.Row1 <= b.Row2 + 1
                        Dim inside = a.Intersect(b)?.ToString() = b.ToString()
                        If sameRows OrElse sameCols OrElse inside Then
                            areas(i) = New Area(Math.Min(a.Row1, b.Row1), Math.Min(a.Col1, b.Col1), Math.Max(a.Row2, b.Row2), Math.Max(a.Col2, b.Col2))
                            areas.RemoveAt(j) : joined = True : Exit For
                        End If
                    Next
                    If joined Then Exit For
                Next
            End While
            Return New Range(Arg1.Sheet, areas)
        End Function

        Public Function Intersect(Arg1 As Range, Arg2 As Range, ParamArray more() As Object) As Range
            Dim result = Arg1.AreaList
            For Each other In {Arg2}.Concat(more.OfType(Of Range)())
                result = result.SelectMany(Function(a) other.AreaList.Select(Function(b) a.Intersect(b))).Where(Function(a) a IsNot Nothing).ToList()
            Next
            Return If(result.Count = 0, Nothing, New Range(Arg1.Sheet, result))
        End Function

        ''' <summary>Excel's input box, answered by OFFICE_STANDIN_EXCEL_INPUTBOX: Type 8 gives the range of that
        ''' address ("A1:C3" on the active sheet or "Sheet2!A1:C3"), other types the text; an empty setting is Cancel (False).</summary>
        Public Function InputBox(Prompt As String, Optional Title As Object = Nothing, Optional [Default] As Object = Nothing, Optional Left As Object = Nothing,
                                 Optional Top As Object = Nothing, Optional HelpFile As Object = Nothing, Optional HelpContextID As Object = Nothing, Optional [Type] As Object = Nothing) As Object
            Dim answer = Environment.GetEnvironmentVariable("OFFICE_STANDIN_EXCEL_INPUTBOX")
            If String.IsNullOrEmpty(answer) Then Return False
            If [Type] Is Nothing OrElse CInt([Type]) <> 8 Then Return answer
            Dim sheet = ActiveSheet, bang = answer.LastIndexOf("!"c)
            If bang >= 0 Then
                sheet = ActiveWorkbook.SheetList.First(Function(x) x.Name = answer.Substring(0, bang).Trim("'"c))
                answer = answer.Substring(bang + 1)
            End If
            Return Range.Parse(sheet, answer)
        End Function

        ''' <summary>The range that the last Copy put on the clipboard.</summary>
        Friend CopiedRange As Range
        ''' <summary>Whether the Drawing bar's Select Objects tool (control 182) is on: clicks pick shapes, not cells.</summary>
        Friend SelectObjects As Boolean
        Private mCommandBars As Core.CommandBars

        Public ReadOnly Property CommandBars As Core.CommandBars
            Get
                If mCommandBars Is Nothing Then mCommandBars = New Core.CommandBars(Me)
                Return mCommandBars
            End Get
        End Property

        Public Sub Quit()
            For Each wb In WorkbookList.ToArray() : wb.Close(False) : Next
            SyncLock Running
                Running.Remove(Me)
            End SyncLock
        End Sub
    End Class

    Partial Public Class WorksheetFunction
        Private Shared Function Numbers(args As Object()) As IEnumerable(Of Double)
            Return args.SelectMany(Function(a) If(TypeOf a Is Range, DirectCast(a, Range).CellValues(), {a})).
                Where(Function(v) v IsNot Nothing AndAlso IsNumeric(v)).Select(Function(v) CDbl(v))
        End Function

        Public Function Sum(ParamArray args() As Object) As Double
            Return Numbers(args).Sum()
        End Function
        Public Function Max(ParamArray args() As Object) As Double
            Return Numbers(args).DefaultIfEmpty(0).Max()
        End Function
        Public Function Min(ParamArray args() As Object) As Double
            Return Numbers(args).DefaultIfEmpty(0).Min()
        End Function
        Public Function CountA(ParamArray args() As Object) As Double
            Return args.SelectMany(Function(a) If(TypeOf a Is Range, DirectCast(a, Range).CellValues(), {a})).Count(Function(v) v IsNot Nothing AndAlso CStr(v) <> "")
        End Function
    End Class

    Partial Public Class Workbooks
        Implements IEnumerable
        Private ReadOnly App As Application

        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return App.WorkbookList.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Workbook
            Get
                If TypeOf Index Is String Then Return App.WorkbookList.First(Function(w) w.Name = CStr(Index))
                Return App.WorkbookList(CInt(Index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return App.WorkbookList.ToList().GetEnumerator()
        End Function

        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Dim wb As New Workbook(App) With {.Name = "工作簿" & (App.WorkbookList.Count + 1)}
            wb.SheetList.Add(New Worksheet(wb, "Sheet1"))
            App.WorkbookList.Add(wb) : App.mActive = wb
            Return wb
        End Function

        Public Function Open(Filename As String, ParamArray more() As Object) As Workbook
            Dim full = Path.GetFullPath(Filename)
            Dim wb As New Workbook(App)
            wb.SetPath(full)
            wb.Load(full)
            App.WorkbookList.Add(wb) : App.mActive = wb
            Return wb
        End Function
    End Class

    Partial Public Class Workbook
        Friend ReadOnly App As Application
        Friend ReadOnly SheetList As New List(Of Worksheet)
        Friend mActiveSheet As Worksheet
        Public Property Name As String = ""
        Public Property FullName As String = ""
        Public Property Path As String = ""
        Public Property Saved As Boolean = True

        Friend Sub New(app As Application)
            Me.App = app
        End Sub

        Friend Sub SetPath(full As String)
            FullName = full : Name = IO.Path.GetFileName(full) : Path = IO.Path.GetDirectoryName(full)
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return App
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property

        Public ReadOnly Property Sheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                If mActiveSheet Is Nothing OrElse Not SheetList.Contains(mActiveSheet) Then mActiveSheet = SheetList.FirstOrDefault()
                Return mActiveSheet
            End Get
        End Property

        Public Sub Activate()
            App.mActive = Me
        End Sub

        ''' <summary>A file: "&lt;sheet Name&gt;" lines start sheets; "&lt;row N height=H&gt;", "&lt;column N width=W&gt;",
        ''' "&lt;merge A1:B2&gt;", "&lt;pagebreak row N&gt;", "&lt;pagebreak column N&gt;", "&lt;format A1 key=value&gt;", the shape
        ''' lines and "&lt;select A1:B2,D4&gt;" (which also makes its sheet the active one) describe the sheet; other lines are
        ''' rows, cells split at tabs.</summary>
        Friend Sub Load(full As String)
            Dim sheet As Worksheet = Nothing, row = 0
            For Each line In File.ReadAllLines(full, Encoding.UTF8)
                If line.StartsWith("<sheet ") AndAlso line.EndsWith(">") Then
                    sheet = New Worksheet(Me, line.Substring(7, line.Length - 8)) : SheetList.Add(sheet) : row = 0
                    Continue For
                End If
                If sheet Is Nothing Then sheet = New Worksheet(Me, "Sheet1") : SheetList.Add(sheet)
                If sheet.Describe(line) Then Continue For
                row += 1
                Dim cells = line.Split(ChrW(9))
                For c = 0 To cells.Length - 1
                    If cells(c) <> "" Then sheet.Data(row, c + 1).Value = Worksheet.Parse(cells(c))
                Next
            Next
            If SheetList.Count = 0 Then SheetList.Add(New Worksheet(Me, "Sheet1"))
        End Sub

        Public Sub Save()
            If FullName <> "" Then
                Dim lines As New List(Of String)
                For Each s In SheetList
                    lines.Add("<sheet " & s.Name & ">")
                    Dim used = s.UsedArea()
                    If used IsNot Nothing Then
                        For r = 1 To used.Row2
                            lines.Add(String.Join(vbTab, Enumerable.Range(1, used.Col2).Select(Function(c) s.TextOf(r, c))))
                        Next
                    End If
                    lines.AddRange(s.Description())
                Next
                File.WriteAllLines(FullName, lines, New UTF8Encoding(False))
            End If
            Dump()
            Saved = True
        End Sub

        Public Sub SaveAs(Filename As Object, ParamArray more() As Object)
            SetPath(IO.Path.GetFullPath(CStr(Filename)))
            Save()
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing, Optional Filename As Object = Nothing, Optional RouteWorkbook As Object = Nothing)
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save() Else Dump()
            App.WorkbookList.Remove(Me)
        End Sub

        ''' <summary>Writes "&lt;file&gt;.dump.txt": per sheet its cells with values and formats, heights, widths, merges, breaks and shapes.</summary>
        Friend Sub Dump()
            Dim w As New StringBuilder
            w.AppendLine("workbook " & Name)
            For Each s In SheetList
                w.AppendLine("sheet " & s.Name)
                For Each kv In s.Cells_.OrderBy(Function(x) x.Key.Item1).ThenBy(Function(x) x.Key.Item2)
                    Dim formats = String.Join(", ", kv.Value.Format.OrderBy(Function(f) f.Key, StringComparer.Ordinal).Select(Function(f) f.Key & "=" & Convert.ToString(f.Value, Globalization.CultureInfo.InvariantCulture)))
                    w.AppendLine($"  {Range.CellAddress(kv.Key.Item1, kv.Key.Item2)} ""{Convert.ToString(kv.Value.Value, Globalization.CultureInfo.InvariantCulture)}"" {{{formats}}}")
                Next
                For Each kv In s.RowHeights.OrderBy(Function(x) x.Key) : w.AppendLine($"  row {kv.Key} height={kv.Value}") : Next
                For Each kv In s.ColumnWidths.OrderBy(Function(x) x.Key) : w.AppendLine($"  column {kv.Key} width={kv.Value}") : Next
                For Each m In s.Merges : w.AppendLine($"  merged {m}") : Next
                For Each b In s.RowBreaks.OrderBy(Function(x) x) : w.AppendLine($"  page break before row {b}") : Next
                For Each b In s.ColBreaks.OrderBy(Function(x) x) : w.AppendLine($"  page break before column {b}") : Next
                w.AppendLine($"  selection {s.SelectionRange.Address}")
                For Each l In s.ShapeDescription() : w.AppendLine("  " & l) : Next
            Next
            Dim target = If(FullName <> "", FullName, IO.Path.Combine(Environment.CurrentDirectory, Name)) & ".dump.txt"
            File.WriteAllText(target, w.ToString(), New UTF8Encoding(False))
        End Sub
    End Class

    Partial Public Class Sheets
        Implements IEnumerable
        Private ReadOnly Book As Workbook

        Friend Sub New(book As Workbook)
            Me.Book = book
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Book.SheetList.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then Return Book.SheetList.First(Function(s) s.Name = CStr(Index))
                Return Book.SheetList(CInt(Index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Book.SheetList.ToList().GetEnumerator()
        End Function

        Public Function Add(Optional Before As Object = Nothing, Optional After As Object = Nothing, Optional Count As Object = Nothing, Optional Type As Object = Nothing) As Worksheet
            Dim s As New Worksheet(Book, "Sheet" & (Book.SheetList.Count + 1))
            Book.SheetList.Add(s) : Book.mActiveSheet = s
            Return s
        End Function
    End Class

    ''' <summary>A rectangle of cells, rows and columns from 1.</summary>
    Public NotInheritable Class Area
        Public ReadOnly Row1 As Integer, Col1 As Integer, Row2 As Integer, Col2 As Integer

        Public Sub New(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            Row1 = Math.Min(r1, r2) : Col1 = Math.Min(c1, c2) : Row2 = Math.Max(r1, r2) : Col2 = Math.Max(c1, c2)
        End Sub

        Public Function Contains(r As Integer, c As Integer) As Boolean
            Return r >= Row1 AndAlso r <= Row2 AndAlso c >= Col1 AndAlso c <= Col2
        End Function

        Public Function Intersect(b As Area) As Area
            Dim r1 = Math.Max(Row1, b.Row1), c1 = Math.Max(Col1, b.Col1), r2 = Math.Min(Row2, b.Row2), c2 = Math.Min(Col2, b.Col2)
            Return If(r1 <= r2 AndAlso c1 <= c2, New Area(r1, c1, r2, c2), Nothing)
        End Function

        Public Overrides Function ToString() As String
            Return Range.CellAddress(Row1, Col1) & ":" & Range.CellAddress(Row2, Col2)
        End Function

        ''' <summary>Excel's address: "$B$3", "$B$3:$D$7", whole rows "$2:$5", whole columns "$B:$D" (r, c: "$" or "").</summary>
        Friend Function Address(r As String, c As String) As String
            If Col1 = 1 AndAlso Col2 = 16384 Then Return r & Row1 & ":" & r & Row2
            If Row1 = 1 AndAlso Row2 = 1048576 Then Return c & Range.ColumnName(Col1) & ":" & c & Range.ColumnName(Col2)
            Dim one = Function(row As Integer, col As Integer) c & Range.ColumnName(col) & r & row
            Return If(Row1 = Row2 AndAlso Col1 = Col2, one(Row1, Col1), one(Row1, Col1) & ":" & one(Row2, Col2))
        End Function
    End Class

    Friend NotInheritable Class CellData
        Friend Value As Object
        Friend Formula As String
        Friend ReadOnly Format As New Dictionary(Of String, Object)
    End Class

    Partial Public Class Worksheet
        Friend ReadOnly Book As Workbook
        Friend ReadOnly Cells_ As New Dictionary(Of Tuple(Of Integer, Integer), CellData)
        Friend ReadOnly RowHeights As New Dictionary(Of Integer, Double)
        Friend ReadOnly ColumnWidths As New Dictionary(Of Integer, Double)
        Friend ReadOnly Merges As New List(Of Area)
        Friend ReadOnly RowBreaks As New List(Of Integer)
        Friend ReadOnly ColBreaks As New List(Of Integer)
        Friend ReadOnly ShapeList As New List(Of Shape)
        Friend SelectionRange As Range
        Public Property Name As String
        Public Const DefaultRowHeight As Double = 13.5, DefaultColumnWidth As Double = 8.38

        Friend Sub New(book As Workbook, name As String)
            Me.Book = book : Me.Name = name
            SelectionRange = New Range(Me, {New Area(1, 1, 1, 1)})
        End Sub

        ''' <summary>Reads a line of the workbook file that describes the sheet (see Workbook.Load); False for a row of cells.</summary>
        Friend Function Describe(line As String) As Boolean
            If DescribeShape(line) Then Return True
            Dim m = Regex.Match(line, "^<(row|column) (\w+) (?:height|width)=([0-9.]+)>$")
            Dim inv = Globalization.CultureInfo.InvariantCulture
            If m.Success Then
                Dim n = If(IsNumeric(m.Groups(2).Value), CInt(m.Groups(2).Value), Excel.Range.Parse(Me, m.Groups(2).Value & "1").Column)
                If m.Groups(1).Value = "row" Then RowHeights(n) = Double.Parse(m.Groups(3).Value, inv) Else ColumnWidths(n) = Double.Parse(m.Groups(3).Value, inv)
                Return True
            End If
            m = Regex.Match(line, "^<(merge|select|pagebreak row|pagebreak column|format) ([^ >]+)(.*)>$")
            If Not m.Success Then Return False
            Select Case m.Groups(1).Value
                Case "merge" : Merges.AddRange(Excel.Range.Parse(Me, m.Groups(2).Value).AreaList)
                Case "select" : SelectionRange = Excel.Range.Parse(Me, m.Groups(2).Value) : Book.mActiveSheet = Me
                Case "pagebreak row" : RowBreaks.Add(CInt(m.Groups(2).Value))
                Case "pagebreak column" : ColBreaks.Add(CInt(m.Groups(2).Value))
                Case "format"
                    For Each kv In Pairs(m.Groups(3).Value)
                        Dim i As Integer
                        Excel.Range.Parse(Me, m.Groups(2).Value).SetFormat(kv.Key, If(Integer.TryParse(kv.Value, i), i, Parse(kv.Value)))
                    Next
            End Select
            Return True
        End Function

        ''' <summary>The lines of the workbook file that describe the sheet: heights, widths, merges, page breaks, cell formats,
        ''' selection, shapes.</summary>
        Friend Function Description() As IEnumerable(Of String)
            Dim inv = Globalization.CultureInfo.InvariantCulture
            Return RowHeights.OrderBy(Function(x) x.Key).Select(Function(x) $"<row {x.Key} height={x.Value.ToString(inv)}>").
                Concat(ColumnWidths.OrderBy(Function(x) x.Key).Select(Function(x) $"<column {x.Key} width={x.Value.ToString(inv)}>")).
                Concat(Merges.Select(Function(a) $"<merge {a}>")).
                Concat(RowBreaks.OrderBy(Function(x) x).Select(Function(x) $"<pagebreak row {x}>")).
                Concat(ColBreaks.OrderBy(Function(x) x).Select(Function(x) $"<pagebreak column {x}>")).
                Concat(Cells_.Where(Function(kv) kv.Value.Format.Count > 0).OrderBy(Function(kv) kv.Key.Item1).ThenBy(Function(kv) kv.Key.Item2).
                    Select(Function(kv) $"<format {Excel.Range.CellAddress(kv.Key.Item1, kv.Key.Item2)}{String.Concat(kv.Value.Format.Select(Function(f) Pair(f.Key, Convert.ToString(f.Value, inv))))}>")).
                Concat({$"<select {SelectionRange.Address(False, False)}>"}).Concat(ShapeDescription())
        End Function

        ''' <summary>The key=value pairs of a line (a value with spaces in double quotes, which it cannot hold).</summary>
        Friend Shared Function Pairs(text As String) As Dictionary(Of String, String)
            Return Regex.Matches(text, "([\w.]+)=(?:""([^""]*)""|(\S+))").Cast(Of Match)().
                ToDictionary(Function(m) m.Groups(1).Value, Function(m) If(m.Groups(2).Success, m.Groups(2).Value, m.Groups(3).Value))
        End Function

        Friend Shared Function Pair(key As String, value As String) As String
            Return $" {key}=" & If(Regex.IsMatch(value, "^[^\s""]+$"), value, $"""{value}""")
        End Function

        Friend Shared Function Parse(text As String) As Object
            Dim d As Double
            If Double.TryParse(text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then Return d
            Return text
        End Function

        Friend Function Data(r As Integer, c As Integer) As CellData
            Dim key = Tuple.Create(r, c), cell As CellData = Nothing
            If Not Cells_.TryGetValue(key, cell) Then cell = New CellData : Cells_(key) = cell
            Return cell
        End Function

        Friend Function Peek(r As Integer, c As Integer) As CellData
            Dim cell As CellData = Nothing
            Cells_.TryGetValue(Tuple.Create(r, c), cell)
            Return cell
        End Function

        Friend Function TextOf(r As Integer, c As Integer) As String
            Dim cell = Peek(r, c)
            Return If(cell Is Nothing OrElse cell.Value Is Nothing, "", Convert.ToString(cell.Value, Globalization.CultureInfo.InvariantCulture))
        End Function

        Friend Function UsedArea() As Area
            Dim keys = Cells_.Where(Function(kv) kv.Value.Value IsNot Nothing OrElse kv.Value.Format.Count > 0).Select(Function(kv) kv.Key).ToList()
            If keys.Count = 0 Then Return Nothing
            Return New Area(1, 1, keys.Max(Function(k) k.Item1), keys.Max(Function(k) k.Item2))
        End Function

        Public ReadOnly Property Parent As Workbook
            Get
                Return Book
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return Book.SheetList.IndexOf(Me) + 1
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, {New Area(1, 1, 1048576, 16384)})
            End Get
        End Property

        ''' <summary>All rows, or row Index (a number) as a range.</summary>
        Public ReadOnly Property Rows(Optional Index As Object = Nothing) As Range
            Get
                Return Cells.Rows(Index)
            End Get
        End Property

        ''' <summary>All columns, or column Index (a number or letters such as "B") as a range.</summary>
        Public ReadOnly Property Columns(Optional Index As Object = Nothing) As Range
            Get
                Return Cells.Columns(Index)
            End Get
        End Property

        ''' <summary>Range("A1"), Range("A1:C3"), Range("A1,B2:C3"), or Range(cell1, cell2).</summary>
        Public ReadOnly Property Range(Cell1 As Object, Optional Cell2 As Object = Nothing) As Range
            Get
                Dim first = If(TypeOf Cell1 Is Range, DirectCast(Cell1, Range), Excel.Range.Parse(Me, CStr(Cell1)))
                If Cell2 Is Nothing Then Return first
                Dim last = If(TypeOf Cell2 Is Range, DirectCast(Cell2, Range), Excel.Range.Parse(Me, CStr(Cell2)))
                Dim a = first.AreaList(0), b = last.AreaList.Last()
                Return New Range(Me, {New Area(Math.Min(a.Row1, b.Row1), Math.Min(a.Col1, b.Col1), Math.Max(a.Row2, b.Row2), Math.Max(a.Col2, b.Col2))})
            End Get
        End Property

        Public ReadOnly Property UsedRange As Range
            Get
                Return New Range(Me, {If(UsedArea(), New Area(1, 1, 1, 1))})
            End Get
        End Property

        Public ReadOnly Property Shapes As Shapes
            Get
                Return New Shapes(Me)
            End Get
        End Property

        Public ReadOnly Property HPageBreaks As HPageBreaks
            Get
                Return New HPageBreaks(Me)
            End Get
        End Property

        Public ReadOnly Property VPageBreaks As VPageBreaks
            Get
                Return New VPageBreaks(Me)
            End Get
        End Property

        Public Sub Activate()
            Book.mActiveSheet = Me
            Book.Activate()
        End Sub

        Public Sub [Select](Optional Replace As Object = Nothing)
            Activate()
        End Sub
    End Class

    ''' <summary>Cells of one sheet: one or more rectangles (Areas).</summary>
    Partial Public Class Range
        Implements IEnumerable
        Friend ReadOnly Sheet As Worksheet
        Friend ReadOnly AreaList As List(Of Area)

        Friend Sub New(sheet As Worksheet, areas As IEnumerable(Of Area))
            Me.Sheet = sheet : AreaList = areas.ToList()
        End Sub

        Private ReadOnly Property First As Area
            Get
                Return AreaList(0)
            End Get
        End Property

        Friend Shared Function ColumnName(c As Integer) As String
            Dim s = ""
            While c > 0
                s = ChrW(65 + (c - 1) Mod 26) & s
                c = (c - 1) \ 26
            End While
            Return s
        End Function

        Friend Shared Function CellAddress(r As Integer, c As Integer) As String
            Return ColumnName(c) & r
        End Function

        Friend Shared Function Parse(sheet As Worksheet, text As String) As Range
            Dim areas As New List(Of Area)
            For Each part In text.Replace("$", "").Split(","c)
                Dim ends = part.Trim().Split(":"c).Select(Function(p) Regex.Match(p, "^([A-Za-z]*)(\d*)$")).ToList()
                Dim cell = Function(m As Match, isEnd As Boolean) As Tuple(Of Integer, Integer)
                               Dim col = 0
                               For Each ch In m.Groups(1).Value.ToUpperInvariant() : col = col * 26 + (AscW(ch) - 64) : Next
                               Dim row = If(m.Groups(2).Value = "", If(isEnd, 1048576, 1), CInt(m.Groups(2).Value))
                               If col = 0 Then col = If(isEnd, 16384, 1)
                               Return Tuple.Create(row, col)
                           End Function
                Dim a = cell(ends(0), False), b = cell(ends.Last(), ends.Count > 1)
                If ends.Count = 1 Then b = a
                areas.Add(New Area(a.Item1, a.Item2, b.Item1, b.Item2))
            Next
            Return New Range(sheet, areas)
        End Function

        Friend Iterator Function CellKeys() As IEnumerable(Of Tuple(Of Integer, Integer))
            For Each a In BoundedAreas()
                For r = a.Row1 To a.Row2
                    For c = a.Col1 To a.Col2
                        Yield Tuple.Create(r, c)
                    Next
                Next
            Next
        End Function

        ''' <summary>The areas, with whole rows and columns cut at the end of the used range.</summary>
        Friend Iterator Function BoundedAreas() As IEnumerable(Of Area)
            For Each a In AreaList
                Dim used = Sheet.UsedArea()
                Dim r2 = If(a.Row2 > 100000 AndAlso used IsNot Nothing, Math.Max(a.Row1, Math.Min(a.Row2, used.Row2)), a.Row2)
                Dim c2 = If(a.Col2 > 1000 AndAlso used IsNot Nothing, Math.Max(a.Col1, Math.Min(a.Col2, used.Col2)), a.Col2)
                Yield New Area(a.Row1, a.Col1, r2, c2)
            Next
        End Function

        Friend Function CellValues() As IEnumerable(Of Object)
            Return CellKeys().Select(Function(k) Sheet.Peek(k.Item1, k.Item2)?.Value)
        End Function

        Public ReadOnly Property Worksheet As Worksheet
            Get
                Return Sheet
            End Get
        End Property

        Public ReadOnly Property Application As Application
            Get
                Return Sheet.Book.App
            End Get
        End Property

        Public ReadOnly Property Row As Integer
            Get
                Return First.Row1
            End Get
        End Property

        Public ReadOnly Property Column As Integer
            Get
                Return First.Col1
            End Get
        End Property

        Public Overridable ReadOnly Property Count As Integer
            Get
                Return CellKeys().Count()
            End Get
        End Property

        Public ReadOnly Property Areas As Areas
            Get
                Return New Areas(AreaList.Select(Function(a) New Range(Sheet, {a})))
            End Get
        End Property

        Public ReadOnly Property Address(Optional RowAbsolute As Object = True, Optional ColumnAbsolute As Object = True, Optional ReferenceStyle As Object = Nothing) As String
            Get
                Dim r = If(RowAbsolute Is Nothing OrElse CBool(RowAbsolute), "$", ""), c = If(ColumnAbsolute Is Nothing OrElse CBool(ColumnAbsolute), "$", "")
                Return String.Join(",", AreaList.Select(Function(a) a.Address(r, c)))
            End Get
        End Property

        ''' <summary>Cells(row, column) relative to the range's first cell; Cells(n) counts across then down.</summary>
        Public ReadOnly Property Cells(Optional RowIndex As Object = Nothing, Optional ColumnIndex As Object = Nothing) As Range
            Get
                If RowIndex Is Nothing Then Return Me
                Dim r As Integer, c As Integer
                If ColumnIndex Is Nothing Then
                    Dim width = First.Col2 - First.Col1 + 1, n = CInt(RowIndex) - 1
                    r = First.Row1 + n \ width : c = First.Col1 + n Mod width
                Else
                    r = First.Row1 + CInt(RowIndex) - 1
                    c = If(TypeOf ColumnIndex Is String, Parse(Sheet, CStr(ColumnIndex) & "1").Column, First.Col1 + CInt(ColumnIndex) - 1)
                End If
                Return New Range(Sheet, {New Area(r, c, r, c)})
            End Get
        End Property

        Default Public Overridable ReadOnly Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Range
            Get
                Return Cells(RowIndex, ColumnIndex)
            End Get
        End Property

        Public ReadOnly Property Rows(Optional Index As Object = Nothing) As Range
            Get
                If Index Is Nothing Then Return New RowsOrColumns(Sheet, AreaList, True)
                Dim r = First.Row1 + CInt(Index) - 1
                Return New Range(Sheet, {New Area(r, First.Col1, r, First.Col2)})
            End Get
        End Property

        Public ReadOnly Property Columns(Optional Index As Object = Nothing) As Range
            Get
                If Index Is Nothing Then Return New RowsOrColumns(Sheet, AreaList, False)
                Dim n = If(TypeOf Index Is String AndAlso Not IsNumeric(Index), Parse(Sheet, CStr(Index) & "1").Column, CInt(Index))
                Dim c = First.Col1 + n - 1
                Return New Range(Sheet, {New Area(First.Row1, c, First.Row2, c)})
            End Get
        End Property

        Public ReadOnly Property EntireRow As Range
            Get
                Return New Range(Sheet, AreaList.Select(Function(a) New Area(a.Row1, 1, a.Row2, 16384)))
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(Sheet, AreaList.Select(Function(a) New Area(1, a.Col1, 1048576, a.Col2)))
            End Get
        End Property

        Public Function Offset(Optional RowOffset As Object = 0, Optional ColumnOffset As Object = 0) As Range
            Return New Range(Sheet, AreaList.Select(Function(a) New Area(a.Row1 + CInt(RowOffset), a.Col1 + CInt(ColumnOffset), a.Row2 + CInt(RowOffset), a.Col2 + CInt(ColumnOffset))))
        End Function

        Public Function Resize(Optional RowSize As Object = Nothing, Optional ColumnSize As Object = Nothing) As Range
            Dim rows = If(RowSize Is Nothing, First.Row2 - First.Row1 + 1, CInt(RowSize))
            Dim cols = If(ColumnSize Is Nothing, First.Col2 - First.Col1 + 1, CInt(ColumnSize))
            Return New Range(Sheet, {New Area(First.Row1, First.Col1, First.Row1 + rows - 1, First.Col1 + cols - 1)})
        End Function

        Public Overridable Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return CellKeys().Select(Function(k) New Range(Sheet, {New Area(k.Item1, k.Item2, k.Item1, k.Item2)})).GetEnumerator()
        End Function

        ''' <summary>One cell: its value; more: a 1-based 2-D array of the first area's values. Setting stores in every cell.</summary>
        Public Property Value(Optional RangeValueDataType As Object = Nothing) As Object
            Get
                If First.Row1 = First.Row2 AndAlso First.Col1 = First.Col2 Then Return Sheet.Peek(Row, Column)?.Value
                Dim arr(First.Row2 - First.Row1, First.Col2 - First.Col1) As Object
                Dim result = Array.CreateInstance(GetType(Object), {First.Row2 - First.Row1 + 1, First.Col2 - First.Col1 + 1}, {1, 1})
                For r = First.Row1 To First.Row2
                    For c = First.Col1 To First.Col2
                        result.SetValue(Sheet.Peek(r, c)?.Value, r - First.Row1 + 1, c - First.Col1 + 1)
                    Next
                Next
                Return result
            End Get
            Set(v As Object)
                For Each k In CellKeys()
                    Dim cell = Sheet.Data(k.Item1, k.Item2)
                    If TypeOf v Is Array AndAlso DirectCast(v, Array).Rank = 2 Then
                        Dim a = DirectCast(v, Array)
                        cell.Value = a.GetValue(a.GetLowerBound(0) + k.Item1 - First.Row1, a.GetLowerBound(1) + k.Item2 - First.Col1)
                    Else
                        cell.Value = If(TypeOf v Is String AndAlso CStr(v) = "", Nothing, v)
                    End If
                    cell.Formula = Nothing
                Next
                Sheet.Book.Saved = False
            End Set
        End Property

        Public Property Value2 As Object
            Get
                Return Value
            End Get
            Set(v As Object)
                Value = v
            End Set
        End Property

        Public ReadOnly Property Text As String
            Get
                Return Sheet.TextOf(Row, Column)
            End Get
        End Property

        Public Property Formula As Object
            Get
                Dim cell = Sheet.Peek(Row, Column)
                Return If(cell?.Formula, If(cell Is Nothing, "", Convert.ToString(cell.Value, Globalization.CultureInfo.InvariantCulture)))
            End Get
            Set(v As Object)
                Value = v
                If CStr(v).StartsWith("=") Then
                    For Each k In CellKeys() : Sheet.Data(k.Item1, k.Item2).Formula = CStr(v) : Next
                End If
            End Set
        End Property

        ''' <summary>A formatting value of the first cell (or Nothing when the cells differ); setting it sets every cell.</summary>
        Friend Function FormatValue(key As String, fallback As Object) As Object
            Dim values = CellKeys().Select(Function(k) Sheet.Peek(k.Item1, k.Item2)?.Format.GetValueOrDefault(key, fallback)).Distinct().ToList()
            Return If(values.Count = 1, If(values(0), fallback), Nothing)
        End Function

        Friend Sub SetFormat(key As String, v As Object)
            For Each k In CellKeys() : Sheet.Data(k.Item1, k.Item2).Format(key) = v : Next
            Sheet.Book.Saved = False
        End Sub

        Public Property NumberFormat As Object
            Get
                Return FormatValue("NumberFormat", "General")
            End Get
            Set(v As Object)
                SetFormat("NumberFormat", v)
            End Set
        End Property

        Public Property HorizontalAlignment As Object
            Get
                Return FormatValue("HorizontalAlignment", XlHAlign.xlHAlignGeneral)
            End Get
            Set(v As Object)
                SetFormat("HorizontalAlignment", CInt(v))
            End Set
        End Property

        Public Property VerticalAlignment As Object
            Get
                Return FormatValue("VerticalAlignment", XlVAlign.xlVAlignBottom)
            End Get
            Set(v As Object)
                SetFormat("VerticalAlignment", CInt(v))
            End Set
        End Property

        Public Property WrapText As Object
            Get
                Return FormatValue("WrapText", False)
            End Get
            Set(v As Object)
                SetFormat("WrapText", v)
            End Set
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        Public ReadOnly Property Borders(Optional Index As Object = Nothing) As Borders
            Get
                Return New Borders(Me, If(Index Is Nothing, 0, CInt(Index)))
            End Get
        End Property

        ''' <summary>The height of the first row (Nothing when the rows differ); setting sets every row of the range.
        ''' A hidden row has height 0; Excel takes 0 to 409 points and 0 to 255 characters of width.</summary>
        Public Property RowHeight As Object
            Get
                Dim hs = Enumerable.Range(First.Row1, Math.Min(First.Row2 - First.Row1 + 1, 10000)).Select(Function(r) Sheet.RowHeights.GetOr(r, Worksheet.DefaultRowHeight)).Distinct().ToList()
                Return If(hs.Count = 1, CObj(hs(0)), Nothing)
            End Get
            Set(v As Object)
                If CDbl(v) < 0 OrElse CDbl(v) > 409 Then Throw New COMException("Unable to set the RowHeight property of the Range class")
                For Each a In AreaList
                    For r = a.Row1 To Math.Min(a.Row2, 100000) : Sheet.RowHeights(r) = CDbl(v) : Next
                Next
            End Set
        End Property

        Public Property ColumnWidth As Object
            Get
                Dim ws = Enumerable.Range(First.Col1, Math.Min(First.Col2 - First.Col1 + 1, 1000)).Select(Function(c) Sheet.ColumnWidths.GetOr(c, Worksheet.DefaultColumnWidth)).Distinct().ToList()
                Return If(ws.Count = 1, CObj(ws(0)), Nothing)
            End Get
            Set(v As Object)
                If CDbl(v) < 0 OrElse CDbl(v) > 255 Then Throw New COMException("Unable to set the ColumnWidth property of the Range class")
                For Each a In AreaList
                    For c = a.Col1 To Math.Min(a.Col2, 16384) : Sheet.ColumnWidths(c) = CDbl(v) : Next
                Next
            End Set
        End Property

        ''' <summary>Height in points of the range's rows (a column width is counted as 6 points per character for Width).</summary>
        Public ReadOnly Property Height As Double
            Get
                Return Enumerable.Range(First.Row1, First.Row2 - First.Row1 + 1).Sum(Function(r) Sheet.RowHeights.GetOr(r, Worksheet.DefaultRowHeight))
            End Get
        End Property

        Public ReadOnly Property Width As Double
            Get
                Return Enumerable.Range(First.Col1, First.Col2 - First.Col1 + 1).Sum(Function(c) Sheet.ColumnWidths.GetOr(c, Worksheet.DefaultColumnWidth) * 6.0)
            End Get
        End Property

        Public ReadOnly Property Top As Double
            Get
                Return Enumerable.Range(1, First.Row1 - 1).Sum(Function(r) Sheet.RowHeights.GetOr(r, Worksheet.DefaultRowHeight))
            End Get
        End Property

        Public ReadOnly Property Left As Double
            Get
                Return Enumerable.Range(1, First.Col1 - 1).Sum(Function(c) Sheet.ColumnWidths.GetOr(c, Worksheet.DefaultColumnWidth) * 6.0)
            End Get
        End Property

        ''' <summary>True when the range lies in one merged area, Nothing when only part of it is merged.</summary>
        Public ReadOnly Property MergeCells As Object
            Get
                Dim m = Sheet.Merges.FirstOrDefault(Function(a) a.Intersect(First) IsNot Nothing)
                If m Is Nothing Then Return False
                Return If(m.Intersect(First).ToString() = First.ToString(), CObj(True), Nothing)
            End Get
        End Property

        Public ReadOnly Property MergeArea As Range
            Get
                Dim m = Sheet.Merges.FirstOrDefault(Function(a) a.Contains(Row, Column))
                Return If(m Is Nothing, Cells(1, 1), New Range(Sheet, {m}))
            End Get
        End Property

        ''' <summary>Merges each area (Across: each row of it). As Excel does, the merged cell shows the upper-left-most value
        ''' (the first non-empty cell across then down), which goes to the first cell; the others are emptied. A single cell stays as it is.</summary>
        Public Sub Merge(Optional Across As Object = False)
            For Each a In AreaList
                Dim parts = If(CBool(Across), Enumerable.Range(a.Row1, a.Row2 - a.Row1 + 1).Select(Function(r) New Area(r, a.Col1, r, a.Col2)), {a})
                For Each p In parts
                    If p.Row1 = p.Row2 AndAlso p.Col1 = p.Col2 Then Continue For
                    Sheet.Merges.RemoveAll(Function(m) m.Intersect(p) IsNot Nothing)
                    Dim kept As Object = Nothing
                    For r = p.Row1 To p.Row2
                        For c = p.Col1 To p.Col2
                            Dim cell = Sheet.Peek(r, c)
                            If cell Is Nothing Then Continue For
                            If kept Is Nothing AndAlso cell.Value IsNot Nothing AndAlso CStr(cell.Value) <> "" Then kept = cell.Value
                            cell.Value = Nothing
                        Next
                    Next
                    If kept IsNot Nothing Then Sheet.Data(p.Row1, p.Col1).Value = kept
                    Sheet.Merges.Add(p)
                Next
            Next
        End Sub

        Public Sub UnMerge()
            For Each a In AreaList
                Sheet.Merges.RemoveAll(Function(m) m.Intersect(a) IsNot Nothing)
            Next
        End Sub

        Public Sub [Select]()
            Sheet.SelectionRange = New Range(Sheet, AreaList)
            Sheet.Activate()
        End Sub

        ''' <summary>Puts the range (its first area) on the clipboard for PasteSpecial.</summary>
        Public Function Copy() As Object
            Application.CopiedRange = New Range(Sheet, {First})
            Return True
        End Function

        ''' <summary>Pastes the copied cells with their top-left at this range's first cell: xlPasteAll values, formats and
        ''' merged areas; xlPasteFormats formats and merged areas; xlPasteValues values only.</summary>
        Public Function PasteSpecial(Optional Paste As Object = Nothing, Optional Operation As Object = Nothing, Optional SkipBlanks As Object = Nothing, Optional Transpose As Object = Nothing) As Object
            Dim source = Application.CopiedRange
            If source Is Nothing Then Throw New COMException("PasteSpecial method of Range class failed")
            Dim kind = If(Paste Is Nothing, CInt(XlPasteType.xlPasteAll), CInt(Paste))
            Dim s = source.AreaList(0), dr = First.Row1 - s.Row1, dc = First.Col1 - s.Col1
            Dim cells = source.CellKeys().Select(Function(k) Tuple.Create(k, source.Sheet.Peek(k.Item1, k.Item2))).ToList()
            Dim merges = source.Sheet.Merges.Where(Function(m) m.Intersect(s) IsNot Nothing).Select(Function(m) m.Intersect(s)).ToList()
            If kind <> XlPasteType.xlPasteValues Then
                Dim target As New Area(s.Row1 + dr, s.Col1 + dc, s.Row2 + dr, s.Col2 + dc)
                Sheet.Merges.RemoveAll(Function(m) m.Intersect(target) IsNot Nothing)
                Sheet.Merges.AddRange(merges.Select(Function(m) New Area(m.Row1 + dr, m.Col1 + dc, m.Row2 + dr, m.Col2 + dc)))
            End If
            For Each kc In cells
                Dim cell = Sheet.Data(kc.Item1.Item1 + dr, kc.Item1.Item2 + dc)
                If kind <> XlPasteType.xlPasteFormats Then cell.Value = kc.Item2?.Value : cell.Formula = kc.Item2?.Formula
                If kind <> XlPasteType.xlPasteValues Then
                    cell.Format.Clear()
                    If kc.Item2 IsNot Nothing Then
                        For Each f In kc.Item2.Format : cell.Format(f.Key) = f.Value : Next
                    End If
                End If
            Next
            Sheet.Book.Saved = False
            Return True
        End Function

        Public Sub Activate()
            [Select]()
        End Sub

        Public Sub ClearContents()
            For Each k In CellKeys() : Sheet.Peek(k.Item1, k.Item2)?.Let(Sub(c) c.Value = Nothing) : Next
        End Sub

        Public Sub Clear()
            For Each k In CellKeys() : Sheet.Cells_.Remove(k) : Next
        End Sub
    End Class

    ''' <summary>The rectangles of a range, each a Range, from 1.</summary>
    Partial Public Class Areas
        Implements IEnumerable
        Private ReadOnly List As List(Of Range)

        Friend Sub New(ranges As IEnumerable(Of Range))
            List = ranges.ToList()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Range
            Get
                Return List(Index - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    ''' <summary>Rows or Columns of a range: Count and Item count rows (columns) instead of cells.</summary>
    Partial Public Class RowsOrColumns
        Inherits Range
        Private ReadOnly ByRows As Boolean

        Friend Sub New(sheet As Worksheet, areas As IEnumerable(Of Area), byRows As Boolean)
            MyBase.New(sheet, areas)
            Me.ByRows = byRows
        End Sub

        ''' <summary>As in Excel, the rows (columns) of the first area only.</summary>
        Public Overrides ReadOnly Property Count As Integer
            Get
                Dim a = AreaList(0)
                Return If(ByRows, a.Row2 - a.Row1 + 1, a.Col2 - a.Col1 + 1)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Range
            Get
                Return If(ByRows, MyBase.Rows(RowIndex), MyBase.Columns(RowIndex))
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return Enumerable.Range(1, Count).Select(Function(i) Item(i)).GetEnumerator()
        End Function
    End Class

    Partial Public Class Interior
        Private ReadOnly Owner As Range

        Friend Sub New(owner As Range)
            Me.Owner = owner
        End Sub

        Public Property Color As Object
            Get
                Return Owner.FormatValue("Interior.Color", 16777215)
            End Get
            Set(v As Object)
                Owner.SetFormat("Interior.Color", v)
            End Set
        End Property

        Public Property ColorIndex As Object
            Get
                Return Owner.FormatValue("Interior.ColorIndex", XlColorIndex.xlColorIndexNone)
            End Get
            Set(v As Object)
                Owner.SetFormat("Interior.ColorIndex", v)
            End Set
        End Property

        Public Property Pattern As Object
            Get
                Return Owner.FormatValue("Interior.Pattern", 1)
            End Get
            Set(v As Object)
                Owner.SetFormat("Interior.Pattern", v)
            End Set
        End Property
    End Class

    Partial Public Class Font
        Private ReadOnly Owner As Range

        Friend Sub New(owner As Range)
            Me.Owner = owner
        End Sub

        Public Property Name As Object
            Get
                Return Owner.FormatValue("Font.Name", "宋体")
            End Get
            Set(v As Object)
                Owner.SetFormat("Font.Name", v)
            End Set
        End Property
        Public Property Size As Object
            Get
                Return Owner.FormatValue("Font.Size", 11.0)
            End Get
            Set(v As Object)
                Owner.SetFormat("Font.Size", v)
            End Set
        End Property
        Public Property Bold As Object
            Get
                Return Owner.FormatValue("Font.Bold", False)
            End Get
            Set(v As Object)
                Owner.SetFormat("Font.Bold", v)
            End Set
        End Property
        Public Property Italic As Object
            Get
                Return Owner.FormatValue("Font.Italic", False)
            End Get
            Set(v As Object)
                Owner.SetFormat("Font.Italic", v)
            End Set
        End Property
        Public Property Color As Object
            Get
                Return Owner.FormatValue("Font.Color", 0)
            End Get
            Set(v As Object)
                Owner.SetFormat("Font.Color", v)
            End Set
        End Property
    End Class

    ''' <summary>Borders of a range: Item(XlBordersIndex), or all edges when no index is given. Each cell keeps its own
    ''' left, top, bottom and right edge (and diagonals); an outer edge of a range is the edge of the cells along it, an
    ''' inside edge the edges of the cells on both sides of each inner line, and a cell's edge not set on it is read
    ''' from its neighbour's opposite edge (one line between two cells, as in Excel).</summary>
    Partial Public Class Borders
        Implements IEnumerable
        Private ReadOnly Owner As Range, Index As Integer
        Private Shared ReadOnly Edges As Integer() = {XlBordersIndex.xlEdgeLeft, XlBordersIndex.xlEdgeTop, XlBordersIndex.xlEdgeBottom, XlBordersIndex.xlEdgeRight, XlBordersIndex.xlInsideVertical, XlBordersIndex.xlInsideHorizontal}

        Friend Sub New(owner As Range, index As Integer)
            Me.Owner = owner : Me.Index = index
        End Sub

        Default Public ReadOnly Property Item(Index As XlBordersIndex) As Borders
            Get
                Return New Borders(Owner, Index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Edges.Select(Function(e) New Borders(Owner, e)).GetEnumerator()
        End Function

        ''' <summary>(row, column, edge of that cell) for each cell edge the index stands for.</summary>
        Private Iterator Function CellEdges() As IEnumerable(Of Tuple(Of Integer, Integer, Integer))
            For Each e In If(Index = 0, Edges, {Index})
                For Each a In Owner.BoundedAreas()
                    For r = a.Row1 To a.Row2
                        For c = a.Col1 To a.Col2
                            Select Case e
                                Case XlBordersIndex.xlEdgeLeft : If c = a.Col1 Then Yield Tuple.Create(r, c, e)
                                Case XlBordersIndex.xlEdgeRight : If c = a.Col2 Then Yield Tuple.Create(r, c, e)
                                Case XlBordersIndex.xlEdgeTop : If r = a.Row1 Then Yield Tuple.Create(r, c, e)
                                Case XlBordersIndex.xlEdgeBottom : If r = a.Row2 Then Yield Tuple.Create(r, c, e)
                                Case XlBordersIndex.xlInsideVertical
                                    If c > a.Col1 Then Yield Tuple.Create(r, c, CInt(XlBordersIndex.xlEdgeLeft))
                                    If c < a.Col2 Then Yield Tuple.Create(r, c, CInt(XlBordersIndex.xlEdgeRight))
                                Case XlBordersIndex.xlInsideHorizontal
                                    If r > a.Row1 Then Yield Tuple.Create(r, c, CInt(XlBordersIndex.xlEdgeTop))
                                    If r < a.Row2 Then Yield Tuple.Create(r, c, CInt(XlBordersIndex.xlEdgeBottom))
                                Case Else : Yield Tuple.Create(r, c, e)
                            End Select
                        Next
                    Next
                Next
            Next
        End Function

        ''' <summary>The neighbouring cell and its edge that is the same line as edge e of cell (r, c), or Nothing.</summary>
        Private Shared Function Opposite(r As Integer, c As Integer, e As Integer) As Tuple(Of Integer, Integer, Integer)
            Select Case e
                Case XlBordersIndex.xlEdgeLeft : Return Tuple.Create(r, c - 1, CInt(XlBordersIndex.xlEdgeRight))
                Case XlBordersIndex.xlEdgeRight : Return Tuple.Create(r, c + 1, CInt(XlBordersIndex.xlEdgeLeft))
                Case XlBordersIndex.xlEdgeTop : Return Tuple.Create(r - 1, c, CInt(XlBordersIndex.xlEdgeBottom))
                Case XlBordersIndex.xlEdgeBottom : Return Tuple.Create(r + 1, c, CInt(XlBordersIndex.xlEdgeTop))
            End Select
            Return Nothing
        End Function

        Private Property Part(name As String, fallback As Object) As Object
            Get
                Dim sheet = Owner.Sheet
                Dim values = CellEdges().Select(Function(x)
                                                    Dim v As Object = Nothing
                                                    Dim own = sheet.Peek(x.Item1, x.Item2)
                                                    If own IsNot Nothing AndAlso own.Format.TryGetValue("Border" & x.Item3 & "." & name, v) Then Return v
                                                    Dim o = Opposite(x.Item1, x.Item2, x.Item3)
                                                    Dim other = If(o Is Nothing OrElse o.Item1 < 1 OrElse o.Item2 < 1, Nothing, sheet.Peek(o.Item1, o.Item2))
                                                    If other IsNot Nothing AndAlso other.Format.TryGetValue("Border" & o.Item3 & "." & name, v) Then Return v
                                                    Return fallback
                                                End Function).Distinct().ToList()
                Return If(values.Count = 0, fallback, If(values.Count = 1, values(0), Nothing))
            End Get
            Set(v As Object)
                Dim sheet = Owner.Sheet
                For Each x In CellEdges().ToList()
                    sheet.Data(x.Item1, x.Item2).Format("Border" & x.Item3 & "." & name) = v
                    Dim o = Opposite(x.Item1, x.Item2, x.Item3)
                    If o IsNot Nothing AndAlso o.Item1 >= 1 AndAlso o.Item2 >= 1 Then sheet.Peek(o.Item1, o.Item2)?.Format.Remove("Border" & o.Item3 & "." & name)
                Next
                sheet.Book.Saved = False
            End Set
        End Property

        Public Property LineStyle As Object
            Get
                Return Part("LineStyle", XlLineStyle.xlLineStyleNone)
            End Get
            Set(v As Object)
                Part("LineStyle", Nothing) = v
            End Set
        End Property
        Public Property Weight As Object
            Get
                Return Part("Weight", XlBorderWeight.xlThin)
            End Get
            Set(v As Object)
                Part("Weight", Nothing) = v
            End Set
        End Property
        Public Property Color As Object
            Get
                Return Part("Color", 0)
            End Get
            Set(v As Object)
                Part("Color", Nothing) = v
            End Set
        End Property
    End Class

    ''' <summary>The sheet's horizontal page breaks in order; a break's Location is the first cell of the row below it.</summary>
    Partial Public Class HPageBreaks
        Implements IEnumerable
        Private ReadOnly Sheet As Worksheet

        Friend Sub New(sheet As Worksheet)
            Me.Sheet = sheet
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Sheet.RowBreaks.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As HPageBreak
            Get
                Return New HPageBreak With {.Location = Sheet.Cells(Sheet.RowBreaks.OrderBy(Function(r) r).ElementAt(Index - 1), 1)}
            End Get
        End Property

        Public Function Add(Before As Range) As Object
            If Not Sheet.RowBreaks.Contains(Before.Row) Then Sheet.RowBreaks.Add(Before.Row)
            Return Before
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Enumerable.Range(1, Count).Select(Function(i) Item(i)).GetEnumerator()
        End Function
    End Class

    Partial Public Class HPageBreak
        Public Property Location As Range
    End Class

    ''' <summary>The sheet's vertical page breaks in order; a break's Location is the first cell of the column right of it.</summary>
    Partial Public Class VPageBreaks
        Implements IEnumerable
        Private ReadOnly Sheet As Worksheet

        Friend Sub New(sheet As Worksheet)
            Me.Sheet = sheet
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Sheet.ColBreaks.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As VPageBreak
            Get
                Return New VPageBreak With {.Location = Sheet.Cells(1, Sheet.ColBreaks.OrderBy(Function(c) c).ElementAt(Index - 1))}
            End Get
        End Property

        Public Function Add(Before As Range) As Object
            If Not Sheet.ColBreaks.Contains(Before.Column) Then Sheet.ColBreaks.Add(Before.Column)
            Return Before
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Enumerable.Range(1, Count).Select(Function(i) Item(i)).GetEnumerator()
        End Function
    End Class

    Partial Public Class VPageBreak
        Public Property Location As Range
    End Class

    Partial Public Class Shape
        Public Property Name As String = ""
        Public Property Type As Core.MsoShapeType
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property Height As Single
        Friend Sheet As Worksheet

        Public Sub Delete()
            Sheet.ShapeList.Remove(Me)
        End Sub
    End Class

    Partial Public Class Shapes
        Implements IEnumerable
        Private ReadOnly Sheet As Worksheet

        Friend Sub New(sheet As Worksheet)
            Me.Sheet = sheet
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Sheet.ShapeList.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As Shape
            Get
                If TypeOf Index Is String Then Return Sheet.ShapeList.First(Function(s) s.Name = CStr(Index))
                Return Sheet.ShapeList(CInt(Index) - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Sheet.ShapeList.ToList().GetEnumerator()
        End Function

        Public Function AddShape(Type As Core.MsoAutoShapeType, Left As Single, Top As Single, Width As Single, Height As Single) As Shape
            Dim s As New Shape With {.Type = Core.MsoShapeType.msoAutoShape, .AutoShapeType = Type, .Left = Left, .Top = Top, .Width = Width, .Height = Height, .Sheet = Sheet}
            s.Name = "Shape " & (Sheet.ShapeList.Count + 1)
            Sheet.ShapeList.Add(s)
            Return s
        End Function
    End Class

    Friend Module Helpers
        <System.Runtime.CompilerServices.Extension>
        Friend Function GetOr(d As Dictionary(Of Integer, Double), key As Integer, fallback As Double) As Double
            Dim v As Double
            Return If(d.TryGetValue(key, v), v, fallback)
        End Function

        <System.Runtime.CompilerServices.Extension>
        Friend Function GetValueOrDefault(d As Dictionary(Of String, Object), key As String, fallback As Object) As Object
            Dim v As Object = Nothing
            Return If(d.TryGetValue(key, v), v, fallback)
        End Function

        <System.Runtime.CompilerServices.Extension>
        Friend Sub [Let](Of T)(x As T, action As Action(Of T))
            action(x)
        End Sub
    End Module

End Namespace

' Stand-in for the Office core library's command bars (Microsoft.Office.Core), as Excel's Application.CommandBars
' serves them: bars by name, each holding the controls added to it; executing control 182 (Select Objects) turns
' the application's object-picking tool on or off.
Namespace Microsoft.Office.Core

    Partial Public Class CommandBars
        Private ReadOnly App As Microsoft.Office.Interop.Excel.Application
        Private ReadOnly Bars As New Dictionary(Of String, CommandBar)

        Friend Sub New(app As Microsoft.Office.Interop.Excel.Application)
            Me.App = app
        End Sub

        ''' <summary>The built-in bar of that name (made on first use).</summary>
        Default Public ReadOnly Property Item(Index As Object) As CommandBar
            Get
                Dim name = CStr(Index), bar As CommandBar = Nothing
                If Not Bars.TryGetValue(name, bar) Then bar = New CommandBar(App, name) : Bars(name) = bar
                Return bar
            End Get
        End Property
    End Class

    Partial Public Class CommandBar
        Friend ReadOnly App As Microsoft.Office.Interop.Excel.Application
        Public ReadOnly Property Name As String
        Public ReadOnly Property Controls As New CommandBarControls(Me)

        Friend Sub New(app As Microsoft.Office.Interop.Excel.Application, name As String)
            Me.App = app : Me.Name = name
        End Sub
    End Class

    Partial Public Class CommandBarControls
        Private ReadOnly Bar As CommandBar
        Friend ReadOnly List As New List(Of CommandBarControl)

        Friend Sub New(bar As CommandBar)
            Me.Bar = bar
        End Sub

        ''' <summary>A control by caption or by position from 1; a missing one throws as Office does.</summary>
        Default Public ReadOnly Property Item(Index As Object) As CommandBarControl
            Get
                Dim found = If(TypeOf Index Is String, List.FirstOrDefault(Function(c) c.Caption = CStr(Index)), If(CInt(Index) >= 1 AndAlso CInt(Index) <= List.Count, List(CInt(Index) - 1), Nothing))
                If found Is Nothing Then Throw New System.Runtime.InteropServices.COMException("Invalid index")
                Return found
            End Get
        End Property

        Public Function Add(Optional [Type] As Object = Nothing, Optional Id As Object = Nothing, Optional Parameter As Object = Nothing, Optional Before As Object = Nothing, Optional Temporary As Object = Nothing) As CommandBarControl
            Dim c As New CommandBarControl(Bar) With {.Id = If(Id Is Nothing, 1, CInt(Id))}
            Dim at = If(Before Is Nothing, List.Count, Math.Min(Math.Max(CInt(Before) - 1, 0), List.Count))
            List.Insert(at, c)
            Return c
        End Function
    End Class

    Partial Public Class CommandBarControl
        Private ReadOnly Bar As CommandBar
        Public Property Id As Integer
        Public Property Caption As String = ""

        Friend Sub New(bar As CommandBar)
            Me.Bar = bar
        End Sub

        Public Sub Execute()
            If Id = 182 Then Bar.App.SelectObjects = Not Bar.App.SelectObjects
        End Sub
    End Class

End Namespace
