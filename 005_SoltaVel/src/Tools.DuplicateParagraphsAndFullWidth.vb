' Two proofreading passes over the Word document. The duplicate-paragraph check gathers the
' paragraph texts to examine and sorts them so equal texts sit side by side. For each text that
' occurs more than once, it runs Word's Find over the document, reports each whole-paragraph hit
' to the controller's list views and marks it. The half-/full-width pass runs a chain of wildcard
' calls to 单字符批量替换_纠错工具, most gated by the enterprise settings. Both show progress through
' WFS.mController, and the duplicate check ends early once the controller stops running.
Imports Microsoft.Office.Interop
Imports Microsoft.Win32
Imports System.Drawing
Imports System.Windows.Forms

Imports WdFlySet

Imports LaMarvin.Windows.Forms  ''ColorPicker
Partial Public Class Tools

#Region "检查重复段落纠错报告"
    Private Sub 子函数_检查重复段落()
        ''检查重复段落
        Dim LastPS As Integer, PSt As Integer, PEn As Integer, PSNum As Integer
        Dim TempStr As String, StrText As String, LastStr As String
        Dim TempArr() As String
        Dim Rng As Word.Range, i As Integer
        With WFS.W0
            ' When tables are excluded, only text outside tables is collected: before the first
            ' table, between each pair of tables, and after the last.
            If (Not WFS.C_企业化设置.纠错报告_重复段落包括表格 And .Tables.Count > 0) Then
                .Paragraphs.First.Range.Select()
                StrText = .Range(Start:=.Range().Start, End:=.Tables(1).Range.Start).Text
                For i = 1 To .Tables.Count - 1
                    Rng = .Range(Start:=.Tables(i).Range.End, End:=.Tables(i + 1).Range.Start)
                    StrText = StrText & Rng.Text
                    ' With 4 tables, i runs from 1 to 3, giving 25, 50 and 75 percent.
                    WFS.mController.SetPercent(CInt(i / .Tables.Count * 100))
                    WFS.mController.Display("正在分析文档...")
                Next
                ' After the loop i equals Tables.Count, so this takes the text after the last
                ' table; with a single table the loop is skipped and i is 1.
                Rng = .Range(Start:=.Tables(i).Range.End, End:=.Range.End)
                StrText = StrText & Rng.Text
                TempArr = Split(StrText, vbCr)
            Else
                ' Chr(7) is Word's cell-end mark, so removing it lets cell text compare like
                ' ordinary paragraphs.
                TempStr = Replace(WFS.C_选择区域.Rng_选择范围.Text, Chr(7), String.Empty)
                '文字列を改行コードで分割
                TempArr = Split(TempStr, vbCr)
            End If
        End With
        ' Sorting places identical paragraph texts next to each other, so a repeat is found by
        ' comparing with the previous entry.
        Array.Sort(TempArr)
        PSNum = UBound(TempArr)
        PSt = 0
        LastStr = ""
        For PSt = 0 To PSNum
            StrText = TempArr(PSt)
            LastPS = Len(StrText)
            ' Empty and one-character texts, such as blank paragraphs, are skipped.
            If LastPS > 1 Then
                ' This fires once per repeated text, at its second sorted copy; later copies also
                ' equal the entry two back. For A, A, A it fires only at index 1.
                If LastStr = StrText AndAlso (PSt < 2 OrElse TempArr(PSt - 2) <> StrText) Then
                    ' Word's Find accepts at most 255 characters, so long texts are searched by
                    ' prefix, while LastPS keeps the full length for the length check below.
                    If LastPS > 255 Then StrText = Left(StrText, 255)
                    If WFS.mController.Running Then
                        ' PSt is at least 1 here, because index 0 cannot equal the empty initial
                        ' LastStr, so PSNum is at least 1.
                        WFS.mController.SetPercent(CInt(PSt / PSNum * 100))
                        WFS.mController.Display("正在分析重复段落...")
                    Else
                        WFS.mController.Completed(True)
                        Exit For
                    End If
                    '区域设置
                    Pri_SelectRange = WFS.oWORD.Selection
                    With Pri_SelectRange
                        ' Each search starts again from the start point of the selection area and
                        ' runs forward without wrapping.
                        WFS.C_选择区域.Rng_开始点.Select()
                        With .Find
                            '全て取り消し
                            .ClearFormatting()
                            .Replacement.ClearFormatting()
                            .Text = StrText
                            .Replacement.Text = ""
                            .Forward = True
                            .Wrap = Word.WdFindWrap.wdFindStop
                            .Format = False
                            .MatchCase = False
                            .MatchWholeWord = False
                            .MatchAllWordForms = False
                            .MatchSoundsLike = False
                            .MatchWildcards = False
                        End With
                        '检索が成功する度
                        PEn = -2
                        ' PEn starts at -2 so the first hit can never look adjacent to a previous
                        ' one.
                        While .Find.Execute()
                            Rng = .Paragraphs(1).Range
                            If WFS.Chk_限于选定区域 Then
                                ' With the limit-to-selection option on, the first hit outside the
                                ' selection ends the search for this text.
                                If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then Exit While
                            End If
                            ' Characters.Count includes the paragraph mark, so only hits that fill
                            ' a whole paragraph count; a prefix inside a longer paragraph is
                            ' skipped.
                            If LastPS = (Rng.Characters.Count - 1) Then
                                If Not .Information(Word.WdInformation.wdWithInTable) Then
                                    ' Adjacent repeat: the previous hit ended one character, its
                                    ' paragraph mark, before this start, e.g. PEn 20 and .Start
                                    ' 21.
                                    If (PEn + 1) = .Start Then   ''连续重复
                                        WFS.mController.排版ListView(WFS.Cout_PB, "连续重复", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, .Text, "连续重复段落", "", 4, WFS.Col_警告颜色)
                                        If WFS.Chk_生成纠错报告 Then
                                            WFS.mController.段落ListView(WFS.Cout_Par, "连续重复", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(.Text, vbTab, " "), 15), "连续重复段落", "4", WFS.Col_警告颜色)
                                        End If
                                        标识提示(.Range, 1, 0, Word.WdColorIndex.wdPink)
                                    Else
                                        ''/重复段落
                                        WFS.mController.排版ListView(WFS.Cout_PB, "重复段落", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, .Text, "", "", 111, WFS.Col_默认颜色)
                                        If WFS.Chk_生成纠错报告 Then
                                            WFS.mController.段落ListView(WFS.Cout_Par, "重复段落", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(.Text, vbTab, " "), 15), "", "111", WFS.Col_默认颜色)
                                        End If
                                        标识提示(.Range, 0, 2, Word.WdColorIndex.wdPink)
                                    End If
                                Else
                                    ' Hits inside tables are reported only when tables are
                                    ' included.
                                    If WFS.C_企业化设置.纠错报告_重复段落包括表格 Then
                                        ''表内
                                        If (PEn + 1) = .Start Then
                                            WFS.mController.排版ListView(WFS.Cout_PB, "连续重复", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, .Text, "表内", "", 4, WFS.Col_警告颜色)
                                            If WFS.Chk_生成纠错报告 Then
                                                ' The preview drops the paragraph's last character,
                                                ' turns tabs into spaces and keeps 15 characters.
                                                WFS.mController.段落ListView(WFS.Cout_Par, "连续重复", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(Mid(.Text, 1, Rng.Text.Length - 1), vbTab, " "), 15), "连续重复段落(表内)", "4", WFS.Col_警告颜色)
                                            End If
                                            标识提示(.Range, 1, 0, Word.WdColorIndex.wdPink)
                                        Else
                                            WFS.mController.排版ListView(WFS.Cout_PB, "重复段落", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, .Text, "表内", "", 111, WFS.Col_表格颜色)
                                            If WFS.Chk_生成纠错报告 Then
                                                WFS.mController.段落ListView(WFS.Cout_Par, "重复段落", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(Replace(Mid(.Text, 1, Rng.Text.Length - 1), vbTab, " "), 15), "表内", "111", WFS.Col_表格颜色)
                                            End If
                                            标识提示(.Range, 0, 2, Word.WdColorIndex.wdPink)
                                        End If
                                    End If
                                End If
                                ' PEn is updated only for whole-paragraph hits, so skipped partial
                                ' hits do not break an adjacency chain.
                                PEn = .End
                            End If
                            ' Collapsing to the end lets the next Execute continue after this hit
                            ' instead of matching it again.
                            .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
                        End While
                    End With
                    Pri_SelectRange = Nothing
                End If
                LastStr = StrText
            End If
        Next
    End Sub
#End Region

#Region "半角全角符号自动统一纠错工具"
    ''' <summary>
    ''' Each call passes a wildcard pattern, the symbols to find and their counterparts in the same
    ''' order, and a label for the report.
    ''' </summary>
    Private Sub Tools_纠错工具_修正半角全角符号()
        WFS.mController.设置总完成量("请最小化Word以提高速度")
        WFS.mController.Display("半角全角符号自动修正...")
        With WFS
            ' Matches a full-width period between two digits and pairs it with the half-width
            ' period.
            If .C_企业化设置.纠错报告_数字间半角统一 Then
                单字符批量替换_纠错工具("[0-9]．[0-9]", "．", ".", False, 0, True, " 数字间,已修正")
            End If
            ' Matches full-width ；，： after a letter and before a letter, comma or space/tab,
            ' pairing them with ;,: in that order.
            If .C_企业化设置.纠错报告_字母间半角统一 Then
                单字符批量替换_纠错工具("[A-Za-z][；，：][A-Za-z," & WFS.KeyWords.Str_空格和制表符 & "]", "；，：", ";,:", False, 0, True, " 字母间,已修正")
            End If
            ' These two calls cover half-width ;,:.~ after and then before a character in the
            ' range used here for Chinese text.
            If .C_企业化设置.纠错报告_汉字前后全角统一 Then
                单字符批量替换_纠错工具("[─-﨩][;,:.~]", ";,:.~", "；，：．～", False, 0, True, " 汉字后,已修正")
                单字符批量替换_纠错工具("[;,:.~][─-﨩]", ";,:.~", "；，：．～", False, 0, True, " 汉字前,已修正")
            End If
            If .C_企业化设置.纠错报告_段落首部全角统一 Then
                单字符批量替换_纠错工具("[\(\)]", "()", "（）", True, 5, True, " 序号中,已修正")
            End If
        End With
        单字符批量替换_纠错工具("[!A-Za-z0-9\[\]\(\)][;,:.~]", ";,:.~", "；，：．～", False, 0, False, "半角前非字母或数字")
        单字符批量替换_纠错工具("[" & WFS.KeyWords.Str_空格和制表符 & "][：:。．.、，,；;~～]", "：:。．.、，,；;~～", "：:。．.、，,；;~～", False, 0, False, "符号前有空格")
    End Sub
#End Region


End Class
