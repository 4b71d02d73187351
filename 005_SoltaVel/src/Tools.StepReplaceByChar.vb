' Runs a wildcard Find through the Word document, one hit at a time, from a stored start point.
' For each hit it looks for the first character that also appears in the configured source string
' and picks its replacement. It then highlights the hit, writes the replacement if the
' replace-mode setting is on, and logs each action to the controller's list view. The loop feeds a
' progress percentage to the shared controller and stops early when the controller is no longer
' running. The selection ends back at the start point.
Imports WdFlySet
Imports Microsoft.Office.Interop
#Disable Warning IDE0079 ' NET 5-8 无用的抑制项不会影响分析器-IDE0079
#Disable Warning IDE1006 ' 命名样式
#Disable Warning IDE0049 ' 使用内置类型
#Disable Warning IDE0048 ' 添加缺少的括号以清除歧义
#Disable Warning IDE0019 ' 使用模式匹配
#Disable Warning IDE0018 ' 内联变量声明
#Disable Warning IDE0011 ' 添加大括号 - GitHub # 36118
#Disable Warning IDE0059 ' 不需要的赋值
#Disable Warning IDE0060 ' 删除未使用的参数
#Disable Warning IDE0042 ' 变量声明可被简化
#Disable Warning IDE0041 ' 使用简单的 “Is Nothing”
#Disable Warning IDE0035 ' 无法访问的代码
#Disable Warning IDE0028 ' 对象初始值设定项可简化
#Disable Warning IDE0004 ' 类型转换冗余
#Disable Warning IDE0017 ' 对象初始值设定项可简化
#Disable Warning IDE0057 ' 使用“Substring”
#Disable Warning IDE0054 ' IDE0054 : 使用复合赋值-IDE0054
#Disable Warning IDE0063 '“Using”语句可简化
#Disable Warning IDE0044 ' IDE0044 : 添加只读修饰符-IDE0044
#Disable Warning IDE0052 ' IDE0052 : Private member removed
#Disable Warning IDE0056 ' IDE0056 : 使用索引运算符-IDE0056
#Disable Warning IDE0002 '  IDE0002 : Simplify member access (System.Nullable<T>.Value)
#Disable Warning IDE0022 '  IDE0022 : 使用表达式主体定义“Get“
#Disable Warning IDE0021 '  IDE0021 : Use block body for constructor"

Partial Public Class Tools
#Region "批量替换"
    ''' <summary>
    ''' Each Find.Execute moves the selection onto the next hit, so Pri_SelectRange tracks every
    ''' match in turn while the With block keeps pointing at it.
    ''' </summary>
    Private Sub 批量替换_依次处理_字符串逐个处理(ByVal Str_查找字符串 As String, ByVal 提示信息 As String) '原字符串中的一个字符一个字符，和替换字符串对比替换
        ' Selecting the start point first makes the forward search begin there rather than at
        ' wherever the cursor was.
        WFS.C_选择区域.Rng_开始点.[Select]()
        Pri_SelectRange = WFS.oWORD.Selection
        With Pri_SelectRange
            With .Find '查找替换前的列表
                .ClearFormatting()
                .Replacement.ClearFormatting()
                .Text = Str_查找字符串
                .Replacement.Text = ""
                .Forward = True
                .Wrap = Word.WdFindWrap.wdFindStop
                .Format = False
                .MatchCase = False
                .MatchWholeWord = False
                .MatchByte = False
                .MatchAllWordForms = False
                .MatchSoundsLike = False
                ' Wildcards are on, so Str_查找字符串 is read as a wildcard pattern, not as literal
                ' text.
                .MatchWildcards = True
            End With
            While .Find.Execute
                Dim Rng_ As Word.Range
                Rng_ = WFS.oWORD.Selection.Range
                Dim R1 As Word.Range
                Try
                    ' R1 runs from the start of the hit's last paragraph to the end of the hit, so
                    ' its character count measures how far into the paragraph the hit ends; if
                    ' building it fails, the bare selection is used instead.
                    R1 = WFS.W0.Range(CInt(.Range.Paragraphs.Last.Range.Start), CInt(.[End]))
                Catch
                    R1 = WFS.oWORD.Selection.Range
                End Try
                Dim Int_Cout_Char As Integer
                ' This count is taken before any replacement and is later used to cut the logged
                ' paragraph text to the same length.
                Int_Cout_Char = R1.Characters.Count
                Dim Out_原字符 As String, out_新字符 As String
                Try
                    If WFS.mController.Running Then
                        ' Page-based progress: a hit on page 3 of a 12-page document gives 3 / 12
                        ' * 100 = 25.
                        WFS.mController.SetPercent(CInt(CInt(.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100))
                    Else
                        ' The Find text is cleared before reporting completion so the search
                        ' settings don't carry over to later use.
                        .Find.ClearFormatting()
                        .Find.Text = ""
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    If WFS.Chk_限于选定区域 Then '【选择区域替换】选中表示只在选择区域内执行此部分代码（不包括全局替换），不选中则全文执行
                        ' Exit While rather than skipping the hit, because with forward search and
                        ' no wrap every later hit is also past the selection.
                        If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then Exit While
                    End If
                    Dim DddSet = My.Settings
                    ' The scan stops at the first character of the hit found in the source string;
                    ' only that one character is handled per hit.
                    For Ixx As Integer = 1 To Rng_.Characters.Count
                        If InStr(DddSet.VS_批量替换_原字符串, Rng_.Characters.Item(Ixx).Text) > 0 Then
                            Dim xInstr As Integer
                            xInstr = InStr(DddSet.VS_批量替换_原字符串, Rng_.Characters.Item(Ixx).Text)
                            ' Equal lengths mean a positional mapping: with source "ab" and
                            ' replacement "xy", a hit character "b" has InStr 2, so Mid$ gives
                            ' "y".
                            If DddSet.VS_批量替换_原字符串.Length = DddSet.VS_批量替换_替换字符串.Length Then
                                Out_原字符 = Rng_.Characters.Item(Ixx).Text
                                out_新字符 = Mid$(DddSet.VS_批量替换_替换字符串, xInstr, 1)
                            Else
                                ' With unequal lengths there is no mapping, so the whole
                                ' replacement string is written in place of the single character
                                ' and the log shows both full strings.
                                Out_原字符 = DddSet.VS_批量替换_原字符串
                                out_新字符 = DddSet.VS_批量替换_替换字符串
                            End If
                            If DddSet.VS_批量替换_限于段前固定字符数以内 Then
                                ' R1's length is the hit's end offset within its paragraph, so
                                ' only hits ending within the configured count of paragraph-start
                                ' characters qualify.
                                If R1.Characters.Count <= DddSet.VS_批量替换_段前长度 Then '批量替换时，段前文字数：可在任务窗格上自由设定
                                    If Not CBool(R1.Information(Word.WdInformation.wdWithInTable)) Then  '不在表格内
                                        ' The highlight covers the whole hit range, not just the
                                        ' one character that gets replaced.
                                        Rng_.HighlightColorIndex = Word.WdColorIndex.wdTurquoise '高亮青绿色：批量替换的目标
                                        If DddSet.VS_批量替换模式_替换模式 Then Rng_.Characters.Item(Ixx).Text = out_新字符
                                        ' With replace mode off, this branch only highlights and
                                        ' logs, so it works as a preview of what would change.
                                        WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, R1.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Microsoft.VisualBasic.Left(R1.Paragraphs.Last.Range.Text, Int_Cout_Char), Out_原字符 & "→" & out_新字符, "", 39, WFS.Col_警告颜色)
                                    ElseIf DddSet.VS_批量替换_包括表格内容 Then   '表格也算
                                        Rng_.HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                                        If DddSet.VS_批量替换模式_替换模式 Then Rng_.Characters.Item(Ixx).Text = out_新字符

                                        WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, R1.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Microsoft.VisualBasic.Left(R1.Paragraphs.Last.Range.Text, Int_Cout_Char), "（表内）" & Out_原字符 & "→" & out_新字符, "", 39, WFS.Col_表格颜色)
                                    End If
                                End If
                            Else
                                If Not CBool(R1.Information(Word.WdInformation.wdWithInTable)) Then  '不在表格内
                                    Rng_.HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                                    If DddSet.VS_批量替换模式_替换模式 Then Rng_.Characters.Item(Ixx).Text = out_新字符
                                    WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, R1.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Microsoft.VisualBasic.Left(R1.Paragraphs.Last.Range.Text, Int_Cout_Char), Out_原字符 & "→" & out_新字符, "", 39, WFS.Col_警告颜色)
                                ElseIf DddSet.VS_批量替换_包括表格内容 Then   '表格也算
                                    Rng_.HighlightColorIndex = Word.WdColorIndex.wdTurquoise
                                    If DddSet.VS_批量替换模式_替换模式 Then Rng_.Characters.Item(Ixx).Text = out_新字符
                                    WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, R1.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Microsoft.VisualBasic.Left(R1.Paragraphs.Last.Range.Text, Int_Cout_Char), "（表内）" & Out_原字符 & "→" & out_新字符, "", 39, WFS.Col_表格颜色)
                                End If
                            End If
                            ' Leaving after the first matching character keeps one log entry per
                            ' hit.
                            Exit For
                        End If
                    Next

                Catch ex As Exception
                    ' Failures inside fields such as a table of contents are logged with the skip
                    ' color, and the loop carries on to the next hit.
                    WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, R1.Text, "替换失败（如果在目录等域内请手工更新），" & ex.Message, "", 39, WFS.Col_忽略颜色)
                End Try
                ' Collapses the selection past the hit so the next Execute searches onward.
                ' Because Wrap stops at the document end, the loop ends when Execute finds no
                ' further hit, the controller stops, or a hit falls outside the selected range.
                .MoveRight(Unit:=Word.WdUnits.wdCharacter, count:=1)
            End While
        End With
        ' Restores the caret to where the run started, whichever way the loop ended.
        WFS.C_选择区域.Rng_开始点.[Select]()       '回到起始的地方去
    End Sub
#End Region
End Class
