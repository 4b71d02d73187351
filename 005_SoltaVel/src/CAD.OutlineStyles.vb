' Translates source line attributes into AutoCAD entity properties for three kinds of exported
' outline: a circle, an ellipse, and the polyline around a spreadsheet cell. Each routine runs the
' same three stages on a class-level entity field. First a width lookup against fixed widths or
' Excel border-weight constants, then a dash-style lookup that sets a linetype scale and either a
' configured layer with ByLayer linetype or a named AutoCAD linetype, then a color choice driven
' by whether the source has a visible fill. Every mapped value comes from My.Settings, so output
' changes are made in settings rather than code. The source shape or cell and the target entity
' are fields, not parameters, so they must already be assigned before any of these routines is
' called.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.Interop.Common

Partial Public Class CAD
#Region "单元格、单个图形"
#End Region
#Region "圆形CIRCLE"
    ''' <summary>
    ''' 设置圆形的线条宽度、样式、颜色,样式包括无线条
    ''' </summary>
    ''' <param name="线条宽度"></param>
    ''' <param name="线条样式"></param>
    ''' <param name="线条颜色"></param>
    ''' <remarks></remarks>
    Public Sub 圆形图层宽度样式颜色(ByVal 线条宽度 As Single, ByVal 线条样式 As Integer, ByVal 线条颜色 As Color)
#Region "线条宽度"
        ' The width must equal one of nine values exactly. All listed values are exactly
        ' representable as Single, so a width of 1.5 matches, while 1.4 or 0.3 fall through to
        ' Case Else.
        With My.Settings
            Select Case 线条宽度
                Case 0.25
                    ' Each setting passes through Convert.ToInt32 before assignment, so a stored
                    ' text value that is not a number throws here instead of producing a
                    ' lineweight.
                    CircleObj.Lineweight = Convert.ToInt32(.CAD_25线条宽度)
                Case 0.5
                    CircleObj.Lineweight = Convert.ToInt32(.CAD_50线条宽度)
                Case 0.75
                    CircleObj.Lineweight = Convert.ToInt32(.CAD_75线条宽度)
                Case 1
                    CircleObj.Lineweight = Convert.ToInt32(.CAD_100线条宽度)
                Case 1.5
                    CircleObj.Lineweight = Convert.ToInt32(.CAD_150线条宽度)
                Case 2.25
                    CircleObj.Lineweight = Convert.ToInt32(.CAD_225线条宽度)
                Case 3
                    CircleObj.Lineweight = Convert.ToInt32(.CAD_300线条宽度)
                Case 4.5
                    CircleObj.Lineweight = Convert.ToInt32(.CAD_450线条宽度)
                Case 6
                    CircleObj.Lineweight = Convert.ToInt32(.CAD_600线条宽度)
                ' An unlisted width leaves the circle inheriting the lineweight of whatever layer
                ' it ends up on, including a layer assigned by the style step below.
                Case Else
                    CircleObj.Lineweight = ACAD_LWEIGHT.acLnWtByLayer
            End Select
#End Region
#Region "线条样式"
            ' Each recognised style first sets the per-entity linetype scale. If that style's
            ' layer switch is on, it then moves the circle onto the configured layer with linetype
            ' ByLayer; otherwise the layer is untouched and a fixed named linetype is set.
            ' Example: a dash with its switch off gets the CAD_短划线_线型比例 scale and HIDDEN on its
            ' current layer.
            Select Case 线条样式
                Case Microsoft.Office.Core.MsoLineDashStyle.msoLineDash '短划线
                    CircleObj.LinetypeScale = Convert.ToDouble(.CAD_短划线_线型比例)
                    If .CAD_短划线_图层开启 = True Then
                        CircleObj.Layer = .CAD_短划线_图层名称
                        CircleObj.Linetype = "ByLayer"
                    Else
                        CircleObj.Linetype = "HIDDEN"
                    End If
                Case Microsoft.Office.Core.MsoLineDashStyle.msoLineDashDot  '短划点
                    CircleObj.LinetypeScale = Convert.ToDouble(.CAD_短划线点_线型比例)
                    If .CAD_短划线点_图层开启 = True Then
                        CircleObj.Layer = .CAD_短划线点_图层名称
                        CircleObj.Linetype = "ByLayer"
                    Else
                        CircleObj.Linetype = "DASHDOT2"
                    End If
                Case Microsoft.Office.Core.MsoLineDashStyle.msoLineDashDotDot  '长划点点 
                    CircleObj.LinetypeScale = Convert.ToDouble(.CAD_长划线点点_线型比例)
                    If .CAD_长划线点点_图层开启 = True Then
                        CircleObj.Layer = .CAD_长划线点点_图层名称
                        CircleObj.Linetype = "ByLayer"
                    Else
                        CircleObj.Linetype = "DIVIDE"
                    End If
                Case Microsoft.Office.Core.MsoLineDashStyle.msoLineLongDash  '长划线
                    CircleObj.LinetypeScale = Convert.ToDouble(.CAD_长划线_线型比例)
                    If .CAD_长划线_图层开启 = True Then
                        CircleObj.Layer = .CAD_长划线_图层名称
                        CircleObj.Linetype = "ByLayer"
                    Else
                        CircleObj.Linetype = "DASHED"
                    End If
                ' Cases 8, 3 and 2 are matched as raw integers against the same style parameter
                ' rather than through named constants.
                Case 8  '长划点
                    CircleObj.LinetypeScale = Convert.ToDouble(.CAD_长划线点_线型比例)
                    If .CAD_长划线点_图层开启 = True Then
                        CircleObj.Layer = .CAD_长划线点_图层名称
                        CircleObj.Linetype = "ByLayer"
                    Else
                        CircleObj.Linetype = "DASHDOT"
                    End If
                Case 3  '圆点
                    CircleObj.LinetypeScale = Convert.ToDouble(.CAD_圆点_线型比例)
                    If .CAD_圆点_图层开启 = True Then
                        CircleObj.Layer = .CAD_圆点_图层名称
                        CircleObj.Linetype = "ByLayer"
                    Else
                        CircleObj.Linetype = "DOT2"
                    End If
                Case Microsoft.Office.Core.MsoLineDashStyle.msoLineSolid ' 实线
                    CircleObj.LinetypeScale = Convert.ToDouble(.CAD_实线_线型比例)
                    If .CAD_实线_图层开启 = True Then
                        CircleObj.Layer = .CAD_实线_图层名称
                        CircleObj.Linetype = "ByLayer"
                    Else
                        CircleObj.Linetype = "CONTINUOUS"
                    End If
                Case 2  '方点
                    CircleObj.LinetypeScale = Convert.ToDouble(.CAD_方点_线型比例)
                    If .CAD_方点_图层开启 = True Then
                        CircleObj.Layer = .CAD_方点_图层名称
                        CircleObj.Linetype = "ByLayer"
                    Else
                        CircleObj.Linetype = "HIDDEN2"
                    End If
                ' The mixed style only resets the linetype to ByLayer, keeping the previous scale
                ' and layer. There is no Case Else, so any other style value leaves linetype,
                ' scale and layer as they were.
                Case Microsoft.Office.Core.MsoLineDashStyle.msoLineDashStyleMixed
                    CircleObj.Linetype = "ByLayer"
            End Select
        End With
#End Region
#Region "填充色与图形颜色相同时，表示要导出的图形是有边框的，Visio不能设置线条与填充色相同，只能通过在visio里画一个大的背景矩形，将位于背景上的图形定义为无边框的"
        ' The color choice depends on the fill of the shape field, not on a parameter. With the
        ' fill hidden, the line color is filtered; with any other fill state, including mixed, the
        ' line color is applied without checks.
        If 单个图形.Fill.Visible = Microsoft.Office.Core.MsoTriState.msoFalse Then
            ' A color whose Name is the string "0" gets no explicit color, and the circle takes
            ' its color from its layer.
            If 线条颜色.Name = "0" Then
                CircleObj.color = ACAD_COLOR.acByLayer
            Else  '线条颜色不可能是黑色

                ' The line color packed from its B, G, R channels is compared with the background
                ' setting packed from R, G, B. Example: white line on a white (255,255,255)
                ' background gives equal values, so the outline stays ByLayer instead of taking
                ' the background color.
                If RGB(线条颜色.B, 线条颜色.G, 线条颜色.R) <> RGB(My.Settings.CAD_背景颜色.R, My.Settings.CAD_背景颜色.G, My.Settings.CAD_背景颜色.B) Then
                    '填充色不等于CAD背景色时，表示要导出的图形是有边框的 
                    CircleObj.TrueColor = 返回CAD颜色(线条颜色)
                Else
                    CircleObj.color = ACAD_COLOR.acByLayer
                End If
            End If
        Else
            ' A visible fill means the outline color must be kept, so the line color converted by
            ' 返回CAD颜色 is applied even when it matches the background.
            CircleObj.TrueColor = 返回CAD颜色(线条颜色)
        End If
#End Region
    End Sub

#End Region
#Region "椭圆形Ellipse"
    ''' <summary>
    ''' 设置椭圆形的线条宽度、样式、颜色
    ''' </summary>
    ''' <param name="线条宽度"></param>
    ''' <param name="线条样式"></param>
    ''' <param name="线条颜色"></param>
    ''' <remarks></remarks>
    Public Sub 椭圆形图层宽度样式颜色(ByVal 线条宽度 As Single, ByVal 线条样式 As Integer, ByVal 线条颜色 As Color)
#Region "线条宽度"
        ' This is the same width table as the circle routine, written to EllipseObj. An edit to
        ' one table has to be repeated in the other to keep circles and ellipses consistent.
        With My.Settings
            Select Case 线条宽度
                Case 0.25
                    EllipseObj.Lineweight = Convert.ToInt32(.CAD_25线条宽度)
                Case 0.5
                    EllipseObj.Lineweight = Convert.ToInt32(.CAD_50线条宽度)
                Case 0.75
                    EllipseObj.Lineweight = Convert.ToInt32(.CAD_75线条宽度)
                Case 1
                    EllipseObj.Lineweight = Convert.ToInt32(.CAD_100线条宽度)
                Case 1.5
                    EllipseObj.Lineweight = Convert.ToInt32(.CAD_150线条宽度)
                Case 2.25
                    EllipseObj.Lineweight = Convert.ToInt32(.CAD_225线条宽度)
                Case 3
                    EllipseObj.Lineweight = Convert.ToInt32(.CAD_300线条宽度)
                Case 4.5
                    EllipseObj.Lineweight = Convert.ToInt32(.CAD_450线条宽度)
                Case 6
                    EllipseObj.Lineweight = Convert.ToInt32(.CAD_600线条宽度)
                Case Else
                    EllipseObj.Lineweight = ACAD_LWEIGHT.acLnWtByLayer
            End Select
#End Region
#Region "线条样式"
            ' The style mapping mirrors the circle routine case for case, including the raw
            ' integer cases and the lack of a Case Else, so unlisted styles leave the ellipse's
            ' linetype, scale and layer unchanged.
            Select Case 线条样式
                Case Microsoft.Office.Core.MsoLineDashStyle.msoLineDash '短划线
                    EllipseObj.LinetypeScale = Convert.ToDouble(.CAD_短划线_线型比例)
                    If .CAD_短划线_图层开启 = True Then
                        EllipseObj.Layer = .CAD_短划线_图层名称
                        EllipseObj.Linetype = "ByLayer"
                    Else
                        EllipseObj.Linetype = "HIDDEN"
                    End If
                Case Microsoft.Office.Core.MsoLineDashStyle.msoLineDashDot  '短划点
                    EllipseObj.LinetypeScale = Convert.ToDouble(.CAD_短划线点_线型比例)
                    If .CAD_短划线点_图层开启 = True Then
                        EllipseObj.Layer = .CAD_短划线点_图层名称
                        EllipseObj.Linetype = "ByLayer"
                    Else
                        EllipseObj.Linetype = "DASHDOT2"
                    End If
                Case Microsoft.Office.Core.MsoLineDashStyle.msoLineDashDotDot  '长划点点 
                    EllipseObj.LinetypeScale = Convert.ToDouble(.CAD_长划线点点_线型比例)
                    If .CAD_长划线点点_图层开启 = True Then
                        EllipseObj.Layer = .CAD_长划线点点_图层名称
                        EllipseObj.Linetype = "ByLayer"
                    Else
                        EllipseObj.Linetype = "DIVIDE"
                    End If
                Case Microsoft.Office.Core.MsoLineDashStyle.msoLineLongDash  '长划线
                    EllipseObj.LinetypeScale = Convert.ToDouble(.CAD_长划线_线型比例)
                    If .CAD_长划线_图层开启 = True Then
                        EllipseObj.Layer = .CAD_长划线_图层名称
                        EllipseObj.Linetype = "ByLayer"
                    Else
                        EllipseObj.Linetype = "DASHED"
                    End If
                Case 8  '长划点
                    EllipseObj.LinetypeScale = Convert.ToDouble(.CAD_长划线点_线型比例)
                    If .CAD_长划线点_图层开启 = True Then
                        EllipseObj.Layer = .CAD_长划线点_图层名称
                        EllipseObj.Linetype = "ByLayer"
                    Else
                        EllipseObj.Linetype = "DASHDOT"
                    End If
                Case 3  '圆点
                    EllipseObj.LinetypeScale = Convert.ToDouble(.CAD_圆点_线型比例)
                    If .CAD_圆点_图层开启 = True Then
                        EllipseObj.Layer = .CAD_圆点_图层名称
                        EllipseObj.Linetype = "ByLayer"
                    Else
                        EllipseObj.Linetype = "DOT2"
                    End If
                Case Microsoft.Office.Core.MsoLineDashStyle.msoLineSolid ' 实线
                    EllipseObj.LinetypeScale = Convert.ToDouble(.CAD_实线_线型比例)
                    If .CAD_实线_图层开启 = True Then
                        EllipseObj.Layer = .CAD_实线_图层名称
                        EllipseObj.Linetype = "ByLayer"
                    Else
                        EllipseObj.Linetype = "CONTINUOUS"
                    End If
                Case 2  '方点
                    EllipseObj.LinetypeScale = Convert.ToDouble(.CAD_方点_线型比例)
                    If .CAD_方点_图层开启 = True Then
                        EllipseObj.Layer = .CAD_方点_图层名称
                        EllipseObj.Linetype = "ByLayer"
                    Else
                        EllipseObj.Linetype = "HIDDEN2"
                    End If
                Case Microsoft.Office.Core.MsoLineDashStyle.msoLineDashStyleMixed
                    EllipseObj.Linetype = "ByLayer"
            End Select
        End With
#End Region
#Region "线条颜色代码"
        '填充色与图形颜色相同时，表示要导出的图形是有边框的，Visio不能设置线条与填充色相同，只能通过在visio里画一个大的背景矩形，将位于背景上的图形定义为无边框的
        If 单个图形.Fill.Visible = Microsoft.Office.Core.MsoTriState.msoFalse Then
            ' As for circles, a Name of "0" or a packed value equal to the configured background
            ' sends the ellipse to ByLayer color, but only while the shape's fill is hidden.
            If 线条颜色.Name = "0" Then
                EllipseObj.color = ACAD_COLOR.acByLayer
            Else
                If RGB(线条颜色.B, 线条颜色.G, 线条颜色.R) <> RGB(My.Settings.CAD_背景颜色.R, My.Settings.CAD_背景颜色.G, My.Settings.CAD_背景颜色.B) Then
                    EllipseObj.TrueColor = 返回CAD颜色(线条颜色)
                Else
                    EllipseObj.color = ACAD_COLOR.acByLayer
                End If
            End If
        Else
            ' With the fill visible or mixed, the ellipse outline always takes the converted line
            ' color.
            EllipseObj.TrueColor = 返回CAD颜色(线条颜色)
        End If
#End Region
    End Sub
#End Region
#Region "设置单元格形状的线条样式、宽度、颜色"
    ''' <summary>
    ''' 设置单元格形状的线条样式、宽度、颜色
    ''' </summary>
    ''' <param name="线条宽度"></param>
    ''' <param name="线条样式"></param>
    ''' <param name="线条颜色"></param>
    ''' <remarks></remarks>
    Public Function 单元格图层宽度样式颜色(ByVal 线条宽度 As Single, ByVal 线条样式 As Integer, ByVal 线条颜色 As Color) As Double
#Region "线条宽度"

        ' Here the width parameter is compared with Excel XlBorderWeight constants, not numeric
        ' widths, so callers must pass the border's weight code. Each of the four weights reads
        ' its own border setting rather than the shape width table.
        With My.Settings
            Select Case 线条宽度'.25，.5.75,1,1.5,2.25,3,4.5,6
                Case XlBorderWeight.xlHairline '0.25
                    plineObj.Lineweight = Convert.ToInt32(.CAD_细边框线条宽度)
                Case XlBorderWeight.xlThin ' 0.5
                    plineObj.Lineweight = Convert.ToInt32(.CAD_标准边框线条宽度)
                Case XlBorderWeight.xlMedium '1
                    plineObj.Lineweight = Convert.ToInt32(.CAD_中边框线条宽度)
                Case XlBorderWeight.xlThick '2
                    plineObj.Lineweight = Convert.ToInt32(.CAD_粗边框线条宽度)
#End Region
                ' Any other weight code leaves the polyline lineweight ByLayer. The #End Region
                ' placed inside this Select only affects editor folding, not the case structure.
                Case Else
                    plineObj.Lineweight = ACAD_LWEIGHT.acLnWtByLayer
            End Select
#Region "线条样式"
            ' Excel border styles map onto the same settings keys and AutoCAD linetypes as the
            ' shape routines, so an Excel dash and an Office dash share one scale, layer switch
            ' and layer name.
            Select Case 线条样式
                Case Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous ' 实线
                    plineObj.LinetypeScale = Convert.ToDouble(.CAD_实线_线型比例)
                    If .CAD_实线_图层开启 = True Then
                        plineObj.Layer = .CAD_实线_图层名称
                        plineObj.Linetype = "ByLayer"
                    Else
                        plineObj.Linetype = "CONTINUOUS"
                    End If
                Case Microsoft.Office.Interop.Excel.XlLineStyle.xlDash '短划线
                    plineObj.LinetypeScale = Convert.ToDouble(.CAD_短划线_线型比例)
                    If .CAD_短划线_图层开启 = True Then
                        plineObj.Layer = .CAD_短划线_图层名称
                        plineObj.Linetype = "ByLayer"
                    Else
                        plineObj.Linetype = "HIDDEN"
                    End If
                Case Microsoft.Office.Interop.Excel.XlLineStyle.xlDashDot  '短划点
                    plineObj.LinetypeScale = Convert.ToDouble(.CAD_短划线点_线型比例)
                    If .CAD_短划线点_图层开启 = True Then
                        plineObj.Layer = .CAD_短划线点_图层名称
                        plineObj.Linetype = "ByLayer"
                    Else
                        plineObj.Linetype = "DASHDOT2"
                    End If
                Case Microsoft.Office.Interop.Excel.XlLineStyle.xlDashDotDot  '长划点点 
                    plineObj.LinetypeScale = Convert.ToDouble(.CAD_长划线点点_线型比例)
                    If .CAD_长划线点点_图层开启 = True Then
                        plineObj.Layer = .CAD_长划线点点_图层名称
                        plineObj.Linetype = "ByLayer"
                    Else
                        plineObj.Linetype = "DIVIDE"
                    End If
                Case Microsoft.Office.Interop.Excel.XlLineStyle.xlDot  '圆点
                    plineObj.LinetypeScale = Convert.ToDouble(.CAD_圆点_线型比例)
                    If .CAD_圆点_图层开启 = True Then
                        plineObj.Layer = .CAD_圆点_图层名称
                        plineObj.Linetype = "ByLayer"
                    Else
                        plineObj.Linetype = "DOT2"
                    End If
                ' 13 is matched as a raw integer rather than through an XlLineStyle name.
                Case 13 '长划点
                    plineObj.LinetypeScale = Convert.ToDouble(.CAD_长划线点_线型比例)
                    If .CAD_长划线点_图层开启 = True Then
                        plineObj.Layer = .CAD_长划线点_图层名称
                        plineObj.Linetype = "ByLayer"
                    Else
                        plineObj.Linetype = "DASHDOT"
                    End If
                ' Unlike the shape routines, this Select has a Case Else. Every unlisted style
                ' value resets the linetype to ByLayer while leaving scale and layer unchanged.
                Case Else
                    plineObj.Linetype = "ByLayer"
            End Select

        End With
#End Region
#Region "线条颜色代码"

        ' Here the branches run the other way round from the shapes. A cell whose interior color
        ' index is anything other than none gets the line color directly, and only an unfilled
        ' cell goes through the name and background checks. CInt turns the Object returned by
        ' ColorIndex into an integer before the comparison.
        If CInt(单元格.Interior.ColorIndex) <> Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexNone Then '-4142 无图形颜色，由于填充色与边框色无法设成一样故而考虑采用填充色
            plineObj.TrueColor = 返回CAD颜色(线条颜色)
        Else
            ' This is the same "0" name rule as the shapes: the polyline takes its layer color.
            If 线条颜色.Name = "0" Then
                plineObj.color = ACAD_COLOR.acByLayer
            Else '线条颜色不可能是黑色
                ' Example: line color (200,100,50) against a white background packs to a different
                ' value, so the polyline gets the converted line color; a white line on white
                ' stays ByLayer.
                If RGB(线条颜色.B, 线条颜色.G, 线条颜色.R) <> RGB(My.Settings.CAD_背景颜色.R, My.Settings.CAD_背景颜色.G, My.Settings.CAD_背景颜色.B) Then
                    plineObj.TrueColor = 返回CAD颜色(线条颜色)
                Else
                    plineObj.color = ACAD_COLOR.acByLayer
                End If
            End If
        End If

#End Region
        ' Returns the lineweight now stored on the polyline, widened to Double. The caller sees
        ' either the settings-derived value or the ByLayer constant, never the weight code that
        ' was passed in.
        Return plineObj.Lineweight
    End Function
#End Region
End Class
