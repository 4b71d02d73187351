' Copies the line look of an Office shape (单个图形) onto an AutoCAD polyline and draws a filled
' arrowhead at one end of it. Both methods work through shared class fields: the shape, the
' polyline plineObj, and the solid, hatch and circle entities the arrow code creates. 线条图层宽度样式颜色
' sets plineObj's lineweight, linetype, layer and colour. 线条箭头 reads plineObj's lineweight and
' layer, adds the head, pulls one polyline vertex back under it and logs the entity through
' WFS.mController.ExcelListView. Because the arrow reads those polyline properties, its size and
' final layer depend on what plineObj held when it was called.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Core

Imports Microsoft.Office.Interop.Word
Imports Autodesk.AutoCAD.Interop.Common


Partial Public Class CAD
    
    
#Region "生成单个箭头"
    ''' <summary>
    ''' Draws one head at the tip (X1,Y1) of a segment coming from (X2,Y2). 箭头样式 2 draws a triangle,
    ''' 3 or 4 a swallowtail, 5 a diamond and 6 a circle; any other value draws nothing and leaves
    ''' the polyline alone. 收缩坐标 is the index of the polyline vertex at the tip, which is moved back
    ''' along the segment into the head. 图层 is only the layer recorded in the report, because the
    ''' entity ends on plineObj's layer.
    ''' </summary>
    Public Sub 线条箭头(ByVal X1 As Double, ByVal Y1 As Double, _
                        ByVal X2 As Double, ByVal Y2 As Double, _
                        ByVal 箭头样式 As Integer, ByVal 收缩坐标 As Byte, _
                        ByVal 图层 As String)
        Dim 正切 As Double
        Dim 余切 As Double

        Dim pArray() As Double
        Dim pt1 As Double
        Dim pt2 As Double
        Dim pt3 As Double
        Dim pt4 As Double
        Dim pt5 As Double
        Dim pt6 As Double
        Dim pt_1(2) As Double
        Dim pt_2(2) As Double
        Dim pt_3(2) As Double
        Dim pt_4(2) As Double
        Dim 线条颜色 As Color
        Dim strDash As String
        Dim Edges As Integer
        Dim associative As Boolean
        Dim 角度 As Double
        Dim objs(0 To 0) As AcadEntity
        Dim 半径求斜边 As Double

        Dim 箭头夹角 As Double

        Dim z As Single

        线条颜色 = Color.FromArgb(单个图形.Line.ForeColor.RGB)

        ' All corners lie in the XY plane, so each Z element stays zero.
        pt_1(2) = 0
        pt_2(2) = 0
        pt_3(2) = 0
        pt_4(2) = 0

        With My.Settings
            ' These weights are exact binary fractions, so matching a Single with = is reliable.
            ' Weights above 6 leave the polyline lineweight at ByLayer, so they use the 6 setting.
            ' Any other weight falls to the Else branch, which scales from the polyline's current
            ' lineweight. That lineweight must already be set. Example: lineweight 35 gives 35 * 3
            ' / 30 = 3.5 before the output scale.
            z = 单个图形.Line.Weight
            If z = 0.25 Then
                半径求斜边 = CDec(.CAD_25箭头边长 * .CAD_输出比例)
            ElseIf z = 0.5 Then
                半径求斜边 = CDec(.CAD_50箭头边长 * .CAD_输出比例)
            ElseIf z = 0.75 Then
                半径求斜边 = CDec(.CAD_75箭头边长 * .CAD_输出比例)
            ElseIf z = 1 Then
                半径求斜边 = CDec(.CAD_100箭头边长 * .CAD_输出比例)
            ElseIf z = 1.5 Then
                半径求斜边 = CDec(.CAD_150箭头边长 * .CAD_输出比例)
            ElseIf z = 2.25 Then
                半径求斜边 = CDec(.CAD_225箭头边长 * .CAD_输出比例)
            ElseIf z = 3 Then
                半径求斜边 = CDec(.CAD_300箭头边长 * .CAD_输出比例)
            ElseIf z = 4.5 Then
                半径求斜边 = CDec(.CAD_450箭头边长 * .CAD_输出比例)
            ElseIf z = 6 Or z > 6 Then
                半径求斜边 = CDec(.CAD_600箭头边长 * .CAD_输出比例)
            Else
                半径求斜边 = (plineObj.Lineweight * 3) / 30 * .CAD_输出比例
            End If
            箭头夹角 = .CAD_箭头夹角
        End With

        pt_1(2) = 0
        pt_2(2) = 0
        pt_3(2) = 0
        pt_4(2) = 0

        正切 = X1 - X2 '计算横坐标 
        余切 = Y1 - Y2 '计算纵坐标 
        角度 = Math.Atan(正切 / 余切)
        ' 角度 is Atan(dx/dy), so it is measured from the Y axis: Sin gives the X part of a step
        ' along the segment and Cos gives the Y part. Atan only returns values between -π/2 and
        ' π/2, so the Y1 >= Y2 tests pick the sign that points from the tip back toward (X2,Y2). A
        ' horizontal segment divides by zero into ±Infinity, and Atan of that gives ±π/2. Example:
        ' tip (0,10) and tail (0,0) give 角度 0.
        Select Case 箭头样式
            Case 2
                ' pt1/pt4 and pt2/pt5 are the X/Y offsets of the two wing corners, each 半径求斜边 from
                ' the tip at 箭头夹角 (in radians) either side of the axis. pt3/pt6 reach the base
                ' midpoint, 半径求斜边·cos(箭头夹角) back. Example: 半径求斜边 4, 箭头夹角 π/6, 角度 0 give pt1 -2,
                ' pt2 2, pt4 = pt5 = pt6 ≈ 3.464 and pt3 0.
                pt1 = 半径求斜边 * Math.Sin(角度 - 箭头夹角)
                pt4 = 半径求斜边 * Math.Cos(角度 - 箭头夹角)
                pt2 = 半径求斜边 * Math.Sin(角度 + 箭头夹角)
                pt5 = 半径求斜边 * Math.Cos(角度 + 箭头夹角)
                pt3 = 半径求斜边 * Math.Cos(箭头夹角) * Math.Sin(角度)
                pt6 = 半径求斜边 * Math.Cos(箭头夹角) * Math.Cos(角度)
                If Y1 >= Y2 Then
                    ' With tip (0,10) and the numbers above, the wings land at (2,6.536) and
                    ' (-2,6.536), and the polyline vertex moves from (0,10) down to (0,6.536) on
                    ' the triangle's base.
                    pt_1(0) = X1 - pt1
                    pt_1(1) = Y1 - pt4
                    pt_3(0) = X1 - pt2
                    pt_3(1) = Y1 - pt5

                    ' The vertex is read as an array, shifted and assigned back through
                    ' Coordinate; editing pArray alone does not move the vertex.
                    pArray = plineObj.Coordinate(收缩坐标)
                    pArray(0) = pArray(0) - pt3
                    pArray(1) = pArray(1) - pt6
                    plineObj.Coordinate(收缩坐标) = pArray
                Else
                    ' Here the tip lies below the tail, so every offset is added instead of
                    ' subtracted.
                    pt_1(0) = X1 + pt1
                    pt_1(1) = Y1 + pt4
                    pt_3(0) = X1 + pt2
                    pt_3(1) = Y1 + pt5

                    pArray = plineObj.Coordinate(收缩坐标)
                    pArray(0) = pArray(0) + pt3
                    pArray(1) = pArray(1) + pt6
                    plineObj.Coordinate(收缩坐标) = pArray
                End If

                pt_2(0) = X1
                pt_2(1) = Y1
                ' Repeating pt_3 as the fourth corner turns the four-point solid into a triangle.
                pt_4(0) = pt_3(0)
                pt_4(1) = pt_3(1)

                solidObj = ActDoc.ModelSpace.AddSolid(pt_1, pt_2, pt_3, pt_4)

                With solidObj
                    ' 线条颜色 was built from an Office RGB value, which keeps red in the low byte, so
                    ' .B holds red and .R holds blue. RGB(B,G,R) rebuilds the Office value so it
                    ' can be compared with the background's RGB(R,G,B). Black packs to zero, whose
                    ' Name is "0", and gets ByLayer. A line in the background colour also falls
                    ' back to ByLayer.
                    If 线条颜色.Name = "0" Then
                        .color = ACAD_COLOR.acByLayer
                    Else
                        If Microsoft.VisualBasic.RGB(线条颜色.B, 线条颜色.G, 线条颜色.R) <> Microsoft.VisualBasic.RGB(My.Settings.CAD_背景颜色.R, My.Settings.CAD_背景颜色.G, My.Settings.CAD_背景颜色.B) Then
                            .TrueColor = 返回CAD颜色(线条颜色)
                        Else
                            .color = ACAD_COLOR.acByLayer
                        End If
                    End If
                    .Layer = 图层
                    ' The report records 图层, because the layer is replaced with plineObj's after
                    ' the Select. FromArgb(B,G,R) swaps the channels back to the true colour.
                    WFS.mController.ExcelListView(WFS.Cout_PB, "三角形箭头填充", 单个图形.Name, .Layer, .ObjectName, "", 10, Color.FromArgb(线条颜色.B, 线条颜色.G, 线条颜色.R))
                End With

            ' The wings are placed as for the triangle, but the notch pt_4 sits only half of 半径求斜边
            ' back along the axis, and the polyline vertex stops there. With the example numbers
            ' the notch is (0,8).
            Case 3, 4
                pt1 = 半径求斜边 * Math.Sin(角度 - 箭头夹角)
                pt4 = 半径求斜边 * Math.Cos(角度 - 箭头夹角)
                pt2 = 半径求斜边 * Math.Sin(角度 + 箭头夹角)
                pt5 = 半径求斜边 * Math.Cos(角度 + 箭头夹角)
                pt3 = 半径求斜边 / 2 * Math.Sin(角度)
                pt6 = 半径求斜边 / 2 * Math.Cos(角度)
                If Y1 >= Y2 Then
                    pt_1(0) = X1 - pt1
                    pt_1(1) = Y1 - pt4
                    pt_3(0) = X1 - pt2
                    pt_3(1) = Y1 - pt5
                    pt_4(0) = X1 - pt3
                    pt_4(1) = Y1 - pt6
                    pArray = plineObj.Coordinate(收缩坐标)
                    pArray(0) = pArray(0) - pt3
                    pArray(1) = pArray(1) - pt6
                    plineObj.Coordinate(收缩坐标) = pArray
                Else
                    pt_1(0) = X1 + pt1
                    pt_1(1) = Y1 + pt4
                    pt_3(0) = X1 + pt2
                    pt_3(1) = Y1 + pt5
                    pt_4(0) = X1 + pt3
                    pt_4(1) = Y1 + pt6
                    pArray = plineObj.Coordinate(收缩坐标)
                    pArray(0) = pArray(0) + pt3
                    pArray(1) = pArray(1) + pt6
                    plineObj.Coordinate(收缩坐标) = pArray
                End If

                pt_2(0) = X1
                pt_2(1) = Y1

                ' An AutoCAD solid joins its third point to its first and its fourth to its
                ' second. Passing the notch third and the second wing fourth therefore outlines
                ' wing, tip, second wing, notch.
                solidObj = ActDoc.ModelSpace.AddSolid(pt_1, pt_2, pt_4, pt_3)
                With solidObj
                    If 线条颜色.Name = "0" Then
                        .color = ACAD_COLOR.acByLayer
                    Else
                        If Microsoft.VisualBasic.RGB(线条颜色.B, 线条颜色.G, 线条颜色.R) <> Microsoft.VisualBasic.RGB(My.Settings.CAD_背景颜色.R, My.Settings.CAD_背景颜色.G, My.Settings.CAD_背景颜色.B) Then
                            .TrueColor = 返回CAD颜色(线条颜色)
                        Else
                            .color = ACAD_COLOR.acByLayer
                        End If
                    End If

                    .Layer = 图层
                    WFS.mController.ExcelListView(WFS.Cout_PB, "燕尾形箭头填充", 单个图形.Name, .Layer, .ObjectName, "", 10, Color.FromArgb(线条颜色.B, 线条颜色.G, 线条颜色.R))
                End With

            ' The diamond fixes its half-angle at 45° whatever the setting is. pt_4 is the far
            ' corner, 2·半径求斜边·cos45° back, and the vertex moves half that distance to the
            ' diamond's centre. Example: 半径求斜边 4 and tip (0,10) give side corners (±2.828,7.172),
            ' far corner (0,4.343) and vertex (0,7.172).
            Case 5
                箭头夹角 = 45 / 180 * Math.PI
                pt1 = 半径求斜边 * Math.Sin(角度 - 箭头夹角)
                pt4 = 半径求斜边 * Math.Cos(角度 - 箭头夹角)
                pt2 = 半径求斜边 * Math.Sin(角度 + 箭头夹角)
                pt5 = 半径求斜边 * Math.Cos(角度 + 箭头夹角)
                pt3 = 半径求斜边 * Math.Cos(箭头夹角) * Math.Sin(角度) * 2
                pt6 = 半径求斜边 * Math.Cos(箭头夹角) * Math.Cos(角度) * 2
                If Y1 >= Y2 Then
                    pt_1(0) = X1 - pt1
                    pt_1(1) = Y1 - pt4
                    pt_3(0) = X1 - pt2
                    pt_3(1) = Y1 - pt5
                    pt_4(0) = X1 - pt3
                    pt_4(1) = Y1 - pt6
                    pArray = plineObj.Coordinate(收缩坐标)
                    pArray(0) = pArray(0) - pt3 / 2
                    pArray(1) = pArray(1) - pt6 / 2
                    plineObj.Coordinate(收缩坐标) = pArray
                Else
                    pt_1(0) = X1 + pt1
                    pt_1(1) = Y1 + pt4
                    pt_3(0) = X1 + pt2
                    pt_3(1) = Y1 + pt5
                    pt_4(0) = X1 + pt3
                    pt_4(1) = Y1 + pt6
                    pArray = plineObj.Coordinate(收缩坐标)
                    pArray(0) = pArray(0) + pt3 / 2
                    pArray(1) = pArray(1) + pt6 / 2
                    plineObj.Coordinate(收缩坐标) = pArray
                End If

                pt_2(0) = X1
                pt_2(1) = Y1

                solidObj = ActDoc.ModelSpace.AddSolid(pt_1, pt_2, pt_4, pt_3)

                With solidObj
                    If 线条颜色.Name = "0" Then
                        .color = ACAD_COLOR.acByLayer
                    Else
                        If Microsoft.VisualBasic.RGB(线条颜色.B, 线条颜色.G, 线条颜色.R) <> Microsoft.VisualBasic.RGB(My.Settings.CAD_背景颜色.R, My.Settings.CAD_背景颜色.G, My.Settings.CAD_背景颜色.B) Then
                            .TrueColor = 返回CAD颜色(线条颜色)
                        Else
                            .color = ACAD_COLOR.acByLayer
                        End If
                    End If

                    .Layer = 图层
                    WFS.mController.ExcelListView(WFS.Cout_PB, "菱形箭头填充", 单个图形.Name, .Layer, .ObjectName, "", 10, Color.FromArgb(线条颜色.B, 线条颜色.G, 线条颜色.R))
                End With

            ' Pattern type 0 with the predefined name solid gives a filled hatch. It is created
            ' empty, and its boundary is appended once the circle exists.
            Case 6
                strDash = "solid"
                Edges = 0
                associative = True
                hatchObj = ActDoc.ModelSpace.AddHatch(Edges, strDash, associative)

                ReDim objs(0)
                Dim Centerpt(2) As Double

                箭头夹角 = 45 / 180 * Math.PI
                pt1 = 半径求斜边 * Math.Sin(角度 - 箭头夹角)
                pt4 = 半径求斜边 * Math.Cos(角度 - 箭头夹角)
                pt2 = 半径求斜边 * Math.Sin(角度 + 箭头夹角)
                pt5 = 半径求斜边 * Math.Cos(角度 + 箭头夹角)
                pt3 = 半径求斜边 * Math.Cos(箭头夹角) * Math.Sin(角度)
                pt6 = 半径求斜边 * Math.Cos(箭头夹角) * Math.Cos(角度)

                ' The centre sits 半径求斜边·cos45° back from the tip, and the polyline vertex moves to
                ' it. With 半径求斜边 4 the centre is (0,7.172).
                If Y1 >= Y2 Then
                    Centerpt(0) = X1 - pt3
                    Centerpt(1) = Y1 - pt6

                    pArray = plineObj.Coordinate(收缩坐标)
                    pArray(0) = pArray(0) - pt3
                    pArray(1) = pArray(1) - pt6
                    plineObj.Coordinate(收缩坐标) = pArray

                Else
                    Centerpt(0) = X1 + pt3
                    Centerpt(1) = Y1 + pt6

                    pArray = plineObj.Coordinate(收缩坐标)
                    pArray(0) = pArray(0) + pt3
                    pArray(1) = pArray(1) + pt6
                    plineObj.Coordinate(收缩坐标) = pArray
                End If

                Centerpt(2) = 0

                半径求斜边 = 半径求斜边 * Math.Cos(箭头夹角) / 2

                ' By now 半径求斜边 has been reduced to half the centre distance, about 1.414 in the
                ' example. The circle serves only as the hatch boundary.
                CircleObj = ActDoc.ModelSpace.AddCircle(Centerpt, 半径求斜边)
                objs(0) = CircleObj

                With hatchObj
                    If 线条颜色.Name = "0" Then
                        .color = ACAD_COLOR.acByLayer
                    Else
                        If Microsoft.VisualBasic.RGB(线条颜色.B, 线条颜色.G, 线条颜色.R) <> Microsoft.VisualBasic.RGB(My.Settings.CAD_背景颜色.R, My.Settings.CAD_背景颜色.G, My.Settings.CAD_背景颜色.B) Then
                            .TrueColor = 返回CAD颜色(线条颜色)
                        Else
                            .color = ACAD_COLOR.acByLayer
                        End If
                    End If

                    .Layer = 图层

                    .AppendOuterLoop(objs)
                    WFS.mController.ExcelListView(WFS.Cout_PB, "圆形箭头填充", 单个图形.Name, .Layer, .ObjectName, "", 10, Color.FromArgb(线条颜色.B, 线条颜色.G, 线条颜色.R))
                End With

                ' The hatch already holds its loop, so the boundary circle is erased and only the
                ' fill remains.
                CircleObj.Delete()
        End Select
        ' Both kinds of head take plineObj's current layer, including any style layer chosen by
        ' 线条图层宽度样式颜色. 图层 survives only in the report.
        Select Case 箭头样式
            Case 2 To 5
                solidObj.Layer = plineObj.Layer
            Case 6
                hatchObj.Layer = plineObj.Layer
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Styles plineObj from the shape's line weight, dash style and colour, using the width,
    ''' linetype and layer values kept in My.Settings.
    ''' </summary>
    Sub 线条图层宽度样式颜色(ByVal 线条宽度 As Single, ByVal 线条样式 As Integer, ByVal 线条颜色 As Color)
        With My.Settings

            ' Each Case takes the first upper bound the weight does not exceed. For example, 1.2
            ' gets CAD_150线条宽度, and anything above 6 gets ByLayer. 线条箭头 matches weights exactly,
            ' so a 1.2 weight reaches its Else branch and sizes the head from the lineweight set
            ' here.
            Select Case 线条宽度
                Case Is <= 0.25
                    plineObj.Lineweight = .CAD_25线条宽度
                Case Is <= 0.5
                    plineObj.Lineweight = .CAD_50线条宽度
                Case Is <= 0.75
                    plineObj.Lineweight = .CAD_75线条宽度
                Case Is <= 1
                    plineObj.Lineweight = .CAD_100线条宽度
                Case Is <= 1.5
                    plineObj.Lineweight = .CAD_150线条宽度
                Case Is <= 2.25
                    plineObj.Lineweight = .CAD_225线条宽度
                Case Is <= 3
                    plineObj.Lineweight = .CAD_300线条宽度
                Case Is <= 4.5
                    plineObj.Lineweight = .CAD_450线条宽度
                Case Is <= 6
                    plineObj.Lineweight = .CAD_600线条宽度
                Case Else
                    plineObj.Lineweight = ACAD_LWEIGHT.acLnWtByLayer
            End Select

            ' Each dash group sets its own linetype scale. When that group's layer setting is on,
            ' the polyline moves to the named layer and takes its linetype ByLayer. Otherwise it
            ' keeps its layer and gets a fixed linetype name.
            Select Case 线条样式
                Case 4, 9
                    plineObj.LinetypeScale = .CAD_短划线_线型比例
                    If .CAD_短划线_图层开启 = True Then
                        plineObj.Layer = .CAD_短划线_图层名称
                        plineObj.Linetype = "ByLayer"
                    Else
                        plineObj.Linetype = "HIDDEN"
                    End If

                Case 5, 10
                    plineObj.LinetypeScale = .CAD_短划线点_线型比例
                    If .CAD_短划线点_图层开启 = True Then
                        plineObj.Layer = .CAD_短划线点_图层名称
                        plineObj.Linetype = "ByLayer"
                    Else
                        plineObj.Linetype = "DASHDOT2"
                    End If

                Case 6
                    plineObj.LinetypeScale = .CAD_长划线点点_线型比例
                    If .CAD_长划线点点_图层开启 = True Then
                        plineObj.Layer = .CAD_长划线点点_图层名称
                        plineObj.Linetype = "ByLayer"
                    Else
                        plineObj.Linetype = "DIVIDE"
                    End If

                Case 7
                    plineObj.LinetypeScale = .CAD_长划线_线型比例
                    If .CAD_长划线_图层开启 = True Then
                        plineObj.Layer = .CAD_长划线_图层名称
                        plineObj.Linetype = "ByLayer"
                    Else
                        plineObj.Linetype = "DASHED"
                    End If

                Case 8
                    plineObj.LinetypeScale = .CAD_长划线点_线型比例
                    If .CAD_长划线点_图层开启 = True Then
                        plineObj.Layer = .CAD_长划线点_图层名称
                        plineObj.Linetype = "ByLayer"
                    Else
                        plineObj.Linetype = "DASHDOT"
                    End If

                Case 3
                    plineObj.LinetypeScale = .CAD_圆点_线型比例
                    If .CAD_圆点_图层开启 = True Then
                        plineObj.Layer = .CAD_圆点_图层名称
                        plineObj.Linetype = "ByLayer"
                    Else
                        plineObj.Linetype = "DOT2"
                    End If

                Case 2, 11
                    plineObj.LinetypeScale = .CAD_方点_线型比例
                    If .CAD_方点_图层开启 = True Then
                        plineObj.Layer = .CAD_方点_图层名称
                        plineObj.Linetype = "ByLayer"
                    Else
                        plineObj.Linetype = "HIDDEN2"
                    End If

                ' -2 only sets the linetype to ByLayer and leaves the scale and layer as they
                ' were.
                Case -2
                    plineObj.Linetype = "ByLayer"
                ' Every value not listed, 1 included, is drawn as a solid line.
                Case Else
                    plineObj.LinetypeScale = .CAD_实线_线型比例
                    If .CAD_实线_图层开启 = True Then
                        plineObj.Layer = .CAD_实线_图层名称
                        plineObj.Linetype = "ByLayer"
                    Else
                        plineObj.Linetype = "CONTINUOUS"
                    End If
            End Select
        End With

        ' An unfilled shape follows the same black and background rules as the arrowheads. A
        ' filled shape takes its true colour with no checks.
        If 单个图形.Fill.Visible = Microsoft.Office.Core.MsoTriState.msoFalse Then
            If 线条颜色.Name = "0" Then
                plineObj.color = ACAD_COLOR.acByLayer
            Else
                If Microsoft.VisualBasic.RGB(线条颜色.B, 线条颜色.G, 线条颜色.R) <> Microsoft.VisualBasic.RGB(My.Settings.CAD_背景颜色.R, My.Settings.CAD_背景颜色.G, My.Settings.CAD_背景颜色.B) Then
                    plineObj.TrueColor = 返回CAD颜色(线条颜色)
                Else
                    plineObj.color = ACAD_COLOR.acByLayer
                End If
            End If
        Else
            plineObj.TrueColor = 返回CAD颜色(线条颜色)
        End If

    End Sub

End Class
