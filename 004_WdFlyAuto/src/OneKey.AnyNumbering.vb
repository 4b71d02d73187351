' Automates Word to reformat tables and to find and style numbered paragraphs whose numbering is
' set by the user as leading characters, a separator and feature characters. Table formatting
' walks each table in a range, resets its indents and tabs, and applies the preset table font and
' paragraph format. Numbering handling builds a wildcard Find pattern from the settings and
' searches forward from a stored start point. Each hit's paragraph goes either straight to
' 任意序号处理_段落样式设置 or first through a checker that measures the prefix. Several steps read or change
' the Word Selection, so the order of the Select calls matters, and the progress controller is
' checked between items so a stop ends the run.
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Core
Imports Microsoft.VisualBasic.FileIO
Imports WdFlySet
Imports Background
Partial Public Class OneKey
    ''' <summary>
    ''' When this is 2, table formatting also clears the existing character formatting before
    ''' applying the preset.
    ''' </summary>
    Private VS_格式_文档整体格式设置方式 As Integer
    Private VS_任意序号处理_分割字自定义通配符 As Boolean
    Private VS_任意序号处理_范围_包括表格 As Boolean
    Private VS_任意序号处理_范围_包括正文 As Boolean
    Private VS_任意序号处理_首字符完全匹配 As Boolean
    ''' <summary>
    ''' These switches decide whether exceeding the configured lengths rejects a paragraph.
    ''' </summary>
    Private VS_任意序号处理_限制_首字符长度 As Boolean
    Private VS_任意序号处理_限制_分隔字符长度 As Boolean
    ''' <summary>
    ''' The three lengths are summed into the maximum number of prefix characters the
    ''' single-paragraph checker scans.
    ''' </summary>
    Private VS_任意序号处理_数值_首字符长度 As Integer
    Private VS_任意序号处理_数值_分隔字符长度 As Integer
    Private VS_任意序号处理_数值_特征字符长度 As Integer
    ''' <summary>
    ''' Formats each table in the range in turn, reporting progress and a log row per table.
    ''' </summary>
    Private Sub Auto_表格工具_清除表格内的格式(ByVal 范围 As Range)
        Try
            ' If the controller is no longer running, the method marks the run completed and
            ' changes nothing.
            If WFS.mController.Running Then
                WFS.mController.设置总完成量("强烈建议不要终止！请最小化Word")
                WFS.mController.SetPercent(10)
                WFS.mController.Display("正在重新设置所有表格内容格式....")
            Else : WFS.mController.Completed(True) : Exit Sub
            End If
            Dim Myrow As Integer = 范围.Tables.Count
            Dim myj As Integer = 1
            For Each tbl As Table In 范围.Tables
                ' A failing table is logged and the loop continues; because myj only advances on
                ' success, the next table reuses the same counter.
                Try
                    With tbl
                        Dim myrange = .Range
                        WFS.mController.Display("正在设置表格内容格式...." & myj & "/" & Myrow)
                        设置格式子函数_表格选择区域(myrange)
                        If Not WFS.mController.Running Then WFS.mController.Completed(True) : Exit Sub
                        ' With 4 tables, finishing the third gives 3 / 4 * 100 = 75.
                        WFS.mController.SetPercent(myj / Myrow * 100)
                        If Not WFS.Chk_表格列表显示信息 Then
                            WFS.mController.排版ListView(WFS.Cout_PB, "格式", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, "表格重新设置格式", myj.ToString & "/" & Myrow.ToString, "", 18, WFS.表格_内容.Color_颜色)
                        Else
                            WFS.mController.表格ListView(WFS.Cout_PB, WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, .Rows.Count.ToString, .Columns.Count.ToString, "表格重新设置格式", "√", 0, WFS.表格_内容.Color_颜色)
                        End If
                        myj += 1
                    End With
                Catch ex As Exception
                    WFS.mController.排版ListView(WFS.Cout_PB, "格式", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, "设置表格格式失败", ex.Message, "", 4, WFS.Col_警告颜色)
                End Try
            Next
        Catch ex As Exception
            MsgBox(ex.Message & vbLf & "1.清除格式终止,请重新打开要处理的Word文档并锁定文档" & vbLf & "2.可能需要重新启动Word和软件！" & vbLf & "3.如果Word被意外关闭或挂机,强烈建议将文档分成几部分单独处理,再用批量处理工具合并", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.SystemModal)
        End Try
    End Sub
    ''' <summary>
    ''' Resets one table's paragraph layout and applies the preset font and paragraph format.
    ''' </summary>
    Private Sub 设置格式子函数_表格选择区域(ByVal 范围 As Range)
        ' Any property Word rejects is skipped, so the remaining settings still apply.
        On Error Resume Next
        ' This mode selects the range first because ClearFormatting acts on the Selection, not on
        ' the range.
        If Me.VS_格式_文档整体格式设置方式 = 2 Then
            范围.Select()
            With 范围
                .ParagraphFormat.DisableLineHeightGrid = 0
                .ParagraphFormat.TabStops.ClearAll()
                .ParagraphFormat.CharacterUnitLeftIndent = 0
                .ParagraphFormat.CharacterUnitRightIndent = 0
                .ParagraphFormat.CharacterUnitFirstLineIndent = 0
                .ParagraphFormat.LeftIndent = .Application.CentimetersToPoints(0)
                .ParagraphFormat.RightIndent = .Application.CentimetersToPoints(0)
                .ParagraphFormat.FirstLineIndent = .Application.CentimetersToPoints(0)
                WFS.W0.UndoClear()
                WFS.oWORD.Selection.ClearFormatting()
                WFS.W0.UndoClear()
                ' The preset font and paragraph format are assigned after clearing so they are the
                ' final formatting.
                .Font = WFS.表格_内容.Word_Font
                .ParagraphFormat = WFS.表格_内容.Word_Paragraphs
            End With
        Else
            With 范围
                ' The other mode sets the table text to body-text outline level and does not clear
                ' character formatting.
                .Paragraphs.OutlineLevel = WdOutlineLevel.wdOutlineLevelBodyText
                WFS.W0.UndoClear()
                .ParagraphFormat.DisableLineHeightGrid = 0
                .ParagraphFormat.TabStops.ClearAll()
                .ParagraphFormat.CharacterUnitLeftIndent = 0
                .ParagraphFormat.CharacterUnitRightIndent = 0
                .ParagraphFormat.CharacterUnitFirstLineIndent = 0
                .ParagraphFormat.LeftIndent = .Application.CentimetersToPoints(0)
                .ParagraphFormat.RightIndent = .Application.CentimetersToPoints(0)
                .ParagraphFormat.FirstLineIndent = .Application.CentimetersToPoints(0)
                .Font = WFS.表格_内容.Word_Font
                .ParagraphFormat = WFS.表格_内容.Word_Paragraphs
            End With
        End If
    End Sub
    ''' <summary>
    ''' Runs the wildcard search loop and passes each accepted paragraph on for styling.
    ''' </summary>
    Private Sub Auto_序号工具_任意序号处理主程序()
        Try
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("最小化Word以提高速度")
            WFS.mController.Display("任意序号处理...")
            Dim lsStr As String = 子函数_任意序号查找表达式()
            ' With lengths 1, 1 and 1, at most 3 prefix characters are examined.
            Dim 序号长度 As Integer = Me.VS_任意序号处理_数值_首字符长度 + Me.VS_任意序号处理_数值_分隔字符长度 + Me.VS_任意序号处理_数值_特征字符长度
            Dim 序号字符串 As String = Me.VS_任意序号处理_首字符 & Me.VS_任意序号处理_分割字符 & Me.VS_任意序号处理_特征字符
            ' Find runs on the Selection, which moves to each hit, so later Selection reads refer
            ' to the current match.
            WFS.C_选择区域.Rng_开始点.Select()
            Pri_SelectRange = WFS.oWORD.Selection
            With Pri_SelectRange.Find
                .ClearFormatting()
                .Text = lsStr
                .Forward = True
                .Wrap = WdFindWrap.wdFindStop
                .Format = False
                .MatchCase = False
                .MatchByte = False
                .MatchWholeWord = False
                .MatchAllWordForms = False
                .MatchSoundsLike = False
                ' Wildcards are required because the pattern uses bracket sets and backslash
                ' escapes.
                .MatchWildcards = True
            End With
            Do While Pri_SelectRange.Find.Execute
                ' On stop, the Find text is emptied so the pattern is not left in Word's Find
                ' settings.
                If WFS.mController.Running Then
                    ' Progress is the page ratio; page 5 of 20 gives 25.
                    WFS.mController.SetPercent(CInt(Pri_SelectRange.Information(WdInformation.wdActiveEndPageNumber)) / CInt(Pri_SelectRange.Information(WdInformation.wdNumberOfPagesInDocument)) * 100)
                    WFS.mController.Display(WFS.中文_段落.Str_特征字符串)
                Else : Pri_SelectRange.Find.ClearFormatting() : Pri_SelectRange.Find.Text = "" : WFS.mController.Completed(True) : Exit Sub
                End If
                ' With the selection limit on, the first hit outside the selected region ends the
                ' search.
                If WFS.Chk_限于选定区域 Then If Pri_SelectRange.InRange(WFS.C_选择区域.Rng_选择范围) = False Then Exit Do
                Dim myrange As Range = WFS.oWORD.Selection.Paragraphs.Last.Range
                If Not Pri_SelectRange.Information(WdInformation.wdWithInTable) Then
                    ' The paragraph is handled only if its first character is one of the
                    ' configured leading characters.
                    If VS_任意序号处理_范围_包括正文 AndAlso InStr(Me.VS_任意序号处理_首字符, myrange.Characters.First.Text) > 0 Then
                        ' In custom-wildcard mode the match itself gives the lengths; a
                        ' 4-character match with leading and feature strings of length 1 passes 4,
                        ' 4 - 1 - 1 = 2 and 1.
                        If Me.VS_任意序号处理_分割字自定义通配符 Then
                            任意序号处理_段落样式设置(myrange, Pri_SelectRange.Characters.Count, Pri_SelectRange.Characters.Count - Me.VS_任意序号处理_首字符.Length - Me.VS_任意序号处理_特征字符.Length, Me.VS_任意序号处理_特征字符.Length, WFS.中文_段落)
                        Else : 子函数_任意序号单段落处理(myrange, 序号字符串, 序号长度)
                        End If
                    End If
                ElseIf VS_任意序号处理_范围_包括表格 Then
                    If InStr(Me.VS_任意序号处理_首字符, myrange.Characters.First.Text) > 0 Then
                        If Me.VS_任意序号处理_分割字自定义通配符 Then
                            任意序号处理_段落样式设置(myrange, Pri_SelectRange.Characters.Count, Pri_SelectRange.Characters.Count - Me.VS_任意序号处理_首字符.Length - Me.VS_任意序号处理_特征字符.Length, Me.VS_任意序号处理_特征字符.Length, WFS.中文_段落)
                        Else : 子函数_任意序号单段落处理(myrange, 序号字符串, 序号长度)
                        End If
                    End If
                Else : Pri_SelectRange.Tables(1).Range.Characters.Last.Select()
                End If
                ' Moving down one paragraph makes the next Execute start after the current
                ' paragraph rather than finding the same hit again.
                Pri_SelectRange.MoveDown(Unit:=WdUnits.wdParagraph, Count:=1, Extend:=WdMovementType.wdMove)
            Loop
            ' Word keeps Find settings between searches, so they are reset after the loop.
            Pri_SelectRange.Find.ClearFormatting()
            Pri_SelectRange.Find.Text = ""
            Pri_SelectRange = Nothing
            WFS.Chk_任意序号浏览 = False : WFS.Chk_任意序号后标点修复 = False : WFS.Chk_大纲修复 = False
        Catch ex As Exception
            MsgBox(ex.Message & vbLf & "，任意序号处理失败！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.SystemModal)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a wildcard fragment, escaping characters that have special meaning in Word wildcard
    ''' patterns.
    ''' </summary>
    Private Function 子函数_通配符查找表达式(ByVal 原字符串 As String, 完全匹配 As Boolean) As String
        Dim W2 As String = String.Empty
        Dim ls As Char
        For myi As Integer = 1 To Len(原字符串)
            ls = Mid(原字符串, myi, 1)
            '标点符号替换为通配符
            If InStr("()[]{}*&^#?<>-!,@\", ls) > 0 Then W2 += "\" & ls Else W2 += ls
        Next
        ' For "(一", exact mode returns "\(一", and set mode returns "[\(一]", which matches any one
        ' of those characters.
        If 完全匹配 Then Return W2 Else Return "[" & W2 & "]"
    End Function
    ''' <summary>
    ''' Combines the leading-character fragment with at most one further fragment.
    ''' </summary>
    Private Function 子函数_任意序号查找表达式() As String
        Dim lsStr As String
        If Me.VS_任意序号处理_首字符完全匹配 Then lsStr = 子函数_通配符查找表达式(Me.VS_任意序号处理_首字符, True) Else lsStr = 子函数_通配符查找表达式(Me.VS_任意序号处理_首字符, False)
        ' A custom separator-plus-feature string is appended unescaped as wildcard syntax;
        ' otherwise a nonempty separator takes precedence over the feature characters.
        If Me.VS_任意序号处理_分割字自定义通配符 Then
            lsStr += Me.VS_任意序号处理_分割字符 + Me.VS_任意序号处理_特征字符
        ElseIf Me.VS_任意序号处理_分割字符.Length > 0 Then
            lsStr += 子函数_通配符查找表达式(Me.VS_任意序号处理_分割字符, False)
        ElseIf Me.VS_任意序号处理_特征字符.Length > 0 Then
            lsStr += 子函数_通配符查找表达式(Me.VS_任意序号处理_特征字符, False)
        End If
        Return lsStr
    End Function
    ''' <summary>
    ''' Measures a paragraph's numbering prefix, checks it against the length limits, and styles it
    ''' or logs why not.
    ''' </summary>
    Private Sub 子函数_任意序号单段落处理(ByVal lsRange As Range, ByVal 序号字符串 As String, ByVal 序号长度 As Integer)
        ' Selecting the paragraph makes the page numbers in the log rows refer to it.
        lsRange.Select()
        Dim FirstCharNumber As Integer
        Dim FirstText As String
        Dim HaoNo, FenGeNo, TeZhengNo As Integer
        Dim ErrBE, ErrFG, ErrTZ As Boolean
        Dim mysettings = My.Settings
        Pri_备注 = String.Empty
        FirstCharNumber = Asc(lsRange.Characters(1).Text) '首字符编码
        FirstText = lsRange.Characters(1).Text
        Dim p首字符数值 = Me.VS_任意序号处理_数值_首字符长度

        ' Per the code's comments, a leading break or field marker shifts the test to the second
        ' character, allows one extra leading character and sets a warning note, while a leading
        ' blank is logged and skipped.
        Select Case FirstCharNumber
            Case 12, 14 '分页符或分节符的编码
                FirstText = lsRange.Characters(2).Text '特殊域判断
                Pri_备注 = "√,警告:段首可能为分页符号！"
                p首字符数值 += 1
            Case 1, 47, 21 '特殊域符号
                FirstText = lsRange.Characters(2).Text '特殊域判断
                Pri_备注 = "√,警告:段首可能为特殊域！"
                p首字符数值 += 1
            Case 9, 32, 255, -24159 To -24156 'Asc的特殊空白
                WFS.mController.排版ListView(WFS.Cout_PB, "段首为特殊字符", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, lsRange.Text, 序号字符串, "", 4, WFS.Col_未处理颜色)
                Exit Sub
        End Select
        If InStr(Me.VS_任意序号处理_首字符, FirstText) > 0 Then '段首第一个字符是选择的序号字符？
            HaoNo = 0 : FenGeNo = 0 : TeZhengNo = 0
            ErrBE = False : ErrFG = False : ErrTZ = False
            ' The cap keeps Characters(HaoNo) inside the paragraph.
            If 序号长度 > lsRange.Characters.Count Then 序号长度 = lsRange.Characters.Count
            ' Scanning runs in phases: leading characters count only before any separator or
            ' feature, separators only before any feature, and any other character stops the
            ' prefix.
            For HaoNo = 2 To 序号长度
                If InStr(Me.VS_任意序号处理_首字符, lsRange.Characters(HaoNo).Text) > 0 And FenGeNo = 0 And TeZhengNo = 0 Then
                    ' The leading-character limit compares the position HaoNo, not a count, with
                    ' the allowed length.
                    If HaoNo > p首字符数值 And Me.VS_任意序号处理_限制_首字符长度 Then ErrBE = True : Exit For
                ElseIf InStr(Me.VS_任意序号处理_分割字符, lsRange.Characters(HaoNo).Text) > 0 And TeZhengNo = 0 Then
                    FenGeNo += 1
                    If FenGeNo > Me.VS_任意序号处理_数值_分隔字符长度 And Me.VS_任意序号处理_限制_分隔字符长度 Then ErrFG = True : Exit For
                ElseIf InStr(Me.VS_任意序号处理_特征字符, lsRange.Characters(HaoNo).Text) > 0 Then
                    TeZhengNo += 1
                    If TeZhengNo > Me.VS_任意序号处理_数值_特征字符长度 And Me.VS_任意序号处理_限制_分隔字符长度 Then ErrTZ = True : Exit For
                Else : Exit For
                End If
            Next
            ' After the loop, HaoNo - 1 is the prefix length; for "一、内容" with 序号长度 2, the loop
            ' ends with HaoNo 3, giving 2.
            If ErrBE Then
                WFS.mController.排版ListView(WFS.Cout_PB, "首字符过长", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, lsRange.Text, 序号字符串, "", 4, WFS.Col_未处理颜色)
            ElseIf ErrFG Then
                WFS.mController.排版ListView(WFS.Cout_PB, "分割字符过长", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, lsRange.Text, 序号字符串, "", 4, WFS.Col_未处理颜色)
            ElseIf ErrTZ Then
                WFS.mController.排版ListView(WFS.Cout_PB, "特征字符过长", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, lsRange.Text, 序号字符串, "", 4, WFS.Col_未处理颜色)
            ElseIf FenGeNo > 0 Then '文字+分隔符
                If TeZhengNo > 0 Then
                    任意序号处理_段落样式设置(lsRange, HaoNo - 1, FenGeNo, TeZhengNo, WFS.中文_段落)
                ElseIf Me.VS_任意序号处理_特征字符.Length = 0 Or InStr(Me.VS_任意序号处理_特征字符, "约定") > 0 Then
                    任意序号处理_段落样式设置(lsRange, HaoNo - 1, FenGeNo, TeZhengNo, WFS.中文_段落)
                End If
            ElseIf TeZhengNo > 0 Then '文字+特征
                If FenGeNo > 0 Then
                    任意序号处理_段落样式设置(lsRange, HaoNo - 1, FenGeNo, TeZhengNo, WFS.中文_段落)
                ElseIf Me.VS_任意序号处理_分割字符.Length = 0 Then
                    任意序号处理_段落样式设置(lsRange, HaoNo - 1, FenGeNo, TeZhengNo, WFS.中文_段落)
                End If
            Else ' 仅仅是文字的段落
                ' A prefix of leading characters alone is styled only when neither separator nor
                ' feature characters are configured.
                If Me.VS_任意序号处理_分割字符.Length = 0 And Me.VS_任意序号处理_特征字符.Length = 0 Then 任意序号处理_段落样式设置(lsRange, HaoNo - 1, FenGeNo, TeZhengNo, WFS.中文_段落)
            End If
        End If
        mysettings = Nothing
    End Sub
End Class
