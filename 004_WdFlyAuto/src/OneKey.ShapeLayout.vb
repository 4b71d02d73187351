' Lays out the floating shapes and then the inline shapes in the selected range, passing each one
' to a per-shape routine along with its paragraph range and page number. Before each loop, a start
' count and a total are set so the progress bar shows the position in the whole document. The
' controller's Running flag is checked before each item so the user can cancel. A failure on one
' item is logged to the list view and the loop moves on.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports WdFlySet.ClsSet
Imports WdFlySet.ClsRawSet
Imports Microsoft.VisualBasic
Imports WdFlySet

Partial Public Class OneKey

    Private Sub Auto_浮动式图形排版主程序()
        Dim oShape As Microsoft.Office.Interop.Word.Shape
        Dim Shapes浮动式图形集合 As Microsoft.Office.Interop.Word.ShapeRange

        Try

            Shapes浮动式图形集合 = WFS.C_选择区域.Rng_选择范围.ShapeRange

            Dim IntCout As Integer
            Dim IntCount As Integer
            ' When the work is limited to the selection, counting starts after the shapes in front
            ' of it. If front plus selected exceeds the count for the whole of W0, the total is
            ' capped and the start is lowered by one. Example: 3 in front, 5 selected and 7 in all
            ' gives a total of 7 and a start of 2, so the first shape shows 3/7, about 43 percent.
            If WFS.Chk_限于选定区域 = True Then
                IntCout = WFS.C_选择区域.Rng_前部范围.ShapeRange.Count '初始浮动式图形计数，为前部文档中的浮动式图形数
                IntCount = WFS.C_选择区域.Rng_前部范围.ShapeRange.Count + WFS.C_选择区域.Rng_选择范围.ShapeRange.Count
                If IntCount > WFS.W0.Range.ShapeRange.Count Then
                    IntCount = WFS.W0.Range.ShapeRange.Count
                    IntCout = IntCout - 1
                End If

            Else
                IntCout = 0
                IntCount = WFS.W0.Range.ShapeRange.Count
            End If


            If WFS.Chk_段落排版使用样式 Then 设置样式格式(WFS.浮动式图形)

            Dim c_max As Integer
            Dim c_Page As Integer
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("浮动式式图形排版...共{" & IntCount & "}")


            For Each oShape In Shapes浮动式图形集合
                Try

                    IntCout = IntCout + 1

                    ' Cancelling reports completion and returns at once, so the style-flag reset
                    ' after the loop is skipped.
                    If WFS.mController.Running Then
                        WFS.mController.SetPercent(IntCout / IntCount * 100)
                    Else
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    c_max = 1

                    Try
                        ' Reading GroupItems fails for a shape that is not a group, and c_max then
                        ' falls to 0. A group reports its item count instead.
                        c_max = oShape.GroupItems.Count
                    Catch
                        c_max = 0
                    End Try
                    ' Clearing the undo list before each shape keeps it from growing over the
                    ' whole pass.
                    WFS.W0.UndoClear()
                    ' Selecting the shape lets its page number and first paragraph be read from
                    ' the selection.
                    oShape.Select()


                    c_Page = WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber)
                    单个浮动式图形排版(WFS.oWORD.Selection.Paragraphs(1).Range, oShape, c_max, c_Page)
                Catch ex As Exception


                    WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形", c_Page.ToString, oShape.Name, "未完成，因为：" & ex.Message, "", 1, WFS.Col_未处理颜色)
                End Try

            Next

            ' Outside one-key mode, the style option is switched off after a single pass.
            If WFS.Chk_一键处理 = False Then WFS.Chk_段落排版使用样式 = False
        Catch ex As Exception

            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "出现在浮动式图形（Shapes）中", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try

    End Sub



    Private Sub Auto_嵌入式图形排版主程序()
        Dim oInlineShape As Microsoft.Office.Interop.Word.InlineShape
        Dim InlineShapes嵌入式图形集合 As InlineShapes

        Try

            InlineShapes嵌入式图形集合 = WFS.C_选择区域.Rng_选择范围.InlineShapes

            Dim IntCout As Integer
            Dim IntCount As Integer
            ' The inline-shape pass uses the same start-and-total rule as the floating-shape pass.
            If WFS.Chk_限于选定区域 = True Then
                IntCout = WFS.C_选择区域.Rng_前部范围.InlineShapes.Count '初始嵌入式图形计数，为前部文档中的嵌入式图形数
                IntCount = WFS.C_选择区域.Rng_前部范围.InlineShapes.Count + WFS.C_选择区域.Rng_选择范围.InlineShapes.Count
                If IntCount > WFS.W0.Range.InlineShapes.Count Then
                    IntCount = WFS.W0.Range.InlineShapes.Count
                    IntCout = IntCout - 1
                End If

            Else
                IntCout = 0
                IntCount = WFS.W0.Range.InlineShapes.Count
            End If

            Dim c_Page As Integer
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("嵌入式图形排版...共{" & IntCount & "}")


            For Each oInlineShape In InlineShapes嵌入式图形集合
                Try
                    IntCout = IntCout + 1

                    If WFS.mController.Running Then
                        WFS.mController.SetPercent(IntCout / IntCount * 100)
                    Else
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    WFS.W0.UndoClear()

                    ' An inline shape sits in the text, so its own range gives the page and
                    ' paragraph without selecting it.
                    c_Page = oInlineShape.Range.Information(WdInformation.wdActiveEndPageNumber)

                    单个嵌入式图形排版(oInlineShape.Range.Paragraphs(1).Range, oInlineShape, IntCout, c_Page)

                Catch ex As Exception

                    WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式式图形", IntCout.ToString, "页{" & c_Page & "｝宽{" & oInlineShape.Width & "}×高{" & oInlineShape.Height & "}", "未完成，因为：" & ex.Message, "", 1, WFS.Col_未处理颜色)
                End Try
            Next

            ' This runs only when the loop finishes, because cancelling exits earlier.
            Auto_公式调整(False, False, True)
        Catch ex As Exception

            WFS.mController.排版ListView(WFS.Cout_PB, "位置错误", "", "出现在嵌入式图形（InlineShapes）排版中！", ex.Message, "", 7, WFS.Col_警告颜色)

        End Try

    End Sub

End Class
