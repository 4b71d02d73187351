' Helpers for a Word document formatter that find caption keywords in a paragraph, measure how
' many characters fill one line, and pad a paragraph with spaces so its leading title sits
' centered, plus a table-by-table automatic pagination pass. The keyword finders return a 1-based
' offset into the paragraph text, and the padding routines take that offset as 关键字位置. The two
' line-measuring functions insert temporary filler into the live document, grow it until the
' paragraph wraps, count what they added and then delete it. All of them read and change the
' document through WFS.W0, and several depend on the current Word selection.
Imports WdFlySet.KeyWords
Imports WdFlySet.设置类
Imports WdFlySet.NetClass
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Partial Public Class OneKey

#Region "删除标题整行文字"
    ''' <summary>
    ''' Works only when the paragraph fits on one line; otherwise it returns 0. The result is the
    ''' number of characters inserted at the paragraph start before it wraps to a third line, so it
    ''' approximates one full line's capacity.
    ''' </summary>
    Private Function 返回标题整行字符数(ByVal 待处理段落 As Word.Range, 关键字位置 As Integer) As Integer
        Dim str1整行, rng1整行, rng As Word.Range
        Dim intStr1整行 As Integer, int换行数 As Integer
        With 待处理段落
            rng1整行 = WFS.W0.Range(待处理段落.Start, 待处理段落.Start + 关键字位置 - 1)
            With rng1整行
                intStr1整行 = .ComputeStatistics(Word.WdStatistic.wdStatisticCharactersWithSpaces) +
                .ComputeStatistics(Word.WdStatistic.wdStatisticFarEastCharacters)
            End With
            '处理整行为标题，只有一个段落的情况
            int换行数 = 0
            If .ComputeStatistics(Word.WdStatistic.wdStatisticLines) = 1 Then
                ' The filler is 24 characters plus a Chr(11) manual line break, which is why the
                ' counter starts at 25. After this the paragraph has two lines, and each "8"
                ' lengthens the new first line until it spills onto a third.
                rng1整行.InsertBefore("111111111111111111111111" & Chr(11))
                int换行数 = 25
                Do Until .ComputeStatistics(Word.WdStatistic.wdStatisticLines) >= 3
                    rng1整行.InsertBefore("8")
                    int换行数 += 1
                Loop
                If int换行数 > 0 Then
                    ' Deletes exactly the characters inserted above, so the paragraph text is left
                    ' as it was.
                    WFS.W0.Range(待处理段落.Start, 待处理段落.Start + int换行数).Delete()
                End If
            End If

        End With
        rng1整行 = Nothing
        Return int换行数
    End Function
    ''' <summary>
    ''' Same measurement taken at the end of the text instead of the start. The range runs from the
    ''' keyword to just before the paragraph mark. It returns 0 when the keyword was not found or
    ''' the paragraph already spans more than one line.
    ''' </summary>
    Private Function 返回关键字整行字符数(ByVal 待处理段落 As Word.Range, 关键字位置 As Integer) As Integer
        Dim str1整行, rng1整行, rng As Word.Range
        Dim intStr1整行 As Integer, int换行数 As Integer, int空格数 As Integer
        Dim int编号字符数 As Integer, strAll, strHead As String
        Dim i, A, intCount As Integer
        Dim boo关键字后还有其他字符 As Boolean

        If 关键字位置 > 0 Then
            With 待处理段落
                rng1整行 = WFS.W0.Range(待处理段落.Start + 关键字位置 - 1, 待处理段落.End - 1)
                With rng1整行
                    intStr1整行 = .ComputeStatistics(Word.WdStatistic.wdStatisticCharactersWithSpaces) +
                    .ComputeStatistics(Word.WdStatistic.wdStatisticFarEastCharacters) + 1
                End With
                '处理整行为标题，所剩文字只有一个段落的情况  以免只有一个标题且后面没有其他字符的情况下自动遁为空白
                int换行数 = 0
                If .ComputeStatistics(Word.WdStatistic.wdStatisticLines) = 1 Then
                    rng1整行.InsertAfter(Chr(11) & "888888888844446666666666")
                    ' Moves the application selection as a side effect, so callers should not rely
                    ' on where the selection was before.
                    WFS.oWORD.Selection.MoveDown(Word.WdUnits.wdLine, 1)
                    int换行数 = 25
                    Do Until .ComputeStatistics(Word.WdStatistic.wdStatisticLines) >= 3
                        rng1整行.InsertAfter("6")
                        int换行数 += 1
                    Loop
                    If int换行数 > 0 Then
                        ' Removes the 25 filler characters and every added "6" from just before
                        ' the paragraph mark. The returned value is one less than that count. For
                        ' example, if 10 sixes were needed, 35 characters are deleted and 34 is
                        ' returned.
                        WFS.W0.Range(待处理段落.End - 1 - int换行数, 待处理段落.End - 1).Delete()
                        int换行数 -= 1
                    End If
                End If
            End With

            rng1整行 = Nothing

        Else
            int换行数 = 0
        End If

        Return int换行数

    End Function
    ''' <summary>
    ''' Acts only when the character just before the keyword is a space (32), "@" (64) or tab (9),
    ''' and the keyword is neither the first character nor one of the last two. It centers the
    ''' paragraph, then uses the horizontal positions of the first and last characters to decide how
    ''' many spaces to insert before the keyword and how many to remove.
    ''' </summary>
    Private Sub BAK2段落中间插入空格使前部标题居中(ByVal 待处理段落 As Word.Range, 关键字位置 As Integer)
        Dim str1整行, str1段后部, rng1段后部, rng空格 As Word.Range
        Dim intStr1整行, int1段后部, int空格数 As Integer
        Dim int编号字符数 As Integer, strAll, strHead As String
        Dim i, A, intCount, iCount, iFirstWidth, iLastWidth As Integer

        With 待处理段落
            If 关键字位置 > 1 And 关键字位置 < 待处理段落.Characters.Count - 1 Then
                A = Asc(.Characters(关键字位置 - 1).Text)
                ' Counts characters from the keyword to the end, paragraph mark included. For a
                ' 20-character paragraph with the keyword at 8, this is 13.
                int1段后部 = 待处理段落.Characters.Count - (关键字位置 - 1)
                If (A = 32 Or A = 64 Or A = 9) Then  '半角空格   或者@，用于判断是否需要居中的情况 
                    rng空格 = WFS.W0.Range(.Start + 关键字位置 - 1, .End - 1)
                    With 待处理段落.ParagraphFormat
                        .Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
                    End With
                    待处理段落.Characters.First.Select()
                    iFirstWidth = WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToTextBoundary)
                    待处理段落.Characters.Last.Select()
                    iLastWidth = WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToTextBoundary)
                    ' 末尾添加空格，体验beta12：关键字后部取空格个数校正一行宽度
                    Do Until iLastWidth <> iFirstWidth
                        ' Each pass inserts a whole block of int1段后部 spaces and re-reads the
                        ' selection position. The loop stops as soon as the last character's
                        ' position differs from the first's.
                        rng空格.InsertBefore(Space(int1段后部))
                        iLastWidth = WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToTextBoundary)
                    Loop
                    WFS.oWORD.Selection.MoveLeft(Word.WdUnits.wdCharacter, int1段后部, Word.WdMovementType.wdMove)
                    iLastWidth = WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToTextBoundary)
                    Do Until iFirstWidth <= iLastWidth
                        rng空格.InsertBefore(Space(1))
                        iLastWidth = WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToTextBoundary)
                    Loop
                    rng空格.Characters.Last.Select()
                    Dim iLast As Integer = WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToTextBoundary) - 1

                    ' Deletes the character before the keyword one at a time until the last
                    ' character of rng空格 sits left of the first character's position by at least
                    ' one unit.
                    Do Until iFirstWidth > iLast '比第一个字的宽度多1.无论奇数偶数时，要么是减1宽度，要么首尾相等
                        intCount += 1
                        待处理段落.Characters(关键字位置 - 1).Delete()
                        rng空格.Characters.Last.Select()
                        iLast = WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToTextBoundary) - 1
                    Loop

                    ' 去掉空格，35/4时末尾多数2列，应该是跟图片段有关系
                    i = 1
                    iCount = 待处理段落.Characters.Count
                    Do Until A <> 32 And A <> 64 And A <> 9
                        A = Asc(.Characters(iCount - int1段后部 - i).Text)
                        i += 1
                    Loop
                    intCount = 1
                End If
            End If
        End With
        待处理段落 = Nothing
    End Sub
    Private Sub BAK段落中间插入空格整行居中(ByVal 待处理段落 As Word.Range, 关键字位置 As Integer)
        Dim str1整行, 前部整行Rng, rng空格 As Word.Range
        Dim 本行值, int标题整行字符数, int关键字整行字符数 As Integer
        Dim int编号字符数, boo换行 As Integer
        With 待处理段落

            ' Pads the text before the keyword one space at a time until the centered paragraph
            ' wraps. It then trims leading characters of rng空格 until the selected last character
            ' is back at or left of the first character's position.
            If 关键字位置 > 1 And 关键字位置 < .Characters.Count - 1 Then
                本行值 = Asc(待处理段落.Characters(关键字位置 - 1).Text)
                ' 末尾添加空格，体验beta12：关键字后部取空格个数校正一行宽度
                If (本行值 = 32 Or 本行值 = 64 Or 本行值 = 9) Then  '半角空格    @，用于判断是否需要居中的情况'
                    rng空格 = WFS.W0.Range(.Start + 关键字位置 - 1, .End - 1)
                    .ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphCenter
                    Do Until .ComputeStatistics(Word.WdStatistic.wdStatisticLines) <> 1
                        rng空格.InsertBefore(Space(1))
                    Loop
                    .Characters.First.Select()
                    ' Despite their names, boo换行 holds the first character's horizontal position
                    ' and int编号字符数 holds the last character's.
                    boo换行 = WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToTextBoundary)
                    .Characters.Last.Select()
                    int编号字符数 = WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToTextBoundary)
                    Do Until int编号字符数 <= boo换行
                        rng空格.Characters(1).Delete()
                        int编号字符数 = WFS.oWORD.Selection.Information(Word.WdInformation.wdHorizontalPositionRelativeToTextBoundary)
                    Loop

                End If

            End If
        End With
        rng空格 = Nothing
        待处理段落 = Nothing
    End Sub

    ''' <summary>
    ''' Does nothing when either measured line width is 0, which is what the two measuring functions
    ''' return when they could not measure.
    ''' </summary>
    Private Sub BAK段落中间插入空格使前部标题居中(ByVal 待处理段落 As Word.Range, 关键字位置 As Integer, 标题整行字符数 As Integer, 关键字整行字符数 As Integer)
        Dim rng整行, rng空格, range前部整行, range关键字前部, range关键字到空格, range关键字到段落末尾 As Word.Range
        Dim int关键字前部字符数, int关键字到空格字符数, string关键字到段落末尾字符数, 空格数, i, A, intCount As Integer
        Dim 空格后面字符数, doc0段落 As Integer
        If 标题整行字符数 = 0 Or 关键字整行字符数 = 0 Then
            Return
        End If
        With 待处理段落
            If 关键字位置 > 1 And 关键字位置 < .Characters.Count - 1 Then
                A = Asc(待处理段落.Characters(关键字位置 - 1).Text)
                If A = 32 Or A = 64 Or A = 9 Then  '半角空格  半角@  tab
                    rng空格 = WFS.W0.Range(.Start + 关键字位置 - 1, .End)
                    .ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphRight
                    ' Walks left from the separator to the last character that is not a space, "@"
                    ' or tab. If every earlier character is a separator, i ends at 0 and the front
                    ' range is empty.
                    For i = 关键字位置 - 1 To 1 Step -1
                        A = Asc(.Characters(i).Text)
                        If Not (A = 32 Or A = 64 Or A = 9) Then
                            Exit For
                        End If
                    Next
                    range前部整行 = WFS.W0.Range(.Start, .Start + i)
                    range关键字前部 = WFS.W0.Range(.Start + i, .Start + 关键字位置 - 1)
                    ' Adding the FarEastCharacters count to CharactersWithSpaces counts each East
                    ' Asian character twice, as a rough display width.
                    int关键字前部字符数 = range前部整行.ComputeStatistics(Word.WdStatistic.wdStatisticCharactersWithSpaces) +
                    range前部整行.ComputeStatistics(Word.WdStatistic.wdStatisticFarEastCharacters)
                    doc0段落 = range关键字前部.ComputeStatistics(Word.WdStatistic.wdStatisticCharactersWithSpaces) +
                    range关键字前部.ComputeStatistics(Word.WdStatistic.wdStatisticFarEastCharacters)
                    空格数 = rng空格.ComputeStatistics(Word.WdStatistic.wdStatisticCharactersWithSpaces) +
                    rng空格.ComputeStatistics(Word.WdStatistic.wdStatisticFarEastCharacters)

                    With My.Settings
                        空格后面字符数 = (标题整行字符数 - int关键字前部字符数) \ 2 - 空格数
                        '(35 - 21) / 2 - 1 = 6
                        '(35 - 22) / 2 - 1 = 5
                        If 空格后面字符数 > 0 Then
                            ' Replaces the whole separator run before the keyword, so any earlier
                            ' padding is discarded rather than added to.
                            range关键字前部.Text = Space(空格后面字符数)
                        Else
                            range关键字前部.Text = Space(2)
                        End If
                    End With
                    range前部整行 = Nothing
                    range关键字前部 = Nothing
                    rng空格 = Nothing
                End If
            End If
        End With
        待处理段落 = Nothing
    End Sub
    ''' <summary>
    ''' Scans the keyword array from its last element to its first and takes each keyword's last
    ''' occurrence. With {"AB","CD"} and text "xxCDyyAB", "CD" is found at 3 first. If 找到最靠后的 is
    ''' set, "AB" at 7 replaces it; otherwise the loop exits and returns 3. A keyword that is
    ''' missing leaves the result at 0, so the next one is still tried. The function returns 0 if
    ''' none match.
    ''' </summary>
    Private Function 段落关键字判断(ByVal lsRange As Word.Range, 关键字() As String, ByVal 找到最靠后的 As Boolean) As Integer
        ' 关键字判断_带空格 用于没有带空格的情况 
        Dim str合并的单元格 As String
        Dim str1段后部 As String
        Dim i, A, intCount As Integer
        Dim intCharacterCount As Integer, 关键字位置 As Integer
        '找到关键字存在的最后一个位置
        关键字位置 = 0
        str1段后部 = lsRange.Text   '整个段落文字
        For i = UBound(关键字) To 0 Step -1
            If 关键字位置 = 0 Then
                关键字位置 = InStrRev(str1段后部, 关键字(i))
            ElseIf 找到最靠后的 Then
                If InStrRev(str1段后部, 关键字(i)) > 关键字位置 Then
                    关键字位置 = InStrRev(str1段后部, 关键字(i))
                End If
            Else
                Exit For
            End If
        Next
        Return 关键字位置
    End Function

    ''' <summary>
    ''' Like 段落关键字判断, but a hit counts only if the character before it appears in
    ''' WFS.KeyWords.Str_空格和制表符. A hit at position 1 is never accepted. Only each keyword's last
    ''' occurrence is tested, so earlier occurrences preceded by a space are not considered.
    ''' </summary>
    Private Function 段落关键字判断_带空格(ByVal lsRange As Word.Range, 关键字() As String, ByVal 找到最靠后的 As Boolean) As Integer
        Dim str合并的单元格 As String
        Dim str1段后部 As String
        Dim i, A, intCount As Integer
        Dim intCharacterCount As Integer, 关键字位置, 关键字HeadSpacePosition, 关键字HeadPosition As Integer
        '找到关键字存在的最后一个位置
        关键字位置 = 0
        str1段后部 = lsRange.Text   '整个段落文字
        For i = UBound(关键字) To 0 Step -1
            关键字HeadSpacePosition = 0
            If 关键字位置 = 0 Then
                关键字HeadPosition = InStrRev(str1段后部, 关键字(i))
                ' Chars is 0-based while InStrRev is 1-based, so index 关键字HeadPosition - 2 is the
                ' character immediately before the keyword.
                If 关键字HeadPosition > 1 Then
                    '保证前面前面没有其他字符 要么是0，要么是1，要么超数组边界 
                    关键字HeadSpacePosition = InStr(WFS.KeyWords.Str_空格和制表符, str1段后部.Chars(关键字HeadPosition - 2))
                    If 关键字HeadSpacePosition > 0 Then
                        关键字位置 = 关键字HeadPosition
                    End If
                End If
            ElseIf 找到最靠后的 Then
                关键字HeadPosition = InStrRev(str1段后部, 关键字(i))
                If 关键字HeadPosition > 关键字位置 And 关键字HeadPosition > 1 Then
                    '保证前面前面没有其他字符 '要么是0，要么是1，超过边界
                    关键字HeadSpacePosition = InStr(WFS.KeyWords.Str_空格和制表符, str1段后部.Chars(关键字HeadPosition - 2))
                    '关键字位置 - 1 代表插入符号的序数
                    '关键字位置 - 2 代表关键字前面的那个字符，要么是0，要么是1，要么超数组边界
                    If 关键字HeadSpacePosition > 0 Then
                        关键字位置 = 关键字HeadPosition
                    End If
                End If

            Else
                Exit For
            End If
        Next
        Return 关键字位置
    End Function
    ''' <summary>
    ''' Returns the last occurrence of a single keyword; the 找到最靠后的 argument is not used.
    ''' </summary>
    Private Function BAK段落关键字判断(ByVal lsRange As Word.Range, 关键字 As String, ByVal 找到最靠后的 As Boolean) As Integer
        Dim str整行 As String
        Dim 关键字位置 As Integer
        关键字位置 = InStrRev(lsRange.Text, 关键字)
        Return 关键字位置
    End Function
#End Region

    ''' <summary>
    ''' Runs 子程序_单表格自动分页 on every table in the selected range, with a progress bar and support for
    ''' cancelling. The table index passed along continues from the number of tables in front of the
    ''' selection.
    ''' </summary>
    Private Sub Auto_表格工具_表格自动分页()
        Dim tab表格处理 As Word.Table
        Dim i, intAllTableNumber, intAllTableNumberFormer As Integer
        If WFS.Chk_限于选定区域 = True Or WFS.Chk_一键处理 Then
            intAllTableNumberFormer = WFS.C_选择区域.Rng_前部范围.Tables.Count
            intAllTableNumber = WFS.C_选择区域.Rng_前部范围.Tables.Count + WFS.C_选择区域.Rng_选择范围.Tables.Count
            '一定要！前部范围有表格 前部范围可能文档有表格  所选选定区域不一定有表格（但前部范围的表格化零为整也要处理）
            If intAllTableNumber > WFS.W0.Range().Tables.Count Then
                intAllTableNumber = WFS.W0.Range().Tables.Count
                intAllTableNumberFormer -= 1
            End If
        Else
            intAllTableNumberFormer = 0
            intAllTableNumber = WFS.W0.Range().Tables.Count
        End If
        ' Reset before the loop so that the per-table routine starts without a last-row page
        ' carried over from an earlier run.
        WFS.PreviousObj.intTableLastRow_Page = 0
        WFS.mController.SetPercent(0) : WFS.mController.Display("表格自动分页...共{" & intAllTableNumber - intAllTableNumberFormer & "}表格")
        ' Iterates Rng_选择范围 in both branches, while the percentage divides the running index by
        ' the total. For example, with 4 tables in front and 10 in all, the first table processed
        ' reports 5 / 10 * 100 = 50.
        For Each tab表格处理 In WFS.C_选择区域.Rng_选择范围.Tables
            intAllTableNumberFormer += 1
            Try
                If WFS.mController.Running = True Then
                    WFS.mController.SetPercent(intAllTableNumberFormer / intAllTableNumber * 100)
                Else
                    ' Stops the whole pass when the controller is no longer running and marks the
                    ' run completed. Tables not yet reached are left untouched.
                    WFS.mController.Completed(True)
                    Return
                End If
                子程序_单表格自动分页(tab表格处理, intAllTableNumberFormer)
            Catch errTableReport As Exception
                ' A failure on one table is logged to the list view with its index and does not
                ' stop the loop, so later tables are still processed.
                WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", intAllTableNumberFormer.ToString,
                                          "发生在表格自动分页中：", errTableReport.Message + "",
                                         "", 7, WFS.Col_警告颜色)
            End Try
        Next

    End Sub


End Class
