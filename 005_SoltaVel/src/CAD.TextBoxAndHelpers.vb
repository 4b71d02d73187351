' Turns one shape (单个图形) from an Office document into AutoCAD model-space entities. 文本框文字 maps the
' shape's position and size into drawing coordinates using the output scale and offset settings.
' It then draws an optional filled rectangle and a closed border, and adds an MText whose height,
' style, colour and layer come from the shape and settings; the border and the text are each
' reported to WFS.mController.ExcelListView. Helpers build true colours, load a linetype only when
' absent and turn a column number into letters. The two bak routines work on the shared fields
' 单个图形, plineObj, solidObj and hatchObj, which must be set before they are called.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Public Class CAD

    ''' <summary>
    ''' The whole body sits in a Try with an empty Catch, so on any failure the function returns the
    ''' field mtextObj as it stands, which may be Nothing or an entity from an earlier call.
    ''' </summary>
    Public Function 文本框文字() As AcadMText
        Try
            Dim 插入点AutoCAD(2) As Double
            Dim 端点点阵(7) As Double
            Dim L端点x As Double, L端点y As Double, Lw As Double, Lh As Double
            Dim 文本框背景颜色 As System.Drawing.Color, 文本框内文本字体颜色 As System.Drawing.Color
            Dim 文本框内字体名称 As String, 文本框内字号 As Single

            With My.Settings
                ' Y is negated because Office Top grows downward while AutoCAD Y grows upward;
                ' e.g. Top 100, scale 0.5, Y offset 20 gives L端点y = -30, the top edge. Lh is
                ' negative too, so L端点y + Lh is the bottom edge.
                L端点x = 单个图形.Left * Convert.ToSingle(.CAD_输出比例) + Convert.ToSingle(.CAD_输出坐标X)
                L端点y = -单个图形.Top * Convert.ToSingle(.CAD_输出比例) + Convert.ToSingle(.CAD_输出坐标Y)
                Lw = 单个图形.Width * Convert.ToSingle(.CAD_输出比例)
                Lh = -单个图形.Height * Convert.ToSingle(.CAD_输出比例)
            End With

            端点点阵(0) = L端点x : 端点点阵(1) = L端点y + Lh : 端点点阵(2) = L端点x + Lw : 端点点阵(3) = L端点y + Lh : 端点点阵(4) = L端点x + Lw : 端点点阵(5) = L端点y : 端点点阵(6) = L端点x : 端点点阵(7) = L端点y

            ' The vertex array above runs bottom-left, bottom-right, top-right, top-left as flat
            ' x,y pairs. The fill rectangle is drawn by 实体矩形 only when the shape's fill is
            ' visible.
            If 单个图形.Fill.Visible Then
                实体矩形()
            End If

            If 单个图形.Line.Visible Then

                ' Eight doubles give four vertices; Closed adds the edge from top-left back to
                ' bottom-left.
                plineObj = AcadApp.ActiveDocument.ModelSpace.AddLightWeightPolyline(端点点阵)
                With plineObj
                    .Closed = True
                    文本框背景颜色 = System.Drawing.Color.FromArgb(单个图形.Line.ForeColor.RGB)
                    线条图层宽度样式颜色(单个图形.Line.Weight, 单个图形.Line.DashStyle, 文本框背景颜色)
                    ' Office packs colours with red in the low byte, which Color.FromArgb(Integer)
                    ' reads as blue, so B and R are swapped here to log the real colour.
                    WFS.mController.ExcelListView(WFS.Cout_PB, "文本框边框", 单个图形.Name, .Layer, .ObjectName, "", 10, System.Drawing.Color.FromArgb(文本框背景颜色.B, 文本框背景颜色.G, 文本框背景颜色.R))
                End With
            End If

            插入点AutoCAD(0) = L端点x
            插入点AutoCAD(1) = L端点y
            插入点AutoCAD(2) = 0

            ' The insertion point is the top-left corner and the wrap width is the shape width.
            mtextObj = AcadApp.ActiveDocument.ModelSpace.AddMText(插入点AutoCAD, Lw, 单个图形.TextFrame.Characters().Text)

            With mtextObj
                If My.Settings.CAD_文本框内使用默认字体 Then
                    ' Height is (size + correction) × scale; e.g. default size 10, correction 2,
                    ' scale 0.5 gives 6.
                    .Height = (My.Settings.CAD_默认字体.Size + Convert.ToSingle(My.Settings.CAD_文本框内字号修正)) * Convert.ToSingle(My.Settings.CAD_输出比例)
                Else
                    Try
                        文本框内字号 = CSng(单个图形.TextFrame.Characters().Font.Size)
                        .Height = (文本框内字号 + Convert.ToSingle(My.Settings.CAD_文本框内字号修正)) * Convert.ToSingle(My.Settings.CAD_输出比例)
                    Catch
                        ' If the shape's font size cannot be read, a fixed size of 6 is scaled
                        ' instead.
                        mtextObj.Height = 6 * My.Settings.CAD_输出比例
                    End Try
                    文本框内字体名称 = ""
                    Try
                        文本框内字体名称 = 单个图形.TextFrame.Characters().Font.Name.ToString
                        ' Fonts not in this list leave StyleName unchanged, and any exception
                        ' while reading the name or setting the style is ignored.
                        Select Case 文本框内字体名称
                            Case "宋体" : .StyleName = "SongTi"
                            Case "黑体" : .StyleName = "HeiTi"
                            Case "隶书" : .StyleName = "LiShu"
                            Case "Times New Roman" : .StyleName = "Times New Roman"
                            Case "Arial" : .StyleName = "Arial"
                            Case "Arial Black" : .StyleName = "Arial Black"
                        End Select
                    Catch
                    End Try
                End If

                文本框文字方向及对齐(L端点x, L端点y, Lw, Lh)

                ' Colour read failures fall back to black.
                Try
                    文本框内文本字体颜色 = System.Drawing.Color.FromArgb(CInt(单个图形.TextFrame.Characters().Font.Color))
                Catch
                    文本框内文本字体颜色 = Drawing.Color.Black
                End Try

                ' Without a fill, text whose real colour equals the CAD background colour goes
                ' ByLayer, so it is not drawn in the background colour. The comparison rebuilds
                ' RGB with B and R swapped back. With a fill, the true colour is always kept.
                If 单个图形.Fill.Visible = False Then
                    ' A Color built from the integer 0 has Name "0", so Office black (raw value 0)
                    ' also becomes ByLayer.
                    If 文本框内文本字体颜色.Name = "0" Then
                        .Color = ACAD_COLOR.acByLayer
                    ElseIf RGB(文本框内文本字体颜色.B, 文本框内文本字体颜色.G, 文本框内文本字体颜色.R) <> RGB(My.Settings.CAD_背景颜色.R, My.Settings.CAD_背景颜色.G, My.Settings.CAD_背景颜色.B) Then
                        .TrueColor = 返回CAD颜色(文本框内文本字体颜色)
                    Else
                        .Color = ACAD_COLOR.acByLayer
                    End If
                Else
                    .TrueColor = 返回CAD颜色(文本框内文本字体颜色)
                End If
                ' The layer override is applied last, so the layer logged on the next line
                ' reflects it.
                If My.Settings.CAD_文本框_图层开启 Then
                    .Layer = My.Settings.CAD_文本框_图层名称
                End If
                WFS.mController.ExcelListView(WFS.Cout_PB, "文本框", 单个图形.Name, .Layer, .ObjectName, "", 10, System.Drawing.Color.FromArgb(文本框内文本字体颜色.B, 文本框内文本字体颜色.G, 文本框内文本字体颜色.R))
            End With

        Catch ex As Exception
        End Try
        Return mtextObj
    End Function

    ''' <summary>
    ''' Creates an AcCmColor through the ProgID suffixed with CAD版本. It passes B, G, R because
    ''' callers build 颜色 from Office's red-low-byte integer, so this order yields the real red,
    ''' green and blue. The return type is Object.
    ''' </summary>
    Public Function 返回CAD颜色(ByVal 颜色 As Drawing.Color)
        Dim ntempColor As AcadAcCmColor = AcadApp.GetInterfaceObject("AutoCAD.AcCmColor." & CAD版本)
        ntempColor.SetRGB(颜色.B, 颜色.G, 颜色.R)
        返回CAD颜色 = ntempColor
    End Function

    Public Sub 加载线条样式(ByVal 线条样式 As String)
        Dim OType As AcadLineType
        Dim OflagLoad As Boolean
        Try '如果已经存在则调入会出错误，先判断
            OflagLoad = False

            ' vbTextCompare makes the name match case-insensitive, so "dashed" finds an existing
            ' "DASHED" and no reload is attempted.
            For Each OType In ActDoc.Linetypes

                If StrComp(OType.Name, 线条样式, vbTextCompare) = 0 Then
                    OflagLoad = True
                    Exit For
                End If
            Next

            If Not OflagLoad Then
                ' Only a missing linetype is loaded, taken by name from acad.lin; any error is
                ' shown in a system-modal message box rather than rethrown.
                ActDoc.Linetypes.Load(线条样式, "acad.lin")
            End If

        Catch Ex As Exception
            MsgBox(Ex.Message & "加载线条样式出错！", MsgBoxStyle.SystemModal)
        End Try
    End Sub

    ''' <summary>
    ''' Maps a 1-based column number to letters: 1→A, 26→Z, 27 → 27\26=1 and 27 mod 26=1 → "AA".
    ''' Exact multiples of 26 take a separate branch: 52 → Chr(64+2-1)+"Z" = "AZ", and 702 → "ZZ".
    ''' </summary>
    Public Function 列号转化(ByVal pp As Integer) As String
        If pp <= 26 Then
            列号转化 = Chr(64 + pp)
        Else
            If pp Mod 26 = 0 Then
                列号转化 = Chr(64 + CInt(pp / 26) - 1) + "Z"
            Else
                列号转化 = Chr(64 + pp \ 26) + Chr(64 + pp Mod 26)
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds a filled triangle from the shape's first three nodes. Y is negated for each, and node
    ''' 1 is repeated as the fourth corner, so AddSolid's four-point quad collapses to a triangle.
    ''' </summary>
    Public Sub 实体三角bak()
        Dim P0(2) As Double
        Dim P1(2) As Double
        Dim P2(2) As Double
        Dim p3(2) As Double
        Dim pathpoints(5) As Double

        Dim vbPoint(2, 2) As Single

        ' Points is read as a 2-D array whose (1,1) and (1,2) entries are the node's x and y.
        vbPoint = 单个图形.Nodes(1).Points

        P0(0) = vbPoint(1, 1)
        P0(1) = -vbPoint(1, 2)
        P0(2) = 0

        vbPoint = 单个图形.Nodes(2).Points

        P1(0) = vbPoint(1, 1)
        P1(1) = -vbPoint(1, 2)
        P1(2) = 0

        vbPoint = 单个图形.Nodes(3).Points

        P2(0) = vbPoint(1, 1)
        P2(1) = -vbPoint(1, 2)
        P2(2) = 0

        vbPoint = 单个图形.Nodes(1).Points

        p3(0) = vbPoint(1, 1)
        p3(1) = -vbPoint(1, 2)
        p3(2) = 0


        solidObj = AcadApp.ActiveDocument.ModelSpace.AddSolid(P0, P1, P2, p3)
        ' The fill colour goes through 返回CAD颜色, which undoes Office's red/blue byte order.
        Dim tobjColor = Drawing.Color.FromArgb(单个图形.Fill.ForeColor.RGB)
        solidObj.TrueColor = 返回CAD颜色(tobjColor)
    End Sub

    ''' <summary>
    ''' Draws an arrowhead at (端点X1, 端点Y1) for a segment ending there from (拐点X2, 拐点Y2), then pulls
    ''' back polyline vertex 收缩坐标 so the line does not run through the head. Only horizontal or
    ''' vertical segments are handled; any other segment draws nothing.
    ''' </summary>
    Public Sub 线条箭头正交bak(ByVal 端点X1 As Double, ByVal 端点Y1 As Double, ByVal 拐点X2 As Double, ByVal 拐点Y2 As Double, ByVal 箭头样式 As Short, ByVal 收缩坐标 As Short)
        Dim Bx(2) As Double, X1(2) As Double, X2(2) As Double, X3(2) As Double
        Dim 箭头长 As Double, 箭头宽 As Double, cost() As Double, bool As Boolean = True

        Dim base() As Double
        Dim Ent() As AcadEntity
        Dim 填充图案名 As String, 图案类型 As Integer, 关联 As Boolean
        Dim rad As Double


        X1(2) = 0
        X2(2) = 0
        X3(2) = 0
        Bx(2) = 0

        ' Arrow size grows in bands with the polyline lineweight, and negative lineweights such as
        ' ByLayer fall into the first band. Above 200 it scales linearly: e.g. 211 gives length
        ' 21.1 and width 8.44.
        Select Case plineObj.Lineweight

            Case Is <= 15
                箭头长 = 2.5
                箭头宽 = 1
            Case Is <= 25
                箭头长 = 4
                箭头宽 = 1.6
            Case Is <= 50
                箭头长 = 5
                箭头宽 = 2
            Case Is <= 60
                箭头长 = 6.25
                箭头宽 = 2.5
            Case Is <= 80
                箭头长 = 7.5
                箭头宽 = 3
            Case Is <= 100
                箭头长 = 8
                箭头宽 = 3.2
            Case Is <= 120
                箭头长 = 10
                箭头宽 = 4
            Case Is <= 200
                箭头长 = 12.5
                箭头宽 = 5

            Case Else
                箭头长 = plineObj.Lineweight * 3 / 30
                箭头宽 = plineObj.Lineweight * 1.2 / 30
        End Select
        X1(2) = 0
        X2(2) = 0
        X3(2) = 0
        Bx(2) = 0
        ' The vertex shift always points from the endpoint toward the corner: a full length for
        ' style 2 and half a length for styles 3 to 6.
        Select Case 箭头样式
            ' Worked case: endpoint (0,10), corner (0,0), lineweight 25 gives length 4 and width
            ' 1.6. That yields base corners (-1.6,6) and (1.6,6), tip (0,10), and the vertex moves
            ' from y 10 to 6.
            Case 2 '传统线形

                If 端点X1 = 拐点X2 Then
                    X1(0) = 端点X1 - 箭头宽
                    X3(0) = 端点X1 + 箭头宽

                    If 端点Y1 > 拐点Y2 Then
                        X1(1) = 端点Y1 - 箭头长
                        X3(1) = 端点Y1 - 箭头长

                        ' The vertex is read, offset and written back as a whole coordinate pair.
                        cost = plineObj.Coordinate(收缩坐标)
                        cost(1) = cost(1) - 箭头长
                        plineObj.Coordinate(收缩坐标) = cost
                    Else
                        X1(1) = 端点Y1 + 箭头长
                        X3(1) = 端点Y1 + 箭头长

                        cost = plineObj.Coordinate(收缩坐标)
                        cost(1) = cost(1) + 箭头长
                        plineObj.Coordinate(收缩坐标) = cost

                    End If

                ElseIf 端点Y1 = 拐点Y2 Then
                    X1(1) = 端点Y1 + 箭头宽
                    X3(1) = 端点Y1 - 箭头宽

                    If 端点X1 > 拐点X2 Then
                        X1(0) = 端点X1 - 箭头长
                        X3(0) = 端点X1 - 箭头长

                        cost = plineObj.Coordinate(收缩坐标)
                        cost(0) = cost(0) - 箭头长
                        plineObj.Coordinate(收缩坐标) = cost

                    Else
                        X1(0) = 端点X1 + 箭头长
                        X3(0) = 端点X1 + 箭头长

                        cost = plineObj.Coordinate(收缩坐标)
                        cost(0) = cost(0) + 箭头长
                        plineObj.Coordinate(收缩坐标) = cost

                    End If
                Else
                    bool = False
                End If
                If bool = True Then

                    Bx(0) = 端点X1

                    Bx(1) = 端点Y1

                    ' X2 equals X3, so the solid's third and fourth corners coincide and it fills
                    ' a triangle.
                    X2(0) = X3(0)
                    X2(1) = X3(1)
                    solidObj = ActDoc.ModelSpace.AddSolid(X1, Bx, X3, X2)
                    solidObj.TrueColor = plineObj.TrueColor
                End If

            ' The solid outline follows corners 1-2-4-3: base side, tip, other base side, then the
            ' notch X2 half a length back, giving a concave arrow.
            Case 3, 4

                If 端点X1 = 拐点X2 Then

                    X1(0) = 端点X1 - 箭头宽
                    X3(0) = 端点X1 + 箭头宽
                    X2(0) = 端点X1

                    If 端点Y1 > 拐点Y2 Then
                        X1(1) = 端点Y1 - 箭头长
                        X3(1) = 端点Y1 - 箭头长
                        X2(1) = 端点Y1 - 箭头长 / 2

                        cost = plineObj.Coordinate(收缩坐标)
                        cost(1) = cost(1) - 箭头长 / 2
                        plineObj.Coordinate(收缩坐标) = cost

                    Else
                        X1(1) = 端点Y1 + 箭头长
                        X3(1) = 端点Y1 + 箭头长
                        X2(1) = 端点Y1 + 箭头长 / 2

                        cost = plineObj.Coordinate(收缩坐标)
                        cost(1) = cost(1) + 箭头长 / 2
                        plineObj.Coordinate(收缩坐标) = cost

                    End If
                ElseIf 端点Y1 = 拐点Y2 Then
                    X1(1) = 端点Y1 + 箭头宽
                    X3(1) = 端点Y1 - 箭头宽
                    X2(1) = 端点Y1

                    If 端点X1 > 拐点X2 Then
                        X1(0) = 端点X1 - 箭头长
                        X3(0) = 端点X1 - 箭头长
                        X2(0) = 端点X1 - 箭头长 / 2

                        cost = plineObj.Coordinate(收缩坐标)
                        cost(0) = cost(0) - 箭头长 / 2
                        plineObj.Coordinate(收缩坐标) = cost

                    Else
                        X1(0) = 端点X1 + 箭头长
                        X3(0) = 端点X1 + 箭头长
                        X2(0) = 端点X1 + 箭头长 / 2

                        cost = plineObj.Coordinate(收缩坐标)
                        cost(0) = cost(0) + 箭头长 / 2
                        plineObj.Coordinate(收缩坐标) = cost

                    End If
                Else
                    bool = False
                End If
                If bool = True Then

                    Bx(0) = 端点X1

                    Bx(1) = 端点Y1

                    solidObj = ActDoc.ModelSpace.AddSolid(X1, Bx, X2, X3)
                    solidObj.TrueColor = plineObj.TrueColor
                End If

            ' With the 1-2-4-3 outline these points form a diamond whose diagonals are one arrow
            ' length, with its front corner on the endpoint.
            Case 5 '圆点

                If 端点X1 = 拐点X2 Then

                    X1(0) = 端点X1 - 箭头长 / 2
                    X3(0) = 端点X1 + 箭头长 / 2
                    X2(0) = 端点X1

                    If 端点Y1 > 拐点Y2 Then
                        X1(1) = 端点Y1 - 箭头长 / 2
                        X3(1) = 端点Y1 - 箭头长 / 2
                        X2(1) = 端点Y1 - 箭头长

                        cost = plineObj.Coordinate(收缩坐标)
                        cost(1) = cost(1) - 箭头长 / 2
                        plineObj.Coordinate(收缩坐标) = cost

                    Else
                        X1(1) = 端点Y1 + 箭头长 / 2
                        X3(1) = 端点Y1 + 箭头长 / 2
                        X2(1) = 端点Y1 + 箭头长

                        cost = plineObj.Coordinate(收缩坐标)
                        cost(1) = cost(1) + 箭头长 / 2
                        plineObj.Coordinate(收缩坐标) = cost

                    End If
                ElseIf 端点Y1 = 拐点Y2 Then
                    X1(1) = 端点Y1 + 箭头长 / 2
                    X3(1) = 端点Y1 - 箭头长 / 2
                    X2(1) = 端点Y1

                    If 端点X1 > 拐点X2 Then
                        X1(0) = 端点X1 - 箭头长 / 2
                        X3(0) = 端点X1 - 箭头长 / 2
                        X2(0) = 端点X1 - 箭头长

                        cost = plineObj.Coordinate(收缩坐标)
                        cost(0) = cost(0) - 箭头长 / 2
                        plineObj.Coordinate(收缩坐标) = cost

                    Else
                        X1(0) = 端点X1 + 箭头长 / 2
                        X3(0) = 端点X1 + 箭头长 / 2
                        X2(0) = 端点X1 + 箭头长

                        cost = plineObj.Coordinate(收缩坐标)
                        cost(0) = cost(0) + 箭头长 / 2
                        plineObj.Coordinate(收缩坐标) = cost

                    End If
                Else
                    bool = False
                End If
                If bool = True Then

                    Bx(0) = 端点X1

                    Bx(1) = 端点Y1

                    solidObj = ActDoc.ModelSpace.AddSolid(X1, Bx, X2, X3)
                    solidObj.TrueColor = plineObj.TrueColor
                End If
            ' Draws a solid, associative hatch inside a circle of radius length/2, centred half a
            ' length back, so the circle touches the endpoint. The hatch is created before the
            ' direction is checked.
            Case 6
                填充图案名 = "solid"
                图案类型 = 0
                关联 = True

                hatchObj = ActDoc.ModelSpace.AddHatch(图案类型, 填充图案名, 关联)
                hatchObj.TrueColor = plineObj.TrueColor
                ReDim Ent(0)
                ReDim base(2)
                If 端点X1 = 拐点X2 Then
                    If 端点Y1 > 拐点Y2 Then
                        base(0) = 端点X1
                        base(1) = 端点Y1 - 箭头长 / 2

                        cost = plineObj.Coordinate(收缩坐标)
                        cost(1) = cost(1) - 箭头长 / 2
                        plineObj.Coordinate(收缩坐标) = cost

                    Else
                        base(0) = 端点X1
                        base(1) = 端点Y1 + 箭头长 / 2

                        cost = plineObj.Coordinate(收缩坐标)
                        cost(1) = cost(1) + 箭头长 / 2
                        plineObj.Coordinate(收缩坐标) = cost

                    End If

                ElseIf 端点Y1 = 拐点Y2 Then

                    If 端点X1 > 拐点X2 Then
                        base(0) = 端点X1 - 箭头长 / 2
                        base(1) = 端点Y1

                        cost = plineObj.Coordinate(收缩坐标)
                        cost(0) = cost(0) - 箭头长 / 2
                        plineObj.Coordinate(收缩坐标) = cost

                    Else
                        base(0) = 端点X1 + 箭头长 / 2
                        base(1) = 端点Y1
                        cost = plineObj.Coordinate(收缩坐标)
                        cost(0) = cost(0) + 箭头长 / 2
                        plineObj.Coordinate(收缩坐标) = cost

                    End If
                Else
                    ' For a slanted segment the hatch just created is removed again, and nothing
                    ' else is drawn.
                    hatchObj.Delete()
                    Exit Select
                End If
                base(2) = 0
                rad = 箭头长 / 2
                ' The boundary circle is added to model space and kept there, coloured like the
                ' line.
                Ent(0) = ActDoc.ModelSpace.AddCircle(base, rad)
                Ent(0).TrueColor = plineObj.TrueColor
                hatchObj.AppendOuterLoop(Ent)

        End Select

    End Sub
End Class
