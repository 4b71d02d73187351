' Draws the selected Excel range into the model space of an AutoCAD drawing: cell borders become
' lightweight polylines, filled interiors become SOLID entities and displayed text becomes MText.
' Each cell's position in the sheet is scaled by a configured ratio and moved by a configured
' origin, with Y negated because Excel rows grow downwards while CAD Y grows upwards. The cell
' loop draws only the bottom and right edges of each merged block, and a second pass over the
' selection's areas adds the top and left outer edges, so an edge shared by two neighbouring cells
' is not drawn twice. Progress and each created entity are reported through the controller held in
' WFS, and the drawing is regenerated once at the end.
Imports Excel = Microsoft.Office.Interop.Excel
Imports WdFlySet
Imports Microsoft.VisualBasic.Strings
Imports System.Runtime.InteropServices
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common


Partial Public Class CAD

    ''' <summary>
    ''' Holds the Excel application, the current selection (xlRang) and the progress controller that
    ''' the export reads and reports to.
    ''' </summary>
    Dim WFS As ClsSet
    ''' <summary>
    ''' The CAD application and target document are used here but not assigned in this class, so
    ''' they must be usable once 初始化CAD returns True.
    ''' </summary>
    Dim AcadApp As AcadApplication
    Dim ActDoc As AcadDocument
    Dim xlSheet As Excel.Worksheet
    ''' <summary>
    ''' The merge area of the cell being processed; its geometry and borders are used rather than
    ''' those of the single cell.
    ''' </summary>
    Dim 单元格 As Excel.Range
    ''' <summary>
    ''' The last polyline, MText and SOLID created; each is replaced by the next entity of its kind.
    ''' </summary>
    Dim plineObj As AcadLWPolyline
    Dim mtextObj As AcadMText
    Dim solidObj As AcadSolid


    ''' <summary>
    ''' Exports every used cell of the selection, then the outer top and left edges of each area,
    ''' then regenerates and releases CAD.
    ''' </summary>
    Public Sub 选中表格输出到CAD()
        If 初始化CAD() = False Then Exit Sub
        Dim objXlSheet As Excel.Range
        Dim 单元格个数 As Integer

        Dim HBpline(3) As Double
        Dim mtextpt(2) As Double
        Dim HBpt1(2) As Double
        Dim HBpt2(2) As Double
        Dim HBpt3(2) As Double
        Dim HBpt4(2) As Double
        ' Intersecting with UsedRange keeps a whole-column selection from walking through a
        ' million empty cells; a selection wholly outside the used range yields Nothing and the
        ' export ends.
        WFS.xlRang = WFS.oXL.Application.Intersect(WFS.xlRang, WFS.xlRang.Parent.UsedRange) '修正选择区域为已使用区域
        If WFS.xlRang Is Nothing Then Exit Sub
        单元格个数 = WFS.xlRang.Count '预处理求出总共处理的数量
        Dim current_count%

        For Each objXlSheet In WFS.xlRang

            current_count += 1
            ' The percentage is the share of cells handled so far, e.g. the 3rd of 12 cells gives
            ' 25.
            If WFS.mController.Running Then
                WFS.mController.SetPercent((current_count / 单元格个数) * 100)
                WFS.mController.Display("{" & Me.xlSheet.Name & "|选中}" & "→CAD,共" & 单元格个数 & "单元{" & WFS.xlRang.Address & "|" & objXlSheet.Address & "}" & "当前 " & current_count)
            Else
                ' Once the controller stops running, the method returns here, before the final
                ' regen and 释放CAD call.
                WFS.mController.Completed(True)
                Return
            End If
            单元格 = objXlSheet.MergeArea
            Dim 左坐标 As Double = (CSng(单元格.Left) * Convert.ToSingle(My.Settings.CAD_输出比例)) + Convert.ToSingle(My.Settings.CAD_输出坐标X)
            ' Top is negated so a cell lower on the sheet gets a smaller CAD Y; with scale 1 and Y
            ' origin 0, a cell whose Top is 30 sits at Y = -30.
            Dim 上坐标 As Double = -(CSng(单元格.Top) * Convert.ToSingle(My.Settings.CAD_输出比例)) + Convert.ToSingle(My.Settings.CAD_输出坐标Y)
            Dim 单元格宽度 As Double = CSng(单元格.Width) * Convert.ToSingle(My.Settings.CAD_输出比例)
            ' Height is stored negative, so 上坐标 + 单元格高度 is the cell's bottom edge in CAD.
            Dim 单元格高度 As Double = -CSng(单元格.Height) * Convert.ToSingle(My.Settings.CAD_输出比例)
            ' A zero-height cell is skipped; the remaining cells are still drawn.
            If 单元格高度 = 0 Then Continue For
            ' Only the top-left cell of a merged block passes, because the merge area's address
            ' (e.g. $A$1:$C$3) starts with that cell's own address; the other cells of the block
            ' are skipped so the block is drawn once.
            If Left(Trim(单元格.Address), Len(Trim(objXlSheet.Address))) = Trim(objXlSheet.Address) And 单元格宽度 > 0 Then
                With 单元格
                    '绘制边框
                    Dim 右边框线宽 As Double
                    Dim 左边框线宽 As Double
                    Dim 上边框线宽 As Double
                    Dim 下边框线宽 As Double
                    ' -4142 is Excel's xlNone, meaning this edge has no border line.
                    If Not CInt(.Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle) = -4142 Then
                        ' The bottom edge runs from the left to the right end at the cell's bottom
                        ' Y.
                        HBpline(0) = 左坐标 : HBpline(1) = 上坐标 + 单元格高度
                        HBpline(2) = 左坐标 + 单元格宽度 : HBpline(3) = 上坐标 + 单元格高度
                        plineObj = ActDoc.ModelSpace.AddLightWeightPolyline(HBpline)

                        ' Excel stores red in the low byte while Color.FromArgb(Int32) reads the
                        ' low byte as blue, so R and B are swapped here; the list view call passes
                        ' B, G, R to put them back.
                        Dim 边框颜色 As Color = Color.FromArgb(CInt(.Borders(Excel.XlBordersIndex.xlEdgeBottom).Color))
                        下边框线宽 = 单元格图层宽度样式颜色(.Borders(Excel.XlBordersIndex.xlEdgeBottom).Weight, .Borders(Excel.XlBordersIndex.xlEdgeBottom).LineStyle, 边框颜色)
                        With plineObj
                            WFS.mController.ExcelListView(WFS.Cout_PB, "下边框线条", 单元格.Address, .Layer, .ObjectName, "", 24, Color.FromArgb(边框颜色.B, 边框颜色.G, 边框颜色.R))
                        End With
                    Else : 下边框线宽 = 0 : End If
                    ' The right edge runs from the top to the bottom at the cell's right X.
                    If Not CInt(.Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle) = -4142 Then
                        HBpline(0) = 左坐标 + 单元格宽度 : HBpline(1) = 上坐标
                        HBpline(2) = 左坐标 + 单元格宽度 : HBpline(3) = 上坐标 + 单元格高度
                        plineObj = ActDoc.ModelSpace.AddLightWeightPolyline(HBpline)

                        Dim 边框颜色 As Color = Color.FromArgb(CInt(.Borders(Excel.XlBordersIndex.xlEdgeRight).Color))
                        右边框线宽 = 单元格图层宽度样式颜色(.Borders(Excel.XlBordersIndex.xlEdgeRight).Weight, .Borders(Excel.XlBordersIndex.xlEdgeRight).LineStyle, 边框颜色)
                        With plineObj
                            WFS.mController.ExcelListView(WFS.Cout_PB, "右边框线条", 单元格.Address, .Layer, .ObjectName, "", 24, Color.FromArgb(边框颜色.B, 边框颜色.G, 边框颜色.R))
                        End With
                    Else : 右边框线宽 = 0 : End If
                    ' Left and top edges are not drawn per cell; their widths are only worked out
                    ' to inset the fill, and the area pass draws the outer ones.
                    If Not CInt(.Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle) = -4142 Then
                        ' Maps Excel's border weights (xlHairline 1, xlThin 2, xlMedium -4138,
                        ' xlThick 4) to the configured widths; any other weight gives -1.
                        Select Case CInt(单元格.Borders(Excel.XlBordersIndex.xlEdgeLeft).Weight)
                            Case 1
                                左边框线宽 = Convert.ToDouble(My.Settings.CAD_细边框线条宽度)
                            Case 2
                                左边框线宽 = Convert.ToDouble(My.Settings.CAD_标准边框线条宽度)
                            Case -4138
                                左边框线宽 = Convert.ToDouble(My.Settings.CAD_中边框线条宽度)
                            Case 4
                                左边框线宽 = Convert.ToDouble(My.Settings.CAD_粗边框线条宽度)
                            Case Else
                                左边框线宽 = -1
                        End Select
                    Else
                        左边框线宽 = 0
                    End If
                    If Not CInt(.Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle) = -4142 Then
                        Select Case CInt(单元格.Borders(Excel.XlBordersIndex.xlEdgeTop).Weight)
                            Case 1
                                上边框线宽 = Convert.ToDouble(My.Settings.CAD_细边框线条宽度)
                            Case 2
                                上边框线宽 = Convert.ToDouble(My.Settings.CAD_标准边框线条宽度)
                            Case -4138
                                上边框线宽 = Convert.ToDouble(My.Settings.CAD_中边框线条宽度)
                            Case 4
                                上边框线宽 = Convert.ToDouble(My.Settings.CAD_粗边框线条宽度)
                            Case Else
                                上边框线宽 = -1
                        End Select
                    Else
                        上边框线宽 = 0
                    End If
                    '绘制填充
                    If Not CInt(.Interior.ColorIndex) = -4142 Then
                        ' Each fill corner is pulled inside by its border width / 200, e.g. a left
                        ' border width of 50 moves the left side 0.25 to the right; a width of -1
                        ' pushes it 0.005 outward.
                        HBpt1(0) = 左坐标 + 左边框线宽 / 200
                        HBpt1(1) = 上坐标 - 上边框线宽 / 200
                        HBpt1(2) = 0
                        HBpt2(0) = 左坐标 + 左边框线宽 / 200
                        HBpt2(1) = 上坐标 + 单元格高度 + 下边框线宽 / 200
                        HBpt2(2) = 0
                        HBpt3(0) = 左坐标 + 单元格宽度 - 右边框线宽 / 200
                        HBpt3(1) = 上坐标 - 上边框线宽 / 200
                        HBpt3(2) = 0
                        HBpt4(0) = 左坐标 + 单元格宽度 - 右边框线宽 / 200
                        HBpt4(1) = 上坐标 + 单元格高度 + 下边框线宽 / 200
                        HBpt4(2) = 0
                        ' A SOLID fills a rectangle only when the third and fourth points are the
                        ' far corners in the same order as the first two, so the order here is
                        ' top-left, bottom-left, top-right, bottom-right.
                        solidObj = ActDoc.ModelSpace.AddSolid(HBpt1, HBpt2, HBpt3, HBpt4)

                        ' The interior colour has the same red/blue swap as the border colour.
                        Dim 填充颜色 As Color = Color.FromArgb(CInt(.Interior.Color))
                        With solidObj
                            .TrueColor = 返回CAD颜色(填充颜色)
                            If My.Settings.CAD_单元格_图层开启 Then .Layer = My.Settings.CAD_单元格_图层名称
                            WFS.mController.ExcelListView(WFS.Cout_PB, "单元格填充", 单元格.Address, .Layer, .ObjectName, "", 24, Color.FromArgb(填充颜色.B, 填充颜色.G, 填充颜色.R))
                        End With
                    End If
                    '处理文字
                    Try
                        ' Text is the cell's displayed string, so number formats appear as shown
                        ' in Excel; an empty cell adds no MText.
                        Dim celltextStr As String = objXlSheet.Text.ToString()
                        If celltextStr.Length > 0 Then
                            mtextpt(0) = 左坐标
                            mtextpt(1) = 上坐标
                            mtextpt(2) = 0
                            ' The MText wraps at the cell width and is anchored at the cell's
                            ' top-left corner before 单元格文字方向及对齐 receives the cell geometry and
                            ' text length.
                            mtextObj = AcadApp.ActiveDocument.ModelSpace.AddMText(mtextpt, 单元格宽度, celltextStr)
                            With mtextObj
                                If My.Settings.CAD_单元格内使用默认字体 Then
                                    ' Height is the font size plus the configured correction,
                                    ' times the output scale, e.g. size 10 + correction 2 at scale
                                    ' 0.5 gives 6.
                                    .Height = (My.Settings.CAD_默认字体.Size + Convert.ToSingle(My.Settings.CAD_单元格内字号修正)) * Convert.ToSingle(My.Settings.CAD_输出比例)
                                Else
                                    Try
                                        ' Reading Font.Size can throw, as when a cell mixes sizes,
                                        ' so the fallback uses size 6 times the scale.
                                        Dim 文字大小 As Single = objXlSheet.Characters.Font.Size
                                        .Height = (文字大小 + Convert.ToSingle(My.Settings.CAD_单元格内字号修正)) * Convert.ToSingle(My.Settings.CAD_输出比例)
                                    Catch
                                        .Height = 6 * My.Settings.CAD_输出比例
                                    End Try
                                    Dim 文字字体 As String = String.Empty
                                    Try
                                        文字字体 = objXlSheet.Characters.Font.Name.ToString
                                        ' Only these six font names set a text style; any other
                                        ' font keeps the MText's current style.
                                        Select Case 文字字体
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
                                单元格文字方向及对齐(左坐标, 上坐标, 单元格宽度, 单元格高度, .TextString.Length)

                                Dim 文字颜色 As Color
                                ' The text colour falls back to black if the font colour cannot be
                                ' read.
                                Try : 文字颜色 = Color.FromArgb(CInt(单元格.Characters.Font.Color)) : Catch : 文字颜色 = Color.Black : End Try
                                ' Text in a filled cell always gets its own colour; on an unfilled
                                ' cell, black text (Color.Name "0") and text matching the
                                ' configured background colour are set to ByLayer.
                                If Not CInt(单元格.Interior.ColorIndex) = -4142 Then
                                    .TrueColor = 返回CAD颜色(文字颜色)
                                Else
                                    If 文字颜色.Name = "0" Then
                                        .Color = ACAD_COLOR.acByLayer
                                    ElseIf RGB(文字颜色.B, 文字颜色.G, 文字颜色.R) = RGB(My.Settings.CAD_背景颜色.R, My.Settings.CAD_背景颜色.G, My.Settings.CAD_背景颜色.B) Then
                                        .Color = ACAD_COLOR.acByLayer
                                    Else
                                        .TrueColor = 返回CAD颜色(文字颜色)
                                    End If
                                End If
                                ' Any exception inside this text block ends processing only for
                                ' this cell's text; the loop goes on to the next cell.
                                If My.Settings.CAD_单元格_图层开启 Then .Layer = My.Settings.CAD_单元格_图层名称
                                WFS.mController.ExcelListView(WFS.Cout_PB, "单元格文字", 单元格.Address, .Layer, .ObjectName, "", 24, Color.FromArgb(文字颜色.B, 文字颜色.G, 文字颜色.R))
                            End With
                        End If
                    Catch
                    End Try
                End With
            End If
        Next
        ' Areas lets a multi-part selection get its outer top and left edges for each part.
        For Each 区域 As Excel.Range In WFS.xlRang.Areas
            With 区域
                Dim 左坐标 As Double = (CSng(.Left) * Convert.ToSingle(My.Settings.CAD_输出比例)) + Convert.ToSingle(My.Settings.CAD_输出坐标X)
                Dim 上坐标 As Double = -(CSng(.Top) * Convert.ToSingle(My.Settings.CAD_输出比例)) + Convert.ToSingle(My.Settings.CAD_输出坐标Y)
                Dim 单元格宽度 As Double = CSng(.Width) * Convert.ToSingle(My.Settings.CAD_输出比例)
                Dim 单元格高度 As Double = -CSng(.Height) * Convert.ToSingle(My.Settings.CAD_输出比例)
                ' The return value of 单元格图层宽度样式颜色 is not needed here, as no fill inset is computed
                ' in this pass.
                If Not CInt(.Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle) = -4142 Then
                    HBpline(0) = 左坐标 : HBpline(1) = 上坐标
                    HBpline(2) = 左坐标 + 单元格宽度 : HBpline(3) = 上坐标
                    plineObj = ActDoc.ModelSpace.AddLightWeightPolyline(HBpline)
                    Dim 边框颜色 As Color = Color.FromArgb(CInt(.Borders(Excel.XlBordersIndex.xlEdgeTop).Color))
                    单元格图层宽度样式颜色(.Borders(Excel.XlBordersIndex.xlEdgeTop).Weight, .Borders(Excel.XlBordersIndex.xlEdgeTop).LineStyle, 边框颜色)
                    With plineObj : WFS.mController.ExcelListView(WFS.Cout_PB, "上边框线条", 区域.Address, .Layer, .ObjectName, "", 24, Color.FromArgb(边框颜色.B, 边框颜色.G, 边框颜色.R)) : End With
                End If
                If Not CInt(.Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle) = -4142 Then
                    HBpline(0) = 左坐标 : HBpline(1) = 上坐标
                    HBpline(2) = 左坐标 : HBpline(3) = 上坐标 + 单元格高度
                    plineObj = ActDoc.ModelSpace.AddLightWeightPolyline(HBpline)
                    Dim 边框颜色 As Color = Color.FromArgb(CInt(.Borders(Excel.XlBordersIndex.xlEdgeLeft).Color))
                    单元格图层宽度样式颜色(.Borders(Excel.XlBordersIndex.xlEdgeLeft).Weight, .Borders(Excel.XlBordersIndex.xlEdgeLeft).LineStyle, 边框颜色)
                    With plineObj : WFS.mController.ExcelListView(WFS.Cout_PB, "左边框线条", 区域.Address, .Layer, .ObjectName, "", 24, Color.FromArgb(边框颜色.B, 边框颜色.G, 边框颜色.R)) : End With
                End If
            End With
        Next
        ' All viewports are regenerated once after all entities are added, rather than after each
        ' one.
        ActDoc.Regen(AcRegenType.acAllViewports)
        释放CAD()
    End Sub

End Class
