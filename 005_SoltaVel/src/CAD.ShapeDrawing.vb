' Turns the current Office shape held in 单个图形 into AutoCAD model-space entities: a filled solid, a
' two-vertex lightweight polyline with optional arrowheads, or a closed outline with an optional
' pattern hatch. Most drawing methods first map the shape's box into drawing units. They multiply
' by CAD_输出比例, add the CAD_输出坐标X/Y offsets and negate Top and Height, because CAD Y grows upward.
' The new entity is kept in the shared field solidObj, plineObj or hatchObj and, except in 线条bak,
' listed through WFS.mController.ExcelListView. 单个图形 must be set before any call, and 自选图形 calls
' 填充类型 to pick the hatch pattern before it builds the hatch.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Public Class CAD
#Region "文本框、图片、自选图形、线条 "
    ''' <summary>
    ''' Holds the latest hatch built by 自选图形; it is replaced on each filled shape and is not cleared
    ''' when a shape has no fill.
    ''' </summary>
    Private hatchObj As AcadHatch '图案填充
#End Region
    ''' <summary>
    ''' Draws the shape's scaled box as one AutoCAD SOLID in the shape's fill colour, optionally
    ''' moves it to the text-box layer, lists it and returns it as an Object. Example: Left 10, Top
    ''' 20, Width 30, Height 40, scale 2 and offsets 0 give ii 20, ii2 -40, w 60, h -80, so the
    ''' corners are (20,-40) and (80,-120).
    ''' </summary>
    Public Function 实体矩形()
        Dim PointInsert1X(2) As Double
        Dim PointInsert2X(2) As Double
        Dim PointInsert3X(2) As Double
        Dim PointInsert4X(2) As Double
        Dim ii As Double
        Dim w, h As Double '获取图形大小信息
        Dim ii2 As Double
        Dim Solid_Color As Drawing.Color
        With My.Settings
            ii = 单个图形.Left * System.Convert.ToSingle(.CAD_输出比例) + System.Convert.ToSingle(.CAD_输出坐标X)
            ' Top is measured downward on the sheet, so it is negated; h is negative for the same
            ' reason, which makes ii2 + h the bottom edge.
            ii2 = -单个图形.Top * System.Convert.ToSingle(.CAD_输出比例) + System.Convert.ToSingle(.CAD_输出坐标Y)
            w = 单个图形.Width * System.Convert.ToSingle(.CAD_输出比例)
            h = -单个图形.Height * System.Convert.ToSingle(.CAD_输出比例)
        End With
        ' Each point is an X, Y, Z triple with Z fixed at 0.
        PointInsert1X(0) = ii
        PointInsert1X(1) = ii2
        PointInsert1X(2) = 0
        PointInsert2X(0) = ii
        PointInsert2X(1) = ii2 + h
        PointInsert2X(2) = 0
        PointInsert3X(0) = ii + w
        PointInsert3X(1) = ii2
        PointInsert3X(2) = 0
        PointInsert4X(0) = ii + w
        PointInsert4X(1) = ii2 + h
        PointInsert4X(2) = 0
        ' AddSolid joins its third and fourth points crosswise, so the order top-left,
        ' bottom-left, top-right, bottom-right fills the whole rectangle rather than a bow tie.
        solidObj = ActDoc.ModelSpace.AddSolid(PointInsert1X, PointInsert2X, PointInsert3X, PointInsert4X)
        With solidObj
            ' FromArgb reads the Office RGB integer as ARGB, so Office's red, held in the low
            ' byte, lands in .B and alpha is 0; the record call below passes B, G, R to swap the
            ' channels back.
            Solid_Color = Drawing.Color.FromArgb(单个图形.Fill.ForeColor.RGB)
            .TrueColor = 返回CAD颜色(Solid_Color)
            '加入图层
            If My.Settings.CAD_文本框_图层开启 Then
                ' Without the setting the solid stays on whatever layer it was created on.
                .Layer = My.Settings.CAD_文本框_图层名称
            End If
            WFS.mController.ExcelListView(WFS.Cout_PB, .Handle, .Layer, .ObjectName, "矩形填充", 单个图形.Name, 0, Drawing.Color.FromArgb(CInt(Solid_Color.B), CInt(Solid_Color.G), CInt(Solid_Color.R)))
        End With
        Return solidObj
    End Function

    ''' <summary>
    ''' 返回图案填充编号 、角度、比例
    ''' </summary>
    ''' <param name="patternName">图案填充名称</param>
    ''' <param name="PatternAngle">角度</param>
    ''' <param name="PatternScale">比例</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function 填充类型(ByRef patternName As String, ByRef PatternAngle As Double, ByRef PatternScale As Double)
        ' Maps Fill.Pattern to an AutoCAD hatch pattern name, an angle in radians and a scale,
        ' writing all three through ByRef and also returning the name.
        patternName = "solid"
        ' c sets the DOTS scale to CAD_填充比例 × 2 × 10 ÷ n. With a setting of 1, pattern 1 gives
        ' 20/5 = 4 and pattern 12 gives 20/17 ≈ 1.18. The divisor runs 5 to 10, then 12 to 17, so
        ' the scale shrinks as the pattern number rises.
        Dim c As Integer = 10
        With My.Settings
            Select Case 单个图形.Fill.Pattern

                Case -2
                    patternName = "solid"
                    PatternAngle = 0
                    PatternScale = 1

                Case 1
                    patternName = "DOTS"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例 * 2 * c / 5

                Case 2
                    patternName = "DOTS"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例 * 2 * c / 6

                Case 3
                    patternName = "DOTS"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例 * 2 * c / 7
                Case 4
                    patternName = "DOTS"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例 * 2 * c / 8
                Case 5
                    patternName = "DOTS"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例 * 2 * c / 9
                Case 6
                    patternName = "DOTS"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例 * 2 * c / 10
                Case 7
                    patternName = "DOTS"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例 * 2 * c / 12
                Case 8
                    patternName = "DOTS"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例 * 2 * c / 13
                Case 9
                    patternName = "DOTS"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例 * 2 * c / 14
                Case 10
                    patternName = "DOTS"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例 * 2 * c / 15
                Case 11
                    patternName = "DOTS"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例 * 2 * c / 16
                Case 12
                    patternName = "DOTS"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例 * 2 * c / 17

                Case 21 '  4 4
                    patternName = "ANSI31"
                    ' Math.PI / 2 turns the pattern a quarter turn; the paired case without it
                    ' uses the same pattern at angle 0.
                    PatternAngle = Math.PI / 2
                    PatternScale = .CAD_填充比例

                Case 22 ' 4 5

                    patternName = "ANSI31"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例

                Case 15 ' 3 4
                    patternName = "ANSI32"
                    PatternAngle = Math.PI / 2
                    PatternScale = .CAD_填充比例
                Case 16
                    patternName = "ANSI32"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例

                Case 25
                    patternName = "ANSI34"
                    PatternAngle = Math.PI / 2
                    PatternScale = .CAD_填充比例
                Case 26
                    patternName = "ANSI34"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例


                Case 20 '  4 2
                    patternName = "LINE"
                    PatternAngle = Math.PI / 2
                    PatternScale = .CAD_填充比例
                Case 19 ' 4 2
                    patternName = "LINE"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例

                Case 29 ' 3 2
                    patternName = "PLAST"
                    PatternAngle = Math.PI / 2
                    PatternScale = .CAD_填充比例
                Case 30
                    patternName = "PLAST"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例
                Case 14 ' 3 3
                    patternName = "PLASTI"
                    PatternAngle = Math.PI / 2
                    PatternScale = .CAD_填充比例
                Case 13
                    patternName = "PLASTI"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例

                Case 28 ' 3 1
                    patternName = "ANSI33"
                    PatternAngle = Math.PI / 2
                    PatternScale = .CAD_填充比例
                Case 27
                    patternName = "ANSI33"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例

                Case 32 '  3 0
                    patternName = "DASH"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例

                Case 31
                    patternName = "DASH"
                    PatternAngle = Math.PI / 2
                    PatternScale = .CAD_填充比例

                Case 37 ' 9 6
                    patternName = "CROSS"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例

                Case 33 ' 7 1
                    patternName = "TRIANG"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例

                Case 38
                    patternName = "ZIGZAG"
                    ' ZIGZAG is turned minus 45 degrees here and plus 45 degrees for pattern 48.
                    PatternAngle = -Math.PI / 4
                    PatternScale = .CAD_填充比例
                Case 48 ' 8 1
                    patternName = "ZIGZAG"
                    PatternAngle = Math.PI / 4
                    PatternScale = .CAD_填充比例

                Case 40 ' 1 5
                    patternName = "AR-B88"
                    PatternAngle = Math.PI / 4
                    ' AR-B88 and AR-PARQ1 get one fifteenth of the setting and GRASS one fifth,
                    ' while most other patterns use the full setting.
                    PatternScale = .CAD_填充比例 / 15
                Case 35
                    patternName = "AR-B88"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例 / 15

                Case 44
                    patternName = "AR-B88"
                    PatternAngle = -Math.PI / 4
                    PatternScale = .CAD_填充比例 / 15

                Case 42
                    patternName = "AR-PARQ1"
                    PatternAngle = Math.PI / 2
                    PatternScale = .CAD_填充比例 / 15

                Case 46 ' 1 4
                    patternName = "GRASS"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例 / 5

                Case 45
                    patternName = "NET"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例

                Case 24
                    patternName = "ANSI38"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例

                Case 47 ' 文件上看是NET3
                    patternName = "NET3"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例


                Case 18
                    patternName = "INSUL"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例

                Case 43
                    patternName = "HONEY"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例

                ' Patterns 23 and 45 both give NET at the set scale, and pattern 34 gives NET at
                ' twice that scale.
                Case 23
                    patternName = "NET"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例

                Case 34
                    patternName = "NET"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例 * 2


                Case 17
                    patternName = "SQUARE"
                    PatternAngle = 0
                    ' Pattern 17 gives SQUARE at half the scale that pattern 36 uses.
                    PatternScale = .CAD_填充比例 / 2

                Case 36
                    patternName = "SQUARE"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例


                Case 41
                    patternName = "ANSI37"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例

                Case 39
                    patternName = "STARS"
                    PatternAngle = 0
                    PatternScale = .CAD_填充比例


                Case Else
                    ' Any pattern not listed gets a solid fill, the same result as -2.
                    patternName = "solid"
                    PatternAngle = 0
                    PatternScale = 1
            End Select

            ' The returned name always equals the value written to patternName.
            Return patternName
        End With
    End Function

    ''' <summary>
    ''' Draws a two-vertex polyline across the shape's scaled box from the bottom-right corner to
    ''' the top-left corner, then adds any arrowheads and records it.
    ''' </summary>
    Public Function 线条_唯一()
        ' PointInsert holds X, Y pairs as AddLightWeightPolyline expects; the ReDim below sizes it
        ' for two vertices, indices 0 to 3.
        Dim PointInsert() As Double '中线数组
        ' Any exception in the block is swallowed and no record is made; the method then returns
        ' plineObj as it stands, which may be a polyline from an earlier call.
        Try
            With 单个图形
                Dim ii As Double
                Dim w, h As Double '获取图形大小信息
                Dim ii2 As Double
                ii = .Left * System.Convert.ToSingle(My.Settings.CAD_输出比例) + System.Convert.ToSingle(My.Settings.CAD_输出坐标X)
                ii2 = -.Top * System.Convert.ToSingle(My.Settings.CAD_输出比例) + System.Convert.ToSingle(My.Settings.CAD_输出坐标Y)
                w = .Width * System.Convert.ToSingle(My.Settings.CAD_输出比例)
                h = -.Height * System.Convert.ToSingle(My.Settings.CAD_输出比例)

                Dim VectLineColor As Drawing.Color
                ReDim PointInsert(3)
                VectLineColor = Drawing.Color.FromArgb(单个图形.Line.ForeColor.RGB)
                PointInsert(0) = ii + w
                PointInsert(1) = ii2 + h
                PointInsert(2) = ii
                PointInsert(3) = ii2


                '    '画线
                plineObj = AcadApp.ActiveDocument.ModelSpace.AddLightWeightPolyline(PointInsert)
                With plineObj
                    '    '设置线宽颜色图层
                    线条图层宽度样式颜色(单个图形.Line.Weight, 单个图形.Line.DashStyle, VectLineColor)

                    '    '画前头
                    Select Case 单个图形.Line.BeginArrowheadStyle
                        ' Mixed and None skip the arrowhead. Any other style calls 线条箭头 with the
                        ' start point, the end point, the style, 0 and the polyline's layer as
                        ' read after the styling call.
                        Case Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadStyleMixed, Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadNone
                            '没有箭头
                        Case Else
                            线条箭头(PointInsert(0), PointInsert(1), PointInsert(2), PointInsert(3), 单个图形.Line.BeginArrowheadStyle, 0, plineObj.Layer)
                    End Select
                    '    '画后头
                    Select Case 单个图形.Line.EndArrowheadStyle
                        ' The end arrowhead swaps the two points and passes 1, so it is drawn at
                        ' the other end of the line.
                        Case Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadStyleMixed, Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadNone
                            '没有箭头
                        Case Else
                            线条箭头(PointInsert(2), PointInsert(3), PointInsert(0), PointInsert(1), 单个图形.Line.EndArrowheadStyle, 1, plineObj.Layer)
                    End Select
                    ' The record's colour swaps B and R back, as in 实体矩形.
                    WFS.mController.ExcelListView(WFS.Cout_PB, "线条", 单个图形.Name, .Layer, .ObjectName, "", 10, Drawing.Color.FromArgb(CInt(VectLineColor.B), CInt(VectLineColor.G), CInt(VectLineColor.R)))
                End With
            End With

        Catch ex As Exception
        End Try

        Return plineObj
    End Function
    ''' <summary>
    ''' Like 线条_唯一, but the line runs from top-right to bottom-left at unscaled sheet
    ''' coordinates, and there is no error handling.
    ''' </summary>
    Public Function 线条bak()
        ' Four doubles hold two X, Y vertices; these coordinates take no scale or offset from
        ' My.Settings.
        Dim PointInsert(3) As Double '中线数组
        With 单个图形
            Dim ii As Double
            Dim w, h As Double '获取图形大小信息
            Dim ii2 As Double
            ii = .Left
            ii2 = -.Top
            w = .Width
            h = -.Height

            '    '画线
            PointInsert(0) = ii + w
            ' The start is (Left + Width, -Top), the top-right corner, and the end is (Left, -Top
            ' - Height), the bottom-left corner.
            PointInsert(1) = ii2
            PointInsert(2) = ii
            PointInsert(3) = ii2 + h
            plineObj = AcadApp.ActiveDocument.ModelSpace.AddLightWeightPolyline(PointInsert)

            '    '设置线宽颜色图层
            线条图层宽度样式颜色(单个图形.Line.Weight, 单个图形.Line.DashStyle, Drawing.Color.FromArgb(单个图形.Line.ForeColor.RGB))
            '    '画前头
            Select Case 单个图形.Line.BeginArrowheadStyle
                ' The arrowhead rule matches 线条_唯一, but afterwards no list record is written and
                ' no exception is caught.
                Case Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadStyleMixed, Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadNone
                    '没有箭头
                Case Else
                    线条箭头(PointInsert(0), PointInsert(1), PointInsert(2), PointInsert(3), 单个图形.Line.BeginArrowheadStyle, 0, plineObj.Layer)
            End Select
            '    '画后头
            Select Case 单个图形.Line.EndArrowheadStyle
                Case Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadStyleMixed, Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadNone
                    '没有箭头
                Case Else
                    线条箭头(PointInsert(2), PointInsert(3), PointInsert(0), PointInsert(1), 单个图形.Line.EndArrowheadStyle, 1, plineObj.Layer)
            End Select

        End With
        Return plineObj
    End Function
    ''' <summary>
    ''' Draws a straight line shape as a two-vertex polyline across its scaled box. It picks the
    ''' start and end corners from the shape's own two nodes so that the arrowheads land at the
    ''' right ends. Shapes with no nodes or more than two go to 线条_唯一, and errors are swallowed
    ''' before plineObj is returned.
    ''' </summary>
    Public Function 线条() As AcadLWPolyline '线条
        Try
            '获取节点 
            Dim a As Integer = 单个图形.Nodes.Count

            ' A straight line has two nodes, read below; none or more than two go to 线条_唯一.
            If a = 0 Or a > 2 Then
                Return 线条_唯一()
            End If
            ' A single node is not redirected and continues here to read nodes 1 and 2.
            Dim ii As Double
            Dim w, h As Double '获取图形大小信息
            Dim ii2 As Double
            Dim Points_Color As Drawing.Color
            With My.Settings
                ii = 单个图形.Left * System.Convert.ToSingle(.CAD_输出比例) + System.Convert.ToSingle(.CAD_输出坐标X)
                ii2 = -单个图形.Top * System.Convert.ToSingle(.CAD_输出比例) + System.Convert.ToSingle(.CAD_输出坐标Y)
                w = 单个图形.Width * System.Convert.ToSingle(.CAD_输出比例)
                h = -单个图形.Height * System.Convert.ToSingle(.CAD_输出比例)
            End With
            Dim Regin(,) As Single = New Single(2, 2) {}
            Dim PointInsert(3) As Double '中线数组
            Points_Color = Drawing.Color.FromArgb(单个图形.Line.ForeColor.RGB)


            ' The code reads (1,1) of a node's Points as X and (1,2) as Y, negating Y to match the
            ' upward CAD axis. These sheet values are only compared; the drawn vertices come from
            ' the scaled box.
            Regin = 单个图形.Nodes.Item(1).Points
            PointInsert(0) = Regin(1, 1)
            PointInsert(1) = -Regin(1, 2)
            Regin = 单个图形.Nodes.Item(2).Points
            PointInsert(2) = Regin(1, 1)
            PointInsert(3) = -Regin(1, 2)

            '确认具体的PointInsert点 否则线条可能没有实际箭头
            If PointInsert(0) > PointInsert(2) Then
                PointInsert(0) = ii + w '开始点
                PointInsert(2) = ii '结束点
                ' PointInsert(1) and (3) still hold the node Y values here, because only the X
                ' entries were overwritten above.
                If PointInsert(1) > PointInsert(3) Then
                    PointInsert(1) = ii2 '开始点
                    PointInsert(3) = ii2 + h '结束点
                Else
                    PointInsert(1) = ii2 + h '开始点
                    PointInsert(3) = ii2 '结束点
                End If
            Else
                ' Equal X values also land here, so the start goes on the left edge; for a
                ' zero-width line ii + w equals ii anyway.
                PointInsert(0) = ii '开始点
                PointInsert(2) = ii + w '结束点
                If PointInsert(1) > PointInsert(3) Then
                    PointInsert(1) = ii2 '开始点
                    PointInsert(3) = ii2 + h '结束点
                Else
                    PointInsert(1) = ii2 + h '开始点
                    PointInsert(3) = ii2 '结束点
                End If
            End If

            '    '画线
            plineObj = AcadApp.ActiveDocument.ModelSpace.AddLightWeightPolyline(PointInsert)
            ' Arrowheads follow the same rule as in 线条_唯一: the begin call gets start then end with
            ' 0, and the end call gets them reversed with 1.
            With plineObj
                '    '设置线宽颜色图层
                线条图层宽度样式颜色(单个图形.Line.Weight, 单个图形.Line.DashStyle, Points_Color)


                '    '画前头
                Select Case 单个图形.Line.BeginArrowheadStyle
                    Case Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadStyleMixed, Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadNone
                        '没有箭头
                    Case Else
                        线条箭头(PointInsert(0), PointInsert(1), PointInsert(2), PointInsert(3), 单个图形.Line.BeginArrowheadStyle, 0, plineObj.Layer)
                End Select

                '    '画后头
                Select Case 单个图形.Line.EndArrowheadStyle
                    Case Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadStyleMixed, Microsoft.Office.Core.MsoArrowheadStyle.msoArrowheadNone
                        '没有箭头
                    Case Else
                        线条箭头(PointInsert(2), PointInsert(3), PointInsert(0), PointInsert(1), 单个图形.Line.EndArrowheadStyle, 1, plineObj.Layer)
                End Select

                WFS.mController.ExcelListView(WFS.Cout_PB, "线条", 单个图形.Name, .Layer, .ObjectName, "", 10, Drawing.Color.FromArgb(CInt(Points_Color.B), CInt(Points_Color.G), CInt(Points_Color.R)))
            End With
        Catch E As Exception

        End Try
        Return plineObj
    End Function
    ''' <summary>
    ''' 绘制封闭图形，传入的是坐标数组、转换图形线宽颜色图层，传入图形类型名称填充图形
    ''' 事实质数组，但应为引用类型具体的值不知，所以不可变。
    ''' </summary>
    ''' <param name="图形类型名称">图形类型名称</param>
    ''' <param name="图形点数"></param>
    ''' <remarks></remarks>
    Public Sub 自选图形(ByVal 图形类型名称 As String, ByVal 图形点数 As Byte)
        ' Builds the outline of the named autoshape inside the scaled box. It then draws a hatch
        ' when the fill is visible, a closed border when the line is visible, both, or neither. It
        ' always ends with 自选图形中添加文字 on the same box.
        Dim PointInsert() As Double '中线数组
        Dim ii As Double
        Dim w, h As Double '获取图形大小信息
        Dim ii2 As Double
        Dim hatchObj_Color As Drawing.Color
        Dim Points_Color As Drawing.Color
        Dim PatternType As Integer
        Dim bAssociativity As Boolean
        With My.Settings
            ii = 单个图形.Left * System.Convert.ToSingle(.CAD_输出比例) + System.Convert.ToSingle(.CAD_输出坐标X)
            ii2 = -单个图形.Top * System.Convert.ToSingle(.CAD_输出比例) + System.Convert.ToSingle(.CAD_输出坐标Y)
            w = 单个图形.Width * System.Convert.ToSingle(.CAD_输出比例)
            h = -单个图形.Height * System.Convert.ToSingle(.CAD_输出比例)
        End With '获取图形大小信息
        ' The array holds 图形点数 × 2 doubles: 4 gives indices 0 to 7 for the four-corner shapes and
        ' 3 gives 0 to 5 for the triangles. A four-corner name with 3 indexes past the array, and
        ' a triangle with 4 keeps a last pair of 0, 0, a vertex at the drawing origin.
        ReDim PointInsert(图形点数 * 2 - 1)
        '自选图形边框能够定义的点分矩形(0-4,6-0)、平行四边形（4-6,6-2,2-4）、
        '梯形(4-6,6-2,2-0,0-4)、菱形(0-3,3-6,6-2,2-0)、等腰三角形、直角三角形
        Select Case 图形类型名称
            ' Corners run bottom-left, bottom-right, top-right, top-left.
            Case "矩形"
                PointInsert(0) = ii
                PointInsert(1) = ii2 + h
                PointInsert(2) = ii + w
                PointInsert(3) = ii2 + h
                PointInsert(4) = ii + w
                PointInsert(5) = ii2
                PointInsert(6) = ii
                PointInsert(7) = ii2

            ' Example with ii 0 and w 80: the bottom edge runs from 0 to 60 and the top edge from
            ' 20 to 80, each shifted by a quarter width.
            Case "平行四边形"
                PointInsert(0) = ii
                PointInsert(1) = ii2 + h
                PointInsert(2) = ii + w / 4
                PointInsert(3) = ii2
                PointInsert(4) = ii + w
                PointInsert(5) = ii2
                PointInsert(6) = ii + w * 3 / 4
                PointInsert(7) = ii2 + h

            ' The top edge spans w/4 to 3w/4 while the base spans the full width; with w 80 that
            ' is 20 to 60 over 0 to 80.
            Case "梯形"
                PointInsert(0) = ii
                PointInsert(1) = ii2 + h
                PointInsert(2) = ii + w / 4
                PointInsert(3) = ii2
                PointInsert(4) = ii + w * 3 / 4
                PointInsert(5) = ii2
                PointInsert(6) = ii + w
                PointInsert(7) = ii2 + h

            ' Each vertex is the midpoint of one side of the box.
            Case "菱形"
                PointInsert(0) = ii
                PointInsert(1) = ii2 + h / 2
                PointInsert(2) = ii + w / 2
                PointInsert(3) = ii2
                PointInsert(4) = ii + w
                PointInsert(5) = ii2 + h / 2
                PointInsert(6) = ii + w / 2
                PointInsert(7) = ii2 + h

            ' The base lies on the bottom edge and the apex at the top centre.
            Case "等腰三角形"
                PointInsert(0) = ii
                PointInsert(1) = ii2 + h
                PointInsert(2) = ii + w
                PointInsert(3) = ii2 + h
                PointInsert(4) = ii + w / 2
                PointInsert(5) = ii2


            ' The right angle sits at the bottom-left corner, and the third vertex is the top-left
            ' corner.
            Case "直角三角形"
                PointInsert(0) = ii
                PointInsert(1) = ii2 + h
                PointInsert(2) = ii + w
                PointInsert(3) = ii2 + h
                PointInsert(4) = ii
                PointInsert(5) = ii2

            ' This branch writes indices 0 to 7, so it needs 图形点数 of at least 4.
            Case Else '默认为矩形
                PointInsert(0) = ii
                PointInsert(1) = ii2 + h
                PointInsert(2) = ii + w
                PointInsert(3) = ii2 + h
                PointInsert(4) = ii + w
                PointInsert(5) = ii2
                PointInsert(6) = ii
                PointInsert(7) = ii2
        End Select

        '获取颜色
        hatchObj_Color = Drawing.Color.FromArgb(单个图形.Fill.ForeColor.RGB)
        ' Both colours carry the channel swap described in 实体矩形.
        Points_Color = Drawing.Color.FromArgb(单个图形.Line.ForeColor.RGB)

        Dim pcpattern As String
        '判断是否填充
        If 单个图形.Fill.Visible <> 0 Then
            ' 'CAD填充  fill相关的角度，比例，样式，等
            '获取填充类型,图案、角度、比例
            Dim Angle As Double, scal As Double
            ' 填充类型 overwrites these three values from Fill.Pattern. Fill.Visible is tested as
            ' nonzero because Office reports true as -1.
            pcpattern = String.Empty
            填充类型(pcpattern, Angle, scal)
            PatternType = 0
            bAssociativity = True
            ' The hatch starts empty with associativity on, and has no geometry until
            ' AppendOuterLoop and Evaluate run below.
            hatchObj = ActDoc.ModelSpace.AddHatch( _
                         PatternType, _
                         pcpattern, _
                         bAssociativity, _
                         System.Reflection.Missing.Value)
            hatchObj.TrueColor = 返回CAD颜色(hatchObj_Color)

            ' AppendOuterLoop takes an array of entities; this one holds only the border polyline.
            Dim objectArray(0) As AcadEntity '铺设图案的边框


            '背景 外边框（边界）
            plineObj = AcadApp.ActiveDocument.ModelSpace.AddLightWeightPolyline(PointInsert)
            With plineObj
                ' Closed is set before the polyline is used as a loop, because a hatch boundary
                ' must be closed.
                .Closed = True '本事就是的。开启这样才形成闭合连接线条。 
                objectArray(0) = plineObj
                With hatchObj
                    .PatternAngle = Angle '填充角度
                    .PatternScale = scal '填充比例
                    ' The hatch copies the border's layer as it is now, before 线条图层宽度样式颜色 runs
                    ' further down.
                    .Layer = plineObj.Layer '图案的图层与边框一致、
                    '若不关闭连接，软件判定时默认关闭的、不利于分解，所以放在图案填充后，
                    .AppendOuterLoop(objectArray)
                    Try
                        ' Evaluate computes the hatch from its loop. A failure is ignored, and the
                        ' hatch is still listed.
                        .Evaluate()
                    Catch

                    End Try
                    ' The label joins the shape type name with 填充, for example 菱形填充.
                    WFS.mController.ExcelListView(WFS.Cout_PB, 图形类型名称 & "填充", 单个图形.Name, .Layer, .ObjectName, "", 10, Drawing.Color.FromArgb(CInt(hatchObj_Color.B), CInt(hatchObj_Color.G), CInt(hatchObj_Color.R)))
                End With

                ' With the line hidden, the border served only as the hatch boundary and is
                ' deleted after the hatch was built from it, so no border record is written.
                If 单个图形.Line.Visible <> 0 Then
                    线条图层宽度样式颜色(单个图形.Line.Weight, 单个图形.Line.DashStyle, Points_Color)
                    WFS.mController.ExcelListView(WFS.Cout_PB, "边框", 单个图形.Name, .Layer, .ObjectName, "", 10, Drawing.Color.FromArgb(CInt(Points_Color.B), CInt(Points_Color.G), CInt(Points_Color.R)))
                Else
                    .Delete()
                End If

            End With

        ElseIf 单个图形.Line.Visible <> 0 Then
            '画线
            plineObj = AcadApp.ActiveDocument.ModelSpace.AddLightWeightPolyline(PointInsert)
            ' A visible line with no fill draws and lists only the closed border, with no hatch.
            ' With neither fill nor line visible nothing is drawn here.
            With plineObj
                .Closed = True '本事就是的。开启这样才形成闭合连接线条。不是布尔的开启关闭 
                '设置线宽颜色图层
                线条图层宽度样式颜色(单个图形.Line.Weight, 单个图形.Line.DashStyle, Points_Color)
                '记录

                WFS.mController.ExcelListView(WFS.Cout_PB, "边框", 单个图形.Name, .Layer, .ObjectName, "", 10, Drawing.Color.FromArgb(CInt(Points_Color.B), CInt(Points_Color.G), CInt(Points_Color.R)))
            End With
        End If

        自选图形中添加文字(ii, ii2, w, h)

    End Sub

End Class
