' Converts floating shapes to inline shapes and back, and walks a selected range paragraph by
' paragraph to hand numbered paragraphs to a per-style handler, working on WFS.W0 through the
' Selection of WFS.oWORD. Each routine reports progress through WFS.mController, stops once its
' Running flag is cleared, and logs per-item results as rows via 排版ListView. The two shape
' routines first copy their shape collection into a list. They keep the usable page width and
' height (page size minus margins) of the section last visited and compare each converted shape
' against them. The numbering routine needs E_原数字编号 set beforehand, since it only acts on
' paragraphs whose leading character matches that style.
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class Tools
    ''' <summary>
    ''' Chooses the one numbering style that Tools_序号工具_数字编号互换 processes. Paragraphs starting with
    ''' any other style's character are passed over, except for the leading-character warnings it
    ''' logs.
    ''' </summary>
    Private E_原数字编号 As WdFlySet.E_数字编号互换

    ''' <summary>
    ''' 浮动式图形转嵌入式图形
    ''' </summary>
    Private Sub Tools_图形工具_浮动式图形转嵌入式图形()
        Try
            Dim iAllSum As Integer
            Dim iNum As Integer
            Dim iCount As Integer
            Dim oShape As Word.Shape
            Dim oInlineShape As Word.InlineShape

            Dim sngRangePageHeight!
            Dim sngRangePageWidth!
            Dim lngSectionStart&
            ' Only the total-completion label is set here. The percentage is driven per shape from
            ' iNum / iAllSum inside the loop.
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            '前期收集数据，段高和段宽,收集完后屏幕变感觉更卡

            Try
                ' Section 1 gives the starting page limits, and lngSectionStart records which
                ' section they belong to. If reading it fails, the limits stay 0, so every shape
                ' is flagged as too wide until a section change refreshes them.
                lngSectionStart = WFS.W0.Sections(1).Range.Start
                With WFS.W0.Sections(1).PageSetup
                    '最大段宽<页面高度-页边距，才能安全插入
                    sngRangePageHeight = .PageHeight - (.TopMargin + .BottomMargin)
                    ' Example: PageWidth 612 with left and right margins of 90 each gives a usable
                    ' width of 432 points. A converted shape wider than that is logged as 超宽.
                    sngRangePageWidth = .PageWidth - (.LeftMargin + .RightMargin)
                End With
            Catch
            End Try
            ' The shapes are copied to a list first. ConvertToInlineShape takes a shape out of the
            ' Shapes collection, and walking the live collection would then skip items.
            Dim oEn = WFS.W0.Shapes.Cast(Of Word.Shape)().ToList().GetEnumerator
            iAllSum = WFS.W0.Shapes.Count
            iNum = 1
            iCount = 1
            ' With no floating shapes it returns before any progress update or log row, and
            ' without calling Completed.
            If iAllSum < 1 Then Exit Sub
            While oEn.MoveNext And WFS.Chk_Run
                oShape = oEn.Current
                If WFS.mController.Running Then
                    ' Example: shape 3 of 8 gives 37.5, and CInt rounds half to even, so the bar
                    ' shows 38.
                    WFS.mController.SetPercent(CInt((iNum / iAllSum) * 100))
                    WFS.mController.Display("浮动式图形转化为嵌入式图形,共{" & iAllSum.ToString & "}")
                Else
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
                Try
                    ' Groups, canvases, freeforms, text effects and text boxes are left floating.
                    ' They get no log row and do not advance iCount, but they still advance iNum.
                    If oShape.Type <> Microsoft.Office.Core.MsoShapeType.msoGroup And _
                        oShape.Type <> Microsoft.Office.Core.MsoShapeType.msoCanvas And _
                        oShape.Type <> Microsoft.Office.Core.MsoShapeType.msoFreeform And _
                        oShape.Type <> Microsoft.Office.Core.MsoShapeType.msoTextEffect And _
                        oShape.Type <> Microsoft.Office.Core.MsoShapeType.msoTextBox Then
                        If oShape.Type = Microsoft.Office.Core.MsoShapeType.msoLinkedOLEObject Or _
                             oShape.Type = Microsoft.Office.Core.MsoShapeType.msoEmbeddedOLEObject Or _
                           oShape.Type = Microsoft.Office.Core.MsoShapeType.msoOLEControlObject Then
                            ' An OLE shape with an empty ProgID is skipped silently and does not
                            ' advance iCount.
                            If oShape.OLEFormat.ProgID <> "" Then
                                oInlineShape = oShape.ConvertToInlineShape()
                                With oInlineShape
                                    .Select()
                                    ' A shape taller than 42 points that sits in a paragraph with
                                    ' more characters than Len_判断长度 is moved into a new paragraph
                                    ' of its own. Shorter paragraphs or smaller shapes stay where
                                    ' they were converted.
                                    If WFS.oWORD.Selection.Paragraphs.Item(1).Range.Characters.Count > WFS.嵌入式图形.Len_判断长度 And .Height > 42 Then
                                        ''超长段落
                                        With WFS.oWORD.Selection
                                            ' Moves to the following paragraph. Inside a table it
                                            ' steps back one character so the new paragraph is
                                            ' created within the current cell.
                                            .Move(Unit:=Word.WdUnits.wdParagraph)
                                            If .Information(Word.WdInformation.wdWithInTable) Then
                                                .MoveLeft(Unit:=Word.WdUnits.wdCharacter, Count:=1)
                                            End If
                                            .InsertParagraphAfter()   '暂定移动到一下段落中
                                            ' Collapsing to the start leaves an insertion point
                                            ' for the Paste below. Without it, Paste would replace
                                            ' the selected text.
                                            .Collapse(Word.WdCollapseDirection.wdCollapseStart)
                                            Try
                                                ' The insertion point may now lie in a different
                                                ' section. The cached limits are reread only when
                                                ' the section start differs from lngSectionStart,
                                                ' and any failure keeps the old limits.
                                                If lngSectionStart <> WFS.oWORD.Selection.Range.Sections(1).Range.Start Then
                                                    lngSectionStart = WFS.oWORD.Selection.Range.Sections(1).Range.Start
                                                    With WFS.oWORD.Selection.Range.Sections(1).PageSetup
                                                        '最大段宽<页面高度-页边距，才能安全插入
                                                        sngRangePageHeight = .PageHeight - (.TopMargin + .BottomMargin)
                                                        sngRangePageWidth = .PageWidth - (.LeftMargin + .RightMargin)
                                                    End With
                                                End If
                                            Catch
                                            End Try
                                            '处理图:宽>页面宽>页面高
                                            If oInlineShape.Width > sngRangePageWidth Then
                                                WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形转嵌入式图形", iCount.ToString, "超宽？移动到一下段落中", "√，高{" & Int(oInlineShape.Height) & "}×宽{" & Int(oInlineShape.Width) & "}磅," & oInlineShape.Type.ToString, "", 1, WFS.Col_警告颜色)
                                            ElseIf oInlineShape.Height > sngRangePageHeight Then
                                                WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形转嵌入式图形", iCount.ToString, "超高？移动到一下段落中", "√，高{" & Int(oInlineShape.Height) & "}×宽{" & Int(oInlineShape.Width) & "}磅," & oInlineShape.Type.ToString, "", 1, WFS.Col_警告颜色)
                                            Else
                                                WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形转嵌入式图形", iCount.ToString, "移动到一下段落中", "√，高{" & Int(oInlineShape.Height) & "}×宽{" & Int(oInlineShape.Width) & "}磅," & oInlineShape.Type.ToString, "", 1, WFS.Col_警告颜色)
                                            End If

                                            ' Cut and Paste move the inline shape to the insertion
                                            ' point, so the shape ends up in the paragraph created
                                            ' above.
                                            oInlineShape.Range.Cut()
                                            .Paste()
                                        End With
                                    Else
                                        If .Width > sngRangePageWidth Then
                                            WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形转嵌入式图形", iCount.ToString, "超宽？", "√，高{" & Int(.Height) & "}×宽{" & Int(.Width) & "}磅," & .Type.ToString, "", 111, WFS.Col_未处理颜色)
                                        ElseIf .Height > sngRangePageHeight Then
                                            WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形转嵌入式图形", iCount.ToString, "超高？", "√，高{" & Int(.Height) & "}×宽{" & Int(.Width) & "}磅," & .Type.ToString, "", 111, WFS.Col_未处理颜色)
                                        Else
                                            WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形转嵌入式图形", iCount.ToString, "", "√，高{" & Int(.Height) & "}×宽{" & Int(.Width) & "}磅," & .Type.ToString, "", 111, WFS.Col_默认颜色)
                                        End If
                                    End If
                                End With
                                ' Applies the configured paragraph format to wherever the
                                ' Selection stands after the branch above: the selected shape, or
                                ' the point after the pasted one.
                                WFS.oWORD.Selection.Range.ParagraphFormat = WFS.嵌入式图形.Word_Paragraphs
                                iCount += 1
                            End If
                        Else
                            ' Pictures and other types not excluded above are converted without a
                            ' ProgID check. The rest of this branch follows the OLE branch, except
                            ' that it does not reread the section page limits after moving.
                            oInlineShape = oShape.ConvertToInlineShape()
                            With oInlineShape
                                .Select()
                                ' Same length-and-height test as in the OLE branch, with the same
                                ' 42-point threshold.
                                If WFS.oWORD.Selection.Paragraphs.Item(1).Range.Characters.Count > WFS.嵌入式图形.Len_判断长度 And .Height > 42 Then
                                    ''超长段落
                                    With WFS.oWORD.Selection
                                        .Move(Unit:=Word.WdUnits.wdParagraph)
                                        If .Information(Word.WdInformation.wdWithInTable) Then
                                            .MoveLeft(Unit:=Word.WdUnits.wdCharacter, Count:=1)
                                        End If
                                        .InsertParagraphAfter()   '暂定移动到一下段落中
                                        .Collapse(Word.WdCollapseDirection.wdCollapseStart)
                                        If oInlineShape.Width > sngRangePageWidth Then
                                            WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形", iCount.ToString, "超宽？移动到一下段落中", "√，高{" & Int(oInlineShape.Height) & "}×宽{" & Int(oInlineShape.Width) & "}磅," & oInlineShape.Type.ToString, "", 111, WFS.Col_警告颜色)
                                        ElseIf oInlineShape.Height > sngRangePageHeight Then
                                            WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形", iCount.ToString, "超高？移动到一下段落中", "√，高{" & Int(oInlineShape.Height) & "}×宽{" & Int(oInlineShape.Width) & "}磅," & oInlineShape.Type.ToString, "", 111, WFS.Col_警告颜色)
                                        Else
                                            WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形", iCount.ToString, "移动到一下段落中", "√，高{" & Int(oInlineShape.Height) & "}×宽{" & Int(oInlineShape.Width) & "}磅," & oInlineShape.Type.ToString, "", 111, WFS.Col_警告颜色)
                                        End If
                                        ' Moves the shape into the freshly inserted paragraph at
                                        ' the collapsed insertion point.
                                        oInlineShape.Range.Cut()
                                        .Paste()
                                    End With
                                Else
                                    If oInlineShape.Width > sngRangePageWidth Then
                                        WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形", iCount.ToString, "超宽？", "√，高{" & Int(oInlineShape.Height) & "}×宽{" & Int(oInlineShape.Width) & "}磅," & oInlineShape.Type.ToString, "", 111, WFS.Col_未处理颜色)
                                    ElseIf oInlineShape.Height > sngRangePageHeight Then
                                        WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形", iCount.ToString, "超高？", "√，高{" & Int(oInlineShape.Height) & "}×宽{" & Int(oInlineShape.Width) & "}磅," & oInlineShape.Type.ToString, "", 111, WFS.Col_未处理颜色)
                                    Else
                                        WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形", iCount.ToString, "", "√，高{" & Int(oInlineShape.Height) & "}×宽{" & Int(oInlineShape.Width) & "}磅," & oInlineShape.Type.ToString, "", 111, WFS.Col_默认颜色)
                                    End If
                                End If
                            End With
                            WFS.oWORD.Selection.Range.ParagraphFormat = WFS.嵌入式图形.Word_Paragraphs
                            iCount += 1
                        End If
                    End If
                Catch ex As Exception
                    ' A failure on one shape logs its name and the message, and the loop
                    ' continues. iNum still advances so progress keeps moving, but iCount does
                    ' not.
                    WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形", iCount.ToString, oShape.Name, "转化失败：" & ex.Message, "", 7, WFS.Col_警告颜色)
                End Try

                iNum += 1
            End While
        Catch ex As Exception
            ' Any failure outside the per-shape Try ends the whole conversion. It logs a row and
            ' shows a system-modal message box.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误，请重启Word", "", "发生在浮动式图形转换为嵌入式图形过程中", ex.Message & "", "", 1, WFS.Col_警告颜色)
            MsgBox(ex.Message & vbLf & _
                   "1.图形转化错误,建议跳过该步骤,请重新打开要处理的Word文档并锁定文档" & vbLf & _
                   "2.可能需要重新启动Word和软件！" & vbLf & _
                   "3.如果Word被意外关闭或挂机,强烈建议将文档分成几部分单独处理,再用批量处理工具合并", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.SystemModal)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' 嵌入式图形转浮动式图形
    ''' </summary>
    Private Sub Tools_图形工具_嵌入式图形转浮动式图形()
        Try

            Dim iAllSum As Integer
            Dim iNum As Integer
            Dim iCount As Integer
            Dim oShape As Word.Shape
            Dim oInlineShape As Word.InlineShape
            Dim sngRangePageHeight!
            Dim sngRangePageWidth!
            Dim lngSectionStart&
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            '前期收集数据，段高和段宽,收集完后屏幕变感觉更卡
            Try
                ' Same page-limit caching as in the floating-to-inline routine: section 1 first,
                ' then refreshed whenever the selection enters another section.
                lngSectionStart = WFS.W0.Sections(1).Range.Start
                With WFS.W0.Sections(1).PageSetup
                    '最大段宽<页面高度-页边距，才能安全插入
                    sngRangePageHeight = .PageHeight - (.TopMargin + .BottomMargin)
                    sngRangePageWidth = .PageWidth - (.LeftMargin + .RightMargin)
                End With
            Catch
            End Try
            ' The inline shapes are copied to a list first, because ConvertToShape takes each one
            ' out of the InlineShapes collection while the loop runs.
            Dim oEn = WFS.W0.InlineShapes.Cast(Of Word.InlineShape)().ToList().GetEnumerator
            iAllSum = WFS.W0.InlineShapes.Count
            iNum = 1
            iCount = 1
            If iAllSum < 1 Then Exit Sub
            While oEn.MoveNext And WFS.Chk_Run
                oInlineShape = oEn.Current
                If WFS.mController.Running Then
                    WFS.mController.SetPercent(CInt((iNum / iAllSum) * 100))
                    WFS.mController.Display("嵌入式图形转浮动式图形,共{" & iAllSum.ToString & "}")
                Else
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
                Try
                    ' The shape is selected before conversion so the Selection shows which section
                    ' it lies in for the page-limit check below.
                    oInlineShape.Select()
                    oShape = oInlineShape.ConvertToShape
                    Try
                        If lngSectionStart <> WFS.oWORD.Selection.Range.Sections(1).Range.Start Then
                            lngSectionStart = WFS.oWORD.Selection.Range.Sections(1).Range.Start
                            With WFS.oWORD.Selection.Range.Sections(1).PageSetup
                                '最大段宽<页面高度-页边距，才能安全插入
                                sngRangePageHeight = .PageHeight - (.TopMargin + .BottomMargin)
                                sngRangePageWidth = .PageWidth - (.LeftMargin + .RightMargin)
                            End With
                        End If
                    Catch
                    End Try
                    ' Floating shapes are only measured and logged here, never resized. The row
                    ' number is iNum, so it counts every inline shape visited, including failed
                    ' ones.
                    If oShape.Width > sngRangePageWidth Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形", iNum.ToString, oShape.Name, "√，超宽？高{" & Int(oShape.Height) & "}×宽{" & Int(oShape.Width) & "}磅," & oShape.Type.ToString, "", 1, WFS.Col_警告颜色)
                    ElseIf oShape.Height > sngRangePageHeight Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形", iNum.ToString, oShape.Name, "√，超高？高{" & Int(oShape.Height) & "}×宽{" & Int(oShape.Width) & "}磅," & oShape.Type.ToString, "", 1, WFS.Col_警告颜色)
                    Else
                        WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形", iNum.ToString, oShape.Name, "√，高{" & Int(oShape.Height) & "}×宽{" & Int(oShape.Width) & "}磅," & oShape.Type.ToString, "", 1, WFS.Col_默认颜色)
                    End If
                    ' iCount is incremented but never shown in this routine's rows.
                    iCount += 1
                Catch
                End Try

                iNum += 1
            End While
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误，请重启Word", "", "发生在嵌入式图形转换为浮动式图形过程中", ex.Message & "", "", 1, WFS.Col_警告颜色)
            MsgBox(ex.Message & vbLf & _
                   "1.图形转化错误,建议跳过该步骤,请重新打开要处理的Word文档并锁定文档" & vbLf & _
                   "2.可能需要重新启动Word和软件！" & vbLf & _
                   "3.如果Word被意外关闭或挂机,强烈建议将文档分成几部分单独处理,再用批量处理工具合并", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.SystemModal)
            Exit Sub
        End Try

    End Sub

    Private Sub Tools_序号工具_数字编号互换()
        Try
            Dim DD&
            Dim myr As Word.Range
            ' DD holds the Selection start from the previous pass. Starting at -1 lets the first
            ' paragraph, even at position 0, pass the check below.
            DD = -1
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            ' The walk starts at Rng_开始点 and runs paragraph by paragraph while the Selection stays
            ' inside Rng_选择范围.
            WFS.C_选择区域.Rng_开始点.Select()
            With WFS.oWORD.Selection
                While .InRange(WFS.C_选择区域.Rng_选择范围)
                    If WFS.mController.Running Then
                        ' Progress is measured by page. Example: the active end on page 3 of a
                        ' 12-page document gives 3 / 12 × 100 = 25.
                        WFS.mController.SetPercent(CInt(CInt(.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100))
                        WFS.mController.Display("数字编号互换...")
                    Else
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    myr = .Paragraphs.Item(1).Range
                    ' If MoveDown did not move the Selection forward, for example at the end of
                    ' the document, the loop stops instead of reprocessing the same paragraph
                    ' forever.
                    If .Start > DD Then
                        DD = .Start
                    Else
                        Exit While
                    End If
                    If Not .Information(Word.WdInformation.wdWithInTable) Then
                        Dim 段首数字 As String
                        Dim asc起始位置 As Integer
                        ' Asc throws on an empty string. In that case the second character is used
                        ' instead.
                        Try
                            段首数字 = .Characters.First.Text
                            asc起始位置 = Asc(段首数字)
                        Catch
                            段首数字 = .Characters(2).Text
                            asc起始位置 = Asc(段首数字)
                        End Try
                        Dim asc段首数字 As Integer = Asc(段首数字)
                        ' ASCII 48–57 are the digits 0–9. A leading digit is offered to both the
                        ' plain and the single-bracket handlers, and only the one matching E_原数字编号
                        ' runs.
                        If asc段首数字 >= 48 And asc段首数字 <= 57 Then
                            '处理数字为标号情形，开始处理
                            If E_原数字编号 = WdFlySet.E_数字编号互换.主123 Then 主123(myr)
                            If E_原数字编号 = WdFlySet.E_数字编号互换.单括号123 Then 单括号123(myr)
                        ElseIf asc段首数字 = 40 Or asc段首数字 = -23640 Then
                            If E_原数字编号 = WdFlySet.E_数字编号互换.双括号123 Then 双括号123(myr)
                        ElseIf asc段首数字 = 91 Or asc段首数字 = -24130 Then
                            If E_原数字编号 = WdFlySet.E_数字编号互换.方括号123 Then 方括号123(myr)
                        ElseIf asc段首数字 >= -23847 And asc段首数字 <= -23838 Then
                            If E_原数字编号 = WdFlySet.E_数字编号互换.圈字123 Then 圈字123(myr)
                        ElseIf asc段首数字 >= -23867 And asc段首数字 <= -23848 Then
                            If E_原数字编号 = WdFlySet.E_数字编号互换.集成方括号123 Then 集成方括号123(myr)
                        ElseIf asc段首数字 >= 2 And asc段首数字 <= 11 _
                            Or asc段首数字 >= 14 And asc段首数字 <= 32 _
                            Or asc段首数字 = 63 Or asc段首数字 = 255 Or asc段首数字 = -24156 Or asc段首数字 = -24159 Then
                            WFS.mController.排版ListView(WFS.Cout_PB, "段前空格", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, myr.Text, "未处理，Asc={" & asc起始位置 & "},请用预处理工具清除", "", 111, WFS.Col_未处理颜色)
                        ElseIf asc段首数字 = 1 Then
                            WFS.mController.排版ListView(WFS.Cout_PB, "段前特殊字符", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, myr.Text, "未处理，段前为域或者嵌入对象", "", 111, WFS.Col_未处理颜色)
                        ElseIf asc段首数字 = 12 Then
                            WFS.mController.排版ListView(WFS.Cout_PB, "段前特殊字符", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, myr.Text, "未处理，段前分节或分页", "", 111, WFS.Col_未处理颜色)
                        End If
                    Else
                        '段前有表格，跳过整个表格
                        Try
                            ' Selecting the last character of the table makes the MoveDown below
                            ' continue past the table instead of visiting each of its cells. If
                            ' this fails, the loop just moves one paragraph down.
                            .Tables.Item(1).Range.Characters.Last.Select()
                        Catch
                        End Try
                    End If
                    ' MoveDown by paragraph moves to the start of the next paragraph. That start
                    ' becomes the next value compared against DD.
                    .MoveDown(Word.WdUnits.wdParagraph, 1, Word.WdMovementType.wdMove)
                End While
            End With
            ' Drops the reference to the last paragraph range once the walk ends.
            myr = Nothing
        Catch ex As Exception
            ' Any failure ends the walk with a system-modal message box and writes no log row.
            MsgBox(ex.Message & vbLf & "，数字编号调整失败！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.SystemModal)
        End Try
    End Sub

End Class
