' Turns the active Excel worksheet, its selection or its drawing objects into AutoCAD model-space
' entities. Init_Excel转CAD keeps the settings object and uses two flags to pick one of four export
' routines. 表格输出到CAD needs 初始化CAD to succeed first, since the class members xlSheet, ActDoc and
' WFS must be ready. It then walks each cell of the used range and scales Excel point positions
' into CAD coordinates. For each visible merge-area top-left cell it adds border polylines, a
' solid fill and an MText, logs each entity to the controller's list view, and regenerates the
' drawing before calling 释放CAD.
Imports WdFlySet
Imports Microsoft.Office.Interop.Excel

Partial Public Class CAD
#Region "<<<<<<<<<<<<<<<<<<<<<<<<<<<<<  变 量 >>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>"
    Private Font_MingChengZiTi As New Drawing.Font("宋体", 9) '标准字体,用以计算文字宽度
    Private Font_KeDuZiTi As New Drawing.Font("宋体", 9)      '可度字体,用以计算文字宽度,文字缩小后再次计算
    Private Font_CAD As New Drawing.Font("仿宋_GB2312", 9)    '标准设置 要求字号9号,直接用形状绘制
#End Region

#Region "<<<<<<<<<<<<<<<<<<<<<<<<  初始化(父类中创建) >>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>"
    ''' <summary>
    ''' Stores WFS1 in the class member WFS so every export routine can reach the Excel application
    ''' and the progress controller. In table mode limited to the selection, WFS.xlRang is filled
    ''' from the current Excel selection before 选中表格输出到CAD runs.
    ''' </summary>
    Public Sub Init_Excel转CAD(ByVal WFS1 As WdFlySet.ClsSet)
        WFS = WFS1
        With My.Settings
            If .CAD_转化Excel表格 Then
                '转化Excel表格
                If .CAD_限于选定区域 Then
                    '输出选定表格
                    WFS.xlRang = WFS.oXL.Selection
                    选中表格输出到CAD()
                Else
                    '输出所有表格
                    表格输出到CAD()
                End If
            Else
                '转化Excel图形对象
                If .CAD_限于选定区域 Then
                    '输出选定区域内的图形
                    选中图形输出到CAD()
                Else
                    '输出所有图形
                    图形输出到CAD()
                End If
            End If
        End With
    End Sub
#End Region

#Region "<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<<  表   格 >>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>"
    ''' <summary>
    ''' Exports the used range cell by cell, in row-major order. Each shared edge is drawn once: a
    ''' cell always draws its bottom and right lines, and draws its top or left line only when no
    ''' visible neighbour already drew that line.
    ''' </summary>
    Public Sub 表格输出到CAD()
        If Not 初始化CAD() Then Exit Sub
        WFS.oXL.ActiveWindow.FreezePanes = False
        Dim i As Integer               '单元格行标
        Dim j As Integer               '单元格列标
        Dim 行数 As Integer            '当前工作表中的总行数
        Dim 列数 As Integer            '当前工作表中的总列数
        Dim 总单元格数 As Integer       '总的单元格数,等于列数*行数
        Dim 单元格数 As Integer        '单元格计数
        Dim 单元格地址 As String
        Dim 行偏移 As Integer
        Dim 列偏移 As Integer
        Dim Top边框线条宽度 As Double
        Dim Bottom边框线条宽度 As Double
        Dim Left边框线条宽度 As Double
        Dim Right边框线条宽度 As Double
        ' Three-element arrays hold 3D points (x, y, z) for AddSolid and AddMText. Z is set to 0.
        Dim 左下坐标(2) As Double
        Dim 右下坐标(2) As Double
        Dim 右上坐标(2) As Double
        Dim 左上坐标(2) As Double
        Dim 插入坐标(2) As Double
        ' Holds two 2D points as x1, y1, x2, y2 for a two-vertex lightweight polyline.
        Dim 四边坐标(3) As Double
        Dim 单元格文字内容 As String
        Dim 文字颜色 As String
        Dim 字号 As Single
        Dim 背景颜色 As Drawing.Color
        Dim 文字色彩 As Drawing.Color
        Dim 边框色彩 As Drawing.Color
        Dim X, Y, Width, Height As Double
        Dim 单元格合并区域 As Microsoft.Office.Interop.Excel.Range
        行数 = xlSheet.UsedRange.Rows.Count          '当前工作表中的总行数
        列数 = xlSheet.UsedRange.Columns.Count       '当前工作表中的总列数
        行偏移 = xlSheet.UsedRange.Row - 1
        列偏移 = xlSheet.UsedRange.Column - 1
        总单元格数 = 行数 * 列数                    '总的单元格数,等于列数*行数
        ' Row and column indices count from the first cell of the used range and run up to the
        ' used range's row and column counts.
        For i = 1 To 行数
            ' Indices are relative to the used range. The offsets turn them into sheet positions,
            ' so j = 1 with 列偏移 = 2 gives column 3.
            For j = 1 To 列数
                单元格数 = 单元格数 + 1
                单元格地址 = 列号转化(j + 列偏移) & Trim(Str(i + 行偏移))
                ' Percent is a running count over the total. For 3 rows × 4 columns = 12 cells,
                ' the 6th cell reports 50. If the controller has stopped, the routine marks
                ' completion and leaves at once.
                If WFS.mController.Running Then
                    WFS.mController.SetPercent(单元格数 / 总单元格数 * 100)
                    With WFS.mController
                        .Display("{" & xlSheet.Name & "}→CAD,共" & 总单元格数 & "单元{" & i & "*" & j & "-" & 单元格地址 & "}当前 " & 单元格数)
                    End With
                Else
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
                单元格合并区域 = xlSheet.Range(单元格地址)                                  '单元格合并区域
                单元格 = xlSheet.Range(单元格地址).MergeArea
                With My.Settings
                    ' Scales Excel points and shifts them by the output origin. Top and Height are
                    ' negated because Excel's Top grows downward while CAD Y grows upward. With
                    ' Left 48, Top 30, Width 54, Height 15, scale 1 and origin (0,0), this gives X
                    ' = 48, Y = -30, Width = 54, Height = -15, so the bottom edge is at Y + Height
                    ' = -45.
                    X = CSng(单元格.Left) * CSng(My.Settings.CAD_输出比例) + CSng(My.Settings.CAD_输出坐标X)
                    Y = (-CSng(单元格.Top)) * CSng(My.Settings.CAD_输出比例) + CSng(My.Settings.CAD_输出坐标Y)
                    Width = CSng(单元格.Width) * CSng(My.Settings.CAD_输出比例)
                    Height = (-CSng(单元格.Height)) * CSng(My.Settings.CAD_输出比例)
                End With
                ' A zero height means a hidden row. Exit For leaves only the column loop, so the
                ' rest of this row is skipped and the next row begins.
                If Height = 0 Then Exit For
                ' A merge area's address, such as "$B$2:$C$3", starts with the single cell's
                ' address "$B$2" only when that cell is the top-left corner. For an unmerged cell
                ' the two addresses are equal. A zero width marks a hidden column.
                If Left(Trim(单元格.Address), Len(Trim(单元格合并区域.Address))) = Trim(单元格合并区域.Address) And Width > 0 Then
                    '当单元格为合并区域的左上角时输出,同时宽度大于0,否则为隐藏区域
                    With 单元格

                        '输出上边框线:
                        If i = 1 OrElse .Cells(1, 1).Offset(-1, 0).Height = 0 OrElse .Cells(1, 1).Offset(-1, 0).Borders(XlBordersIndex.xlEdgeBottom).LineStyle = XlLineStyle.xlLineStyleNone Then
                            '对第一行要判断是否输出上边框线:
                            If .Borders(XlBordersIndex.xlEdgeTop).LineStyle <> XlLineStyle.xlLineStyleNone Then
                                四边坐标(0) = X
                                四边坐标(1) = Y
                                四边坐标(2) = X + Width
                                四边坐标(3) = Y
                                ' Row 1, or a row whose upper neighbour is hidden or has no bottom
                                ' line, draws a top line. Other rows take just the top width.
                                plineObj = ActDoc.ModelSpace.AddLightWeightPolyline(四边坐标)
                                边框色彩 = Drawing.Color.FromArgb(.Borders(XlBordersIndex.xlEdgeTop).Color)
                                ' The helper's return value is kept as the top line width, which
                                ' later insets the fill away from the line.
                                Top边框线条宽度 = 单元格图层宽度样式颜色(.Borders(XlBordersIndex.xlEdgeTop).Weight, .Borders(XlBordersIndex.xlEdgeTop).LineStyle, 边框色彩)
                                With plineObj
                                    ' Excel's Color integer keeps red in its low byte, and
                                    ' FromArgb reads the low byte as blue. Passing B, G, R back in
                                    ' that order therefore rebuilds the true red, green and blue
                                    ' for the list view.
                                    WFS.mController.ExcelListView(WFS.Cout_PB, "上边框线条", 单元格.Address, .Layer, plineObj.ObjectName, "", 24, Drawing.Color.FromArgb(边框色彩.B, 边框色彩.G, 边框色彩.R))
                                End With
                            Else
                                ' Zero width means the fill reaches the cell's top edge.
                                Top边框线条宽度 = 0
                            End If
                        Else
                            '对第二行以后要判断要相应画线:
                            '1、确定为上边框线后,再判断上方是否为边框线;
                            '2、如果上方为边框线,则该单元格的上边框线。因该单元格的上方的下边框线已经绘制,所以对本单元格只要绘制上边框线宽度即可,不用绘制线条。
                            '3、如果上方没有边框线,则要绘制上边框线,同时取本单元格的上边框线宽度。
                            If .Borders(XlBordersIndex.xlEdgeTop).LineStyle <> XlLineStyle.xlLineStyleNone Then
                                '当前上边框线存在:
                                Select Case 单元格.Borders(XlBordersIndex.xlEdgeTop).Weight
                                    ' Here the upper neighbour already drew the shared line as its
                                    ' bottom border, so no polyline is added. Only the width is
                                    ' taken from the settings, so the fill inset still matches
                                    ' that line.
                                    Case XlBorderWeight.xlHairline   '(=1):细边框
                                        Top边框线条宽度 = CDbl(My.Settings.CAD_细边框线条宽度)
                                    Case XlBorderWeight.xlMedium '(=-4138):中边框
                                        Top边框线条宽度 = CDbl(My.Settings.CAD_中边框线条宽度)
                                    Case XlBorderWeight.xlThick  '(=4):粗边框
                                        Top边框线条宽度 = CDbl(My.Settings.CAD_粗边框线条宽度)
                                    Case XlBorderWeight.xlThin '(=2):标准边框
                                        Top边框线条宽度 = CDbl(My.Settings.CAD_标准边框线条宽度)
                                    Case Else       '当本单元格包含上边框时新增上边框但不设置线条,只取得线条宽度
                                        ' Weights not listed give -1. The fill's top then moves
                                        ' outward by 1/200, so Y - (-1)/200 = Y + 0.005.
                                        Top边框线条宽度 = -1
                                End Select
                            Else
                                ' No top line gives zero width, so the fill is not inset on this
                                ' side.
                                Top边框线条宽度 = 0
                            End If
                        End If


                        '输出下边框线:
                        If 单元格.Borders(XlBordersIndex.xlEdgeBottom).LineStyle <> XlLineStyle.xlLineStyleNone Then
                            四边坐标(0) = X
                            四边坐标(1) = Y + Height
                            四边坐标(2) = X + Width
                            四边坐标(3) = Y + Height
                            ' The bottom line is always drawn when present. The next row then
                            ' skips its own top line, because its condition finds this bottom
                            ' border.
                            plineObj = ActDoc.ModelSpace.AddLightWeightPolyline(四边坐标)
                            边框色彩 = Drawing.Color.FromArgb(.Borders(XlBordersIndex.xlEdgeBottom).Color)
                            ' The returned width is later used as the fill's bottom inset.
                            Bottom边框线条宽度 = 单元格图层宽度样式颜色(.Borders(XlBordersIndex.xlEdgeBottom).Weight, .Borders(XlBordersIndex.xlEdgeBottom).LineStyle, 边框色彩)
                            With plineObj
                                WFS.mController.ExcelListView(WFS.Cout_PB, "下边框线条", 单元格.Address, .Layer, plineObj.ObjectName, "", 24, Drawing.Color.FromArgb(边框色彩.B, 边框色彩.G, 边框色彩.R))
                            End With
                        Else
                            ' Zero width leaves the fill flush with the bottom edge.
                            Bottom边框线条宽度 = 0
                        End If

                        '输出左边框线:
                        If j = 1 OrElse .Cells(1, 1).Offset(0, -1).Width = 0 OrElse .Cells(1, 1).Offset(0, -1).Borders(XlBordersIndex.xlEdgeRight).LineStyle = XlLineStyle.xlLineStyleNone Then
                            '对第一列要判断是否输出左边框线:
                            If .Borders(XlBordersIndex.xlEdgeLeft).LineStyle <> XlLineStyle.xlLineStyleNone Then
                                四边坐标(0) = X
                                四边坐标(1) = Y
                                四边坐标(2) = X
                                四边坐标(3) = Y + Height
                                ' Column 1, or a column whose left neighbour is hidden or has no
                                ' right line, draws a left line. Other columns take just the left width.
                                plineObj = ActDoc.ModelSpace.AddLightWeightPolyline(四边坐标)
                                边框色彩 = Drawing.Color.FromArgb(.Borders(XlBordersIndex.xlEdgeLeft).Color)
                                ' The returned width is kept for the fill's left inset.
                                Left边框线条宽度 = 单元格图层宽度样式颜色(.Borders(XlBordersIndex.xlEdgeLeft).Weight, .Borders(XlBordersIndex.xlEdgeLeft).LineStyle, 边框色彩)
                                With plineObj
                                    WFS.mController.ExcelListView(WFS.Cout_PB, "左边框线条", 单元格.Address, .Layer, plineObj.ObjectName, "", 24, Drawing.Color.FromArgb(边框色彩.B, 边框色彩.G, 边框色彩.R))
                                End With
                            Else
                                ' With no left line, the fill starts exactly at X.
                                Left边框线条宽度 = 0
                            End If
                        Else
                            '对第二列以后要判断要相应画线:
                            '1、确定为左边框线后,再判断左边是否为边框线;
                            '2、如果左边为边框线,则该单元格的左边框线。因该单元格的左边的右边框线已经绘制,所以对本单元格只要绘制左边框线宽度即可,不用绘制线条。
                            '3、如果左边没有边框线,则要绘制左边框线,同时取本单元格的左边框线宽度。
                            If .Borders(XlBordersIndex.xlEdgeLeft).LineStyle <> XlLineStyle.xlLineStyleNone Then
                                ' The left neighbour already drew this edge as its right border,
                                ' so only the configured width is taken. Any weight not listed
                                ' gives -1, which pushes the fill 1/200 to the left.
                                Select Case 单元格.Borders(XlBordersIndex.xlEdgeLeft).Weight
                                    Case XlBorderWeight.xlHairline   '(=1):细边框
                                        Left边框线条宽度 = CDbl(My.Settings.CAD_细边框线条宽度)
                                    Case XlBorderWeight.xlMedium '(=-4138):中边框
                                        Left边框线条宽度 = CDbl(My.Settings.CAD_中边框线条宽度)
                                    Case XlBorderWeight.xlThick  '(=4):粗边框
                                        Left边框线条宽度 = CDbl(My.Settings.CAD_粗边框线条宽度)
                                    Case XlBorderWeight.xlThin '(=2):标准边框
                                        Left边框线条宽度 = CDbl(My.Settings.CAD_标准边框线条宽度)
                                    Case Else       '当本单元格包含左边框时新增左边框但不设置线条,只取得线条宽度
                                        Left边框线条宽度 = -1
                                End Select
                            Else
                                ' Zero width means no left inset.
                                Left边框线条宽度 = 0
                            End If
                        End If

                        '输出右边框线:
                        If .Borders(XlBordersIndex.xlEdgeRight).LineStyle <> XlLineStyle.xlLineStyleNone Then
                            四边坐标(0) = X + Width
                            四边坐标(1) = Y
                            四边坐标(2) = X + Width
                            四边坐标(3) = Y + Height
                            ' The right line is always drawn when present. The next column's
                            ' left-line test sees it and draws no second copy.
                            plineObj = ActDoc.ModelSpace.AddLightWeightPolyline(四边坐标)
                            边框色彩 = Drawing.Color.FromArgb(.Borders(XlBordersIndex.xlEdgeRight).Color)
                            ' This width pulls the fill's right side inward by 1/200 of its value.
                            Right边框线条宽度 = 单元格图层宽度样式颜色(.Borders(XlBordersIndex.xlEdgeRight).Weight, .Borders(XlBordersIndex.xlEdgeRight).LineStyle, 边框色彩)
                            With plineObj
                                WFS.mController.ExcelListView(WFS.Cout_PB, "右边框线条", 单元格.Address, .Layer, plineObj.ObjectName, "", 24, Drawing.Color.FromArgb(边框色彩.B, 边框色彩.G, 边框色彩.R))
                            End With
                        Else
                            ' Zero width keeps the fill flush with the right edge.
                            Right边框线条宽度 = 0
                        End If
                        '输出单元格内部填充:
                        If .Interior.ColorIndex <> XlColorIndex.xlColorIndexNone Then
                            左上坐标(0) = X + Left边框线条宽度 / 200
                            左上坐标(1) = Y - Top边框线条宽度 / 200
                            左上坐标(2) = 0
                            左下坐标(0) = X + Left边框线条宽度 / 200
                            左下坐标(1) = Y + Height + Bottom边框线条宽度 / 200
                            左下坐标(2) = 0
                            右上坐标(0) = X + Width - Right边框线条宽度 / 200
                            右上坐标(1) = Y - Top边框线条宽度 / 200
                            右上坐标(2) = 0
                            右下坐标(0) = X + Width - Right边框线条宽度 / 200
                            右下坐标(1) = Y + Height + Bottom边框线条宽度 / 200
                            右下坐标(2) = 0
                            ' Corners are passed as top-left, bottom-left, top-right, bottom-right
                            ' because a CAD solid joins its third and fourth points crosswise.
                            ' This Z order gives a rectangle, not a bow-tie. Each side moves
                            ' inward by its line width / 200, so a left width of 0.5 moves it by
                            ' 0.0025. Because Height is negative, adding Bottom/200 moves the
                            ' bottom edge upward, into the cell.
                            solidObj = ActDoc.ModelSpace.AddSolid(左上坐标, 左下坐标, 右上坐标, 右下坐标)
                            背景颜色 = Drawing.Color.FromArgb(.Interior.Color)
                            With solidObj
                                ' 返回CAD颜色 turns the Drawing.Color into the CAD entity's true
                                ' color.
                                .TrueColor = 返回CAD颜色(背景颜色)
                                ' Without this setting the solid stays on whichever layer it was
                                ' created on.
                                If My.Settings.CAD_单元格_图层开启 Then solidObj.Layer = My.Settings.CAD_单元格_图层名称
                                WFS.mController.ExcelListView(WFS.Cout_PB, "单元格填充", 单元格.Address, .Layer, solidObj.ObjectName, "", 24, Drawing.Color.FromArgb(背景颜色.B, 背景颜色.G, 背景颜色.R))
                            End With
                        End If
                        ' Any failure while writing text is swallowed, so one bad cell does not
                        ' stop the export of the remaining cells.
                        Try
                            单元格文字内容 = 单元格合并区域.Text.ToString
                            ' A merged area's text is read from its top-left cell, which is the
                            ' cell at this address. Empty text adds no MText.
                            If 单元格文字内容.Length > 0 Then
                                '输入单元格插入坐标:
                                插入坐标(0) = X
                                插入坐标(1) = Y
                                插入坐标(2) = 0
                                ' The MText is anchored at the cell's top-left corner, and its
                                ' wrap width is the merge area's scaled width.
                                mtextObj = AcadApp.ActiveDocument.ModelSpace.AddMText(插入坐标, Width, 单元格文字内容)
                                If My.Settings.CAD_单元格内使用默认字体 Then
                                    ' Height is (font size + correction) × scale. For size 9,
                                    ' correction -1 and scale 1, the height is 8.
                                    mtextObj.Height = (My.Settings.CAD_默认字体.Size + CSng(My.Settings.CAD_单元格内字号修正)) * CSng(My.Settings.CAD_输出比例)
                                Else
                                    '输出文字字体和字号:
                                    Try
                                        字号 = 单元格合并区域.Characters.Font.Size
                                        mtextObj.Height = (字号 + CSng(My.Settings.CAD_单元格内字号修正)) * CSng(My.Settings.CAD_输出比例)
                                    Catch
                                        ' If reading the font size throws, a fixed size of 6
                                        ' points, scaled, is used instead.
                                        mtextObj.Height = 6 * My.Settings.CAD_输出比例
                                    End Try
                                    文字颜色 = String.Empty
                                    ' 文字颜色 here holds the font name. Listed Excel fonts map to CAD
                                    ' text style names. Any other font leaves the style unchanged,
                                    ' and errors are ignored.
                                    Try
                                        文字颜色 = 单元格合并区域.Characters.Font.Name.ToString
                                        Select Case 文字颜色
                                            Case "宋体"
                                                mtextObj.StyleName = "SongTi"
                                            Case "黑体"
                                                mtextObj.StyleName = "HeiTi"
                                            Case "隶书"
                                                mtextObj.StyleName = "LiShu"
                                            Case "Times New Roman"
                                                mtextObj.StyleName = "Times New Roman"
                                            Case "Arial"
                                                mtextObj.StyleName = "Arial"
                                            Case "Arial Black"
                                                mtextObj.StyleName = "Arial Black"
                                        End Select
                                    Catch
                                    End Try
                                End If
                                '输出文本的方向和对齐
                                With mtextObj
                                    单元格文字方向及对齐(X, Y, Width, Height, .TextString.Length)
                                    ' If the font color cannot be read, black is used.
                                    Try
                                        文字色彩 = Drawing.Color.FromArgb(单元格.Characters.Font.Color)
                                    Catch
                                        文字色彩 = Drawing.Color.Black
                                    End Try

                                    ' Text on a filled cell always gets an explicit true color, so
                                    ' it stays readable against the fill.
                                    If 单元格.Interior.ColorIndex <> XlColorIndex.xlColorIndexNone Then
                                        '单元格有底色文字另外设置真彩色
                                        .TrueColor = 返回CAD颜色(文字色彩)
                                    Else
                                        '文字颜色为纯黑或纯白加上无背景色时用AUTO颜色
                                        If 文字色彩.Name = "0" Then
                                            ' Excel black (0) passed to FromArgb gives an unnamed
                                            ' color whose Name is "0", so black text without a
                                            ' fill follows the layer color.
                                            .Color = Autodesk.AutoCAD.Interop.Common.ACAD_COLOR.acByLayer
                                        ElseIf RGB(文字色彩.B, 文字色彩.G, 文字色彩.R) = RGB(My.Settings.CAD_背景颜色.R, My.Settings.CAD_背景颜色.G, My.Settings.CAD_背景颜色.B) Then
                                            .Color = Autodesk.AutoCAD.Interop.Common.ACAD_COLOR.acByLayer
                                        Else
                                            ' Any other text color is kept as an explicit true
                                            ' color.
                                            .TrueColor = 返回CAD颜色(文字色彩)
                                        End If
                                    End If
                                    ' The text goes to the same optional layer as the fill, so a
                                    ' cell's text and fill move together.
                                    If My.Settings.CAD_单元格_图层开启 Then mtextObj.Layer = My.Settings.CAD_单元格_图层名称
                                    ' Logs the text entity with its color rebuilt into true RGB
                                    ' order, as is done for borders.
                                    WFS.mController.ExcelListView(WFS.Cout_PB, "单元格文字", 单元格.Address, .Layer, mtextObj.ObjectName, "", 24, Drawing.Color.FromArgb(文字色彩.B, 文字色彩.G, 文字色彩.R))
                                End With
                            End If
                        Catch
                        End Try
                    End With
                End If
            Next
        Next
        ' All viewports are regenerated once after all cells are done, so the new entities appear
        ' before the CAD connection is released.
        ActDoc.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acAllViewports)
        释放CAD()
    End Sub
#End Region

End Class
