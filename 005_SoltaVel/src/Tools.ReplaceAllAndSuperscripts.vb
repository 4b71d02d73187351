' Runs two Word automation tools on the active document through WFS: a wildcard find-and-replace
' driven by saved settings, and a chain of unit-symbol, superscript, subscript, reference and
' lookup-file formatting passes. The replace routine parks the Word Selection at
' WFS.C_选择区域.Rng_开始点 and holds it in Pri_SelectRange while it works. It logs each outcome to the
' controller's ListView along with a page number, then releases the field. The formatting routine
' reads comma-separated lists from settings and hands each entry, with that category's case and
' width flags, to 单个单位符号及上下标字符处理.
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core

Imports WdFlySet.ClsWord
Imports System.Windows.Forms

Partial Public Class Tools
    ''' <summary>
    ''' Runs a wildcard replace-all, either once for the whole pattern or once per character of the
    ''' saved original string; 提示信息 is used only as the log label. Errors are logged for each
    ''' attempt instead of being thrown, so one failed character does not stop the remaining ones.
    ''' </summary>
    Private Sub 批量替换_一次性处理(ByVal Str_查找字符串 As String, ByVal 提示信息 As String)
        WFS.mController.设置总完成量("请最小化Word以提高速度")
        WFS.mController.Display("批量替换：" & My.Settings.VS_批量替换_原字符串)
        WFS.C_选择区域.Rng_开始点.Select()
        Pri_SelectRange = WFS.oWORD.Selection
        With Pri_SelectRange
            ' In per-character mode Str_查找字符串 is ignored; each character of VS_批量替换_原字符串 becomes
            ' its own search.
            If My.Settings.VS_批量替换模式_字符串逐个处理 Then '（取消对原查找和替换字符串的要求将导致该内容无效,现改为原字符串和替换字符串的长度比对，在不一致时则原字符串整体替换为现在替换字符串，在长度一致时进行逐个替换-20180216）
                For n As Integer = 1 To My.Settings.VS_批量替换_原字符串.Length
                    Try


                        Dim Temp_Str As String
                        ' With equal lengths characters map pairwise, e.g. original "ab" and
                        ' replacement "xy" give a→x and b→y; with replacement "xyz" both a and b
                        ' become "xyz".
                        If My.Settings.VS_批量替换_原字符串.Length = My.Settings.VS_批量替换_替换字符串.Length Then
                            Temp_Str = Mid(My.Settings.VS_批量替换_替换字符串, n, 1)
                        Else
                            Temp_Str = My.Settings.VS_批量替换_替换字符串
                        End If

                        '在正则表达中,以下字符有特殊作用：() [] {} * & ^ # ? < > - ! ,
                        '比如要匹配 * 号，那么在前面加 \*
                        Dim str_单字1 As String
                        Dim str_单字 As Char = Mid(My.Settings.VS_批量替换_原字符串, n, 1)
                        ' The character is escaped because MatchWildcards is on, e.g. "*" is
                        ' searched as "\*" so it matches a literal asterisk instead of any run of
                        ' text.
                        If InStr("()[]{}*&^#?<>-!,@\", str_单字) > 0 Then
                            str_单字1 = "\" & str_单字
                        Else
                            str_单字1 = str_单字
                        End If
                        With My.Settings
                            ' The configured before and after condition strings are concatenated
                            ' onto the replacement text, not onto the search pattern.
                            If .VS_批量替换_前1字符限制条件_选中 Then
                                Temp_Str = .VS_批量替换_前1字符限制条件_条件 & Temp_Str
                            End If
                            If .VS_批量替换_后1字符限制条件_选中 Then
                                Temp_Str = Temp_Str & .VS_批量替换_后1字符限制条件_条件
                            End If
                        End With
                        With .Find
                            .ClearFormatting() '清除搜索格式
                            .Replacement.ClearFormatting() '清除替换格式
                            .Text = str_单字1 '待查找和替换的字符串
                            .Replacement.Text = Temp_Str '需要替换的字符串
                            .Forward = True
                            ' The search starts from the start-point selection, and wdFindContinue
                            ' lets replace-all wrap past the end so the whole document is covered.
                            .Wrap = WdFindWrap.wdFindContinue
                            .Format = False
                            '使用通配符（Wildcards）进行查找和替换时（.MatchWildcards = True），以下三个参数的设置将被忽略，所以如果需要起作用，则需要个将.MatchWildcards  = false
                            .MatchCase = False '是否区分大小写
                            .MatchWholeWord = False '是否全字匹配，是否全字匹配，只有在英文状况下有效,全角字符和中文情况下设置无效。 
                            .MatchByte = False
                            .MatchAllWordForms = False
                            .MatchSoundsLike = False
                            .MatchWildcards = True '是否使用通配符
                        End With
                        .Find.Execute(Replace:=WdReplace.wdReplaceAll)
                        ' The log shows the unescaped source character and the page of the
                        ' selection's active end, not where matches occurred.
                        WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, .Information(WdInformation.wdActiveEndPageNumber).ToString, "一次性替换（不显示具体位置）", Mid(My.Settings.VS_批量替换_原字符串, n, 1) & "→" & Temp_Str, "", 39, WFS.Col_警告颜色)
                    Catch ee As Exception
                        WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, .Information(WdInformation.wdActiveEndPageNumber).ToString, "一次性替换（不显示具体位置）", "替换失败（如果在目录等域内请手工更新），" & ee.Message, "", 39, WFS.Col_忽略颜色)
                    End Try

                Next

            Else
                Try


                With .Find
                    .ClearFormatting() '清除搜索格式
                    .Replacement.ClearFormatting() '清除替换格式
                    ' The caller's pattern is used verbatim as a wildcard expression, so any
                    ' special characters in it must already be escaped.
                    .Text = Str_查找字符串
                    .Replacement.Text = My.Settings.VS_批量替换_替换字符串
                    .Forward = True
                    .Wrap = WdFindWrap.wdFindContinue
                    .Format = False
                    '使用通配符（Wildcards）进行查找和替换时（.MatchWildcards = True），以下三个参数的设置将被忽略，所以如果需要起作用，则需要个将.MatchWildcards  = false
                    .MatchCase = False '是否区分大小写
                    .MatchWholeWord = False '是否全字匹配，是否全字匹配，只有在英文状况下有效,全角字符和中文情况下设置无效。 
                    .MatchByte = False
                    .MatchAllWordForms = False
                    .MatchSoundsLike = False
                    .MatchWildcards = True '是否使用通配符
                End With
                .Find.Execute(Replace:=WdReplace.wdReplaceAll)
                ' The log text is built from the settings strings rather than from Str_查找字符串.
                WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, .Information(WdInformation.wdActiveEndPageNumber).ToString, "字符串整体全文替换", My.Settings.VS_批量替换_原字符串 & "→" & My.Settings.VS_批量替换_替换字符串, "", 39, WFS.Col_警告颜色)
                Catch ee As Exception
                    WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, .Information(WdInformation.wdActiveEndPageNumber).ToString, "字符串整体全文替换", "替换失败（如果在目录等域内请手工更新），" & ee.Message, "", 39, WFS.Col_忽略颜色)
                End Try
            End If

            ' Restores the selection to the start point before Pri_SelectRange is cleared, so
            ' later tools begin from the same place.
            WFS.C_选择区域.Rng_开始点.Select()
        End With
        Pri_SelectRange = Nothing
    End Sub


    ''' <summary>
    ''' 专用工具-上下标处理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Tools_专用工具_上下标处理()

        ' Any exception ends all remaining passes and is reported once in a system-modal message
        ' box.
        Try
            WFS.mController.SetPercent(0) '将任务完成百分比 设置为0
            WFS.mController.Display("上下标字符处理...")
            With My.Settings
                If .VS_统一单位符号_处理 Then
                    Dim tempstr_单位 As String
                    ' Only the first entry of the setting is read; a list such as "m2,m3" is split
                    ' into one call per item, and consecutive or trailing commas yield empty items
                    ' that are still passed on.
                    If InStr(.VS_统一单位符号_字符(0), ",", CompareMethod.Binary) > 0 Then
                        Dim temparr() As String = Split(.VS_统一单位符号_字符(0), ",")
                        For Each tempstr_单位 In temparr
                            单个单位符号及上下标字符处理(tempstr_单位, Enmu_上标下标单位符号.单位符号, My.Settings.VS_上下标设置_区分大小写比对文件, My.Settings.VS_上下标设置_区分全半角比对文件)
                        Next

                    Else
                        单个单位符号及上下标字符处理(.VS_统一单位符号_字符(0), Enmu_上标下标单位符号.单位符号, My.Settings.VS_上下标设置_区分大小写比对文件, My.Settings.VS_上下标设置_区分全半角比对文件)
                    End If

                End If
                ' Superscript and subscript lists follow the same split-or-single pattern, each
                ' with its own case and width flags; the passes always run in the order units,
                ' superscript, subscript, references, lookup file.
                If .VS_上下标设置_上标处理 Then
                    Dim tempstr_单位 As String
                    If InStr(.VS_上下标设置_上标字符(0), ",", CompareMethod.Binary) > 0 Then
                        Dim temparr() As String = Split(.VS_上下标设置_上标字符(0), ",")
                        For Each tempstr_单位 In temparr
                            单个单位符号及上下标字符处理(tempstr_单位, Enmu_上标下标单位符号.上标处理, My.Settings.VS_上下标设置_区分大小写上标字符, My.Settings.VS_上下标设置_区分全半角上标字符)
                        Next

                    Else
                        单个单位符号及上下标字符处理(.VS_上下标设置_上标字符(0), Enmu_上标下标单位符号.上标处理, My.Settings.VS_上下标设置_区分大小写上标字符, My.Settings.VS_上下标设置_区分全半角上标字符)
                    End If

                End If
                If .VS_上下标设置_下标处理 Then
                    Dim tempstr_单位 As String
                    If InStr(.VS_上下标设置_下标字符(0), ",", CompareMethod.Binary) > 0 Then
                        Dim temparr() As String = Split(.VS_上下标设置_下标字符(0), ",")
                        For Each tempstr_单位 In temparr
                            单个单位符号及上下标字符处理(tempstr_单位, Enmu_上标下标单位符号.下标处理, My.Settings.VS_上下标设置_区分大小写下标字符, My.Settings.VS_上下标设置_区分全半角下标字符)
                        Next

                    Else
                        单个单位符号及上下标字符处理(.VS_上下标设置_下标字符(0), Enmu_上标下标单位符号.下标处理, My.Settings.VS_上下标设置_区分大小写下标字符, My.Settings.VS_上下标设置_区分全半角下标字符)
                    End If

                End If
                If .VS_上下标设置_参考文献数字处理 Then
                    参考文献上下标字符处理()

                End If

                ' Opens the lookup document named in settings and treats each cell of its first
                ' table as one formatted sample to apply to the working document.
                If .VS_上下标设置_专用文件处理 Then
                    Dim mydocument As Word.Document = WFS.oWORD.Documents.Open(My.Settings.VS_上下标设置_专用文件.ToString)
                    WFS.oWORD.WindowState = WdWindowState.wdWindowStateMinimize
                    WFS.W0.Activate()
                    Dim EachCell As Cell
                    Dim myrange As Word.Range
                    Try
                    For Each EachCell In mydocument.Tables(1).Range.Cells
                        ' End - 1 drops the paragraph or cell mark, so only the visible text of
                        ' the cell's first paragraph is used.
                        myrange = mydocument.Range(Start:=EachCell.Range.Paragraphs(1).Range.Start, End:=EachCell.Range.Paragraphs(1).Range.End - 1)
                        ' Cells with zero or one character are skipped; longer text is copied to
                        ' the clipboard with its formatting before the handler receives the plain
                        ' text.
                        If myrange.Characters.Count > 1 Then
                            myrange.Copy()
                            子函数_专用文件上下标字符处理(myrange.Text)
                        End If
                    Next
                    Finally
                        ' The lookup document is closed even if a cell fails or the file has no
                        ' table; the error then reaches the outer message box.
                        mydocument.Close()
                    End Try
                    myrange = Nothing
                    mydocument = Nothing
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message & vbLf & "，上下标处理失败！", MsgBoxStyle.SystemModal Or MsgBoxStyle.Exclamation, Title:=Nothing)
        End Try
    End Sub
End Class
