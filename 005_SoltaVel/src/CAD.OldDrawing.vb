' Turns Office shape and Excel cell formatting into AutoCAD entities: filled arrowheads at the
' ends of a straight line, a closed rectangular outline, and border width, linetype and colour for
' a polyline. All three routines work through state shared across the partial class CAD. plineObj
' is the polyline being decorated or built, 单个图形 supplies the Office shape's geometry and line
' format, and ActDoc's model space receives every new entity. solidObj and hatchObj are
' overwritten with the last solid or hatch created. The arrowhead routine expects plineObj to
' already be the line between the given points; it pulls the line's ends back and adds the filled
' heads there.
Imports System.Object
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop.Excel
Imports System.Drawing
Imports LaMarvin.Windows.Forms
Imports acadApp = Autodesk.AutoCAD.Interop.AcadApplication

Partial Public Class CAD
#Region "声明"
#End Region

    ''' <summary>
    ''' Draws the begin and end arrowheads of 单个图形 for the line from (起点X, 起点Y) to (终点X, 终点Y).
    ''' Vertex 0 of plineObj is treated as the start point and vertex 1 as the end point. Each head
    ''' is sized from plineObj.Lineweight, and the matching vertex is moved inward so the line stops
    ''' inside the head instead of running through its tip. Only exactly vertical or exactly
    ''' horizontal lines get solid heads; a sloped line gets no Open, Diamond or Triangle head, and
    ''' its Oval head is centred on the end point.
    ''' </summary>
    Public Sub 绘制线条箭头bak(ByVal 起点X As Double, ByVal 起点Y As Double, ByVal 终点X As Double, ByVal 终点Y As Double)
        ' Cleared only by the sloped-line branches and never reset, so it is shared by both
        ' sections; both sections test the same coordinates, so a sloped line clears it in
        ' whichever section reaches it.
        Dim flg As Boolean = True
        Dim Point() As Double
        ' Three-element arrays hold x, y, z for AutoCAD; z stays 0, so heads lie in the XY plane.
        Dim point1(2), point2(2), point3(2), point4(2) As Double
        Dim height, width As Double
        point1(2) = 0
        point2(2) = 0
        point3(2) = 0
        point4(2) = 0
        ' In every branch, width is the head's length along the line and height is half its spread
        ' across the line, for Open and Triangle heads. For example, Lineweight 30 falls in the
        ' "<= 50" case, giving width 5 and height 2. Negative values, which AutoCAD uses for
        ' ByLayer, ByBlock and Default, land in the first case.
        Select Case plineObj.Lineweight
            Case Is <= 15
                width = 2.5
                height = 1.0
            Case Is <= 25
                width = 2.5 * 3.2 / 2
                height = 1.0 * 3.2 / 2
            Case Is <= 50

                width = 2.5 * 4 / 2
                height = 1.0 * 4 / 2
            Case Is <= 60
                width = 2.5 * 5 / 2
                height = 1.0 * 5 / 2
            Case Is <= 80

                width = 2.5 * 6 / 2
                height = 1.0 * 6 / 2
            Case Is <= 100

                width = 2.5 * 6.4 / 2
                height = 1.0 * 6.4 / 2
            Case Is <= 120

                width = 2.5 * 8 / 2
                height = 1.0 * 8 / 2
            Case Is <= 200

                width = 2.5 * 10 / 2
                height = 1.0 * 10 / 2
            Case Else
                ' Above 200 the size grows linearly: Lineweight 211 gives width 211*3/30 = 21.1
                ' and height 211*1.2/30 = 8.44.
                width = ((CInt(plineObj.Lineweight) * 3 / 30))
                height = CInt(plineObj.Lineweight) * 1.2 / 30
        End Select

        point1(2) = 0
        point2(2) = 0
        point3(2) = 0
        point4(2) = 0
        ' The begin head is built around the start point and points away from the end point.
        Select Case 单个图形.Line.BeginArrowheadStyle
            ' Mixed and None add nothing and leave vertex 0 where it is.
            Case Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadStyleMixed, Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadNone
            Case Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadOpen, Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadStealth
                ' The vertical and horizontal tests use exact Double equality, so a line that is
                ' off by any tiny amount counts as sloped.
                If 起点X = 终点X Then
                    point1(0) = 起点X - height
                    point3(0) = 起点X + height
                    point4(0) = 起点X
                    If 起点Y > 终点Y Then
                        point1(1) = 起点Y - width
                        point3(1) = 起点Y - width
                        point4(1) = 起点Y - width / 2
                        ' Worked case: start (0,10), end (0,0), width 5, height 2 gives corners
                        ' (-2,5) and (2,5), notch (0,7.5), tip (0,10), and vertex 0 moves from y
                        ' 10 to 7.5, the notch.
                        Point = plineObj.Coordinate(0)
                        Point(1) = Point(1) - width / 2
                        plineObj.Coordinate(0) = Point
                    Else
                        point1(1) = 起点Y + width
                        point3(1) = 起点Y + width
                        point4(1) = 起点Y + width / 2
                        Point = plineObj.Coordinate(0)
                        Point(1) = Point(1) + width / 2
                        plineObj.Coordinate(0) = Point
                    End If
                ElseIf 起点Y = 终点Y Then
                    point1(1) = 起点Y + height
                    point3(1) = 起点Y - height
                    point4(1) = 起点Y
                    If 起点X > 终点X Then
                        point1(0) = 起点X - width
                        point3(0) = 起点X - width
                        point4(0) = 起点X - width / 2
                        Point = plineObj.Coordinate(0)
                        Point(0) = Point(0) - width / 2
                        plineObj.Coordinate(0) = Point
                    Else
                        point1(0) = 起点X + width
                        point3(0) = 起点X + width
                        point4(0) = 起点X + width / 2
                        Point = plineObj.Coordinate(0)
                        Point(0) = Point(0) + width / 2
                        plineObj.Coordinate(0) = Point
                    End If
                Else
                    ' Sloped line: no head is drawn and vertex 0 is not moved.
                    flg = False
                End If
                If flg = True Then
                    point2(0) = 起点X
                    point2(1) = 起点Y
                    ' AutoCAD fills a solid by joining its third and fourth points in crossed
                    ' order, so passing point4 before point3 outlines point1, tip, point3, notch,
                    ' which is an arrow with an indented back.
                    solidObj = ActDoc.ModelSpace.AddSolid(point1, point2, point4, point3)
                    solidObj.TrueColor = plineObj.TrueColor
                End If
            ' Diamond: the tip is at the start point, the side corners are width/2 back and
            ' width/2 to each side, and the far corner is width back. For start (10,0), end (0,0),
            ' width 5: corners (7.5,2.5), (7.5,-2.5), far corner (5,0), and vertex 0 moves to x
            ' 7.5.
            Case Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadDiamond
                If 起点X = 终点X Then
                    point1(0) = 起点X - width / 2
                    point3(0) = 起点X + width / 2
                    point4(0) = 起点X
                    If 起点Y > 终点Y Then
                        point1(1) = 起点Y - width / 2
                        point3(1) = 起点Y - width / 2
                        point4(1) = 起点Y - width
                        Point = plineObj.Coordinate(0)
                        Point(1) = Point(1) - width / 2
                        plineObj.Coordinate(0) = Point
                    Else
                        point1(1) = 起点Y + width / 2
                        point3(1) = 起点Y + width / 2
                        point4(1) = 起点Y + width
                        Point = plineObj.Coordinate(0)
                        Point(1) = Point(1) + width / 2
                        plineObj.Coordinate(0) = Point
                    End If
                ElseIf 起点Y = 终点Y Then
                    point1(1) = 起点Y + width / 2
                    point3(1) = 起点Y - width / 2
                    point4(1) = 起点Y
                    If 起点X > 终点X Then
                        point1(0) = 起点X - width / 2
                        point3(0) = 起点X - width / 2
                        point4(0) = 起点X - width
                        Point = plineObj.Coordinate(0)
                        Point(0) = Point(0) - width / 2
                        plineObj.Coordinate(0) = Point
                    Else
                        point1(0) = 起点X + width / 2
                        point3(0) = 起点X + width / 2
                        point4(0) = 起点X + width
                        Point = plineObj.Coordinate(0)
                        Point(0) = Point(0) + width / 2
                        plineObj.Coordinate(0) = Point
                    End If
                Else
                    flg = False
                End If
                If flg = True Then
                    point2(0) = 起点X
                    point2(1) = 起点Y
                    solidObj = ActDoc.ModelSpace.AddSolid(point1, point2, point4, point3)
                    solidObj.TrueColor = plineObj.TrueColor
                End If
            ' A solid hatch is created first and then given a circle as its outer boundary; both
            ' the circle and the hatch stay in model space.
            Case Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadOval
                Dim patternName As String = "solid"
                Dim patternType As Integer = 0
                Dim associativity As Boolean = True
                hatchObj = ActDoc.ModelSpace.AddHatch(patternType, patternName, associativity)
                'the color to the same color as the polyline 
                hatchObj.TrueColor = plineObj.TrueColor
                'create an array of outer loops 
                Dim outerLoops(0) As Autodesk.AutoCAD.Interop.Common.AcadEntity
                Dim circleCenter(2) As Double
                ' A sloped line takes the Else branch, so the circle is centred on the start point
                ' and the vertex is not moved.
                If 起点X = 终点X Then
                    If 起点Y > 终点Y Then
                        circleCenter(0) = 起点X
                        circleCenter(1) = 起点Y - width / 2
                        Point = plineObj.Coordinate(0)
                        Point(1) = Point(1) - width / 2
                        plineObj.Coordinate(0) = Point
                    Else
                        circleCenter(0) = 起点X
                        circleCenter(1) = 起点Y + width / 2
                        Point = plineObj.Coordinate(0)
                        Point(1) = Point(1) + width / 2
                        plineObj.Coordinate(0) = Point
                    End If
                ElseIf 起点Y = 终点Y Then
                    If 起点X > 终点X Then
                        circleCenter(0) = 起点X - width / 2
                        circleCenter(1) = 起点Y
                        Point = plineObj.Coordinate(0)
                        Point(0) = Point(0) - width / 2
                        plineObj.Coordinate(0) = Point
                    Else
                        circleCenter(0) = 起点X + width / 2
                        circleCenter(1) = 起点Y
                        Point = plineObj.Coordinate(0)
                        Point(0) = Point(0) + width / 2
                        plineObj.Coordinate(0) = Point
                    End If
                Else
                    circleCenter(0) = 起点X
                    circleCenter(1) = 起点Y
                End If
                circleCenter(2) = 0
                'creates a circle 
                Dim radius As Double = width / 2
                outerLoops(0) = ActDoc.ModelSpace.AddCircle(circleCenter, radius)
                outerLoops(0).TrueColor = plineObj.TrueColor
                ' The loop argument must be an array of entities, so the single circle is wrapped
                ' in a one-element array.
                hatchObj.AppendOuterLoop(outerLoops)
            ' Triangle: the base is a full width back from the tip and the vertex moves all the
            ' way to the base, further than for Open or Diamond heads.
            Case Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadTriangle
                If 起点X = 终点X Then
                    point1(0) = 起点X - height
                    point3(0) = 起点X + height
                    If 起点Y > 终点Y Then
                        point1(1) = 起点Y - width
                        point3(1) = 起点Y - width
                        Point = plineObj.Coordinate(0)
                        Point(1) = Point(1) - width
                        plineObj.Coordinate(0) = Point
                    Else
                        point1(1) = 起点Y + width
                        point3(1) = 起点Y + width
                        Point = plineObj.Coordinate(0)
                        Point(1) = Point(1) + width
                        plineObj.Coordinate(0) = Point
                    End If
                ElseIf 起点Y = 终点Y Then
                    point1(1) = 起点Y + height
                    point3(1) = 起点Y - height
                    If 起点X > 终点X Then
                        point1(0) = 起点X - width
                        point3(0) = 起点X - width
                        Point = plineObj.Coordinate(0)
                        Point(0) = Point(0) - width
                        plineObj.Coordinate(0) = Point
                    Else
                        point1(0) = 起点X + width
                        point3(0) = 起点X + width
                        Point = plineObj.Coordinate(0)
                        Point(0) = Point(0) + width
                        plineObj.Coordinate(0) = Point
                    End If
                Else
                    flg = False
                End If
                If flg = True Then
                    point2(0) = 起点X
                    point2(1) = 起点Y
                    ' Making the fourth point equal to the third collapses the four-point solid
                    ' into a triangle.
                    point4(0) = point3(0)
                    point4(1) = point3(1)
                    solidObj = ActDoc.ModelSpace.AddSolid(point1, point2, point3, point4)
                    solidObj.TrueColor = plineObj.TrueColor
                End If
        End Select

        ' The end head mirrors the begin head: it is built at (终点X, 终点Y), offsets run back toward
        ' the start point, and vertex 1 is moved instead of vertex 0.
        Select Case 单个图形.Line.EndArrowheadStyle
            Case Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadStyleMixed, Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadNone
            Case Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadOpen, Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadStealth
                If 起点X = 终点X Then
                    point1(0) = 终点X - height
                    point3(0) = 终点X + height
                    ' In this branch 起点X equals 终点X, so the notch sits on the line.
                    point4(0) = 起点X
                    If 起点Y > 终点Y Then
                        point1(1) = 终点Y + width
                        point3(1) = 终点Y + width
                        point4(1) = 终点Y + width / 2
                        ' Worked case: start (0,0), end (0,10), width 5 takes the Else branch:
                        ' notch (0,7.5), and vertex 1 moves from y 10 to 7.5.
                        Point = plineObj.Coordinate(1)
                        Point(1) = Point(1) + width / 2
                        plineObj.Coordinate(1) = Point
                    Else
                        point1(1) = 终点Y - width
                        point3(1) = 终点Y - width
                        point4(1) = 终点Y - width / 2
                        Point = plineObj.Coordinate(1)
                        Point(1) = Point(1) - width / 2
                        plineObj.Coordinate(1) = Point
                    End If
                ElseIf 起点Y = 终点Y Then
                    point1(1) = 终点Y + height
                    point3(1) = 终点Y - height
                    point4(1) = 终点Y
                    If 起点X > 终点X Then
                        point1(0) = 终点X + width
                        point3(0) = 终点X + width
                        point4(0) = 终点X + width / 2
                        Point = plineObj.Coordinate(1)
                        Point(0) = Point(0) + width / 2
                        plineObj.Coordinate(1) = Point
                    Else
                        point1(0) = 终点X - width
                        point3(0) = 终点X - width
                        point4(0) = 终点X - width / 2
                        Point = plineObj.Coordinate(1)
                        Point(0) = Point(0) - width / 2
                        plineObj.Coordinate(1) = Point
                    End If
                Else
                    ' Sloped line: no end head and vertex 1 is not moved.
                    flg = False
                End If
                If flg = True Then
                    point2(0) = 终点X
                    point2(1) = 终点Y
                    solidObj = ActDoc.ModelSpace.AddSolid(point1, point2, point4, point3)
                    solidObj.TrueColor = plineObj.TrueColor
                End If
            Case Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadDiamond
                If 起点X = 终点X Then
                    point1(0) = 终点X - width / 2
                    point3(0) = 终点X + width / 2
                    ' As in the Open case, 起点X equals 终点X here.
                    point4(0) = 起点X
                    If 起点Y > 终点Y Then
                        point1(1) = 终点Y + width / 2
                        point3(1) = 终点Y + width / 2
                        point4(1) = 终点Y + width
                        Point = plineObj.Coordinate(1)
                        Point(1) = Point(1) + width / 2
                        plineObj.Coordinate(1) = Point
                    Else
                        point1(1) = 终点Y - width / 2
                        point3(1) = 终点Y - width / 2
                        point4(1) = 终点Y - width
                        Point = plineObj.Coordinate(1)
                        Point(1) = Point(1) - width / 2
                        plineObj.Coordinate(1) = Point
                    End If
                ElseIf 起点Y = 终点Y Then
                    point1(1) = 终点Y + width / 2
                    point3(1) = 终点Y - width / 2
                    point4(1) = 终点Y
                    If 起点X > 终点X Then
                        point1(0) = 终点X + width / 2
                        point3(0) = 终点X + width / 2
                        point4(0) = 终点X + width
                        Point = plineObj.Coordinate(1)
                        Point(0) = Point(0) + width / 2
                        plineObj.Coordinate(1) = Point
                    Else
                        point1(0) = 终点X - width / 2
                        point3(0) = 终点X - width / 2
                        point4(0) = 终点X - width
                        Point = plineObj.Coordinate(1)
                        Point(0) = Point(0) - width / 2
                        plineObj.Coordinate(1) = Point
                    End If
                Else
                    flg = False
                End If
                If flg = True Then
                    point2(0) = 终点X
                    point2(1) = 终点Y
                    solidObj = ActDoc.ModelSpace.AddSolid(point1, point2, point4, point3)
                    solidObj.TrueColor = plineObj.TrueColor
                End If
            ' End oval example: start (0,0), end (10,0), width 5 gives centre (7.5,0) and radius
            ' 2.5, and vertex 1 moves to x 7.5.
            Case Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadOval
                Dim patternName As String = "solid"
                Dim patternType As Integer = 0
                Dim associativity As Boolean = True
                hatchObj = ActDoc.ModelSpace.AddHatch(patternType, patternName, associativity)
                'the color to the same color as the polyline 
                hatchObj.TrueColor = plineObj.TrueColor
                'create an array of outer loops 
                Dim outerLoops(0) As Autodesk.AutoCAD.Interop.Common.AcadEntity
                Dim circleCenter(2) As Double
                If 起点X = 终点X Then
                    If 起点Y > 终点Y Then
                        circleCenter(0) = 终点X
                        circleCenter(1) = 终点Y + width / 2
                        Point = plineObj.Coordinate(1)
                        Point(1) = Point(1) + width / 2
                        plineObj.Coordinate(1) = Point
                    Else
                        circleCenter(0) = 终点X
                        circleCenter(1) = 终点Y - width / 2
                        Point = plineObj.Coordinate(1)
                        Point(1) = Point(1) - width / 2
                        plineObj.Coordinate(1) = Point
                    End If
                ElseIf 起点Y = 终点Y Then
                    If 起点X > 终点X Then
                        circleCenter(0) = 终点X + width / 2
                        circleCenter(1) = 终点Y
                        Point = plineObj.Coordinate(1)
                        Point(0) = Point(0) + width / 2
                        plineObj.Coordinate(1) = Point
                    Else
                        circleCenter(0) = 终点X - width / 2
                        circleCenter(1) = 终点Y
                        Point = plineObj.Coordinate(1)
                        Point(0) = Point(0) - width / 2
                        plineObj.Coordinate(1) = Point
                    End If
                Else
                    ' A sloped line centres the circle on the end point and leaves vertex 1 alone.
                    circleCenter(0) = 终点X
                    circleCenter(1) = 终点Y
                End If
                circleCenter(2) = 0
                'creates a circle 
                Dim radius As Double = width / 2
                outerLoops(0) = ActDoc.ModelSpace.AddCircle(circleCenter, radius)
                outerLoops(0).TrueColor = plineObj.TrueColor
                hatchObj.AppendOuterLoop(outerLoops)
            ' For start (0,0), end (0,10), width 5 and height 2, the base corners are (-2,5) and
            ' (2,5), and vertex 1 moves from y 10 to 5.
            Case Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadTriangle
                If 起点X = 终点X Then
                    point1(0) = 终点X - height
                    point3(0) = 终点X + height
                    If 起点Y > 终点Y Then
                        point1(1) = 终点Y + width
                        point3(1) = 终点Y + width
                        Point = plineObj.Coordinate(1)
                        Point(1) = Point(1) + width
                        plineObj.Coordinate(1) = Point
                    Else
                        point1(1) = 终点Y - width
                        point3(1) = 终点Y - width
                        Point = plineObj.Coordinate(1)
                        Point(1) = Point(1) - width
                        plineObj.Coordinate(1) = Point
                    End If
                ElseIf 起点Y = 终点Y Then
                    point1(1) = 终点Y + height
                    point3(1) = 终点Y - height
                    If 起点X > 终点X Then
                        point1(0) = 终点X + width
                        point3(0) = 终点X + width
                        Point = plineObj.Coordinate(1)
                        Point(0) = Point(0) + width
                        plineObj.Coordinate(1) = Point
                    Else
                        point1(0) = 终点X - width
                        point3(0) = 终点X - width
                        Point = plineObj.Coordinate(1)
                        Point(0) = Point(0) - width
                        plineObj.Coordinate(1) = Point
                    End If
                Else
                    flg = False
                End If
                If flg = True Then
                    point2(0) = 终点X
                    point2(1) = 终点Y
                    ' As at the begin end, the repeated third point turns the solid into a
                    ' triangle.
                    point4(0) = point3(0)
                    point4(1) = point3(1)
                    solidObj = ActDoc.ModelSpace.AddSolid(point1, point2, point3, point4)
                    solidObj.TrueColor = plineObj.TrueColor
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Builds a closed four-vertex outline from 单个图形's bounding box, stores it in plineObj, applies
    ''' the shape's line weight, dash style and colour, and returns it. The return type is
    ''' undeclared, so the result is Object. Example: Left 10, Top 20, Width 30, Height 40 give
    ''' vertices (10,-60), (40,-60), (40,-20), (10,-20).
    ''' </summary>
    Public Function 空心矩形bak()

        Dim changdu, gaodu, zuoshangX, zuoshangY As Double
        zuoshangX = 单个图形.Left
        ' Top and Height are negated because Office measures downward from the top while AutoCAD Y
        ' grows upward; zuoshangY is the upper edge and gaodu makes the lower edge.
        zuoshangY = -单个图形.Top
        changdu = 单个图形.Width
        gaodu = -单个图形.Height

        ' A lightweight polyline takes flat x, y pairs, so eight values make four vertices,
        ' ordered lower-left, lower-right, upper-right, upper-left.
        Dim poit(7) As Double
        poit(0) = zuoshangX
        poit(1) = zuoshangY + gaodu
        poit(2) = zuoshangX + changdu
        poit(3) = zuoshangY + gaodu
        poit(4) = zuoshangX + changdu
        poit(5) = zuoshangY
        poit(6) = zuoshangX
        poit(7) = zuoshangY

        '从几个已知点 得到一个闭合的框
        plineObj = ActDoc.ModelSpace.AddLightWeightPolyline(poit)
        ' Closing adds the edge from the upper-left vertex back to the lower-left one without
        ' repeating the first point.
        plineObj.Closed = True
        线条图层宽度样式颜色(单个图形.Line.Weight, 单个图形.Line.DashStyle, System.Drawing.Color.FromArgb(单个图形.Line.ForeColor.RGB))
        Return plineObj

    End Function

    ''' <summary>
    ''' Styles plineObj from an Excel border: weight sets a constant width, line style sets an
    ''' AutoCAD linetype name, and the colour is converted through 返回CAD颜色. Every setting goes to
    ''' the shared plineObj, so it must already exist.
    ''' </summary>
    Public Sub 单元格宽度样式颜色BAK(ByVal 边框宽度 As Short, ByVal 边框样式 As Short, ByVal 边框颜色 As Drawing.Color)
        With plineObj
            ' Excel weights map to widths: xlHairline (1) to 0.1, xlThin (2) to 0.3, xlMedium
            ' (-4138) to 0.5, and xlThick (4) to 1.0. Any other value gets 0.1.
            Select Case 边框宽度
                Case 1
                    ' Start and end widths are equal, so the segment has a constant width; the
                    ' widths are set for segment index 0 only.
                    .SetWidth(0, 10 / 100, 10 / 100)
                Case 2
                    .SetWidth(0, 30 / 100, 30 / 100)
                Case XlBorderWeight.xlMedium
                    .SetWidth(0, 50 / 100, 50 / 100)
                Case 4
                    .SetWidth(0, 100 / 100, 100 / 100)
                Case Else
                    .SetWidth(0, 10 / 100, 10 / 100)
            End Select

            ' Styles without a case leave the current linetype unchanged.
            Select Case 边框样式
                ' No border style leaves the linetype as it is, but the colour below is still set.
                Case XlLineStyle.xlLineStyleNone
                Case XlLineStyle.xlContinuous
                    ' The names are looked up in the drawing's linetype table, so each one must
                    ' already be loaded there.
                    .Linetype = "CONTINUOUS"
                Case XlLineStyle.xlDash
                    plineObj.Linetype = "DASHED"
                Case XlLineStyle.xlDashDot
                    .Linetype = "DASHDOT"
                Case XlLineStyle.xlDashDotDot
                    .Linetype = "DASHDOT2"
                Case XlLineStyle.xlDot
                    .Linetype = "DOT2"
                Case XlLineStyle.xlDouble
                    .Linetype = "CENTER"
                Case XlLineStyle.xlSlantDashDot
                    .Linetype = "DASHDOTX2"
            End Select
            ' The colour is set for every border style, including xlLineStyleNone.
            .TrueColor = 返回CAD颜色(边框颜色)
        End With

    End Sub

End Class
