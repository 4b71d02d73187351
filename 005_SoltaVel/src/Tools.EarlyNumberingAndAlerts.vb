Imports word = Microsoft.Office.Interop.Word

Partial Public Class Tools
#Region "全局定义"


#End Region

#Region "全局: 备忘录工具函数"

#Region "序号工具: 中石化早期编号转化"
    'VS中石化早期编号转化:中石化早期编号转化 
    Private VS_中石化早期编号转化_二级 As Boolean
    Private VS_中石化早期编号转化_三级 As Boolean
    Private VS_中石化早期编号转化_四级 As Boolean
    ''' <summary>
    ''' Drives the whole conversion by stepping the Word selection through paragraphs. mi holds the
    ''' previous selection end, ni the current one, and endi the range whose end marks where to
    ''' stop.
    ''' </summary>
    Private Sub BAKTools_序号工具_中石化早期编号转化()
        Try
            WFS.中文_表标题.Int_当前编号 = 1
            WFS.中文_图标题.Int_当前编号 = 1
            Dim ni As Long
            Dim mi As Long
            Dim endi As word.Range
            If Not WFS.Chk_限于选定区域 Then
                ' Selecting W0 captures its start and a duplicate of its range as the stop bound
                ' before the cursor is sent to the top of the story.
                WFS.W0.Select()
                mi = WFS.oWORD.Selection.Start
                ni = mi
                endi = WFS.oWORD.Selection.Range.Duplicate
                '选择全文
                '2018-09-28 VS早期编号转化 的选择来自右键菜单 是选择全文 然后从头开始处理
                WFS.oWORD.Selection.HomeKey(Unit:=word.WdUnits.wdStory)
            Else
                '正常
                mi = WFS.oWORD.Selection.Start
                ni = mi
                endi = WFS.oWORD.Selection.Range.Duplicate
                ' With wdMove on a non-empty selection this collapses it toward its start, so the
                ' walk begins at the first selected paragraph while endi still holds the original
                ' end.
                WFS.oWORD.Selection.MoveLeft(Unit:=word.WdUnits.wdCharacter, Count:=1)
                '2019-11-19 结果把选区的第一个字符删除了
            End If

            ' This message is the total-progress text; the percentage itself is set on every pass
            ' of the loop.
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            Dim lsRange As word.Range
            ' The end is read from a range, so it follows the text that the walk lengthens or shortens.
            While ni < endi.End
                With WFS.oWORD.Selection
                    lsRange = .Paragraphs(1).Range

                    ' Checked once per paragraph, so a cancel from the controller takes effect
                    ' before the next paragraph is touched.
                    If Not WFS.mController.Running Then
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    ' Progress is based on pages rather than paragraphs: page 3 of 12 gives 3 / 12
                    ' * 100 = 25.
                    WFS.mController.SetPercent(CInt(.Information(word.WdInformation.wdActiveEndPageNumber)) / CInt(.Information(word.WdInformation.wdNumberOfPagesInDocument)) * 100)
                    WFS.mController.Display("编号检查调整...")

                    ' Paragraphs inside tables are never converted; only ordinary paragraphs are
                    ' scanned for a leading number.
                    If Not .Information(word.WdInformation.wdWithInTable) Then

                        '普通段落-------------------------------------
                        Dim x As String
                        Dim Asc1 As Integer
                        ' If reading or converting the first character throws, the second
                        ' character is tried instead. A failure there escapes to the outer handler
                        ' and ends the run.
                        Try
                            x = .Characters.First.Text    '段落编号
                            Asc1 = Asc(x)
                        Catch
                            x = .Characters(2).Text    '段落编号
                            Asc1 = Asc(x)
                        End Try
                        '第一级别--------------------------------------

                        Select Case Asc1
                            Case Asc("0") To Asc("9")
                                '第一级别编号 1
                                '--------------------------------------
                                Try
                                    Dim a As Integer, Asc1b As Integer
                                    '可预见数字
                                    For j = 2 To WFS.C_章与节.分隔符间隔长度_4j
                                        Asc1b = Asc(lsRange.Characters(j).Text)
                                        Select Case Asc1b
                                            Case Asc("0") To Asc("9")
                                                '
                                            Case WFS.C_章与节.ASC_分隔符1, WFS.C_章与节.ASC_分隔符2 ' 
                                                ' A separator followed by a digit marks a multi-part
                                                ' number such as 1.2. The separator is normalised to
                                                ' 分隔符1 before P111 receives its position j, so
                                                ' P111's split sees a single separator kind.
                                                If IsNumeric(lsRange.Characters(j + 1).Text) Then
                                                    lsRange.Characters(j).Text = WFS.C_章与节.分隔符1
                                                    P111_中石化早期编号转化(j, lsRange)   'j是当前位置i
                                                Else
                                                    ' A separator followed by a space or punctuation
                                                    ' marks a single-level number. The characters after
                                                    ' the separator are then cleaned in place.
                                                    If InStr(WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, lsRange.Characters(j + 1).Text) > 0 Then
                                                        '如果是空格则删除，非空格则退出循环
                                                        '形如 1. 建筑
                                                        For a = j + 1 To WFS.C_章与节.分隔符间隔长度_4j
                                                            If InStr(WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, lsRange.Characters(a).Text) > 0 Then
                                                                ' After a deletion the later characters shift left,
                                                                ' so a is stepped back to re-examine the same index.
                                                                ' A run of spaces is therefore removed one by one
                                                                ' until a non-digit, non-space character ends the
                                                                ' loop.
                                                                lsRange.Characters(a).Text = String.Empty
                                                                a = a - 1
                                                            ElseIf Not IsNumeric(lsRange.Characters(a).Text) Then
                                                                GoTo OK
                                                            End If
                                                        Next
                                                    End If
                                                End If
                                                ' Only the first separator is handled here; any
                                                ' deeper separators are left for P111 to find.
                                                Exit For
                                            ' A digit run followed directly by a space, tab,
                                            ' comma, colon, semicolon or one of the listed codes
                                            ' has the spaces and punctuation after it removed. If
                                            ' the loop runs out without a jump, the outer scan
                                            ' carries on at the next j.
                                            Case 9, 32, 63, 255, Asc(","), Asc(":"), Asc(";"), -23621, -23622, -23636, -24159 To -24156 '制表符, 空格, 问号，结构
                                                '可能是错误的助记符结构：, 1234;
                                                For a = j + 1 To WFS.C_章与节.分隔符间隔长度_4j
                                                    If InStr(WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, lsRange.Characters(a).Text) > 0 Then
                                                        lsRange.Characters(a).Text = String.Empty
                                                        a = a - 1
                                                    ElseIf Not IsNumeric(lsRange.Characters(a).Text) Then
                                                        GoTo OK
                                                    End If
                                                Next
                                            ' Any other character means the text is not a number
                                            ' prefix, so the scan ends with nothing changed.
                                            Case Else
                                                Exit For
                                        End Select
                                    Next
' Both deletion loops jump here to leave the scan as soon as ordinary text is reached.
OK:
                                Catch ex As Exception
                                End Try
                            ' These codes, and the letter and other code ranges below, are listed
                            ' so that they do nothing. They take no part in the whitespace report
                            ' that follows.
                            Case -19987, -12868
                                '
                            Case 2 To 11, 14 To 32, 63, 255, -24156, -24159

                                ' A paragraph starting with a control character, a space or one of
                                ' the listed codes is not changed. It is logged with its page, its
                                ' first 15 characters and the Asc value, so it can be cleaned by
                                ' another tool.
                                WFS.mController.排版ListView(WFS.Cout_PB, "段前空格", CStr(.Information(word.WdInformation.wdActiveEndPageNumber)), Left(lsRange.Text, 15), "未处理，Asc={" & CStr(Asc1) & "},请用预处理工具清除", "", 1, WFS.Col_未处理颜色)
                            Case Asc("A") To Asc("Z"), Asc("a") To Asc("z")
                                '
                            Case -23847 To -23838 '英文字符
                                '
                            Case -23823 To -23812 '日语或韩语
                                '
                            Case -11589, -18690, -14083, -13372, -12571, -15879, -14625, -20277, -16699, -13650, -24080
                                '
                            Case 91, -24130
                                '
                            Case -23640, 40
                                '(左括号 可能是附注

                            Case Else

                        End Select
                    Else
                        ' The whole table is selected so that the next paragraph move starts from
                        ' the table as a block.
                        .Tables(1).Select() '选择表格 
                    End If

                    Try
                        ' If MoveDown leaves the end unchanged (ni equals the previous mi), the
                        ' selection is on the last paragraph, so the loop exits rather than
                        ' spinning forever.
                        .MoveDown(word.WdUnits.wdParagraph, 1, word.WdMovementType.wdMove)
                        ni = .End
                        If mi = ni Then
                            ni = endi.End '如果是主文档最后一段则跳出
                            Exit While
                        Else
                            mi = .End
                        End If
                    Catch
                        Exit While
                    End Try
                End With
            End While
        Catch ex As Exception
            ' Any unhandled failure stops the whole walk and shows one system-modal message;
            ' changes already made stay in the document.
            MsgBox(ex.Message & vbLf & "，中石化早期编号转化失败！", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal)
        End Try
    End Sub

#Region "段落处理逻辑"
    '中石油早期编号转化
    Private Sub P111_中石化早期编号转化(ByVal M As Integer, ByVal lsRange As word.Range)
        ' M is the 1-based character index of the first separator in lsRange. The routine counts
        ' the further separators, finds where the number ends (Jb) and rewrites the number part
        ' according to the depth and the enabling flag.
        Try
            ' The array is replaced by the Split results below; sZZ(k) is the k-th numeric segment
            ' counting from zero.
            Dim sZZ(4) As String '定义数组存放需要转化的编号片断
            Dim HS2 As Boolean = False
            Dim Ij As Integer, ls As Integer, SZ As Integer, Jb As Integer
            ' Paragraphs containing any field, such as a table of contents or an equation, are
            ' skipped and reported instead.
            If lsRange.Fields.Count = 0 Then
                '禁止转化包含域的段落 暂无法定 所以排除
                With WFS.oWORD.Selection

                    ' Ij counts the separators in the number, starting at 1 for the one at M. For
                    ' example, 1.2.3 ends with Ij = 2.
                    Ij += 1
                    SZ = M + 1 '位置,指向Characters 数组也是第一个分隔符后面的字符
                    '预查第二个分隔符
                    Try
                        For Jb = SZ To WFS.C_章与节.分隔符间隔长度_4j '查找数字标记段
                            ' Later separators of either kind are rewritten to 分隔符1, so Split on
                            ' 分隔符1 yields every segment.
                            If lsRange.Characters(Jb).Text = WFS.C_章与节.分隔符1 Or lsRange.Characters(Jb).Text = WFS.C_章与节.分隔符2 Then
                                lsRange.Characters(Jb).Text = WFS.C_章与节.分隔符1
                                Ij += 1
                            ElseIf Not IsNumeric(lsRange.Characters(Jb).Text) Then
                                For ls = Jb To WFS.C_章与节.分隔符间隔长度_4j
                                    ' HS2 records that a space or punctuation mark is directly
                                    ' followed by ordinary text, meaning the number ends with a
                                    ' gap before the heading text.
                                    If InStr(WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, lsRange.Characters(ls).Text) > 0 And InStr(WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查, lsRange.Characters(ls + 1).Text) = 0 Then
                                        HS2 = True
                                        '加这个测试  形如【套管头1184. 007	技术要求】 
                                    ElseIf Not IsNumeric(lsRange.Characters(ls).Text) Then
                                        '包括全角半角和标点
                                        GoTo AA
                                    End If
                                Next
                            End If
                        Next
' When the scan leaves by the jump, Jb is the first character after the number. Characters 1 to Jb
' - 1 are then exactly the number text.
AA:
                    Catch
                    End Try

                    ' Worked example: for "1.2 标题", M = 2. Character 4 is the space, and it is
                    ' followed by text, so HS2 = True and Jb = 4. Ij = 1 selects the first case.
                    Select Case Ij
                        Case 1 '第一级标题
                            If VS_中石化早期编号转化_二级 Then
                                Dim EndP As Integer = lsRange.Characters.Count
                                '2017-04-28 1.1.4.1.1情况只转化第一级
                                If M >= EndP Then M = EndP - 1
                                ' The number is converted when a gap was found or the character
                                ' after it is not a letter, circled number or digit. Text such as
                                ' 1.2A is reported as abnormal instead.
                                If HS2 Or InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz①②③④⑤⑥⑦⑧⑨⑩1234567890", lsRange.Characters(Jb).Text) = 0 Then

                                    ' The range is narrowed to the number text alone, from the
                                    ' paragraph start for Jb - 1 characters, so that only the
                                    ' number is replaced.
                                    lsRange = WFS.W0.Range(WFS.oWORD.Selection.Paragraphs(1).Range.Start, WFS.oWORD.Selection.Paragraphs(1).Range.Start + Jb - 1)
                                    sZZ = lsRange.Text.Split(WFS.C_章与节.分隔符1) '分割段落 sArr(0)=1建筑-施工,sArr(1)=设计
                                    ' With "1.2" the segments are "1" and "2", so CInt gives 2 and
                                    ' the text becomes （二）. Values above 50 match no case and stay
                                    ' as digits. A non-numeric segment makes CInt throw, which
                                    ' reaches the final handler.
                                    Select Case CInt(sZZ(1)) '取数组后半部分的段落编号=2
                                        Case 1
                                            lsRange.Text = "（一）"

                                        Case 2
                                            lsRange.Text = "（二）"

                                        Case 3
                                            lsRange.Text = "（三）"

                                        Case 4
                                            lsRange.Text = "（四）"

                                        Case 5
                                            lsRange.Text = "（五）"

                                        Case 6
                                            lsRange.Text = "（六）"

                                        Case 7
                                            lsRange.Text = "（七）"

                                        Case 8
                                            lsRange.Text = "（八）"

                                        Case 9
                                            lsRange.Text = "（九）"

                                        Case 10
                                            lsRange.Text = "（十）"

                                        Case 11
                                            lsRange.Text = "（十一）"

                                        Case 12
                                            lsRange.Text = "（十二）"

                                        Case 13
                                            lsRange.Text = "（十三）"

                                        Case 14
                                            lsRange.Text = "（十四）"

                                        Case 15
                                            lsRange.Text = "（十五）"

                                        Case 16
                                            lsRange.Text = "（十六）"

                                        Case 17
                                            lsRange.Text = "（十七）"

                                        Case 18
                                            lsRange.Text = "（十八）"

                                        Case 19
                                            lsRange.Text = "（十九）"

                                        Case 20
                                            lsRange.Text = "（二十）"

                                        Case 21
                                            lsRange.Text = "（二十一）"

                                        Case 22
                                            lsRange.Text = "（二十二）"

                                        Case 23
                                            lsRange.Text = "（二十三）"

                                        Case 24
                                            lsRange.Text = "（二十四）"

                                        Case 25
                                            lsRange.Text = "（二十五）"

                                        Case 26
                                            lsRange.Text = "（二十六）"

                                        Case 27
                                            lsRange.Text = "（二十七）"

                                        Case 28
                                            lsRange.Text = "（二十八）"

                                        Case 29
                                            lsRange.Text = "（二十九）"

                                        Case 30
                                            lsRange.Text = "（三十）"

                                        Case 31
                                            lsRange.Text = "（三十一）"

                                        Case 32
                                            lsRange.Text = "（三十二）"

                                        Case 33
                                            lsRange.Text = "（三十三）"

                                        Case 34
                                            lsRange.Text = "（三十四）"

                                        Case 35
                                            lsRange.Text = "（三十五）"

                                        Case 36
                                            lsRange.Text = "（三十六）"

                                        Case 37
                                            lsRange.Text = "（三十七）"

                                        Case 38
                                            lsRange.Text = "（三十八）"

                                        Case 39
                                            lsRange.Text = "（三十九）"

                                        Case 40
                                            lsRange.Text = "（四十）"

                                        Case 41
                                            lsRange.Text = "（四十一）"

                                        Case 42
                                            lsRange.Text = "（四十二）"

                                        Case 43
                                            lsRange.Text = "（四十三）"

                                        Case 44
                                            lsRange.Text = "（四十四）"

                                        Case 45
                                            lsRange.Text = "（四十五）"

                                        Case 46
                                            lsRange.Text = "（四十六）"

                                        Case 47
                                            lsRange.Text = "（四十七）"

                                        Case 48
                                            lsRange.Text = "（四十八）"

                                        Case 49
                                            lsRange.Text = "（四十九）"

                                        Case 50
                                            lsRange.Text = "（五十）"

                                    End Select
                                    ' The pink highlight is applied to lsRange after the
                                    ' replacement, so it covers just the new number text.
                                    lsRange.HighlightColorIndex = word.WdColorIndex.wdPink
                                    ' The log row carries the depth label, the page, the first 15
                                    ' characters of the paragraph, item kind 111 and the colour
                                    ' configured for that level.
                                    WFS.mController.排版ListView(WFS.Cout_PB, "1.1", CStr(.Information(word.WdInformation.wdActiveEndPageNumber)), Left(WFS.oWORD.Selection.Paragraphs(1).Range.Text, 15), "中石油早期编号转化", "", 111, WFS.数字_2Ji.Color_颜色)
                                Else
                                    WFS.mController.排版ListView(WFS.Cout_PB, "正文", CStr(.Information(word.WdInformation.wdActiveEndPageNumber)), Left(lsRange.Text, 15), "未处理，编号异常", "", 1, WFS.Col_未处理颜色)
                                End If
                            End If
                        Case 2 '第二级标题
                            If VS_中石化早期编号转化_三级 Then
                                ' Same narrowing as the first case: the range covers only the
                                ' number before Jb.
                                lsRange = WFS.W0.Range(WFS.oWORD.Selection.Paragraphs(1).Range.Start, WFS.oWORD.Selection.Paragraphs(1).Range.Start + Jb - 1)
                                sZZ = lsRange.Text.Split(WFS.C_章与节.分隔符1) '分割段落 sArr(0)=1建筑-施工,sArr(1)=设计
                                ' For "1.2.3" the segments are "1", "2" and "3", so the number
                                ' becomes 3、 and the first two segments are dropped.
                                lsRange.Text = sZZ(2) & "、"
                                lsRange.HighlightColorIndex = word.WdColorIndex.wdPink
                                WFS.mController.排版ListView(WFS.Cout_PB, "1.1.1", CStr(.Information(word.WdInformation.wdActiveEndPageNumber)), Left(WFS.oWORD.Selection.Paragraphs(1).Range.Text, 15), "中石油早期编号转化", "", 111, WFS.数字_3Ji.Color_颜色)
                            End If
                        Case 3 '第三级标题
                            If VS_中石化早期编号转化_四级 Then
                                lsRange = WFS.W0.Range(WFS.oWORD.Selection.Paragraphs(1).Range.Start, WFS.oWORD.Selection.Paragraphs(1).Range.Start + Jb - 1)
                                sZZ = lsRange.Text.Split(WFS.C_章与节.分隔符1) '分割段落 sArr(0)=1建筑-施工,sArr(1)=设计
                                lsRange.Text = "（" & sZZ(3) & "）"
                                lsRange.HighlightColorIndex = word.WdColorIndex.wdPink
                                WFS.mController.排版ListView(WFS.Cout_PB, "1.1.1.1", CStr(.Information(word.WdInformation.wdActiveEndPageNumber)), Left(WFS.oWORD.Selection.Paragraphs(1).Range.Text, 15), "中石油早期编号转化", "", 111, WFS.数字_4Ji.Color_颜色)
                            End If
                        Case Else
                            ' Four or more separators are never converted; they are logged with
                            ' the important-item colour.
                            WFS.mController.排版ListView(WFS.Cout_PB, "警告！", CStr(WFS.oWORD.Selection.Information(word.WdInformation.wdActiveEndPageNumber)), lsRange.Text, "未处理，编号过长", "", 1, WFS.Col_重要颜色)
                    End Select

                End With
            Else

                WFS.mController.排版ListView(WFS.Cout_PB, "警告！", CStr(WFS.oWORD.Selection.Information(word.WdInformation.wdActiveEndPageNumber)), lsRange.Text, "未处理，段落包含域(目录,公式...)", "", 1, WFS.Col_未处理颜色)


            End If
        Catch
            ' Any COM or conversion error inside this routine is absorbed here. It is logged as a
            ' row, and the main walk continues with the next paragraph.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误，请重启Word", CStr(WFS.oWORD.Selection.Information(word.WdInformation.wdActiveEndPageNumber)), lsRange.Text, "未处理，异常", "", 1, WFS.Col_重要颜色)
        End Try
    End Sub
#End Region

#End Region
    ''' <summary>
    ''' Makes Word visible and switches screen updating and all alert dialogs back on. On Error
    ''' Resume Next lets each later setting still be attempted if an earlier one fails.
    ''' </summary>
    Private Sub 开启Word提示()
        On Error Resume Next

        WFS.oWORD.Visible = True
        WFS.oWORD.Application.ScreenUpdating = True '开启屏幕更新功能，可以边工作边看到工作过程。
        WFS.oWORD.DisplayAlerts = word.WdAlertLevel.wdAlertsAll '开启Word的提示框
    End Sub

#End Region

End Class
