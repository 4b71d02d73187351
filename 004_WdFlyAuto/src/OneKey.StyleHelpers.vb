' Applies paragraph and font formatting from a custom format structure to Word ranges, and runs a
' formatting pass over the document's tables. The two Style_ dispatchers check outline-repair mode
' and several one-key flags. They then hand the range to one of three application routines, chosen
' by VS_格式_段落处理方式. Problems are not thrown to callers: each is logged through 排版ListView with the
' page number and text. Auto_表格排版主程序 counts the tables, reports progress and sends each table in
' the selection to dashed-border or normal handling.
Imports WdFlySet
Imports Microsoft.Office.Interop.Word
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class OneKey

    ''' <summary>
    ''' Shared by both Style_ dispatchers: 1 and 2 select the routines named in their case comments,
    ''' and any other value, including the default 0, selects direct setting.
    ''' </summary>
    Dim VS_格式_段落处理方式 As Integer

    Private Sub Title_单独处理(lsRange As Word.Range, 序号长度 As Integer, 使用格式 As Struct_自定义格式)
        Try
            ' A zero or negative length leaves the range untouched.
            If 序号长度 > 0 Then
                ' Builds a range from lsRange.Start that spans 序号长度 characters, so only the number
                ' prefix gets Word_序号Font; for example, start 100 and length 3 gives 100–103.
                With WFS.W0.Range(lsRange.Start, lsRange.Start + 序号长度)
                    .Font = 使用格式.Word_序号Font
                End With
            End If
        Catch ex As Exception
            ' A failure is logged with the page number and text, not rethrown, so the caller's
            ' pass goes on.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", lsRange.Information(WdInformation.wdActiveEndPageNumber).ToString, lsRange.Text, "序号单独处理错误：" & ex.Message, , 7, WFS.Col_警告颜色)
        End Try
    End Sub

    Private Sub Title_标识提示(lsRange As Word.Range, 前部提示长度 As Integer, 尾部提示长度 As Integer, 标识颜色 As WdColorIndex)
        ' Any failing property access here is skipped silently and the next statement runs, so the
        ' method never raises.
        On Error Resume Next

        With lsRange
            Dim Title_检测提示 As Word.Range
            If 前部提示长度 > 0 Then
                ' Duplicate is narrowed instead of lsRange, so the caller's range keeps its
                ' bounds.
                Title_检测提示 = .Duplicate
                ' Highlight is applied only when this span's index is 0, so existing highlighting
                ' is kept.
                Title_检测提示.SetRange(Title_检测提示.Start, Title_检测提示.Start + 前部提示长度)       '检查指定的字符的属性值。
                '判断并设置整句的底色
                If Title_检测提示.HighlightColorIndex = 0 Then
                    Title_检测提示.HighlightColorIndex = 标识颜色
                End If
            End If

            If 尾部提示长度 > 0 Then
                Title_检测提示 = .Duplicate
                ' The span runs back from the end; for example, End 250 and length 4 gives
                ' 246–250.
                Title_检测提示.SetRange(Title_检测提示.End - 尾部提示长度, Title_检测提示.End)
                If Title_检测提示.HighlightColorIndex = 0 Then
                    Title_检测提示.HighlightColorIndex = 标识颜色
                End If
            End If

        End With
    End Sub

    Private Sub Style_前期设置字体和段落格式(lsRange As Word.Range, 使用格式 As Struct_自定义格式)
        Try

            ' In outline-repair mode only the outline level is copied, and fonts and paragraph
            ' settings stay as they are.
            If WFS.Chk_大纲修复 = False Then
                With My.Settings
                    Select Case VS_格式_段落处理方式
                        Case = 1 '段落先清除格式再设置
                            Style_先清除段落格式再设置现有段落和字体(lsRange, 使用格式)
                        Case = 2 '段落先设置为正文再设置现有段落和字体
                            Style_段落先设置为正文再设置现有段落和字体(lsRange, 使用格式)
                        Case Else
                            Style_直接设置现有段落和字体(lsRange, 使用格式)
                    End Select
                End With
            Else
                lsRange.ParagraphFormat.OutlineLevel = 使用格式.Word_Paragraphs.OutlineLevel
            End If
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", lsRange.Information(WdInformation.wdActiveEndPageNumber).ToString, lsRange.Text, "样式_设置段落正文 中出现错误：" & ex.Message, , 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>
    ''' Decides whether the range is formatted at all. With one-key mode on and skipping before
    ''' numbering enabled, ranges for 数字_5Ji that look like covers or titles are logged and left
    ''' alone until WFS.Chk_典型编号已经开始 is set.
    ''' </summary>
    Private Sub Style_设置字体和段落格式(lsRange As Word.Range, 使用格式 As Struct_自定义格式)
        Try

            If WFS.Chk_大纲修复 = False Then
                If WFS.Chk_一键处理 = True Then
                    ' Without the skip-before-numbering option, every range is formatted.
                    If WFS.C_企业化设置.一键处理_编号开始前不做处理 = False Then
                        Select Case VS_格式_段落处理方式
                            Case = 1 '段落先清除格式再设置
                                Style_先清除段落格式再设置现有段落和字体(lsRange, 使用格式)
                            Case = 2 '段落先设置为正文再设置现有段落和字体
                                Style_段落先设置为正文再设置现有段落和字体(lsRange, 使用格式)
                            Case Else
                                Style_直接设置现有段落和字体(lsRange, 使用格式)
                        End Select
                    Else
                        If WFS.Chk_典型编号已经开始 = True Then
                            Select Case VS_格式_段落处理方式
                                Case = 1 '段落先清除格式再设置
                                    Style_先清除段落格式再设置现有段落和字体(lsRange, 使用格式)
                                Case = 2 '段落先设置为正文再设置现有段落和字体
                                    Style_段落先设置为正文再设置现有段落和字体(lsRange, 使用格式)
                                Case Else
                                    Style_直接设置现有段落和字体(lsRange, 使用格式)
                            End Select
                        Else
                            ' Only the 数字_5Ji format gets the cover/title test; any other format
                            ' is formatted even before numbering starts.
                            If 使用格式.Name = "数字_5Ji" Then
                                With lsRange.ParagraphFormat
                                    ' Needs more than 2 characters plus centring, right alignment,
                                    ' outline level 1–2 or underline. A centred 10-character line
                                    ' is logged with code 4 and left unformatted, while a centred
                                    ' 2-character line is formatted. And/Or evaluate every
                                    ' operand.
                                    If lsRange.Characters.Count > 2 And (.Alignment = WdParagraphAlignment.wdAlignParagraphCenter Or .Alignment = WdParagraphAlignment.wdAlignParagraphRight Or .OutlineLevel <= 2 Or lsRange.Font.Underline <> WdUnderline.wdUnderlineNone) Then
                                        WFS.mController.排版ListView(WFS.Cout_PB, "{封面/标题}", lsRange.Information(WdInformation.wdActiveEndPageNumber).ToString, lsRange.Text, "未处理，可能为封面或标题，可以：①手工检查，②关闭{一键处理}编号开始前不做处理！", , 4, WFS.Col_警告颜色)
                                    Else
                                        Select Case VS_格式_段落处理方式
                                            Case = 1 '段落先清除格式再设置
                                                Style_先清除段落格式再设置现有段落和字体(lsRange, 使用格式)
                                            Case = 2 '段落先设置为正文再设置现有段落和字体
                                                Style_段落先设置为正文再设置现有段落和字体(lsRange, 使用格式)
                                            Case Else
                                                Style_直接设置现有段落和字体(lsRange, 使用格式)

                                        End Select
                                    End If
                                End With
                            Else
                                Select Case VS_格式_段落处理方式
                                    Case = 1 '段落先清除格式再设置
                                        Style_先清除段落格式再设置现有段落和字体(lsRange, 使用格式)
                                    Case = 2 '段落先设置为正文再设置现有段落和字体
                                        Style_段落先设置为正文再设置现有段落和字体(lsRange, 使用格式)
                                    Case Else
                                        Style_直接设置现有段落和字体(lsRange, 使用格式)
                                End Select
                            End If
                        End If
                    End If
                Else
                    ' With one-key mode off, the range is formatted unconditionally.
                    Select Case VS_格式_段落处理方式
                        Case = 1 '段落先清除格式再设置
                            Style_先清除段落格式再设置现有段落和字体(lsRange, 使用格式)
                        Case = 2 '段落先设置为正文再设置现有段落和字体
                            Style_段落先设置为正文再设置现有段落和字体(lsRange, 使用格式)
                        Case Else
                            Style_直接设置现有段落和字体(lsRange, 使用格式)
                    End Select

                End If
            Else
                lsRange.ParagraphFormat.OutlineLevel = 使用格式.Word_Paragraphs.OutlineLevel
            End If
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", lsRange.Information(WdInformation.wdActiveEndPageNumber).ToString, lsRange.Text, "样式_设置段落正文 中出现错误：" & ex.Message, , 7, WFS.Col_警告颜色)
        End Try
    End Sub

    Private Sub Style_直接设置现有段落和字体(lsRange As Word.Range, 使用格式 As Struct_自定义格式)

        With lsRange
            ' Skips when the size is at most the target size minus 0.5. With a target of 12, sizes
            ' up to 11.5 are skipped and 12 is processed. A range of mixed sizes returns Word's
            ' undefined size, a large value, so it is not skipped.
            If 使用格式.Boolean_段落小于等于设定字号不处理 = True And .Font.Size <= 使用格式.Word_Font.Size - 0.5 Then
                WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，段落字体小于设定字号，可以：①手工检查，②参数中关闭：段落小于设定字号不处理！", , 4, WFS.Col_未处理颜色)
            ElseIf 使用格式.Boolean_段落右对齐不处理 = True And .ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphRight Then
                WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，段落为右对齐，可以：①手工检查，②参数中关闭：段落右对齐不处理！", , 4, WFS.Col_未处理颜色)
            Else

                '设置段落
                With .ParagraphFormat
                    ' Character-unit indents are cleared as well as point indents; otherwise Word
                    ' can keep character-unit values that override the point settings.
                    .CharacterUnitLeftIndent = 0    '设置首行缩进、悬挂缩进、左缩进、右缩进为0
                    .CharacterUnitRightIndent = 0
                    .CharacterUnitFirstLineIndent = 0
                    .LeftIndent = .Application.CentimetersToPoints(0)    '设置首行缩进、悬挂缩进、左缩进、右缩进为0
                    .RightIndent = .Application.CentimetersToPoints(0)
                    .FirstLineIndent = .Application.CentimetersToPoints(0)
                    ' Line-unit spacing is cleared so the spacing from the assigned paragraph
                    ' format applies.
                    .LineUnitBefore = 0     '设置段前间距
                    .LineUnitAfter = 0      '设置段后间距
                End With
                ' The colour comes from Word_Font but the size comes from Font_中文字体.
                .Font.Color = 使用格式.Word_Font.Color
                .Font.Size = 使用格式.Font_中文字体.Size
                ' The whole paragraph format is assigned after the zeroing, so its indents and
                ' spacing are the final values.
                .ParagraphFormat = 使用格式.Word_Paragraphs
                ' Typeface names are set one by one, not by replacing Font, so attributes such as
                ' bold or italic in the range survive.
                .Font.NameFarEast = 使用格式.Word_Font.NameFarEast
                .Font.NameAscii = 使用格式.Word_Font.NameAscii
            End If
        End With
    End Sub

    Private Sub BAKStyle_直接设置完整正文(lsRange As Word.Range, 首字符ASC码 As Integer)
        Dim ctStr As String
        With lsRange
            ' Code 63 ('?') saves the first character's font name before the whole font is
            ' assigned, then restores it, so that character keeps its typeface.
            If 首字符ASC码 = 63 Then
                ctStr = lsRange.Characters.First.Font.Name
                .Font = WFS.数字_5Ji.Word_Font
                lsRange.Characters.First.Font.Name = ctStr
            Else
                .Font = WFS.数字_5Ji.Word_Font
            End If
            .ParagraphFormat = WFS.数字_5Ji.Word_Paragraphs
        End With
    End Sub

    Private Sub BAkStyle_目录标题格式设置(lsRange As Word.Range)
        With lsRange
            .Font = WFS.中文_目录.Word_Font
            .ParagraphFormat = WFS.中文_目录.Word_Paragraphs
            ' Logged with code 111 and the colour of the 中文_第X章 format.
            WFS.mController.排版ListView(WFS.Cout_PB, "目录", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "√，如果要避免本身进入目录中，则目录不应设置较高大纲级别", , 111, WFS.中文_第X章.Color_颜色)
        End With
    End Sub


    ''' <summary>
    ''' Works on the shared myRange field rather than on a parameter, so the caller must set it
    ''' first.
    ''' </summary>
    Private Sub BAKStyle__5ji()

        With myRange
            If WFS.Chk_大纲修复 = False Then

                .Font = WFS.数字_5Ji.Word_Font
                .ParagraphFormat = WFS.数字_5Ji.Word_Paragraphs
                ' When the controller is no longer running, Completed(True) is called and the
                ' method exits; this is the cancellation path.
                If WFS.mController.Running = True Then
                    WFS.mController.排版ListView(WFS.Cout_PB, "X.1.1.1.1?{正文}", .Information(WdInformation.wdActiveEndPageNumber).ToString, Left(.Text, 15), "", , 111, WFS.Col_默认颜色)
                Else
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
            End If
        End With

    End Sub

    Private Sub Auto_表格排版主程序()
        Dim myTab As Word.Table
        Dim When_表格被分割成两部分 As Integer
        Dim 全部表体数 As Integer

        ' Clears the previous-table state so that nothing carries over from an earlier pass.
        WFS.PreviousObj.BolTableLastRow_IsDo = False
        WFS.PreviousObj.intTableLastRow_Title = 0

        Dim myTabRng As Tables

        myTabRng = WFS.C_选择区域.Rng_选择范围.Tables


        ' The counter starts at the number of tables before the selection, so tables in the
        ' selection are numbered after them.
        If WFS.Chk_限于选定区域 = True Or WFS.Chk_一键处理 = True Then
            全部表体数 = WFS.C_选择区域.Rng_前部范围.Tables.Count + WFS.C_选择区域.Rng_选择范围.Tables.Count
            When_表格被分割成两部分 = WFS.C_选择区域.Rng_前部范围.Tables.Count
            ' If the sum exceeds the document's table count, one table straddles the boundary and
            ' was counted twice. For example, front 3, selection 2 and document 4 gives total 4
            ' and start 2.
            If 全部表体数 > WFS.W0.Range.Tables.Count Then
                全部表体数 = WFS.W0.Range.Tables.Count
                When_表格被分割成两部分 = When_表格被分割成两部分 - 1
            End If
        Else
            When_表格被分割成两部分 = 0
            全部表体数 = WFS.W0.Range.Tables.Count
        End If

        ' Styles are built before the loop so each table's handling can use them.
        If WFS.Chk_段落排版使用样式 = True Then
            设置样式格式(WFS.中文_表标题)                               '建立初步的样式
            设置样式格式(WFS.表格_内容)
            设置样式格式(WFS.表格_首行)
        End If





        WFS.mController.SetPercent(0)
        ' The shown count is total minus start; the example above shows 2.
        WFS.mController.设置总完成量("表格排版...共{" & (全部表体数 - When_表格被分割成两部分).ToString() & "}表格")

        For Each myTab In myTabRng          '先处理表体
            ' The counter rises before use. With start 2 and total 4, the first table becomes 3
            ' and shows 75%.
            When_表格被分割成两部分 = When_表格被分割成两部分 + 1
            Try
                If WFS.mController.Running Then
                    ' CType rounds the Double to the nearest Integer, taking the even value on a
                    ' tie.
                    WFS.mController.SetPercent(CType(When_表格被分割成两部分 / 全部表体数 * 100, Integer))
                    WFS.mController.Display("正在分析当前表格...")
                Else
                    ' Cancellation ends the whole loop, not just the current table.
                    WFS.mController.Completed(True)

                    Exit For
                End If
                ' Called once per table, before analysis.
                WFS.mController.后台控制主窗口(10000, False, , , 15000)
                WFS.Set_中间检测判断过程()


                With myTab
                    ' A table with no top border line is treated as a dashed-border table.
                    If .Borders.Item(WdBorderType.wdBorderTop).LineStyle = WdLineStyle.wdLineStyleNone Then '是虛边框表格的处理过程
                        If WFS.C_表格与图形处理.处理虚边框表格自动调整 Then  '自动
                            ' The caret is placed on the table's first character before the
                            ' handler runs.
                            .Range.Characters.First.Select()
                            单个虚边框表格处理(myTab, When_表格被分割成两部分, WFS.表格_首行, WFS.表格_内容)
                        Else
                            WFS.mController.排版ListView(WFS.Cout_PB, "表格", When_表格被分割成两部分.ToString, "行{" & .Rows.Count & "}×列{" & .Columns.Count & "}", "未处理，因为是虛边框表格，可以：在表格设置参数中开始对虚边框表格的处理。", , 5, WFS.Col_未处理颜色)
                        End If

                    Else
                        '正常表格的处理
                        .Range.Characters.First.Select()
                        单个普通表格处理(myTab, When_表格被分割成两部分, WFS.表格_首行, WFS.表格_内容)

                    End If
                End With
            Catch ex As Exception
                ' A per-table error is logged under the table's number and the loop continues.
                WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", When_表格被分割成两部分.ToString, "发生在表格排版中：", ex.Message, , 7, WFS.Col_警告颜色)
            End Try
        Next


        ' Outside one-key mode, the style flag is reset after the pass.
        If WFS.Chk_一键处理 = False Then
            WFS.Chk_段落排版使用样式 = False
        End If

    End Sub


End Class
