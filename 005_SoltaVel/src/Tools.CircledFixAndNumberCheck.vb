' Repairs enclosed-character fields in a Word document and walks paragraphs for numbering checks,
' driving Word through the application Selection held in WFS.oWORD. 子程序_圈字修复 reads one field's
' code text and logs it through WFS.mController.排版ListView. It then either replaces a circled
' number with a single character or re-applies a Word enclosure, as set by the VS_圈字修复_ option
' fields. Tools_纠错工具_检查所有编号 moves paragraph by paragraph from WFS.C_选择区域.Rng_开始点 while inside
' Rng_选择范围, reports progress, and passes each non-table paragraph to 子函数_编号检查公用循环代码, which returns
' the range to continue from.
Imports Word = Microsoft.Office.Interop.Word
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class Tools
    '========================================================================================================================
    '子程序_圈字修复
    '========================================================================================================================
    Dim VS_圈字修复_文字格式 As Boolean
    ''' <summary>
    ''' Picks the small enclosure style instead of the large one for circle, square, triangle and
    ''' diamond enclosures. For circles it is read only when VS_圈字修复_文字格式 is False, because that
    ''' flag makes the fallback change the font instead.
    ''' </summary>
    Dim VS_圈字修复_缩小文字 As Boolean
    ''' <summary>
    ''' Read only when 数字十以下替换为纯文本字符 is False: numbers 1 to 20 are deleted and re-inserted with
    ''' InsertSymbol in the font named by VS_圈字修复_特殊字符.
    ''' </summary>
    Dim VS_圈字修复_数字二十以下替换为特殊字符 As Boolean
    ''' <summary>
    ''' Takes priority over the twenty-or-under option. Values 1 to 10 become a literal character
    ''' typed over the Selection, and every other value falls through to the enclosure fallback.
    ''' </summary>
    Dim VS_圈字修复_数字十以下替换为纯文本字符 As Boolean
    ''' <summary>
    ''' Font name passed to InsertSymbol in the special-character replacement.
    ''' </summary>
    Dim VS_圈字修复_特殊字符 As String
    ''' <summary>
    ''' Only its Name is read, as the font set in the circle fallback when 文字格式 is on.
    ''' </summary>
    Dim VS_圈字修复_使用格式 As System.Drawing.Font
    ''' <summary>
    ''' Works through the application Selection rather than field0's own range. The circled-number
    ''' replacements write to the Selection without selecting field0 first, so the Selection must
    ''' already cover the field when this is called.
    ''' </summary>
    Private Sub 子程序_圈字修复(ByVal field0 As Microsoft.Office.Interop.Word.Field)
        Dim ajsq As String, kszb As Integer, pdzf0_Is As Boolean                                 '定义局部变量，用于判断圈字后是否有替换格式
        Dim 数字_Is As Integer, 数字_Is1 As Integer
        With ((CType(WFS.oWORD, Word.Application)).Selection)
            ajsq = field0.Code.Text
            ' Only symbol and formula fields are examined for an enclosure switch. A code
            ' containing \o\ is then sorted by which shape character it holds: ○, □, △ or ◇,
            ' tested in that order.
            If field0.Type = Word.WdFieldType.wdFieldSymbol OrElse field0.Type = Word.WdFieldType.wdFieldFormula Then
                '如果是a圈数字或aa圈数字或 ■ ▲  ◆  符
                If InStr(ajsq, "\o\") > 0 Then
                    ' For code text such as EQ \o\ac(○,12), kszb points at ○, so Mid(ajsq, kszb +
                    ' 2, 2) reads 12. For ○,3) the two characters are 3), which is not numeric, so
                    ' the one-character test reads 3.
                    kszb = InStr(ajsq, "○,")
                    If kszb > 0 Then
                        pdzf0_is = False
                        ' The field is logged with the default colour before any change is made to
                        ' it.
                        WFS.mController.排版ListView(WFS.Cout_PB, "圈字修复○", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "{" & ajsq & "}", Mid(.Paragraphs(1).Range.Text, 2), "", 111, WFS.Col_默认颜色)
                        ' Plain-text mode covers only 1 to 10. A value of 11 to 20 leaves pdzf0_Is
                        ' False, so the field is handled by the fallback below.
                        If VS_圈字修复_数字十以下替换为纯文本字符 Then
                            If IsNumeric(Mid(ajsq, kszb + 2, 2)) Then           '判断两个字符是否数字
                                数字_is = CType(Mid(ajsq, kszb + 2, 2), Integer)
                                If 数字_is = 10 Then .Text = "⑩" : pdzf0_is = True
                            ElseIf IsNumeric(Mid(ajsq, kszb + 2, 1)) Then   '判断１个字符是否数字
                                数字_is1 = CType(Mid(ajsq, kszb + 2, 1), Integer)
                                Select Case 数字_is1
                                    Case 1 : .Text = "①" : pdzf0_is = True
                                    Case 2 : .Text = "②" : pdzf0_is = True
                                    Case 3 : .Text = "③" : pdzf0_is = True
                                    Case 4 : .Text = "④" : pdzf0_is = True
                                    Case 5 : .Text = "⑤" : pdzf0_is = True
                                    Case 6 : .Text = "⑥" : pdzf0_is = True
                                    Case 7 : .Text = "⑦" : pdzf0_is = True
                                    Case 8 : .Text = "⑧" : pdzf0_is = True
                                    Case 9 : .Text = "⑨" : pdzf0_is = True
                                End Select
                            End If
                            ' Highlights the newly typed character, then moves the Selection one
                            ' character right without extending, so it sits after the replacement.
                            If pdzf0_Is = True Then .Range.HighlightColorIndex = Word.WdColorIndex.wdTurquoise : .MoveRight(Word.WdUnits.wdCharacter, 1, Word.WdMovementType.wdMove)
                        ElseIf VS_圈字修复_数字二十以下替换为特殊字符 Then
                            If IsNumeric(Mid(ajsq, kszb + 2, 2)) Then           '判断两个字符是否数字
                                '插入符号 Unicode 10102 等同于sh＋F5 查询"▌"第2个字符
                                数字_is = CType(Mid(ajsq, kszb + 2, 2), Integer)
                                Select Case 数字_is
                                    ' Each case deletes the selection and inserts symbol number
                                    ' value + 9311 with the Unicode flag True. For example, 15
                                    ' gives 9326.
                                    Case 10 : .Delete() : .Range.InsertSymbol(9321, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 11 : .Delete() : .Range.InsertSymbol(9322, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 12 : .Delete() : .Range.InsertSymbol(9323, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 13 : .Delete() : .Range.InsertSymbol(9324, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 14 : .Delete() : .Range.InsertSymbol(9325, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 15 : .Delete() : .Range.InsertSymbol(9326, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 16 : .Delete() : .Range.InsertSymbol(9327, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 17 : .Delete() : .Range.InsertSymbol(9328, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 18 : .Delete() : .Range.InsertSymbol(9329, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 19 : .Delete() : .Range.InsertSymbol(9330, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 20 : .Delete() : .Range.InsertSymbol(9331, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                End Select
                                ' Extends the Selection one character to the right and highlights
                                ' what it then covers.
                                If pdzf0_Is = True Then .MoveRight(Word.WdUnits.wdCharacter, 1, Word.WdMovementType.wdExtend) : .Range.HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                            ElseIf IsNumeric(Mid(ajsq, kszb + 2, 1)) Then       '判断１个字符是否数字
                                ' Single digits map the same way: 1 gives 9312 and 9 gives 9320. A
                                ' 0 matches no case and leaves the flag False.
                                Select Case CType(Mid(ajsq, kszb + 2, 1), Integer)
                                    Case 1 : .Delete() : .Range.InsertSymbol(9312, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 2 : .Delete() : .Range.InsertSymbol(9313, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 3 : .Delete() : .Range.InsertSymbol(9314, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 4 : .Delete() : .Range.InsertSymbol(9315, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 5 : .Delete() : .Range.InsertSymbol(9316, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 6 : .Delete() : .Range.InsertSymbol(9317, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 7 : .Delete() : .Range.InsertSymbol(9318, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 8 : .Delete() : .Range.InsertSymbol(9319, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                    Case 9 : .Delete() : .Range.InsertSymbol(9320, VS_圈字修复_特殊字符.ToString, True) : pdzf0_is = True
                                End Select
                                If pdzf0_Is = True Then .MoveRight(Word.WdUnits.wdCharacter, 1, Word.WdMovementType.wdExtend) : .Range.HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                            End If
                        End If
                        '没有插入符号
                        If pdzf0_Is = False Then                        '用标志来判断是否插入符号，用false表示没有插入符号
                            ' Reached when no replacement was written, including when both number
                            ' options are off. The field itself is selected so the highlight and
                            ' the formatting apply to the whole field.
                            field0.Select()                 '选中并标亮
                            .Range.HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                            If VS_圈字修复_文字格式 Then                                       '设置格式或画圈
                                .font.Name = VS_圈字修复_使用格式.Name                             '设置为默认字体
                            ElseIf VS_圈字修复_缩小文字 Then
                                .Range.ModifyEnclosure(Word.WdEncloseStyle.wdEncloseStyleSmall, Word.WdEnclosureType.wdEnclosureCircle, "")
                            Else
                                .Range.ModifyEnclosure(Word.WdEncloseStyle.wdEncloseStyleLarge, Word.WdEnclosureType.wdEnclosureCircle, "")
                            End If
                        End If
                    ElseIf InStr(ajsq, "□") > 0 Then                         'instr比wdbackward更高效
                        ' Square enclosures are always re-applied as enclosures whatever the
                        ' number options are; only 缩小文字 changes their style.
                        field0.Select()                                     '选中并标亮
                        .Range.HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                        WFS.mController.排版ListView(WFS.Cout_PB, "圈字修复□", CType(WFS.oWORD.Selection, Word.Selection).Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "{" & ajsq & "}", Mid(.Paragraphs(1).Range.Text, 2), "", 111, WFS.Col_未处理颜色)
                        If VS_圈字修复_缩小文字 Then
                            .Range.ModifyEnclosure(Word.WdEncloseStyle.wdEncloseStyleSmall, Word.WdEnclosureType.wdEnclosureSquare, "")
                        Else
                            .Range.ModifyEnclosure(Word.WdEncloseStyle.wdEncloseStyleLarge, Word.WdEnclosureType.wdEnclosureSquare, "")
                        End If
                        ' Highlights the Selection again once ModifyEnclosure has changed it.
                        .Range.HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                    ElseIf InStr(ajsq, "△") > 0 Then
                        field0.Select()                                     '选中并标亮
                        .Range.HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                        ' Triangles are logged with Col_表格颜色, while squares and diamonds use
                        ' Col_未处理颜色.
                        WFS.mController.排版ListView(WFS.Cout_PB, "圈字修复△", CType(WFS.oWORD.Selection, Word.Selection).Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "{" & ajsq & "}", Mid(.Paragraphs(1).Range.Text, 2), "", 111, WFS.Col_表格颜色)
                        If VS_圈字修复_缩小文字 Then
                            .Range.ModifyEnclosure(Word.WdEncloseStyle.wdEncloseStyleSmall, Word.WdEnclosureType.wdEnclosureTriangle, "")
                        Else
                            .Range.ModifyEnclosure(Word.WdEncloseStyle.wdEncloseStyleLarge, Word.WdEnclosureType.wdEnclosureTriangle, "")
                        End If
                    ElseIf InStr(ajsq, "◇") > 0 Then
                        field0.Select()                                     '选中并标亮
                        .Range.HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                        WFS.mController.排版ListView(WFS.Cout_PB, "圈字修复◇", CType(WFS.oWORD.Selection, Word.Selection).Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "{" & ajsq & "}", Mid(.Paragraphs(1).Range.Text, 2), "", 111, WFS.Col_未处理颜色)
                        If VS_圈字修复_缩小文字 Then
                            .Range.ModifyEnclosure(Word.WdEncloseStyle.wdEncloseStyleSmall, Word.WdEnclosureType.wdEnclosureDiamond, "")
                        Else
                            .Range.ModifyEnclosure(Word.WdEncloseStyle.wdEncloseStyleLarge, Word.WdEnclosureType.wdEnclosureDiamond, "")
                        End If
                    End If
                End If
            ElseIf InStr(ajsq, "HYPERLINK") > 0 Or InStr(ajsq, "PAGEREF") > 0 Or (InStr(ajsq, "TOC") > 0 And InStr(ajsq, "AUTOCAD") = 0) Then
                '检查ajsq.text是否含有TOC＆目录然后退出
                WFS.mController.排版ListView(WFS.Cout_PB, "目录", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, .Range.Paragraphs(1).Range.Text, "未处理，该区域可能为目录", "", 6, WFS.Col_未处理颜色)
                ' Hyperlink, page-reference and TOC codes, except those also containing AUTOCAD,
                ' are treated as a possible table of contents. The Selection moves down by
                ' paragraph until it reaches a paragraph without fields, and it stops early when
                ' MoveDown returns 0 because it cannot move further.
                While .Paragraphs(1).Range.Fields.Count > 0
                    If .MoveDown(Word.WdUnits.wdParagraph, 1, Word.WdMovementType.wdMove) = 0 Then Exit While
                End While
            Else            '如果是其他域代码 跳过
                ' Any other field keeps its content, and the Selection ends up covering the field
                ' plus one character to its right.
                field0.Select()      '代码域
                .MoveRight(Word.WdUnits.wdCharacter, 1, Word.WdMovementType.wdExtend)
            End If
        End With
    End Sub
    '========================================================================================================================
    Private Sub Tools_纠错工具_检查所有编号()
        ' Progress is measured by page: the active end page divided by the page count, times 100,
        ' using floating division before CInt, so page 3 of 12 gives 25.
        WFS.初始化_纠错检查()
        Dim SpaceMax As Integer = WFS.C_章与节.分隔符间隔长度_4j
        Dim CNL_Max As Integer = WFS.C_章与节.中文编号长度
        Dim CR As Microsoft.Office.Interop.Word.Range
        WFS.mController.设置总完成量("请最小化Word以提高速度") : WFS.C_选择区域.Rng_开始点.Select() : CR = CType(WFS.oWORD.Selection, Word.Selection).Paragraphs(1).Range
        ' CR is reassigned both by the checker and by the step to the next paragraph, and the walk
        ' ends once CR leaves the chosen range.
        While CR.InRange(WFS.C_选择区域.Rng_选择范围)
            With CR
                If WFS.mController.Running Then
                    WFS.mController.SetPercent(CInt(CInt(.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100))
                    WFS.mController.Display("正在检查文档中编号...")
                Else
                    ' A controller that is no longer running ends the run through Completed(True),
                    ' and the loop stops without checking this paragraph.
                    WFS.mController.Completed(True)
                    Exit While
                End If
                ' A paragraph of a single character, its paragraph mark alone, is skipped.
                If .Characters.Count > 1 Then
                    If Not CBool(.Information(Word.WdInformation.wdWithInTable)) Then   '排除表格内文字
                        ' The shared checker may return a range past the paragraph it was given,
                        ' and the walk continues from the range it returns.
                        CR = 子函数_编号检查公用循环代码(True, CR, SpaceMax, CNL_Max)
                    Else
                        ' Inside a table, CR jumps to the table's last character, so the next step
                        ' resumes after the whole table.
                        CR = CR.Tables(1).Range.Characters.Last
                    End If
                End If
            End With
            Try
                ' At the end of the document Range.Next returns Nothing, so reading its Paragraphs
                ' throws and the Catch ends the walk. Select keeps the Selection in step with CR.
                CR = CR.Next.Paragraphs(1).Range
                CR.Select()
            Catch
                ' Comparing CR.End with the end of the last paragraph separates a normal end of
                ' the document from any other exception. Any other exception is logged with the
                ' warning colour and both positions.
                If CR.End = WFS.W0.Range().Paragraphs.Last.Range.End Then
                    WFS.mController.排版ListView(WFS.Cout_PB, "编号检查结束", CR.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, CR.Text, "======文档尾部退出，位置：" & CR.End, "", 1, WFS.Col_默认颜色)
                Else
                    WFS.mController.排版ListView(WFS.Cout_PB, "编号检查结束", CR.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, CR.Text, "======意外退出，位置：" & CR.End & ";总计" & WFS.W0.Range().Paragraphs.Last.Range.End, "", 1, WFS.Col_警告颜色)
                End If
                Exit While
            End Try
        End While
    End Sub
End Class
