' Exports the shapes of an Excel worksheet into the running AutoCAD drawing. 图形输出到CAD walks every
' shape on the active sheet and 选中图形输出到CAD walks only the current selection. Both first call
' 初始化CAD, which attaches to AutoCAD, sets the background, loads text styles and linetypes, and
' creates layers. They then send each shape, by its Office shape type, to a drawing routine, and
' end with a regen of all viewports and 释放CAD. Group shapes are ungrouped, their members are
' passed one at a time through 组合图形处理, and the group is then rebuilt under its old name. The
' current shape is shared through the field 单个图形, and progress and cancellation go through
' WFS.mController.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Partial Public Class CAD

    ''' <summary>
    ''' The shape being exported. It is the loop variable of both export loops and is overwritten
    ''' with each member of a group before 组合图形处理 runs, because that method reads its shape from
    ''' here rather than from a parameter.
    ''' </summary>
    Private 单个图形 As Microsoft.Office.Interop.Excel.Shape
    ''' <summary>
    ''' Holds the group shape while 单个图形 is reused for the group's members, so the group's item
    ''' names can still be read and Ungroup called on it.
    ''' </summary>
    Private 保存单个图形 As Microsoft.Office.Interop.Excel.Shape
    ''' <summary>
    ''' A single handle reused for each text style that 加载字体 creates. Each TextStyles.Add result
    ''' overwrites the previous one.
    ''' </summary>
    Private newText As AcadTextStyle
    Private jiantouObj As AcadLWPolyline
    Private EllipseObj As AcadEllipse
    Private CircleObj As AcadCircle
    ''' <summary>
    ''' Set in 初始化CAD from the first two characters of the AutoCAD version string.
    ''' </summary>
    Private CAD版本 As Integer

    ''' <summary>
    ''' Exports every shape on the active sheet. The sheet and the AutoCAD document are both set up
    ''' by 初始化CAD, so that call must come first.
    ''' </summary>
    Public Sub 图形输出到CAD()
        ' If AutoCAD cannot be attached, 初始化CAD has already shown a message box, and nothing is
        ' exported.
        If Not 初始化CAD() Then Exit Sub

        ' The count is read once before the loop and used only for the progress figure. Ungrouping
        ' inside the loop can add shapes to the sheet, and that does not change this number.
        Dim i As Integer, xmcc As String = String.Empty, shapeCount As Integer = xlSheet.Shapes.Count
        Try
            For Each 单个图形 In xlSheet.Shapes
                i = i + 1
                If WFS.mController.Running Then
                    ' Progress as a percentage of shapes visited, for example the 3rd of 12 shapes
                    ' gives 3 / 12 * 100 = 25.
                    WFS.mController.SetPercent(i / shapeCount * 100)
                    WFS.mController.Display("{" & xlSheet.Name & "}→CAD,共 " & shapeCount.ToString & " 当前 " & i.ToString & " " & 单个图形.Name.ToString)
                Else
                    ' When the controller is no longer running, the export is treated as
                    ' cancelled: completion is reported and the method returns at once, leaving
                    ' the remaining shapes unexported.
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
                ' The shape's name is kept before the group branch overwrites 单个图形, so the rebuilt
                ' group can be given its old name back.
                xmcc = 单个图形.Name
                Select Case 单个图形.Type
                    Case MsoShapeType.msoAutoShape
                        Select Case 单个图形.AutoShapeType
                            ' These four-cornered shapes all go to 自选图形 with 4 as the second
                            ' argument. The two triangle types below use 3.
                            Case MsoAutoShapeType.msoShapeRectangle, _
                                 MsoAutoShapeType.msoShapeParallelogram, _
                                 MsoAutoShapeType.msoShapeTrapezoid, _
                                 MsoAutoShapeType.msoShapeDiamond, _
                                 MsoAutoShapeType.msoShapeRoundedRectangle
                                Call 自选图形("", 4)

                            ' Octagons and hexagons are both handed to 圆形, the same as each other.
                            Case MsoAutoShapeType.msoShapeOctagon
                                Call 圆形()
                            Case MsoAutoShapeType.msoShapeIsoscelesTriangle
                                Call 自选图形("", 3)
                            Case MsoAutoShapeType.msoShapeRightTriangle
                                Call 自选图形("", 3)
                            Case MsoAutoShapeType.msoShapeOval
                                Call 椭圆形()
                            Case MsoAutoShapeType.msoShapeHexagon
                                Call 圆形()
                            ' A mixed AutoShape type is drawn as a line here. 组合图形处理 has no such
                            ' branch, so inside a group it produces nothing.
                            Case MsoAutoShapeType.msoShapeMixed
                                plineObj = 线条()
                            ' This branch and the other empty branches that follow draw nothing in
                            ' CAD. Shape types that are not listed at all fall through the Select
                            ' in the same way.
                            Case MsoAutoShapeType.msoShapeCross
                            Case MsoAutoShapeType.msoShapeRegularPentagon
                            Case MsoAutoShapeType.msoShapeCan
                            Case MsoAutoShapeType.msoShapeCube
                            Case MsoAutoShapeType.msoShapeBevel
                            Case MsoAutoShapeType.msoShapeFoldedCorner
                            Case MsoAutoShapeType.msoShapeSmileyFace
                            Case MsoAutoShapeType.msoShapeDonut
                            Case MsoAutoShapeType.msoShapeNoSymbol
                            Case MsoAutoShapeType.msoShapeBlockArc
                            Case MsoAutoShapeType.msoShapeHeart
                            Case MsoAutoShapeType.msoShapeLightningBolt
                            Case MsoAutoShapeType.msoShapeSun
                            Case MsoAutoShapeType.msoShapeMoon
                            Case MsoAutoShapeType.msoShapeArc
                        End Select
                    Case MsoShapeType.msoCallout
                    Case MsoShapeType.msoCanvas
                    Case MsoShapeType.msoChart
                    Case MsoShapeType.msoComment
                    Case MsoShapeType.msoDiagram
                    Case MsoShapeType.msoEmbeddedOLEObject
                    Case MsoShapeType.msoFormControl
                    Case MsoShapeType.msoFreeform
                        ' Freeform shapes become the polyline that 任意多边形 returns.
                        plineObj = 任意多边形()
                    Case MsoShapeType.msoGroup
                        保存单个图形 = 单个图形 '保存组对象原名
                        ' Member names are collected before Ungroup, because after ungrouping they
                        ' are the only way to find the same shapes again. A group's items are
                        ' numbered from 1, which is why the index is iii + 1.
                        Dim ll As Integer = 保存单个图形.GroupItems.Count
                        Dim strName(ll - 1) As String
                        For iii As Integer = 0 To ll - 1
                            strName(iii) = 保存单个图形.GroupItems.Item(iii + 1).Name
                        Next
                        保存单个图形.Ungroup()
                        ' Rebuilds a range over the former members by name, so that they can be
                        ' exported one by one and then regrouped together.
                        Dim 组合区域 As Microsoft.Office.Interop.Excel.ShapeRange = 保存单个图形.Parent.Shapes.Range(strName)
                        For Each 组内图形 As Microsoft.Office.Interop.Excel.Shape In 组合区域
                            单个图形 = 组内图形
                            ' A member that is itself a group is skipped, so groups nested inside
                            ' groups are not exported.
                            If 单个图形.Type <> MsoShapeType.msoGroup Then
                                Call 组合图形处理()
                            End If
                        Next
                        ' Regroup failures are swallowed. In that case the members stay ungrouped
                        ' on the sheet and the old name is not restored.
                        Try
                            组合区域.Regroup()
                            组合区域.Name = xmcc
                        Catch
                        End Try
                        组合区域 = Nothing
                    Case MsoShapeType.msoInk
                    Case MsoShapeType.msoInkComment
                    Case MsoShapeType.msoLine
                        plineObj = 线条()
                    Case MsoShapeType.msoLinkedOLEObject
                    Case MsoShapeType.msoLinkedPicture
                    Case MsoShapeType.msoMedia
                    Case MsoShapeType.msoOLEControlObject
                    Case MsoShapeType.msoPicture
                    Case MsoShapeType.msoPlaceholder
                    Case MsoShapeType.msoScriptAnchor
                    Case MsoShapeType.msoShapeTypeMixed
                    Case MsoShapeType.msoTable
                    Case MsoShapeType.msoTextBox
                        ' Text boxes with no characters are skipped, so empty boxes create no text
                        ' object in CAD.
                        If 单个图形.TextFrame.Characters.Count > 0 Then
                            mtextObj = 文本框文字()
                        End If
                    Case MsoShapeType.msoTextEffect
                        If 单个图形.TextFrame.Characters.Count > 0 Then
                            mtextObj = 文本框文字()
                        End If
                End Select
            Next
        Catch ex As Exception
            ' Any exception ends the whole loop, and the shapes after the failing one are not
            ' exported. If reading the shape's name also fails, the log entry uses a fixed
            ' placeholder in its place.
            Try
                WFS.mController.ExcelListView(WFS.Cout_PB, "意外退出", "", 单个图形.Name, ex.Message, "", 4, WFS.Col_警告颜色)
            Catch
                WFS.mController.ExcelListView(WFS.Cout_PB, "意外退出", "", "单个图形不存在", ex.Message, "", 4, WFS.Col_警告颜色)
            End Try
        End Try
        ' Runs after a normal end and after a caught exception, so the drawing is refreshed and
        ' the references are released in both cases.
        ActDoc.Regen(AcRegenType.acAllViewports)
        释放CAD()

    End Sub

    ''' <summary>
    ''' Same dispatch as 图形输出到CAD, but it iterates the shapes in the Excel selection and adds a
    ''' selection tag to the progress text.
    ''' </summary>
    Public Sub 选中图形输出到CAD()
        If Not 初始化CAD() Then Exit Sub

        ' The count comes from Selection.ShapeRange, so the selection must consist of shapes for
        ' this to work.
        Dim i As Integer, xmcc As String = String.Empty, shapeCount As Integer = WFS.oXL.Selection.ShapeRange.Count
        Try
            For Each 单个图形 In WFS.oXL.Selection.ShapeRange
                i = i + 1
                If WFS.mController.Running Then
                    WFS.mController.SetPercent(i / shapeCount * 100)
                    WFS.mController.Display("{" & xlSheet.Name & "|选中}→CAD,共 " & shapeCount.ToString & " 当前 " & i.ToString & " " & 单个图形.Name.ToString)
                Else
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
                xmcc = 单个图形.Name

                Dim 形状 As String
                Select Case 单个图形.Type
                    Case MsoShapeType.msoAutoShape
                        形状 = 单个图形.AutoShapeType.ToString
                        Select Case 单个图形.AutoShapeType
                            Case MsoAutoShapeType.msoShapeRectangle, _
                                 MsoAutoShapeType.msoShapeParallelogram, _
                                 MsoAutoShapeType.msoShapeTrapezoid, _
                                 MsoAutoShapeType.msoShapeDiamond, _
                                 MsoAutoShapeType.msoShapeRoundedRectangle
                                Call 自选图形("", 4)

                            Case MsoAutoShapeType.msoShapeOctagon
                                Call 圆形()
                            Case MsoAutoShapeType.msoShapeIsoscelesTriangle
                                Call 自选图形("", 3)
                            Case MsoAutoShapeType.msoShapeRightTriangle
                                Call 自选图形("", 3)
                            Case MsoAutoShapeType.msoShapeOval
                                Call 椭圆形()
                            Case MsoAutoShapeType.msoShapeHexagon
                                Call 圆形()
                            Case MsoAutoShapeType.msoShapeMixed
                                plineObj = 线条()
                            Case MsoAutoShapeType.msoShapeCross
                            Case MsoAutoShapeType.msoShapeRegularPentagon
                            Case MsoAutoShapeType.msoShapeCan
                            Case MsoAutoShapeType.msoShapeCube
                            Case MsoAutoShapeType.msoShapeBevel
                            Case MsoAutoShapeType.msoShapeFoldedCorner
                            Case MsoAutoShapeType.msoShapeSmileyFace
                            Case MsoAutoShapeType.msoShapeDonut
                            Case MsoAutoShapeType.msoShapeNoSymbol
                            Case MsoAutoShapeType.msoShapeBlockArc
                            Case MsoAutoShapeType.msoShapeHeart
                            Case MsoAutoShapeType.msoShapeLightningBolt
                            Case MsoAutoShapeType.msoShapeSun
                            Case MsoAutoShapeType.msoShapeMoon
                            Case MsoAutoShapeType.msoShapeArc
                        End Select
                    Case MsoShapeType.msoCallout
                    Case MsoShapeType.msoCanvas
                    Case MsoShapeType.msoChart
                    Case MsoShapeType.msoComment
                    Case MsoShapeType.msoDiagram
                    Case MsoShapeType.msoEmbeddedOLEObject
                    Case MsoShapeType.msoFormControl
                    Case MsoShapeType.msoFreeform
                        plineObj = 任意多边形()
                    ' A selected group is handled as on the full-sheet path: its names are
                    ' collected, it is ungrouped, each member is sent to 组合图形处理, and it is
                    ' regrouped under the name saved in xmcc.
                    Case MsoShapeType.msoGroup
                        保存单个图形 = 单个图形 '保存组对象原名
                        Dim ll As Integer = 保存单个图形.GroupItems.Count
                        Dim strName(ll - 1) As String
                        For iii As Integer = 0 To ll - 1
                            strName(iii) = 保存单个图形.GroupItems.Item(iii + 1).Name
                        Next
                        保存单个图形.Ungroup()
                        Dim 组合区域 As Microsoft.Office.Interop.Excel.ShapeRange = 保存单个图形.Parent.Shapes.Range(strName)
                        For Each 组内图形 As Microsoft.Office.Interop.Excel.Shape In 组合区域
                            单个图形 = 组内图形
                            If 单个图形.Type <> MsoShapeType.msoGroup Then
                                Call 组合图形处理()
                            End If
                        Next
                        Try
                            组合区域.Regroup()
                            组合区域.Name = xmcc
                        Catch
                        End Try
                        组合区域 = Nothing
                    Case MsoShapeType.msoInk
                    Case MsoShapeType.msoInkComment
                    Case MsoShapeType.msoLine
                        plineObj = 线条()
                    Case MsoShapeType.msoLinkedOLEObject
                    Case MsoShapeType.msoLinkedPicture
                    Case MsoShapeType.msoMedia
                    Case MsoShapeType.msoOLEControlObject
                    Case MsoShapeType.msoPicture
                    Case MsoShapeType.msoPlaceholder
                    Case MsoShapeType.msoScriptAnchor
                    Case MsoShapeType.msoShapeTypeMixed
                    Case MsoShapeType.msoTable
                    Case MsoShapeType.msoTextBox
                        ' As on the full-sheet path, text shapes are converted only when they
                        ' contain at least one character.
                        If 单个图形.TextFrame.Characters.Count > 0 Then
                            mtextObj = 文本框文字()
                        End If
                    Case MsoShapeType.msoTextEffect
                        If 单个图形.TextFrame.Characters.Count > 0 Then
                            mtextObj = 文本框文字()
                        End If
                End Select
            Next
        Catch ex As Exception
            Try
                WFS.mController.ExcelListView(WFS.Cout_PB, "意外退出", "", 单个图形.Name, ex.Message, "", 4, WFS.Col_警告颜色)
            Catch
                WFS.mController.ExcelListView(WFS.Cout_PB, "意外退出", "", "单个图形不存在", ex.Message, "", 4, WFS.Col_警告颜色)
            End Try
        End Try
        ActDoc.Regen(AcRegenType.acAllViewports)
        释放CAD()
    End Sub

    ''' <summary>
    ''' Returns True only when every step succeeds. Callers rely on False to abort, and any
    ''' exception here is reported in one message box.
    ''' </summary>
    Public Function 初始化CAD() As Boolean
        Try
            ' GetObject with no path attaches to an AutoCAD instance that is already running. If
            ' none is running it throws, which leads to the message box and a False result.
            AcadApp = GetObject(, "AutoCAD.Application")
            ActDoc = AcadApp.ActiveDocument
            ' The Excel sheet is taken from the active workbook at the time this runs, so
            ' switching sheets mid-export does not change the source.
            xlSheet = WFS.oXL.ActiveWorkbook.ActiveSheet
            ' The version string is cut to its first two characters and converted implicitly, for
            ' example "17.0s" becomes 17.
            CAD版本 = Mid(AcadApp.Version, 1, 2)

            Dim Cad背景颜色 As Color = Color.White
            With My.Settings
                ' The model-space background is set from the saved setting's red, green and blue
                ' parts through RGB.
                ActDoc.Application.Preferences.Display.GraphicsWinModelBackgrndColor = RGB(.CAD_背景颜色.R, .CAD_背景颜色.G, .CAD_背景颜色.B)
            End With

            加载字体()
            加载线条样式("DASHED")
            加载线条样式("DASHDOT")
            加载线条样式("DASHDOT2")
            加载线条样式("DASHDOTX2")
            加载线条样式("DIVIDE")
            加载线条样式("DIVIDE2")
            加载线条样式("DIVIDEX2")
            加载线条样式("HIDDEN")
            加载线条样式("HIDDEN2")
            加载线条样式("DOT")
            加载线条样式("DOT2")
            加载线条样式("CENTER")
            加载线条样式("CONTINUOUS")
            ' The linetypes are loaded before the layers are created, because every layer below is
            ' given one of those linetype names.
            With ActDoc.Preferences
                ' Turning on lineweight display makes the 0.25 weights given to the layers below
                ' visible in the drawing.
                .LineWeightDisplay = True
                .TextFrameDisplay = False
                With My.Settings
                    ' Each layer is created only when its setting is enabled, using the layer name
                    ' from the settings. Several line styles share a linetype, for example DASHED
                    ' is used for two layers.
                    If .CAD_实线_图层开启 Then
                        With ActDoc.Layers.Add(.CAD_实线_图层名称)
                            .Linetype = "CONTINUOUS"
                            .Lineweight = ACAD_LWEIGHT.acLnWt025
                        End With
                    End If
                    If .CAD_圆点_图层开启 Then
                        With ActDoc.Layers.Add(.CAD_圆点_图层名称)
                            .Linetype = "DOT2"
                            .Lineweight = ACAD_LWEIGHT.acLnWt025
                        End With
                    End If
                    If .CAD_方点_图层开启 Then
                        With ActDoc.Layers.Add(.CAD_方点_图层名称)
                            .Linetype = "DASHED"
                            .Lineweight = ACAD_LWEIGHT.acLnWt025
                        End With
                    End If
                    If .CAD_短划线_图层开启 Then
                        With ActDoc.Layers.Add(.CAD_短划线_图层名称)
                            .Linetype = "HIDDEN"
                            .Lineweight = ACAD_LWEIGHT.acLnWt025
                        End With
                    End If
                    If .CAD_短划线点_图层开启 Then
                        With ActDoc.Layers.Add(.CAD_短划线点_图层名称)
                            .Linetype = "DASHDOT2"
                            .Lineweight = ACAD_LWEIGHT.acLnWt025
                        End With
                    End If
                    If .CAD_长划线_图层开启 Then
                        With ActDoc.Layers.Add(.CAD_长划线_图层名称)
                            .Linetype = "DASHED"
                            .Lineweight = ACAD_LWEIGHT.acLnWt025
                        End With
                    End If
                    If .CAD_长划线点_图层开启 Then
                        With ActDoc.Layers.Add(.CAD_长划线点_图层名称)
                            .Linetype = "DASHDOT"
                            .Lineweight = ACAD_LWEIGHT.acLnWt025
                        End With
                    End If
                    If .CAD_长划线点点_图层开启 Then
                        With ActDoc.Layers.Add(.CAD_长划线点点_图层名称)
                            .Linetype = "DIVIDE"
                            .Lineweight = ACAD_LWEIGHT.acLnWt025
                        End With
                    End If
                    If .CAD_单元格_图层开启 Then
                        With ActDoc.Layers.Add(.CAD_单元格_图层名称)
                            .Linetype = "CONTINUOUS"
                            .Lineweight = ACAD_LWEIGHT.acLnWt025
                        End With
                    End If
                    If .CAD_文本框_图层开启 Then
                        With ActDoc.Layers.Add(.CAD_文本框_图层名称)
                            .Linetype = "CONTINUOUS"
                            .Lineweight = ACAD_LWEIGHT.acLnWt025
                        End With
                    End If
                End With
            End With
            Return True
        Catch ex As Exception
            ' One message covers every failure above: AutoCAD not running, no active document, no
            ' active workbook, or a layer or linetype error.
            MsgBox(ex.Message & vbCrLf & "请先启动CAD（最低2007版），并且保证处于绘图状态！", MsgBoxStyle.SystemModal)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets the font of the active text style from the settings, then adds named text styles, each
    ''' pairing a style name with one font and the same charset and pitch arguments.
    ''' </summary>
    Public Sub 加载字体()
        ' With Resume Next, a failed Add or SetFont, for example a font that is missing on the
        ' machine, is skipped silently and the following styles are still attempted.
        On Error Resume Next
        '设置当前文字的格式   
        With ActDoc.ActiveTextStyle
            ' The two zeros passed to SetFont turn off bold and italic. The same arguments are
            ' repeated for every style below.
            .SetFont(My.Settings.CAD_默认字体.Name, 0, 0, 134, 49)
        End With

        newText = ActDoc.TextStyles.Add("SongTi")
        newText.SetFont("宋体", 0, 0, 134, 49)

        newText = ActDoc.TextStyles.Add("HeiTi")
        newText.SetFont("黑体", 0, 0, 134, 49)

        newText = ActDoc.TextStyles.Add("LiShu")
        newText.SetFont("隶书", 0, 0, 134, 49)

        newText = ActDoc.TextStyles.Add("Times New Roman")
        newText.SetFont("Times New Roman", 0, 0, 134, 49)


        newText = ActDoc.TextStyles.Add("Arial")
        newText.SetFont("Arial", 0, 0, 134, 49)

        newText = ActDoc.TextStyles.Add("Arial Black")
        newText.SetFont("Arial Black", 0, 0, 134, 49)
    End Sub

    ''' <summary>
    ''' Clears the COM references to AutoCAD, Excel and the objects drawn during the export. 初始化CAD
    ''' must run again before the next export, because xlSheet and ActDoc are Nothing afterwards.
    ''' </summary>
    Public Sub 释放CAD()
        AcadApp = Nothing
        ActDoc = Nothing
        xlSheet = Nothing
        单元格 = Nothing
        单个图形 = Nothing
        保存单个图形 = Nothing
        newText = Nothing
        plineObj = Nothing
        jiantouObj = Nothing
        mtextObj = Nothing
        solidObj = Nothing
        EllipseObj = Nothing
        CircleObj = Nothing
    End Sub

    ''' <summary>
    ''' Dispatches the single shape in 单个图形 by type. It is called once for each member of an
    ''' ungrouped group and mirrors the top-level dispatch, except that a mixed AutoShape type draws
    ''' nothing here and a group is not expanded.
    ''' </summary>
    Public Sub 组合图形处理()
        Select Case 单个图形.Type
            Case MsoShapeType.msoAutoShape
                Select Case 单个图形.AutoShapeType
                    Case MsoAutoShapeType.msoShapeRectangle, _
                         MsoAutoShapeType.msoShapeParallelogram, _
                         MsoAutoShapeType.msoShapeTrapezoid, _
                         MsoAutoShapeType.msoShapeDiamond, _
                         MsoAutoShapeType.msoShapeRoundedRectangle
                        Call 自选图形("", 4)

                    Case MsoAutoShapeType.msoShapeOctagon
                        Call 圆形()
                    Case MsoAutoShapeType.msoShapeIsoscelesTriangle
                        Call 自选图形("", 3)
                    Case MsoAutoShapeType.msoShapeRightTriangle
                        Call 自选图形("", 3)
                    Case MsoAutoShapeType.msoShapeOval
                        Call 椭圆形()
                    Case MsoAutoShapeType.msoShapeHexagon
                        Call 圆形()
                    Case MsoAutoShapeType.msoShapeCross
                    Case MsoAutoShapeType.msoShapeRegularPentagon
                    Case MsoAutoShapeType.msoShapeCan
                    Case MsoAutoShapeType.msoShapeCube
                    Case MsoAutoShapeType.msoShapeBevel
                    Case MsoAutoShapeType.msoShapeFoldedCorner
                    Case MsoAutoShapeType.msoShapeSmileyFace
                    Case MsoAutoShapeType.msoShapeDonut
                    Case MsoAutoShapeType.msoShapeNoSymbol
                    Case MsoAutoShapeType.msoShapeBlockArc
                    Case MsoAutoShapeType.msoShapeHeart
                    Case MsoAutoShapeType.msoShapeLightningBolt
                    Case MsoAutoShapeType.msoShapeSun
                    Case MsoAutoShapeType.msoShapeMoon
                    Case MsoAutoShapeType.msoShapeArc
                End Select
            Case MsoShapeType.msoCallout
            Case MsoShapeType.msoCanvas
            Case MsoShapeType.msoChart
            Case MsoShapeType.msoComment
            Case MsoShapeType.msoDiagram
            Case MsoShapeType.msoEmbeddedOLEObject
            Case MsoShapeType.msoFormControl
            Case MsoShapeType.msoFreeform
                plineObj = 任意多边形()
            ' Nested groups reach no code here. The callers also filter them out before calling.
            Case MsoShapeType.msoGroup
            Case MsoShapeType.msoInk
            Case MsoShapeType.msoInkComment
            Case MsoShapeType.msoLine
                plineObj = 线条()
            Case MsoShapeType.msoLinkedOLEObject
            Case MsoShapeType.msoLinkedPicture
            Case MsoShapeType.msoMedia
            Case MsoShapeType.msoOLEControlObject
            Case MsoShapeType.msoPicture
            Case MsoShapeType.msoPlaceholder
            Case MsoShapeType.msoScriptAnchor
            Case MsoShapeType.msoShapeTypeMixed
            Case MsoShapeType.msoTable
            Case MsoShapeType.msoTextBox
                ' Empty text boxes inside a group are skipped, the same as at the top level.
                If 单个图形.TextFrame.Characters.Count > 0 Then
                    mtextObj = 文本框文字()
                End If
            Case MsoShapeType.msoTextEffect
                If 单个图形.TextFrame.Characters.Count > 0 Then
                    mtextObj = 文本框文字()
                End If
        End Select
    End Sub
End Class
