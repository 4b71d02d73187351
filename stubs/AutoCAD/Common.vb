' Stand-in for AutoCAD's automation library (Autodesk.AutoCAD.Interop.Common): model space, the entities the program
' adds (light-weight polylines, solids, hatches, circles, ellipses, multiline text), layers, line types (loaded from
' the line-type file this stand-in holds), text styles, true colours, and AutoCAD's enumerations with its numbers.
' Entities keep what is set; an MText's bounding box is computed from its text, height, width and attachment.
Imports System.Globalization
Imports System.Runtime.InteropServices
Imports Autodesk.AutoCAD.Interop

Namespace Autodesk.AutoCAD.Interop.Common

    Public Enum ACAD_COLOR
        acByBlock = 0
        acRed = 1
        acYellow = 2
        acGreen = 3
        acCyan = 4
        acBlue = 5
        acMagenta = 6
        acWhite = 7
        acByLayer = 256
    End Enum

    Public Enum ACAD_LWEIGHT
        acLnWtByLwDefault = -3
        acLnWtByBlock = -2
        acLnWtByLayer = -1
        acLnWt000 = 0
        acLnWt005 = 5
        acLnWt009 = 9
        acLnWt013 = 13
        acLnWt015 = 15
        acLnWt018 = 18
        acLnWt020 = 20
        acLnWt025 = 25
        acLnWt030 = 30
        acLnWt035 = 35
        acLnWt040 = 40
        acLnWt050 = 50
        acLnWt053 = 53
        acLnWt060 = 60
        acLnWt070 = 70
        acLnWt080 = 80
        acLnWt090 = 90
        acLnWt100 = 100
        acLnWt106 = 106
        acLnWt120 = 120
        acLnWt140 = 140
        acLnWt158 = 158
        acLnWt200 = 200
        acLnWt211 = 211
    End Enum

    Public Enum AcAttachmentPoint
        acAttachmentPointTopLeft = 1
        acAttachmentPointTopCenter = 2
        acAttachmentPointTopRight = 3
        acAttachmentPointMiddleLeft = 4
        acAttachmentPointMiddleCenter = 5
        acAttachmentPointMiddleRight = 6
        acAttachmentPointBottomLeft = 7
        acAttachmentPointBottomCenter = 8
        acAttachmentPointBottomRight = 9
    End Enum

    Public Enum AcDrawingDirection
        acLeftToRight = 1
        acRightToLeft = 2
        acTopToBottom = 3
        acBottomToTop = 4
        acByStyle = 5
    End Enum

    Public Enum AcRegenType
        acActiveViewport = 0
        acAllViewports = 1
    End Enum

    Public Enum AcColorMethod
        acColorMethodByLayer = 192
        acColorMethodByBlock = 193
        acColorMethodByRGB = 194
        acColorMethodByACI = 195
    End Enum

    ''' <summary>A true colour: by layer, by block, an index or RGB.</summary>
    Public Class AcadAcCmColor
        Public Property ColorMethod As AcColorMethod = AcColorMethod.acColorMethodByLayer
        Public Property ColorIndex As ACAD_COLOR = ACAD_COLOR.acByLayer
        Public Property Red As Integer
        Public Property Green As Integer
        Public Property Blue As Integer

        Public Sub SetRGB(Red As Integer, Green As Integer, Blue As Integer)
            Me.Red = Red : Me.Green = Green : Me.Blue = Blue
            ColorMethod = AcColorMethod.acColorMethodByRGB
        End Sub

        Friend Function Copy() As AcadAcCmColor
            Return DirectCast(MemberwiseClone(), AcadAcCmColor)
        End Function

        Public Overrides Function ToString() As String
            Select Case ColorMethod
                Case AcColorMethod.acColorMethodByRGB : Return $"RGB({Red},{Green},{Blue})"
                Case AcColorMethod.acColorMethodByACI : Return "ACI " & CInt(ColorIndex)
                Case AcColorMethod.acColorMethodByBlock : Return "ByBlock"
                Case Else : Return "ByLayer"
            End Select
        End Function
    End Class

    ''' <summary>What every entity has: layer, line type, line weight, line-type scale, colour, handle.</summary>
    Public MustInherit Class AcadEntity
        Friend ReadOnly Doc As AcadDocument
        Private mLayer As String = "0", mLinetype As String = "ByLayer", mColor As New AcadAcCmColor

        Friend Sub New(doc As AcadDocument)
            Me.Doc = doc
            Handle = doc.NewHandle()
            doc.Entities.Add(Me)
        End Sub

        Public ReadOnly Property Handle As String
        Public MustOverride ReadOnly Property ObjectName As String

        ''' <summary>A layer of the drawing (an unknown name is refused, as AutoCAD does).</summary>
        Public Property Layer As String
            Get
                Return mLayer
            End Get
            Set(v As String)
                mLayer = Doc.Layers.Item(v).Name
            End Set
        End Property

        ''' <summary>ByLayer, ByBlock or a loaded line type (an unloaded one is refused).</summary>
        Public Property Linetype As String
            Get
                Return mLinetype
            End Get
            Set(v As String)
                If String.Equals(v, "ByLayer", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(v, "ByBlock", StringComparison.OrdinalIgnoreCase) Then
                    mLinetype = v
                Else
                    mLinetype = Doc.Linetypes.Item(v).Name
                End If
            End Set
        End Property

        Public Property Lineweight As ACAD_LWEIGHT = ACAD_LWEIGHT.acLnWtByLayer
        Public Property LinetypeScale As Double = 1

        Public Property TrueColor As AcadAcCmColor
            Get
                Return mColor.Copy()
            End Get
            Set(v As AcadAcCmColor)
                mColor = v.Copy()
            End Set
        End Property

        ''' <summary>The colour as an index: setting it makes the true colour by layer, by block or that index.</summary>
        Public Property Color As ACAD_COLOR
            Get
                Return If(mColor.ColorMethod = AcColorMethod.acColorMethodByLayer, ACAD_COLOR.acByLayer, If(mColor.ColorMethod = AcColorMethod.acColorMethodByBlock, ACAD_COLOR.acByBlock, mColor.ColorIndex))
            End Get
            Set(v As ACAD_COLOR)
                mColor = New AcadAcCmColor With {.ColorIndex = v, .ColorMethod = If(v = ACAD_COLOR.acByLayer, AcColorMethod.acColorMethodByLayer, If(v = ACAD_COLOR.acByBlock, AcColorMethod.acColorMethodByBlock, AcColorMethod.acColorMethodByACI))}
            End Set
        End Property

        Public Sub Delete()
            Doc.Entities.Remove(Me)
        End Sub

        ''' <summary>One line of the drawing's list: kind, handle, the common properties, then the entity's own.</summary>
        Friend Function Describe() As String
            Return $"{ObjectName} handle={Handle} layer={Layer} linetype={Linetype} lineweight={CInt(Lineweight)} ltscale={N(LinetypeScale)} color={mColor} {Own()}"
        End Function

        Friend MustOverride Function Own() As String

        Friend Shared Function N(v As Double) As String
            Return Math.Round(v, 4).ToString(CultureInfo.InvariantCulture)
        End Function

        Friend Shared Function P(ByVal pt As Double()) As String
            Return "(" & N(pt(0)) & "," & N(pt(1)) & ")"
        End Function

        Friend Shared Function Point(v As Object) As Double()
            Dim a = CType(v, Array)
            Return {CDbl(a.GetValue(a.GetLowerBound(0))), CDbl(a.GetValue(a.GetLowerBound(0) + 1)), If(a.Length > 2, CDbl(a.GetValue(a.GetLowerBound(0) + 2)), 0.0)}
        End Function
    End Class

    Public Class AcadLWPolyline
        Inherits AcadEntity
        Friend ReadOnly Vertices As New List(Of Double())
        Friend ReadOnly Widths As New Dictionary(Of Integer, Double())

        Friend Sub New(doc As AcadDocument, flat As Double())
            MyBase.New(doc)
            For i = 0 To flat.Length \ 2 - 1
                Vertices.Add({flat(2 * i), flat(2 * i + 1)})
            Next
        End Sub

        Public Overrides ReadOnly Property ObjectName As String = "AcDbPolyline"
        Public Property Closed As Boolean

        ''' <summary>Vertex Index as {x, y}; setting it moves that vertex.</summary>
        Public Property Coordinate(Index As Integer) As Double()
            Get
                Return CType(Vertices(Index).Clone(), Double())
            End Get
            Set(v As Double())
                Vertices(Index) = {v(0), v(1)}
            End Set
        End Property

        Public Sub SetWidth(SegmentIndex As Integer, StartWidth As Double, EndWidth As Double)
            Widths(SegmentIndex) = {StartWidth, EndWidth}
        End Sub

        Friend Overrides Function Own() As String
            Return $"closed={Closed} points=" & String.Join(" ", Vertices.Select(AddressOf P)) &
                String.Concat(Widths.OrderBy(Function(k) k.Key).Select(Function(k) $" width{k.Key}={N(k.Value(0))}/{N(k.Value(1))}"))
        End Function
    End Class

    Public Class AcadSolid
        Inherits AcadEntity
        Friend ReadOnly Corners As Double()()

        Friend Sub New(doc As AcadDocument, corners As Double()())
            MyBase.New(doc)
            Me.Corners = corners
        End Sub

        Public Overrides ReadOnly Property ObjectName As String = "AcDbSolid"

        Friend Overrides Function Own() As String
            Return "points=" & String.Join(" ", Corners.Select(AddressOf P))
        End Function
    End Class

    Public Class AcadCircle
        Inherits AcadEntity
        Friend ReadOnly Center As Double(), Radius As Double

        Friend Sub New(doc As AcadDocument, center As Double(), radius As Double)
            MyBase.New(doc)
            Me.Center = center : Me.Radius = radius
        End Sub

        Public Overrides ReadOnly Property ObjectName As String = "AcDbCircle"

        Friend Overrides Function Own() As String
            Return $"center={P(Center)} radius={N(Radius)}"
        End Function
    End Class

    Public Class AcadEllipse
        Inherits AcadEntity
        Friend ReadOnly Center As Double(), MajorAxis As Double(), RadiusRatio As Double

        Friend Sub New(doc As AcadDocument, center As Double(), majorAxis As Double(), ratio As Double)
            MyBase.New(doc)
            Me.Center = center : Me.MajorAxis = majorAxis : RadiusRatio = ratio
        End Sub

        Public Overrides ReadOnly Property ObjectName As String = "AcDbEllipse"

        Friend Overrides Function Own() As String
            Return $"center={P(Center)} majoraxis={P(MajorAxis)} ratio={N(RadiusRatio)}"
        End Function
    End Class

    ''' <summary>A hatch: pattern, angle and scale, and the entities of its outer loop (by handle).</summary>
    Public Class AcadHatch
        Inherits AcadEntity
        Friend ReadOnly PatternName As String, Associative As Boolean
        Friend ReadOnly Loops As New List(Of String())

        Friend Sub New(doc As AcadDocument, patternName As String, associative As Boolean)
            MyBase.New(doc)
            Me.PatternName = patternName : Me.Associative = associative
        End Sub

        Public Overrides ReadOnly Property ObjectName As String = "AcDbHatch"
        Public Property PatternAngle As Double
        Public Property PatternScale As Double = 1

        Public Sub AppendOuterLoop(ObjectArray As Object)
            Loops.Add(CType(ObjectArray, IEnumerable).Cast(Of AcadEntity)().Select(Function(e) e.Handle).ToArray())
        End Sub

        ''' <summary>Computes the hatch from its loops: there must be one.</summary>
        Public Sub Evaluate()
            If Loops.Count = 0 Then Throw New COMException("Invalid input", &H80020009)
        End Sub

        Friend Overrides Function Own() As String
            Return $"pattern={PatternName} angle={N(PatternAngle)} scale={N(PatternScale)} associative={Associative} loops=" & String.Join(";", Loops.Select(Function(l) String.Join(",", l)))
        End Function
    End Class

    ''' <summary>
    ''' Multiline text. Its layout is computed: a character from U+2E80 up is Height wide, any other half of it; lines wrap
    ''' at Width (0: no wrapping) and lie 5/3 Height apart. The frame is Width wide (the text's width when Width is 0)
    ''' and as high as the text; the attachment point names the point of the frame that is the insertion point, and the
    ''' text is justified in the frame (left, centre, right). Setting the attachment point keeps the frame where it is
    ''' and moves the insertion point. The bounding box is the text's.
    ''' </summary>
    Public Class AcadMText
        Inherits AcadEntity
        Friend InsertionPoint As Double()
        Private mStyle As String, mAttachment As AcAttachmentPoint = AcAttachmentPoint.acAttachmentPointTopLeft

        Friend Sub New(doc As AcadDocument, point As Double(), width As Double, text As String)
            MyBase.New(doc)
            InsertionPoint = point : Me.Width = width : TextString = text
            mStyle = doc.ActiveTextStyle.Name
        End Sub

        Public Overrides ReadOnly Property ObjectName As String = "AcDbMText"
        Public Property TextString As String
        Public Property Width As Double
        Public Property Height As Double = 2.5
        Public Property DrawingDirection As AcDrawingDirection = AcDrawingDirection.acLeftToRight

        Public Property AttachmentPoint As AcAttachmentPoint
            Get
                Return mAttachment
            End Get
            Set(v As AcAttachmentPoint)
                Dim f = Frame()
                mAttachment = v
                Dim col = (CInt(v) - 1) Mod 3, row = (CInt(v) - 1) \ 3
                InsertionPoint = {f(0) + f(2) * col / 2, f(1) - f(3) * row / 2, 0}
            End Set
        End Property

        ''' <summary>A text style of the drawing (an unknown name is refused).</summary>
        Public Property StyleName As String
            Get
                Return mStyle
            End Get
            Set(v As String)
                mStyle = Doc.TextStyles.Item(v).Name
            End Set
        End Property

        Private Function Lines() As List(Of Double)
            Dim result As New List(Of Double), current = 0.0
            For Each ch In If(TextString, "")
                If ch = vbCr OrElse ch = vbLf Then
                    If ch = vbLf Then result.Add(current) : current = 0
                    Continue For
                End If
                Dim w = If(AscW(ch) >= &H2E80, Height, Height / 2)
                If Width > 0 AndAlso current > 0 AndAlso current + w > Width + 0.000001 Then result.Add(current) : current = 0
                current += w
            Next
            result.Add(current)
            Return result
        End Function

        ''' <summary>The frame as {left, top, width, height}.</summary>
        Private Function Frame() As Double()
            Dim ls = Lines()
            Dim w = If(Width > 0, Width, ls.Max()), h = Height + (ls.Count - 1) * Height * 5 / 3
            Dim col = (CInt(mAttachment) - 1) Mod 3, row = (CInt(mAttachment) - 1) \ 3
            Return {InsertionPoint(0) - w * col / 2, InsertionPoint(1) + h * row / 2, w, h}
        End Function

        Public Sub GetBoundingBox(ByRef MinPoint As Object, ByRef MaxPoint As Object)
            Dim f = Frame(), tw = Lines().Max()
            Dim col = (CInt(mAttachment) - 1) Mod 3
            Dim left = f(0) + (f(2) - tw) * col / 2
            MinPoint = New Double() {left, f(1) - f(3), 0}
            MaxPoint = New Double() {left + tw, f(1), 0}
        End Sub

        Public Sub Move(Point1 As Object, Point2 As Object)
            Dim a = Point(Point1), b = Point(Point2)
            InsertionPoint = {InsertionPoint(0) + b(0) - a(0), InsertionPoint(1) + b(1) - a(1), 0}
        End Sub

        Friend Overrides Function Own() As String
            Dim mn As Object = Nothing, mx As Object = Nothing
            GetBoundingBox(mn, mx)
            Return $"insertion={P(InsertionPoint)} attachment={AttachmentPoint.ToString().Replace("acAttachmentPoint", "")} width={N(Width)} height={N(Height)} style={StyleName} box={P(CType(mn, Double()))}-{P(CType(mx, Double()))} text=""{TextString}"""
        End Function
    End Class

    Public Class AcadModelSpace
        Private ReadOnly Doc As AcadDocument

        Friend Sub New(doc As AcadDocument)
            Me.Doc = doc
        End Sub

        ''' <summary>Vertices as x, y pairs.</summary>
        Public Function AddLightWeightPolyline(VerticesList As Object) As AcadLWPolyline
            Dim flat = CType(VerticesList, Array).Cast(Of Object)().Select(Function(v) CDbl(v)).ToArray()
            If flat.Length < 4 OrElse flat.Length Mod 2 <> 0 Then Throw New ArgumentException("Invalid argument VerticesList")
            Return New AcadLWPolyline(Doc, flat)
        End Function

        Public Function AddSolid(Point1 As Object, Point2 As Object, point3 As Object, Point4 As Object) As AcadSolid
            Return New AcadSolid(Doc, {AcadEntity.Point(Point1), AcadEntity.Point(Point2), AcadEntity.Point(point3), AcadEntity.Point(Point4)})
        End Function

        Public Function AddCircle(Center As Object, Radius As Double) As AcadCircle
            Return New AcadCircle(Doc, AcadEntity.Point(Center), Radius)
        End Function

        Public Function AddEllipse(Center As Object, MajorAxis As Object, RadiusRatio As Double) As AcadEllipse
            If RadiusRatio <= 0 OrElse RadiusRatio > 1 Then Throw New ArgumentException("Invalid argument RadiusRatio")
            Return New AcadEllipse(Doc, AcadEntity.Point(Center), AcadEntity.Point(MajorAxis), RadiusRatio)
        End Function

        Public Function AddHatch(PatternType As Integer, PatternName As String, Associativity As Boolean, Optional HatchObjectType As Object = Nothing) As AcadHatch
            Return New AcadHatch(Doc, PatternName, Associativity)
        End Function

        Public Function AddMText(InsertionPoint As Object, Width As Double, Text As String) As AcadMText
            Return New AcadMText(Doc, AcadEntity.Point(InsertionPoint), Width, Text)
        End Function
    End Class

    Public Class AcadLayer
        Friend Sub New(name As String)
            Me.Name = name
        End Sub
        Public ReadOnly Property Name As String
        Public Property Linetype As String = "Continuous"
        Public Property Lineweight As ACAD_LWEIGHT = ACAD_LWEIGHT.acLnWtByLwDefault
    End Class

    Public Class AcadLayers
        Private ReadOnly Doc As AcadDocument
        Friend ReadOnly List As New List(Of AcadLayer) From {New AcadLayer("0")}

        Friend Sub New(doc As AcadDocument)
            Me.Doc = doc
        End Sub

        ''' <summary>The layer of that name, added when the drawing has none.</summary>
        Public Function Add(Name As String) As AcadLayer
            Dim l = List.FirstOrDefault(Function(x) String.Equals(x.Name, Name, StringComparison.OrdinalIgnoreCase))
            If l Is Nothing Then l = New AcadLayer(Name) : List.Add(l)
            Return l
        End Function

        Friend Function Item(name As String) As AcadLayer
            Dim l = List.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
            If l Is Nothing Then Throw New COMException("Key not found", &H80020009)
            Return l
        End Function
    End Class

    Public Class AcadLineType
        Friend Sub New(name As String, description As String)
            Me.Name = name : Me.Description = description
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property Description As String
    End Class

    ''' <summary>The drawing's line types: ByBlock, ByLayer and Continuous, plus those loaded from a line-type file.</summary>
    Public Class AcadLineTypes
        Implements IEnumerable
        Friend ReadOnly List As New List(Of AcadLineType) From {New AcadLineType("ByBlock", ""), New AcadLineType("ByLayer", ""), New AcadLineType("Continuous", "Solid line")}

        ''' <summary>
        ''' The line-type file this stand-in holds (the one named acad.lin): each *NAME,description line is followed by its
        ''' pattern (dash lengths; negative is a gap, 0 a dot).
        ''' </summary>
        Friend Const HeldFile As String =
            "*DASHED,Dashed __ __ __" & vbLf & "A,.5,-.25" & vbLf &
            "*HIDDEN,Hidden _ _ _" & vbLf & "A,.25,-.125" & vbLf &
            "*HIDDEN2,Hidden (.5x) _ _ _" & vbLf & "A,.125,-.0625" & vbLf &
            "*CENTER,Center ____ _ ____" & vbLf & "A,1.25,-.25,.25,-.25" & vbLf &
            "*DASHDOT,Dash dot __ . __ ." & vbLf & "A,.5,-.25,0,-.25" & vbLf &
            "*DASHDOT2,Dash dot (.5x) _._._" & vbLf & "A,.25,-.125,0,-.125" & vbLf &
            "*DASHDOTX2,Dash dot (2x) ____ . ____" & vbLf & "A,1.0,-.5,0,-.5" & vbLf &
            "*DIVIDE,Divide __ . . __ . ." & vbLf & "A,.5,-.25,0,-.25,0,-.25" & vbLf &
            "*DIVIDE2,Divide (.5x) _.._.._" & vbLf & "A,.25,-.125,0,-.125,0,-.125" & vbLf &
            "*DIVIDEX2,Divide (2x) ____ . . ____" & vbLf & "A,1.0,-.5,0,-.5,0,-.5" & vbLf &
            "*DOT,Dot . . . ." & vbLf & "A,0,-.25" & vbLf &
            "*DOT2,Dot (.5x) ....." & vbLf & "A,0,-.125" & vbLf

        ''' <summary>Loads a line type from a file (the held acad.lin or a file on disk); one already loaded, or one the file lacks, is refused.</summary>
        Public Sub Load(Name As String, FileName As String)
            If List.Any(Function(t) String.Equals(t.Name, Name, StringComparison.OrdinalIgnoreCase)) Then Throw New COMException("Duplicate record name", &H80020009)
            Dim text = If(String.Equals(FileName, "acad.lin", StringComparison.OrdinalIgnoreCase), HeldFile, IO.File.ReadAllText(FileName))
            Dim line = text.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).FirstOrDefault(Function(l) l.StartsWith("*" & Name & ",", StringComparison.OrdinalIgnoreCase))
            If line Is Nothing Then Throw New COMException("Linetype not found in " & FileName, &H80020009)
            List.Add(New AcadLineType(line.Substring(1, Name.Length).ToUpperInvariant(), line.Substring(Name.Length + 2).Trim()))
        End Sub

        Friend Function Item(name As String) As AcadLineType
            Dim t = List.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
            If t Is Nothing Then Throw New COMException("Key not found", &H80020009)
            Return t
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.ToList().GetEnumerator()
        End Function
    End Class

    Public Class AcadTextStyle
        Friend Sub New(name As String)
            Me.Name = name
        End Sub
        Public ReadOnly Property Name As String
        Friend Typeface As String = "", Bold As Boolean, Italic As Boolean, Charset As Integer, PitchAndFamily As Integer

        Public Sub SetFont(Typeface As String, Bold As Boolean, Italic As Boolean, Charset As Integer, PitchAndFamily As Integer)
            Me.Typeface = Typeface : Me.Bold = Bold : Me.Italic = Italic : Me.Charset = Charset : Me.PitchAndFamily = PitchAndFamily
        End Sub
    End Class

    Public Class AcadTextStyles
        Friend ReadOnly List As New List(Of AcadTextStyle)

        ''' <summary>The text style of that name, added when the drawing has none.</summary>
        Public Function Add(Name As String) As AcadTextStyle
            Dim s = List.FirstOrDefault(Function(x) String.Equals(x.Name, Name, StringComparison.OrdinalIgnoreCase))
            If s Is Nothing Then s = New AcadTextStyle(Name) : List.Add(s)
            Return s
        End Function

        Friend Function Item(name As String) As AcadTextStyle
            Dim s = List.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
            If s Is Nothing Then Throw New COMException("Key not found", &H80020009)
            Return s
        End Function
    End Class

End Namespace
