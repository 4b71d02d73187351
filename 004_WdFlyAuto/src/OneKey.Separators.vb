' Formats formula paragraphs, custom leading characters and separator marks in a Word document
' through the Word interop API, logging each case to the ListView through WFS.mController.
' 公式形式判断子函数 either highlights a formula or sorts it by table membership and bracket position.
' Auto_BAK自定义字符 walks the document or selection line by line, reporting page-based progress and
' stopping once the controller is no longer Running. Auto_预处理_清除分隔符 runs a find-or-clear pass for
' each separator kind enabled in the enterprise settings.
Imports Microsoft.Office.Interop

Partial Public Class OneKey
    ''' <summary>
    ''' Passed unchanged as the clear flag to every 查找或清除特殊字符 call in Auto_预处理_清除分隔符, and False by
    ''' default.
    ''' </summary>
    Private VS_分隔符_清除分隔符 As Boolean


    ''' <summary>
    ''' 按行处理
    ''' </summary>
    Private Sub 公式形式判断子函数(ByVal lsRange As Word.Range, Optional ByVal 突出显示 As Boolean = False)
        ' A failing interop call is skipped and execution continues, so the later ListView rows
        ' and spacing checks still run.
        On Error Resume Next   '增加出错跳转 
        '对每行公式进行处理
        Dim Myarr() As String
        Dim lsRange1 As Word.Range '当前选择区域
        Dim lsSlection As Word.Selection  '当前选择区域
        lsRange1 = lsRange
        If 突出显示 = True Then
            lsSlection = WFS.oWORD.Selection
            ' The highlight goes on the Selection, not on lsRange, so the caller must have the
            ' formula selected. For a field, the selection is first extended one character to the
            ' right.
            If lsRange.OMaths.Count > 0 Then '突出显示公式
                lsSlection.Range.HighlightColorIndex = 3
            ElseIf lsRange.Fields.Count > 0 Then
                lsSlection.MoveRight(Word.WdUnits.wdCharacter, 1, Word.WdMovementType.wdExtend)
                lsSlection.Range.HighlightColorIndex = 3
            End If
            lsSlection = Nothing
            WFS.mController.排版ListView(WFS.Cout_PB, "公式", lsRange1.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), _
                 lsRange1.Text, "√，突出显示公式", "", 23, WFS.中文_公式.Color_颜色)
            '判断段落间距是否为固定值，如果是则改用公式格式的行距
            If lsRange1.ParagraphFormat.LineSpacingRule = 4 Then
                ' 4 is wdLineSpaceExactly, the same test as in the other branch. Exact spacing is
                ' replaced with the formula style's rule, and a warning row is logged.
                lsRange1.ParagraphFormat.LineSpacingRule = WFS.中文_公式.Word_Paragraphs.LineSpacingRule
                WFS.mController.排版ListView(WFS.Cout_PB, "警告！", lsRange1.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), _
                 lsRange1.Text, "警告:包含Word公式,已自动调整段落间距", "", 1, WFS.Col_警告颜色)
            End If
        Else
            ' Formulas inside tables are only logged, never restyled.
            If CBool(lsRange1.Information(Word.WdInformation.wdWithInTable)) Then  ' 检查所选区域或项目是否在表格内。中。
                WFS.mController.排版ListView(WFS.Cout_PB, "公式", lsRange1.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), _
                                                     lsRange1.Text, "√，公式在表格内", "", 23, WFS.Col_未处理颜色)
            ElseIf InStr(Right(lsRange1.Text, 2), ")") > 0 Or _
                InStr(Right(lsRange1.Text, 2), "）") > 0 Then
                ' Only a bracket in the last two characters counts as numbered. For example,
                ' "E=mc2(1)" followed by its paragraph mark gives Right(…, 2) = ")" plus the mark.
                ' Both bracket widths are then passed as number markers.
                Auto_段落样式_设置(lsRange, 0, WFS.中文_公式)
                ReDim Myarr(1)
                Myarr(0) = "（"
                Myarr(1) = "("
                指定段落表格标题处理(WFS.中文_公式.Boolean_是否处理, lsRange, Myarr, WFS.中文_公式, WFS.C_表格与图形处理.公式_对齐方式, New String() {"", ""}, True)
            ElseIf InStr(lsRange.Text, ")") > 0 Or InStr(lsRange.Text, "）") > 0 Then  '可能公式
                ' A bracket elsewhere in the text is only reported as a possible number.
                WFS.mController.排版ListView(WFS.Cout_PB, "公式", lsRange1.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), _
                                lsRange1.Text, " √，公式可能在文档中", "", 23, WFS.Col_未处理颜色)

            Else
                WFS.mController.排版ListView(WFS.Cout_PB, "公式", lsRange1.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), _
                    lsRange1.Text, "√，公式未编号", "", 23, WFS.Col_未处理颜色)
            End If
            If lsRange1.ParagraphFormat.LineSpacingRule = Word.WdLineSpacing.wdLineSpaceExactly Then
                lsRange1.ParagraphFormat.LineSpacingRule = WFS.中文_公式.Word_Paragraphs.LineSpacingRule
                WFS.mController.排版ListView(WFS.Cout_PB, "警告！", lsRange1.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), _
                 lsRange1.Text, "警告:包含Word公式,已自动调整段落间距", "", 1, WFS.Col_警告颜色)
            End If
        End If
        lsRange1 = Nothing

    End Sub

    '--------------------清除符号----------------

    Private Sub Auto_BAK自定义字符()
        Dim Int_对象ASC码 As Integer
        Dim Str_对象 As String

        Dim lngStart As Integer
        Dim lngend As Integer
        Dim x As Integer
        Try
            If WFS.Chk_限于选定区域 = False Then
                ' With no selection limit, W0 is selected to take its bounds, then the cursor
                ' returns to the story start.
                WFS.W0.Select()
                lngStart = WFS.oWORD.Selection.Start
                x = lngStart
                lngend = WFS.oWORD.Selection.End
                WFS.oWORD.Selection.HomeKey(Word.WdUnits.wdStory)
            Else
                lngStart = WFS.oWORD.Selection.Start
                x = lngStart
                lngend = WFS.oWORD.Selection.End
                WFS.oWORD.Selection.MoveLeft(Word.WdUnits.wdCharacter, 1)
            End If
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            With WFS.oWORD.Selection
                .Collapse(Word.WdCollapseDirection.wdCollapseStart)
                ' x holds the cursor end after each step, and lngStart holds the previous end.
                While x < lngend

                    If WFS.mController.Running Then
                        ' Progress is the current page over the total pages. For example, page 3
                        ' of 12 gives 25.
                        WFS.mController.SetPercent(CType(CType(.Information(Word.WdInformation.wdActiveEndPageNumber), Integer) / _
                                            CType(.Information(Word.WdInformation.wdNumberOfPagesInDocument), Integer) * 100, Integer))
                        WFS.mController.Display("自定义字符排版...")

                    Else
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If

                    ' myRange is the paragraph containing the collapsed cursor.
                    myRange = .Paragraphs(1).Range
                    If Not CBool(.Information(Word.WdInformation.wdWithInTable)) Then  ' 检查所选区域或项目是否在表格内。中。
                        Try
                            Int_对象ASC码 = Asc(myRange.Characters(1).Text)
                            Str_对象 = myRange.Characters(1).Text
                            ' Character code 12 is Word's page or section break. The check then
                            ' uses the second character and records a warning in Pri_备注.
                            If Int_对象ASC码 = 12 Then
                                If myRange.Characters.Count > 1 Then
                                    Int_对象ASC码 = Asc(myRange.Characters(2).Text)
                                    Str_对象 = myRange.Characters(2).Text
                                    Pri_备注 = "警告:段首可能为分页符号"
                                End If

                            End If
                            If InStr(WFS.Str_全部自定义特征字符串首字, Str_对象) > 0 Then
                                ' Paragraphs whose first character appears in the custom feature
                                ' string are processed with their full character count.
                                PRO_自定义字符集中处理1到42(myRange, Str_对象, myRange.Characters.Count)
                            End If
                        Catch
                        End Try
                    Else
                        ' Selecting the whole table makes the next MoveDown leave it, so table
                        ' rows are skipped.
                        .Tables(1).Select()
                    End If
                    Try
                        .MoveDown(Word.WdUnits.wdLine, 1, Word.WdMovementType.wdMove)
                        x = .End
                        ' If MoveDown did not advance the end, the last line has been reached and
                        ' the loop stops. Any error in moving also ends the loop.
                        If lngStart = x Then
                            x = lngend
                            Exit While
                        End If

                        lngStart = .End
                    Catch
                        Exit While
                    End Try


                End While
            End With

        Catch ex As Exception
            ' Errors from setup or progress code surface as a system-modal message.
            MsgBox(ex.Message + vbLf + "，自定义字符处理错误！", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical)
        End Try
    End Sub

#Region "预处理"
    Private Sub Auto_预处理_清除分隔符()

        With WFS
            ' ^b, ^m, ^l and ^n are Word find codes for section, manual page, manual line and
            ' column breaks. Only line breaks get "^p" as the replacement, so they become
            ' paragraph marks rather than being removed.
            If .C_企业化设置.分隔符处理_分节符 Then
                查找或清除特殊字符("^b", "分节符^b", WFS.Col_警告颜色, VS_分隔符_清除分隔符, "")
            End If
            If .C_企业化设置.分隔符处理_分页符 Then
                查找或清除特殊字符("^m", "分页符^m", WFS.Col_未处理颜色, VS_分隔符_清除分隔符, "")
            End If
            If .C_企业化设置.分隔符处理_换行符 Then
                查找或清除特殊字符("^l", "换行符^l", WFS.Col_表格颜色, VS_分隔符_清除分隔符, "^p")
            End If
            If .C_企业化设置.分隔符处理_分栏符 Then
                查找或清除特殊字符("^n", "分栏符^n", WFS.Col_重要颜色, VS_分隔符_清除分隔符, "")
            End If

        End With

    End Sub

#End Region
End Class
