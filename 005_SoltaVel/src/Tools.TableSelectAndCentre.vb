' Marks chosen parts of the active document's tables, or the text next to them, as editable for
' everyone, then selects all of those marks at once and logs each hit in the controller's list
' view. A second routine centres one paragraph and adds or removes spaces in its last run of
' spaces or tabs until the text around that gap fits the line. Both routines work through the
' shared WFS object. W0 is the document, oWORD supplies the Selection that is read for line
' numbers, mController takes progress and list output, and KeyWords holds the characters counted
' as spaces. The table routine uses editable-range permissions as a scratch marker: it clears
' every everyone-editor range first, adds one per match, selects them all and then deletes the
' permissions again.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop.Word.WdEditorType
Imports Microsoft.Office.Interop.Word.WdInformation
Imports Microsoft.Office.Interop.Word.WdLineStyle
Imports Microsoft.Office.Interop.Word.WdParagraphAlignment
Imports Microsoft.Office.Interop.Word.WdStatistic
Imports WdApp = Microsoft.Office.Interop.Word.Application
Imports Microsoft.Office.Core.MsoLineStyle
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Partial Public Class Tools
    ''' <summary>
    ''' Works out which table indexes to visit, walks them in document order and picks one range per
    ''' table according to the VS_表格工具_选中表格或周边段落类型 setting. Tables whose top border has no line are
    ''' visited only when the include-borderless setting is on. They are logged with icon 5 and the
    ''' table colour, while bordered tables get icon 24 and the default colour.
    ''' </summary>
    Private Sub Tools_表格工具_选中表格或周边段落()
        Dim s1 As Integer, s2 As Integer
        Dim T As Word.Table
        Dim txt As String
        Dim R_Temp As Range
        Try
            With WFS.C_选择区域.Rng_选择范围.Tables
                If WFS.Chk_限于选定区域 Then
                    With WFS
                        ' With the limit-to-selection option, s1 is the count of tables ahead of
                        ' the selection, so the loop starts at the first table inside it.
                        s1 = .C_选择区域.Rng_前部范围.Tables.Count
                        s2 = .C_选择区域.Rng_前部范围.Tables.Count + .C_选择区域.Rng_选择范围.Tables.Count
                        ' If the front and selection counts together pass the document total, both
                        ' ends move back. Example: 3 tables in front, 2 in the selection, 4 in the
                        ' document gives s2=4 and s1=2, so the loop visits tables 3 and 4.
                        If s2 > .W0.Range.Tables.Count Then s2 = .W0.Range.Tables.Count : s1 -= 1
                    End With
                Else
                    ' Without the limit, every table from 1 to the document count is visited.
                    s1 = 0
                    s2 = WFS.W0.Range.Tables.Count
                End If
                WFS.mController.SetPercent(0)
                ' The total shown to the user is s2 - s1, which is the number of loop passes
                ' below.
                WFS.mController.设置总完成量(My.Settings.VS_表格工具_选中表格或周边段落类型 & "...共{" & s2 - s1 & "}表格")

                ' Maps the setting to the short label used in progress text and in the list view's
                ' second column. Any unlisted value falls to whole-table mode, matching the Case
                ' Else when ranges are picked.
                Select Case My.Settings.VS_表格工具_选中表格或周边段落类型
                    Case "选中所有非表格区域"
                        txt = "非表格区域"
                    Case "选中所有表格首行"
                        txt = "表格首行"
                    Case "选中所有表格非首行"
                        txt = "表格非首行"
                    Case "选中所有表格首列"
                        txt = "表格首列"
                    Case "选中所有表格最后1行"
                        txt = "表格最后1行"
                    Case "选中所有表格前1段落"
                        txt = "表格前1段落"
                    Case "选中所有表格后1段落"
                        txt = "表格后1段落"
                    Case Else : txt = "表格区域"
                End Select

                With WFS.W0
                    ' Moves the selection to the top first. DeleteAllEditableRanges then removes
                    ' every everyone-editor permission, so only marks added by this run are
                    ' selected at the end.
                    .Paragraphs.First.Range.Select()
                    .DeleteAllEditableRanges(wdEditorEveryone)
                    If My.Settings.VS_表格工具_选中表格或周边段落类型 = "选中所有非表格区域" Then
                        ' The loop only covers the gaps after each table. The text before the
                        ' first table is added here, and only when the document does not open
                        ' inside a table.
                        If Not .Paragraphs.First.Range.Information(wdWithInTable) Then '第一段不在表格内
                            R_Temp = .Range(.Range.Start, .Tables.Item(1).Range.Start)
                            R_Temp.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                        End If
                    End If
                    ' Each table has its own Try, so an error on one table, for example no
                    ' paragraph before or after it, skips that table and the loop goes on.
                    For i As Integer = s1 + 1 To s2
                        Try
                            '检查进度
                            If WFS.mController.Running Then
                                ' Progress is i divided by s2, not by the pass count. With s1=2
                                ' and s2=5 it reports 60, 80 and 100.
                                WFS.mController.SetPercent((i / s2) * 100)
                                WFS.mController.Display("正在分析..." & txt)
                            Else : WFS.mController.Completed(True) : Exit For
                            End If
                            T = .Tables.Item(i)
                            With T
                                ' A top border with no line style counts as a borderless table.
                                ' Such tables are handled only when the include setting is true.
                                If .Borders(WdBorderType.wdBorderTop).LineStyle = wdLineStyleNone Then
                                    If My.Settings.VS_表格工具_选中表格或周边段落包括虚边框表格 Then
                                        '获取文本
                                        Select Case My.Settings.VS_表格工具_选中表格或周边段落类型
                                            Case "选中所有非表格区域"
                                                If i < s2 Then
                                                    ' The gap is this table's end up to the next table's
                                                    ' start.
                                                    R_Temp = WFS.W0.Range(.Range.End, WFS.W0.Tables(i + 1).Range.Start)
                                                Else
                                                    ' For the last table in the range, the gap runs to
                                                    ' the end of the document.
                                                    R_Temp = WFS.W0.Range(.Range.End, WFS.W0.Range.End)
                                                End If
                                            Case "选中所有表格首行"
                                                .Cell(1, 1).Select()
                                                ' Selecting cell (1,1) and then the whole row gives
                                                ' the first row as the selection's range.
                                                WFS.oWORD.Selection.SelectRow()
                                                R_Temp = WFS.oWORD.Selection.Range
                                            Case "选中所有表格非首行"
                                                .Cell(1, 1).Select()
                                                WFS.oWORD.Selection.SelectRow()
                                                ' Non-first rows run from the end of the selected
                                                ' first row to the end of the table.
                                                R_Temp = WFS.W0.Range(WFS.oWORD.Selection.Range.End, .Range.End)
                                            Case "选中所有表格首列"
                                                .Cell(1, 1).Select()
                                                WFS.oWORD.Selection.SelectColumn()
                                                R_Temp = WFS.oWORD.Selection.Range
                                            Case "选中所有表格最后1行"
                                                ' The table's last paragraph sits in its final cell,
                                                ' so selecting it and then its row yields the last
                                                ' row.
                                                .Range.Paragraphs.Last.Range.Select()
                                                WFS.oWORD.Selection.SelectRow()
                                                R_Temp = WFS.oWORD.Selection.Range
                                            Case "选中所有表格前1段落"
                                                R_Temp = .Range.Paragraphs.First.Previous.Range
                                            Case "选中所有表格后1段落"
                                                R_Temp = .Range.Paragraphs.Last.Next.Range
                                            Case Else
                                                R_Temp = .Range
                                        End Select
                                        ' Only the before/after paragraph modes, whose setting
                                        ' names contain 段落, go through the length limit. All other
                                        ' modes mark the range unconditionally.
                                        If InStr(My.Settings.VS_表格工具_选中表格或周边段落类型, "段落") > 0 Then
                                            ' A limit of 0 means no limit. Characters.Count - 1
                                            ' leaves out the final mark. Example: a limit of 20
                                            ' and a paragraph of 21 characters including its mark
                                            ' gives 20, so it passes.
                                            If (My.Settings.VS_表格工具_选中表格或周边段落长度限制 = 0) Or ((R_Temp.Characters.Count - 1) <= My.Settings.VS_表格工具_选中表格或周边段落长度限制) Then
                                                R_Temp.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                                ' Logs the label, table index, the marked text, its
                                                ' character count and the table size as
                                                ' rows×columns.
                                                WFS.mController.排版ListView(WFS.Cout_PB, txt, i.ToString, R_Temp.Text, "字符数：" & R_Temp.Characters.Count - 1 & "，行{" & .Rows.Count & "}×列{" & .Columns.Count & "}", "", 5, WFS.Col_表格颜色)
                                            End If
                                        Else
                                            R_Temp.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                            WFS.mController.排版ListView(WFS.Cout_PB, txt, i.ToString, R_Temp.Text, "字符数：" & R_Temp.Characters.Count - 1 & "，行{" & .Rows.Count & "}×列{" & .Columns.Count & "}", "", 5, WFS.Col_表格颜色)
                                        End If
                                    End If
                                Else
                                    '获取文本
                                    Select Case My.Settings.VS_表格工具_选中表格或周边段落类型
                                        Case "选中所有非表格区域"
                                            If i < s2 Then
                                                R_Temp = WFS.W0.Range(.Range.End, WFS.W0.Tables(i + 1).Range.Start)
                                            Else
                                                R_Temp = WFS.W0.Range(.Range.End, WFS.W0.Range.End)
                                            End If
                                        Case "选中所有表格首行"
                                            T.Cell(1, 1).Select()
                                            WFS.oWORD.Selection.SelectRow()
                                            R_Temp = WFS.oWORD.Selection.Range
                                        Case "选中所有表格非首行"
                                            T.Cell(1, 1).Select()
                                            WFS.oWORD.Selection.SelectRow()
                                            R_Temp = WFS.W0.Range(WFS.oWORD.Selection.Range.End, .Range.End)
                                        Case "选中所有表格首列"
                                            .Cell(1, 1).Select()
                                            WFS.oWORD.Selection.SelectColumn()
                                            R_Temp = WFS.oWORD.Selection.Range
                                        Case "选中所有表格最后1行"
                                            .Range.Paragraphs.Last.Range.Select()
                                            WFS.oWORD.Selection.SelectRow()
                                            R_Temp = WFS.oWORD.Selection.Range
                                        Case "选中所有表格前1段落"
                                            R_Temp = .Range.Paragraphs.First.Previous.Range
                                        Case "选中所有表格后1段落"
                                            R_Temp = .Range.Paragraphs.Last.Next.Range
                                        Case Else
                                            R_Temp = .Range
                                    End Select
                                    If InStr(My.Settings.VS_表格工具_选中表格或周边段落类型, "段落") > 0 Then
                                        If (My.Settings.VS_表格工具_选中表格或周边段落长度限制 = 0) Or ((R_Temp.Characters.Count - 1) <= My.Settings.VS_表格工具_选中表格或周边段落长度限制) Then
                                            R_Temp.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                            WFS.mController.排版ListView(WFS.Cout_PB, txt, i.ToString, R_Temp.Text, "字符数：" & R_Temp.Characters.Count - 1 & "，行{" & .Rows.Count & "}×列{" & .Columns.Count & "}", "", 24, WFS.Col_默认颜色)
                                        End If
                                    Else
                                        R_Temp.Editors.Add(Word.WdEditorType.wdEditorEveryone)
                                        WFS.mController.排版ListView(WFS.Cout_PB, txt, i.ToString, R_Temp.Text, "字符数：" & R_Temp.Characters.Count - 1 & "，行{" & .Rows.Count & "}×列{" & .Columns.Count & "}", "", 24, WFS.Col_默认颜色)
                                    End If
                                End If
                            End With
                        Catch
                        End Try
                    Next
                    ' Joins every everyone-editor range added above into one selection. The
                    ' permissions are then deleted, so the document keeps no new editor marks.
                    .SelectAllEditableRanges(wdEditorEveryone)
                    .DeleteAllEditableRanges(wdEditorEveryone)
                End With
            End With
        Catch EX As Exception
            ' Any error outside the per-table Try ends the whole run. It is logged in warning
            ' colour and also shown in a system-modal box.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误，请重启Word", "", "发生在选中文档中所有单张嵌入式图形的段落过程中", EX.Message & vbCr, "", 1, WFS.Col_警告颜色)
            MsgBox(EX.Message & vbLf & "1.请重新打开要处理的Word文档并锁定文档" & vbLf & "2.可能需要重新启动Word和软件！" & vbLf & "3.如果Word被意外关闭或挂机,强烈建议将文档分成几部分单独处理,再用批量处理工具合并", vbCritical + vbSystemModal + vbOKOnly)
        End Try
    End Sub 'Tools_表格工具_选中表格或周边段落()
    ''' <summary>
    ''' Clears spaces and tabs at both ends of the paragraph and finds the last run of spaces or
    ''' tabs after the third character. It then pads or trims that run while watching the line
    ''' number of the selected last character.
    ''' </summary>
    Public Sub 段落中间插入空格整行居中(ByVal WFS1 As WdFlySet.ClsSet, ByVal 待处理段落 As Range) '自动搜索空格或者制表符的位置，并且自动判断保留几个相连的空格或者制表符
        ' Stores the passed settings in the class-level WFS so that KeyWords, W0 and oWORD below
        ' refer to it. It stays set after the call returns.
        WFS = WFS1
        With 待处理段落
            '删除段落开头和结尾的连续空格和制表符
            While InStr(WFS.KeyWords.Str_空格和制表符, .Characters.First.Text) '原段落可能存在段首空格，必须清除
                .Characters.First.Text = ""
            End While
            ' Index Count-1 is the last character before the paragraph mark, so trailing
            ' whitespace is cut while the mark stays.
            While InStr(WFS.KeyWords.Str_空格和制表符, .Characters(.Characters.Count - 1).Text) '原段落可能存在段尾空格，必须清除
                .Characters(.Characters.Count - 1).Text = ""
            End While
            '检查空格并且保留空格中的一个
            Dim POSI_SPACE As Integer, COUNT_SPACE As Integer
            ' Scans from the right for the last space or tab, then counts how far its run extends
            ' to the left. In "AB  CD¶", POSI_SPACE=4 and COUNT_SPACE=2, so the run starts at
            ' 4-2+1=3.
            For i As Integer = .Characters.Count - 1 To 3 Step -1
                If InStr(WFS.KeyWords.Str_空格和制表符, .Characters(i).Text) > 0 Then
                    POSI_SPACE = i : COUNT_SPACE = 1
                    While InStr(WFS.KeyWords.Str_空格和制表符, .Characters(i - COUNT_SPACE).Text) > 0
                        COUNT_SPACE += 1
                    End While
                    Exit For
                End If
            Next
            '二次检查段落开头结尾是否有空格存在了，必须清除
            If POSI_SPACE > 3 And POSI_SPACE < .Characters.Count - 1 Then
                '将整个段落设置为居中
                .ParagraphFormat.Alignment = wdAlignParagraphCenter
                .ParagraphFormat.WordWrap = 0 '从不换行
                '在空格所在位置添加空格，继续平衡各行
                Dim MyRange As Range, RangeWidth As Integer, RangeWidth2 As Integer
                ' Spans from the run's last space to just before the paragraph mark.
                MyRange = WFS.W0.Range(.Start + POSI_SPACE - 1, .End - 1)
                .Characters.First.Select()
                ' Line numbers of the first and last characters serve as the test of whether the
                ' paragraph still fits one line. The last character stays selected, so later
                ' Information calls re-read its line.
                RangeWidth = WFS.oWORD.Selection.Information(wdFirstCharacterLineNumber)
                .Characters.Last.Select()
                RangeWidth2 = WFS.oWORD.Selection.Information(wdFirstCharacterLineNumber)
                Dim m As Integer = 0
                Dim ADDED As Boolean = False
                ' Adds one space at a time while everything is on one line, up to 100 spaces.
                While RangeWidth2 = RangeWidth And .ComputeStatistics(wdStatisticLines) = 1 And m < 100
                    '如果添加空格前后行宽没有发生变化，那么不停的反复添加当前位置空格
                    .Characters(POSI_SPACE - COUNT_SPACE + 1).InsertAfter(Space(1))
                    RangeWidth2 = WFS.oWORD.Selection.Information(wdFirstCharacterLineNumber)
                    m += 1 : ADDED = True
                End While
                If ADDED Then
                    ' One added space is removed again, at the first inserted position, to take
                    ' back the last padding step.
                    .Characters(POSI_SPACE - COUNT_SPACE + 2).Text = String.Empty
                Else
                    ' When the paragraph already wraps and the gap holds at least two spaces,
                    ' spaces are removed until both ends share a line or only one line is left.
                    If RangeWidth2 <> RangeWidth And InStr(WFS.KeyWords.Str_空格和制表符, .Characters(POSI_SPACE - 1).Text) > 0 Then
                        While RangeWidth2 <> RangeWidth And .ComputeStatistics(wdStatisticLines) > 1
                            If InStr(WFS.KeyWords.Str_空格和制表符, .Characters(POSI_SPACE - 2).Text) > 0 Then
                                '左边字符能减少一个，可以把倒数第二个空格替换掉
                                .Characters(POSI_SPACE - 1).Select() : .Characters(POSI_SPACE - 1).Text = String.Empty : .Characters.Last.Select()
                                POSI_SPACE -= 1 '现在有2个空格
                            ElseIf RangeWidth2 <> RangeWidth Then
                                ' Once the gap is down to one space, the trimming moves to the
                                ' text left of the gap, from the paragraph start up to just before
                                ' the run.
                                MyRange.SetRange(.Start, .Start + POSI_SPACE - 2)
                                For j As Integer = MyRange.Characters.Count To 2 Step -1
                                    ' Removes only the second of two neighbouring spaces or tabs,
                                    ' so single separators are kept. It goes right to left and
                                    ' stops as soon as the paragraph fits.
                                    If InStr(WFS.KeyWords.Str_空格和制表符, .Characters(j).Text) > 0 And InStr(WFS.KeyWords.Str_空格和制表符, .Characters(j - 1).Text) > 0 Then
                                        .Characters(j).Text = String.Empty
                                        RangeWidth2 = WFS.oWORD.Selection.Information(wdFirstCharacterLineNumber)
                                        '换行了，判断前一句的字符数,如果只有1行，那么下面这行最好也只有1行
                                        If RangeWidth2 = RangeWidth Or .ComputeStatistics(wdStatisticLines) = 1 Then Exit For
                                    End If
                                Next
                                ' Leaves the outer loop after a single pass over the left text,
                                ' whether or not it ended up on one line.
                                Exit While
                            End If
                            '记录还剩余空格的情况下的行数，如果后面所有空格都被删除还没有换行，自适应调整与此处一样多行，重新进行消除空格处理
                            RangeWidth2 = WFS.oWORD.Selection.Information(wdFirstCharacterLineNumber)
                        End While
                    End If
                End If
                MyRange = Nothing
            End If
        End With '.Characters
        待处理段落 = Nothing

    End Sub

End Class
