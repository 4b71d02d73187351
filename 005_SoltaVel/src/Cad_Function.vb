' Converts Office drawing shapes into AutoCAD model-space entities: freeform polygons become
' lightweight polylines, circles and ovals become circle and ellipse entities, and any text inside
' a shape becomes MText. Each method reads the shared current shape 单个图形 and maps its coordinates
' through the CAD_输出比例 scale and the CAD_输出坐标X/Y offset. Y is negated so the page's downward axis
' becomes CAD's upward axis. The new entity is kept in a shared field (plineObj, CircleObj,
' EllipseObj, hatchObj, mtextObj) before the styling helpers run. A filled shape first gets a
' hatch bound to its outline, and each drawn entity is logged through
' WFS.mController.ExcelListView.
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Core

Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Imports LaMarvin.Windows.Forms
Imports System.Windows.Forms
Imports System.Drawing
Imports WdFlySet

Partial Public Class CAD

#Region "任意多边形"
    ''' <summary>
    ''' Returns the shared plineObj field; whether the polyline is closed, hatched or arrowed
    ''' depends on the arrowheads, the node count and the fill state.
    ''' </summary>
    Function 任意多边形() As AcadLWPolyline
        Dim i, k As Integer
        Dim Points1(2, 2) As Single '用于存放Shape类型的点坐标
        Dim pt1(2), pt2(2), pt3(2), pt4(2) As Double
        Dim points() As Double
        Dim Point1 As Integer
        Point1 = 单个图形.Nodes.Count
        ' Flat x,y array as AddLightWeightPolyline expects it: two slots per node, so N nodes fill
        ' indices 0 to 2N-1.
        ReDim points(Point1 * 2 - 1)
        k = 0

        '对于每一个点的坐标循环，创建CAD的点
        For i = 1 To Point1 '对于每一个点坐标
            ' Only the first row of the node's Points array is used, with (1,1) as x and (1,2) as
            ' y.
            Points1 = 单个图形.Nodes.Item(i).Points '分离获取其中每一个的单个点的坐标
            '添加坐标点
            With My.Settings
                points(i + k - 1) = Points1(1, 1) * Convert.ToSingle(.CAD_输出比例) + Convert.ToSingle(.CAD_输出坐标X)
                ' Example: with scale 2 and offset (100,100), node (10,5) becomes (120,90), since
                ' y = -5*2+100.
                points(i + k) = -Points1(1, 2) * Convert.ToSingle(.CAD_输出比例) + Convert.ToSingle(.CAD_输出坐标Y)
            End With
            k = k + 1
        Next

        ' Color.FromArgb(Int32) reads Office's RGB integer, which keeps red in the low byte, so R
        ' and B come out swapped; the log calls rebuild the color with FromArgb(B, G, R) to swap
        ' them back.
        Dim FillColor As Color = Color.FromArgb(单个图形.Fill.ForeColor.RGB)
        Dim LineColor As Color = Color.FromArgb(单个图形.Line.ForeColor.RGB)
        ' A closed outline is drawn only when neither end has an arrowhead; otherwise the outer
        ' else draws an open polyline so that arrows can sit at its ends.
        If (单个图形.Line.BeginArrowheadStyle = MsoArrowheadStyle.msoArrowheadNone) And (单个图形.Line.EndArrowheadStyle = MsoArrowheadStyle.msoArrowheadNone) Then
            ' A hatch needs at least three nodes to enclose an area; a mixed fill state also
            ' counts as visible, because only msoFalse is excluded.
            If (Point1 > 2) And (单个图形.Fill.Visible <> MsoTriState.msoFalse) Then
                Dim pattern As String = String.Empty
                Dim 填充角度 As Double, 填充比例 As Double
                填充类型(pattern, 填充角度, 填充比例)

                Dim HatchType As Integer = 0
                Dim Associativity As Boolean = True
                ' The hatch is created empty, and its boundary is attached once the polyline
                ' exists.
                hatchObj = ActDoc.ModelSpace.AddHatch(HatchType, pattern, Associativity)
                hatchObj.TrueColor = 返回CAD颜色(FillColor)

                Dim objs(0) As AcadEntity
                plineObj = AcadApp.ActiveDocument.ModelSpace.AddLightWeightPolyline(points)
                With plineObj
                    .Closed = True
                    objs(0) = CType(plineObj, AcadEntity)
                End With
                With hatchObj
                    .PatternAngle = 填充角度
                    .PatternScale = 填充比例
                    ' The hatch takes the polyline's layer, so fill and outline land on the same
                    ' layer.
                    .Layer = plineObj.Layer
                    .AppendOuterLoop(objs)
                    ' Evaluate failures are ignored so that the conversion goes on with the hatch
                    ' as it stands.
                    Try
                        .Evaluate()
                    Catch
                    End Try
                    WFS.mController.ExcelListView(WFS.Cout_PB, "多边形填充", 单个图形.Name, .Layer, .ObjectName, "", 10, System.Drawing.Color.FromArgb(FillColor.B, FillColor.G, FillColor.R))
                End With
                If (单个图形.Line.Visible <> MsoTriState.msoFalse) Then
                    线条图层宽度样式颜色(单个图形.Line.Weight, 单个图形.Line.DashStyle, LineColor)
                    WFS.mController.ExcelListView(WFS.Cout_PB, "多边形边框", 单个图形.Name, plineObj.Layer, plineObj.ObjectName, "", 10, System.Drawing.Color.FromArgb(LineColor.B, LineColor.G, LineColor.R))
                Else
                    ' With the line hidden, the polyline served only as the hatch boundary and is
                    ' removed, which leaves only the fill.
                    plineObj.Delete()
                End If
            Else
                ' With no fill, or with two nodes or fewer, only a closed outline is drawn, and it
                ' is styled whether or not the shape's line is visible.
                plineObj = AcadApp.ActiveDocument.ModelSpace.AddLightWeightPolyline(points)
                With plineObj
                    .Closed = True
                    线条图层宽度样式颜色(单个图形.Line.Weight, 单个图形.Line.DashStyle, LineColor)
                    WFS.mController.ExcelListView(WFS.Cout_PB, "多边形边框", 单个图形.Name, .Layer, .ObjectName, "", 10, System.Drawing.Color.FromArgb(LineColor.B, LineColor.G, LineColor.R))
                End With
            End If
        Else
            ' Closed is never set in this branch, so the polyline stays open.
            plineObj = AcadApp.ActiveDocument.ModelSpace.AddLightWeightPolyline(points)
            With plineObj
                If (单个图形.Line.BeginArrowheadStyle <> MsoArrowheadStyle.msoArrowheadNone) Then
                    线条图层宽度样式颜色(单个图形.Line.Weight, 单个图形.Line.DashStyle, LineColor)
                    WFS.mController.ExcelListView(WFS.Cout_PB, "多边形边框", 单个图形.Name, .Layer, .ObjectName, "", 10, System.Drawing.Color.FromArgb(LineColor.B, LineColor.G, LineColor.R))
                    线条箭头(points(0), points(1), points(2), points(3), 单个图形.Line.BeginArrowheadStyle, 0, plineObj.Layer)
                End If
                If (单个图形.Line.EndArrowheadStyle <> MsoArrowheadStyle.msoArrowheadNone) Then
                    线条图层宽度样式颜色(单个图形.Line.Weight, 单个图形.Line.DashStyle, LineColor)
                    WFS.mController.ExcelListView(WFS.Cout_PB, "多边形边框", 单个图形.Name, .Layer, .ObjectName, "", 10, System.Drawing.Color.FromArgb(LineColor.B, LineColor.G, LineColor.R))
                    线条箭头(points(Point1 * 2 - 2), points(Point1 * 2 - 1), points(Point1 * 2 - 4), points(Point1 * 2 - 3), 单个图形.Line.EndArrowheadStyle, 1, plineObj.Layer)
                End If
            End With

        End If
        任意多边形 = plineObj
    End Function
#End Region

#Region "圆形"
    ''' <summary>
    ''' Converts the shape's bounding box to CAD coordinates, draws a circle with an optional hatch,
    ''' then places the shape's text over the same box.
    ''' </summary>
    Sub 圆形()
        Dim Left1, Top1, width1, height1, Central(), Radius As Double
        Dim 线条颜色, 填充颜色 As Color
        With My.Settings
            Left1 = 单个图形.Left * Convert.ToSingle(.CAD_输出比例) + Convert.ToSingle(.CAD_输出坐标X)
            Top1 = -单个图形.Top * Convert.ToSingle(.CAD_输出比例) + Convert.ToSingle(.CAD_输出坐标Y)
            width1 = 单个图形.Width * Convert.ToSingle(.CAD_输出比例)
            ' Height is negated like Top, so adding it moves down in CAD space.
            height1 = -单个图形.Height * Convert.ToSingle(.CAD_输出比例)
        End With
        ReDim Central(2)
        Central(0) = Left1 + width1 / 2
        ' Example: Left 10, Top 20, Width 40, Height 40 at scale 1 and zero offset give Left1 10,
        ' Top1 -20, height1 -40, and so a centre of (30,-40) and radius 20.
        Central(1) = Top1 + height1 / 2
        Central(2) = 0
        ' The radius comes from the width alone, so a box with unequal sides still yields a true
        ' circle.
        Radius = width1 / 2
        填充颜色 = Color.FromArgb(单个图形.Fill.ForeColor.RGB)
        线条颜色 = Color.FromArgb(单个图形.Line.ForeColor.RGB)
        If (单个图形.Fill.Visible <> MsoTriState.msoFalse) Then
            Dim pattern As String = String.Empty
            Dim 填充角度 As Double, 填充比例 As Double
            填充类型(pattern, 填充角度, 填充比例)

            Dim HatchType As Integer = 0
            Dim Associativity As Boolean = True
            hatchObj = ActDoc.ModelSpace.AddHatch(HatchType, pattern, Associativity)
            hatchObj.TrueColor = 返回CAD颜色(填充颜色)

            Dim objs(0) As AcadEntity
            CircleObj = ActDoc.ModelSpace.AddCircle(Central, Radius)
            objs(0) = CType(CircleObj, AcadEntity)
            With hatchObj
                .PatternAngle = 填充角度
                .PatternScale = 填充比例
                .Layer = CircleObj.Layer
                .AppendOuterLoop(objs)
                Try
                    .Evaluate()
                Catch
                End Try
                WFS.mController.ExcelListView(WFS.Cout_PB, "圆形填充", 单个图形.Name, .Layer, .ObjectName, "", 10, System.Drawing.Color.FromArgb(填充颜色.B, 填充颜色.G, 填充颜色.R))
            End With

            If (单个图形.Line.Visible <> MsoTriState.msoFalse) Then
                圆形图层宽度样式颜色(单个图形.Line.Weight, 单个图形.Line.DashStyle, 线条颜色)
                WFS.mController.ExcelListView(WFS.Cout_PB, "圆形边框", 单个图形.Name, CircleObj.Layer, CircleObj.ObjectName, "", 10, System.Drawing.Color.FromArgb(线条颜色.B, 线条颜色.G, 线条颜色.R))
            Else
                ' With the line hidden, the circle existed only as the hatch boundary.
                CircleObj.Delete()
            End If
        Else
            ' With neither fill nor line, nothing is drawn, but the text is still added below.
            If (单个图形.Line.Visible <> MsoTriState.msoFalse) Then
                CircleObj = ActDoc.ModelSpace.AddCircle(Central, Radius)
                圆形图层宽度样式颜色(单个图形.Line.Weight, 单个图形.Line.DashStyle, 线条颜色)
                WFS.mController.ExcelListView(WFS.Cout_PB, "圆形边框", 单个图形.Name, CircleObj.Layer, CircleObj.ObjectName, "", 10, System.Drawing.Color.FromArgb(线条颜色.B, 线条颜色.G, 线条颜色.R))
            End If
        End If
        自选图形中添加文字(Left1, Top1, width1, height1)
    End Sub
#End Region

#Region "椭圆形"
    ''' <summary>
    ''' Same box conversion as the circle, but it draws an ellipse whose major axis follows the
    ''' longer side of the box.
    ''' </summary>
    Sub 椭圆形()
        Dim Left1, Top1, Width1, Height1, Central() As Double
        Dim Vector(), 半径 As Double
        Dim 填充颜色, 线条颜色 As Color
        With My.Settings
            Left1 = 单个图形.Left * Convert.ToSingle(.CAD_输出比例) + Convert.ToSingle(.CAD_输出坐标X)
            Top1 = -单个图形.Top * Convert.ToSingle(.CAD_输出比例) + Convert.ToSingle(.CAD_输出坐标Y)
            Width1 = 单个图形.Width * Convert.ToSingle(.CAD_输出比例)
            Height1 = -单个图形.Height * Convert.ToSingle(.CAD_输出比例)
        End With
        ReDim Central(2)
        ReDim Vector(2)
        Central(0) = Left1 + Width1 / 2
        Central(1) = Top1 + Height1 / 2
        Central(2) = 0

        ' The axis vector is half the longer side; because Height1 is negative, a tall oval's axis
        ' points downward, which only sets orientation.
        If (Math.Abs(Height1) > Math.Abs(Width1)) Then
            Vector(0) = 0
            Vector(1) = Height1 / 2
        Else
            Vector(0) = Width1 / 2
            Vector(1) = 0
        End If
        Vector(2) = 0
        半径 = Math.Abs(Height1 / Width1)
        ' The ratio is minor over major, which AddEllipse requires to be in (0,1]: width 60 with
        ' height 30 gives 0.5, and width 30 with height 90 gives 3, inverted to 1/3.
        If (半径 > 1) Then
            半径 = 1 / 半径
        End If
        ' A zero height gives ratio 0, and a zero width gives an infinite ratio whose inverse is
        ' 0; both are replaced with 0.5.
        If (半径 = 0) Then
            半径 = 0.5
        End If
        填充颜色 = Color.FromArgb(单个图形.Fill.ForeColor.RGB)
        线条颜色 = Color.FromArgb(单个图形.Line.ForeColor.RGB)
        ' Unlike the circle and the polygon, the fill is drawn only for exactly msoTrue, so a
        ' mixed state counts as unfilled.
        If (单个图形.Fill.Visible = MsoTriState.msoTrue) Then
            Dim pattern As String = String.Empty
            Dim 填充角度 As Double, 填充比例 As Double
            填充类型(pattern, 填充角度, 填充比例)

            Dim HatchType As Integer = 0
            Dim Associativity As Boolean = True
            hatchObj = ActDoc.ModelSpace.AddHatch(HatchType, pattern, Associativity)
            hatchObj.TrueColor = 返回CAD颜色(填充颜色)

            Dim objs(0) As AcadEntity
            EllipseObj = ActDoc.ModelSpace.AddEllipse(Central, Vector, 半径)
            objs(0) = CType(EllipseObj, AcadEntity)
            With hatchObj
                .PatternAngle = 填充角度
                .PatternScale = 填充比例
                .Layer = EllipseObj.Layer
                .AppendOuterLoop(objs)
                Try
                    .Evaluate()
                Catch
                End Try
                WFS.mController.ExcelListView(WFS.Cout_PB, "椭圆形填充", 单个图形.Name, .Layer, .ObjectName, "", 10, System.Drawing.Color.FromArgb(填充颜色.B, 填充颜色.G, 填充颜色.R))
            End With
            If (单个图形.Line.Visible <> MsoTriState.msoFalse) Then
                椭圆形图层宽度样式颜色(单个图形.Line.Weight, 单个图形.Line.DashStyle, 线条颜色)
                WFS.mController.ExcelListView(WFS.Cout_PB, "椭圆形边框", 单个图形.Name, EllipseObj.Layer, EllipseObj.ObjectName, "", 10, System.Drawing.Color.FromArgb(线条颜色.B, 线条颜色.G, 线条颜色.R))
            Else
                EllipseObj.Delete()
            End If
        Else
            If (单个图形.Line.Visible <> MsoTriState.msoFalse) Then
                EllipseObj = ActDoc.ModelSpace.AddEllipse(Central, Vector, 半径)
                椭圆形图层宽度样式颜色(单个图形.Line.Weight, 单个图形.Line.DashStyle, 线条颜色)
                WFS.mController.ExcelListView(WFS.Cout_PB, "椭圆形边框", 单个图形.Name, EllipseObj.Layer, EllipseObj.ObjectName, "", 10, System.Drawing.Color.FromArgb(线条颜色.B, 线条颜色.G, 线条颜色.R))
            End If
        End If
        自选图形中添加文字(Left1, Top1, Width1, Height1)
    End Sub
#End Region

#Region "自选图形中添加文字"
    ''' <summary>
    ''' Adds the shape's text as MText over the converted box, setting its height, style, alignment,
    ''' colour and layer from the shape and the settings.
    ''' </summary>
    Sub 自选图形中添加文字(ByVal 左侧坐标 As Double, ByVal 顶部坐标 As Double, ByVal 宽度 As Double, ByVal 高度 As Double)
        ' Any failure anywhere skips the text silently and leaves the shape already drawn.
        Try
            If (单个图形.TextFrame.Characters.Count > 0) Then
                Dim Central(), Vector(2), Normal(2) As Double

                ReDim Central(2)
                Central(0) = 左侧坐标
                Central(1) = 顶部坐标
                Central(2) = 0
                ' The insertion point starts at the box's top-left corner, and the box width sets
                ' the wrap width.
                mtextObj = AcadApp.ActiveDocument.ModelSpace.AddMText(Central, 宽度, 单个图形.TextFrame.Characters.Caption)
                Dim TextColor As Color
                Dim Fontname As String
                Dim FontSize As Single
                With mtextObj
                    If (My.Settings.CAD_自选图形使用默认字体 = True) Then
                        ' Example: default size 10 plus correction 2 at scale 0.5 gives height 6;
                        ' the style name is left unchanged in this branch.
                        .Height = (My.Settings.CAD_默认字体.Size + Convert.ToSingle(My.Settings.CAD_自选图形字号修正)) * Convert.ToSingle(My.Settings.CAD_输出比例)
                    Else
                        Try
                            FontSize = 单个图形.TextFrame.Characters.Font.Size
                            .Height = (FontSize + Convert.ToSingle(My.Settings.CAD_自选图形字号修正)) * Convert.ToSingle(My.Settings.CAD_输出比例)
                        Catch
                            ' If the font size cannot be read, 6 units times the scale is used.
                            .Height = 6 * My.Settings.CAD_输出比例
                        End Try

                        Fontname = String.Empty
                        Try
                            Fontname = 单个图形.TextFrame.Characters.Font.Name.ToString
                            ' Only the listed font names set a text style; any other font keeps
                            ' the MText's current style.
                            Select Case Fontname
                                Case "宋体"
                                    .StyleName = "SongTi"
                                Case "黑体"
                                    .StyleName = "HeiTi"
                                Case "隶书"
                                    .StyleName = "LiShu"
                                Case "Times New Roman"
                                    .StyleName = "Times New Roman"
                                Case "Arial"
                                    .StyleName = "Arial"
                                Case "Arial Black"
                                    .StyleName = "Arial Black"
                            End Select
                        Catch
                        End Try
                    End If
                    文本框文字方向及对齐(左侧坐标, 顶部坐标, 宽度, 高度)
                    Try
                        ' Font.Color is an Office RGB value, so R and B are swapped here just as
                        ' with the shape colours; black is used if the read fails.
                        TextColor = Color.FromArgb(CInt(单个图形.TextFrame.Characters.Font.Color))
                    Catch
                        TextColor = Color.Black
                    End Try
                    ' A filled shape keeps the text colour because the fill sits behind the text.
                    If (单个图形.Fill.Visible = MsoTriState.msoTrue) Then
                        .TrueColor = 返回CAD颜色(TextColor)
                    Else
                        ' RGB(B,G,R) restores Office order for comparison with the background;
                        ' text the same colour as the background would not show, so it takes the
                        ' ByLayer colour instead.
                        If (RGB(TextColor.B, TextColor.G, TextColor.R) <> RGB(My.Settings.CAD_背景颜色.R, My.Settings.CAD_背景颜色.G, My.Settings.CAD_背景颜色.B)) Then
                            .TrueColor = 返回CAD颜色(TextColor)
                        Else
                            .color = ACAD_COLOR.acByLayer
                        End If
                    End If
                    ' When enabled, all shape text goes onto the configured text-box layer,
                    ' overriding the default layer.
                    If (My.Settings.CAD_文本框_图层开启 = True) Then
                        .Layer = My.Settings.CAD_文本框_图层名称
                    End If
                    WFS.mController.ExcelListView(WFS.Cout_PB, "自选图形内的文字", 单个图形.Name, .Layer, .ObjectName, "", 10, System.Drawing.Color.FromArgb(TextColor.B, TextColor.G, TextColor.R))
                End With
            End If
        Catch
        End Try
    End Sub
#End Region
End Class
