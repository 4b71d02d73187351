' Stand-in for Microsoft Excel (Microsoft.Office.Interop.Excel), the part the Excel-to-AutoCAD job reads: shapes with
' their auto-shape type, fill, line (weight, dash style, colour, arrowheads), text frame (text, font, alignment), nodes
' and groups; a cell's characters and font; a range's parent sheet; the window's frozen panes; and a selection of
' shapes (Shape.Select / ShapeRange.Select), which Application.Selection then returns with its ShapeRange; the workbook
' file's shape lines (<shape …>, <select shapes …>), read on open and written on save and in the dump.
Imports System.Text.RegularExpressions
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.Excel

    Partial Public Class Application
        Private ReadOnly mWindow As New Window

        Public ReadOnly Property ActiveWindow As Window
            Get
                Return mWindow
            End Get
        End Property
    End Class

    Partial Public Class Window
        Public Property FreezePanes As Boolean
    End Class

    Partial Public Class Range
        Public ReadOnly Property Parent As Worksheet
            Get
                Return Sheet
            End Get
        End Property

        ''' <summary>The characters of the first cell: its text and font.</summary>
        Public ReadOnly Property Characters(Optional Start As Object = Nothing, Optional Length As Object = Nothing) As Characters
            Get
                Return New Characters(Cells(1, 1), Nothing)
            End Get
        End Property
    End Class

    ''' <summary>Characters of a cell (font = the cell's font) or of a shape's text frame (font = the frame's font).</summary>
    Partial Public Class Characters
        Private ReadOnly Cell As Range, Owner As Shape

        Friend Sub New(cell As Range, owner As Shape)
            Me.Cell = cell : Me.Owner = owner
        End Sub

        Public Property Text As String
            Get
                Return If(Cell IsNot Nothing, Cell.Text, Owner.TextValue)
            End Get
            Set(v As String)
                If Cell IsNot Nothing Then Cell.Value = v Else Owner.TextValue = v
            End Set
        End Property

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(v As String)
                Text = v
            End Set
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Text.Length
            End Get
        End Property

        Public ReadOnly Property Font As Object
            Get
                Return If(Cell IsNot Nothing, CObj(New Font(Cell)), Owner.TextFont)
            End Get
        End Property
    End Class

    ''' <summary>The font of a shape's text.</summary>
    Partial Public Class TextFont
        Public Property Name As Object = "宋体"
        Public Property Size As Object = 11.0
        Public Property Color As Object = 0
    End Class

    Partial Public Class TextFrame
        Private ReadOnly Owner As Shape

        Friend Sub New(owner As Shape)
            Me.Owner = owner
        End Sub

        Public ReadOnly Property Characters(Optional Start As Object = Nothing, Optional Length As Object = Nothing) As Characters
            Get
                Return New Characters(Nothing, Owner)
            End Get
        End Property

        Public Property HorizontalAlignment As Integer
            Get
                Return Owner.TextHAlign
            End Get
            Set(v As Integer)
                Owner.TextHAlign = v
            End Set
        End Property

        Public Property VerticalAlignment As Integer
            Get
                Return Owner.TextVAlign
            End Get
            Set(v As Integer)
                Owner.TextVAlign = v
            End Set
        End Property
    End Class

    ''' <summary>An RGB colour (red in the low byte).</summary>
    Partial Public Class ColorFormat
        Public Property RGB As Integer
    End Class

    Partial Public Class FillFormat
        Public Property Visible As MsoTriState = MsoTriState.msoTrue
        Public ReadOnly Property ForeColor As New ColorFormat With {.RGB = &HFFFFFF}
        ''' <summary>The pattern (MsoPatternType); a solid fill reads as mixed (-2).</summary>
        Public Property Pattern As Integer = -2
    End Class

    Partial Public Class LineFormat
        Public Property Visible As MsoTriState = MsoTriState.msoTrue
        Public Property Weight As Single = 0.75
        Public Property DashStyle As MsoLineDashStyle = MsoLineDashStyle.msoLineSolid
        Public ReadOnly Property ForeColor As New ColorFormat
        Public Property BeginArrowheadStyle As MsoArrowheadStyle = MsoArrowheadStyle.msoArrowheadNone
        Public Property EndArrowheadStyle As MsoArrowheadStyle = MsoArrowheadStyle.msoArrowheadNone
    End Class

    Partial Public Class ShapeNode
        Private ReadOnly X As Single, Y As Single

        Friend Sub New(x As Single, y As Single)
            Me.X = x : Me.Y = y
        End Sub

        ''' <summary>The node's point as Excel gives it: a 1-based array (1 to 1, 1 to 2) of x and y.</summary>
        Public ReadOnly Property Points As Single(,)
            Get
                Dim a = CType(Array.CreateInstance(GetType(Single), {1, 2}, {1, 1}), Single(,))
                a(1, 1) = X : a(1, 2) = Y
                Return a
            End Get
        End Property
    End Class

    ''' <summary>The nodes of a line (its two ends) or of a freeform (its vertices); other shapes have none.</summary>
    Partial Public Class ShapeNodes
        Private ReadOnly Owner As Shape

        Friend Sub New(owner As Shape)
            Me.Owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Owner.NodeList.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As ShapeNode
            Get
                Dim p = Owner.NodeList(CInt(Index) - 1)
                Return New ShapeNode(p.X, p.Y)
            End Get
        End Property
    End Class

    ''' <summary>The shapes of a group.</summary>
    Partial Public Class GroupShapes
        Private ReadOnly Owner As Shape

        Friend Sub New(owner As Shape)
            Me.Owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Owner.Members.Count
            End Get
        End Property

        Public Function Item(Index As Object) As Shape
            If TypeOf Index Is String Then Return Owner.Members.First(Function(s) s.Name = CStr(Index))
            Return Owner.Members(CInt(Index) - 1)
        End Function
    End Class

    Partial Public Class Shape
        Friend TextValue As String = ""
        Friend ReadOnly TextFont As New TextFont
        Friend TextHAlign As Integer = XlHAlign.xlHAlignLeft, TextVAlign As Integer = XlVAlign.xlVAlignTop
        Friend ReadOnly NodeList As New List(Of Drawing.PointF)
        Friend ReadOnly Members As New List(Of Shape)
        ''' <summary>The group this shape was taken out of by Ungroup (what Regroup restores).</summary>
        Friend FormerGroup As Shape

        Public Property AutoShapeType As MsoAutoShapeType = MsoAutoShapeType.msoShapeRectangle
        Public ReadOnly Property Fill As New FillFormat
        Public ReadOnly Property Line As New LineFormat

        Public ReadOnly Property TextFrame As TextFrame
            Get
                Return New TextFrame(Me)
            End Get
        End Property

        Public ReadOnly Property Nodes As ShapeNodes
            Get
                Return New ShapeNodes(Me)
            End Get
        End Property

        Public ReadOnly Property GroupItems As GroupShapes
            Get
                If Type <> MsoShapeType.msoGroup Then Throw New InvalidOperationException("This member can only be accessed for a group.")
                Return New GroupShapes(Me)
            End Get
        End Property

        Public ReadOnly Property Parent As Worksheet
            Get
                Return Sheet
            End Get
        End Property

        ''' <summary>Puts the group's shapes back on the sheet in its place; the group is removed.</summary>
        Public Function Ungroup() As ShapeRange
            If Type <> MsoShapeType.msoGroup Then Throw New InvalidOperationException("This member can only be accessed for a group.")
            Dim at = Sheet.ShapeList.IndexOf(Me)
            Sheet.ShapeList.RemoveAt(at)
            Sheet.ShapeList.InsertRange(at, Members)
            For Each m In Members : m.FormerGroup = Me : Next
            Return New ShapeRange(Sheet, Members.ToList())
        End Function

        Public Sub [Select](Optional Replace As Object = Nothing)
            Dim r As New ShapeRange(Sheet, {Me}.ToList())
            r.Select()
        End Sub
    End Class

    Partial Public Class Shapes
        ''' <summary>The named (or numbered) shapes of the sheet as one range.</summary>
        Public Function Range(Index As Object) As ShapeRange
            Dim names = If(TypeOf Index Is Array, CType(Index, Array).Cast(Of Object)(), {Index})
            Return New ShapeRange(Sheet, names.Select(Function(n) Item(n)).ToList())
        End Function

        ''' <summary>A straight line from (BeginX, BeginY) to (EndX, EndY); its nodes are the two ends, it has no fill.</summary>
        Public Function AddLine(BeginX As Single, BeginY As Single, EndX As Single, EndY As Single) As Shape
            Dim s = AddShape(MsoAutoShapeType.msoShapeMixed, Math.Min(BeginX, EndX), Math.Min(BeginY, EndY), Math.Abs(EndX - BeginX), Math.Abs(EndY - BeginY))
            s.Type = MsoShapeType.msoLine
            s.Fill.Visible = MsoTriState.msoFalse
            s.NodeList.Add(New Drawing.PointF(BeginX, BeginY))
            s.NodeList.Add(New Drawing.PointF(EndX, EndY))
            Return s
        End Function

        Public Function AddTextbox(Orientation As Integer, Left As Single, Top As Single, Width As Single, Height As Single) As Shape
            Dim s = AddShape(MsoAutoShapeType.msoShapeRectangle, Left, Top, Width, Height)
            s.Type = MsoShapeType.msoTextBox
            Return s
        End Function
    End Class

    ''' <summary>Some shapes of one sheet.</summary>
    Partial Public Class ShapeRange
        Implements IEnumerable
        Private ReadOnly Sheet As Worksheet
        Private ReadOnly List As List(Of Shape)

        Friend Sub New(sheet As Worksheet, list As List(Of Shape))
            Me.Sheet = sheet : Me.List = list
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.ToList().GetEnumerator()
        End Function

        ''' <summary>The name of the one shape of the range (a range of several has none to set).</summary>
        Public Property Name As String
            Get
                Return List.Single().Name
            End Get
            Set(v As String)
                If List.Count <> 1 Then Throw New InvalidOperationException("The range holds more than one shape.")
                List(0).Name = v
            End Set
        End Property

        ''' <summary>Groups the shapes into a new group shape in place of the first of them.</summary>
        Public Function Group() As Shape
            Dim g As New Shape With {.Type = MsoShapeType.msoGroup, .Sheet = Sheet, .Name = "Group " & (Sheet.ShapeList.Count + 1),
                .Left = List.Min(Function(s) s.Left), .Top = List.Min(Function(s) s.Top)}
            g.Width = List.Max(Function(s) s.Left + s.Width) - g.Left
            g.Height = List.Max(Function(s) s.Top + s.Height) - g.Top
            Return Join(g)
        End Function

        ''' <summary>Puts the shapes back into the group they were ungrouped from.</summary>
        Public Function Regroup() As Shape
            Dim g = List(0).FormerGroup
            If g Is Nothing OrElse List.Any(Function(s) s.FormerGroup IsNot g) Then Throw New InvalidOperationException("The shapes were not ungrouped together.")
            Return Join(g)
        End Function

        Private Function Join(g As Shape) As Shape
            Dim at = List.Select(Function(s) Sheet.ShapeList.IndexOf(s)).Min()
            For Each s In List : Sheet.ShapeList.Remove(s) : s.FormerGroup = Nothing : Next
            g.Members.Clear() : g.Members.AddRange(List)
            Sheet.ShapeList.Insert(at, g)
            Return g
        End Function

        ''' <summary>Selects the shapes: the sheet's selection becomes them (its cells stay those selected before).</summary>
        Public Sub [Select](Optional Replace As Object = Nothing)
            Sheet.SelectionRange = New ShapeSelection(Sheet, Sheet.SelectionRange.AreaList, Me)
            Sheet.Activate()
        End Sub
    End Class

    Partial Public Class Worksheet
        ''' <summary>Reads a shape line of the workbook file (stubs/README.md): "&lt;shape KIND X Y W H key=value …&gt;" adds a
        ''' shape as Shapes.AddShape / AddLine / AddTextbox do, "&lt;shape group name=… items=A,B&gt;" groups shapes read
        ''' before, "&lt;select shapes A,B&gt;" selects shapes. False for any other line.</summary>
        Private Function DescribeShape(line As String) As Boolean
            Dim m = Regex.Match(line, "^<select shapes (.+)>$")
            If m.Success Then Shapes.Range(m.Groups(1).Value.Split(","c)).Select() : Return True
            m = Regex.Match(line, "^<shape (\w+)((?: -?[0-9.]+){4})?(.*)>$")
            If Not m.Success Then Return False
            Dim inv = Globalization.CultureInfo.InvariantCulture, v = Pairs(m.Groups(3).Value), s As Shape
            Dim p = m.Groups(2).Value.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(x) Single.Parse(x, inv)).ToArray()
            Select Case m.Groups(1).Value
                Case "group" : s = Shapes.Range(v("items").Split(","c)).Group()
                Case "line" : s = Shapes.AddLine(p(0), p(1), p(2), p(3))
                Case "textbox" : s = Shapes.AddTextbox(1, p(0), p(1), p(2), p(3))
                Case Else : s = Shapes.AddShape(CType(EnumValue(GetType(MsoAutoShapeType), "msoShape", m.Groups(1).Value), MsoAutoShapeType), p(0), p(1), p(2), p(3))
            End Select
            For Each kv In v
                Dim t = kv.Value
                Select Case kv.Key
                    Case "name" : s.Name = t
                    Case "items"
                    Case "fill" : If t = "none" Then s.Fill.Visible = MsoTriState.msoFalse Else s.Fill.ForeColor.RGB = Colour(t)
                    Case "line" : If t = "none" Then s.Line.Visible = MsoTriState.msoFalse Else s.Line.Weight = Single.Parse(t, inv)
                    Case "dash" : s.Line.DashStyle = EnumValue(GetType(MsoLineDashStyle), "msoLine", t)
                    Case "color" : s.Line.ForeColor.RGB = Colour(t)
                    Case "begin" : s.Line.BeginArrowheadStyle = EnumValue(GetType(MsoArrowheadStyle), "msoArrowhead", t)
                    Case "end" : s.Line.EndArrowheadStyle = EnumValue(GetType(MsoArrowheadStyle), "msoArrowhead", t)
                    Case "text" : s.TextValue = t
                    Case "halign" : s.TextHAlign = EnumValue(GetType(XlHAlign), "xlHAlign", t)
                    Case "valign" : s.TextVAlign = EnumValue(GetType(XlVAlign), "xlVAlign", t)
                    Case Else : Throw New FormatException($"Unknown shape value '{kv.Key}' in: {line}")
                End Select
            Next
            Return True
        End Function

        ''' <summary>The shape lines of the sheet (a group's shapes before the group), then the selected shapes.</summary>
        Friend Function ShapeDescription() As IEnumerable(Of String)
            Dim selected = TryCast(SelectionRange, ShapeSelection)
            Return ShapeList.SelectMany(AddressOf ShapeLines).Concat(If(selected Is Nothing, {},
                {"<select shapes " & String.Join(",", selected.ShapeRange.Cast(Of Shape)().Select(Function(s) s.Name)) & ">"}))
        End Function

        Private Function ShapeLines(s As Shape) As IEnumerable(Of String)
            Dim n = Function(x As Single) " " & x.ToString(Globalization.CultureInfo.InvariantCulture)
            Dim head = n(s.Left) & n(s.Top) & n(s.Width) & n(s.Height)
            Select Case s.Type
                Case MsoShapeType.msoGroup
                    Return s.Members.SelectMany(AddressOf ShapeLines).Concat({$"<shape group{Pair("name", s.Name)}{Pair("items", String.Join(",", s.Members.Select(Function(x) x.Name)))}>"})
                Case MsoShapeType.msoLine : head = "line" & n(s.NodeList(0).X) & n(s.NodeList(0).Y) & n(s.NodeList(1).X) & n(s.NodeList(1).Y)
                Case MsoShapeType.msoTextBox : head = "textbox" & head
                Case Else : head = EnumName(GetType(MsoAutoShapeType), "msoShape", s.AutoShapeType) & head
            End Select
            Dim v = Pair("name", s.Name)
            If s.Fill.Visible = MsoTriState.msoFalse Then v &= Pair("fill", "none") Else If s.Fill.ForeColor.RGB <> &HFFFFFF Then v &= Pair("fill", Colour(s.Fill.ForeColor.RGB))
            If s.Line.Visible = MsoTriState.msoFalse Then v &= Pair("line", "none") Else If s.Line.Weight <> 0.75 Then v &= Pair("line", s.Line.Weight.ToString(Globalization.CultureInfo.InvariantCulture))
            If s.Line.DashStyle <> MsoLineDashStyle.msoLineSolid Then v &= Pair("dash", EnumName(GetType(MsoLineDashStyle), "msoLine", s.Line.DashStyle))
            If s.Line.ForeColor.RGB <> 0 Then v &= Pair("color", Colour(s.Line.ForeColor.RGB))
            If s.Line.BeginArrowheadStyle <> MsoArrowheadStyle.msoArrowheadNone Then v &= Pair("begin", EnumName(GetType(MsoArrowheadStyle), "msoArrowhead", s.Line.BeginArrowheadStyle))
            If s.Line.EndArrowheadStyle <> MsoArrowheadStyle.msoArrowheadNone Then v &= Pair("end", EnumName(GetType(MsoArrowheadStyle), "msoArrowhead", s.Line.EndArrowheadStyle))
            If s.TextValue <> "" Then v &= Pair("text", s.TextValue)
            If s.TextHAlign <> XlHAlign.xlHAlignLeft Then v &= Pair("halign", EnumName(GetType(XlHAlign), "xlHAlign", s.TextHAlign))
            If s.TextVAlign <> XlVAlign.xlVAlignTop Then v &= Pair("valign", EnumName(GetType(XlVAlign), "xlVAlign", s.TextVAlign))
            Return {$"<shape {head}{v}>"}
        End Function

        ''' <summary>The enum value named prefix &amp; text (any case), and the name of a value without its prefix.</summary>
        Private Shared Function EnumValue(type As Type, prefix As String, text As String) As Object
            Return [Enum].Parse(type, prefix & text, True)
        End Function

        Private Shared Function EnumName(type As Type, prefix As String, value As Object) As String
            Return [Enum].GetName(type, value).Substring(prefix.Length)
        End Function

        ''' <summary>"r,g,b" and an RGB colour (red in the low byte).</summary>
        Private Shared Function Colour(text As String) As Integer
            Dim c = text.Split(","c).Select(AddressOf Integer.Parse).ToArray()
            Return c(0) Or c(1) << 8 Or c(2) << 16
        End Function

        Private Shared Function Colour(rgb As Integer) As String
            Return $"{rgb And 255},{rgb >> 8 And 255},{rgb >> 16 And 255}"
        End Function
    End Class

    ''' <summary>The selection while shapes are selected: it answers ShapeRange.</summary>
    Partial Public Class ShapeSelection
        Inherits Range

        Friend Sub New(sheet As Worksheet, areas As IEnumerable(Of Area), shapes As ShapeRange)
            MyBase.New(sheet, areas)
            ShapeRange = shapes
        End Sub

        Public ReadOnly Property ShapeRange As ShapeRange
    End Class

End Namespace
