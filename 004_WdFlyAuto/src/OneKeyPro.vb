' Walks the paragraphs of the selected range in the active Word document one at a time and applies
' caption and table-of-contents styles to figure and table titles. A rule string fetched through
' WFS is searched with each paragraph's first six characters to pick a layout code. That code
' chooses between English Table/Figure handling, Chinese 图/表 keyword handling, and a fallback on
' the paragraph's last visible character. Progress, stop requests and each logged outcome go
' through WFS.mController. The loop advances the class field myRange, whose Range object the
' per-paragraph steps also move.
Imports VB = Microsoft.VisualBasic

Imports Microsoft.Office.Interop
Imports WdFlySet
Imports WdFlySet.Win32Api
Imports Background


Partial Public Class OneKey


    Private Sub Auto_图表标题处理(ByVal lsRange As Word.Range)
        Try
            Dim _Net_Key As String = WFS.Set_GetNetString()
            ' An empty rule string is only logged and the walk still runs. InStr then finds
            ' nothing, so Pos stays 0, no layout code is applied, and only the field and table
            ' handling below takes effect.
            If _Net_Key = String.Empty Then
                WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", mGetStr_网络服务器连接出错请稍后重试(), "段落排版未完成！", "", 7, WFS.Col_警告颜色)
            End If
            Dim tbleCount As Integer = 0
            Dim Pos As Integer = 0
            '参数初始化▼----------------------------------- 
            Dim EndPoint As Integer = WFS.C_选择区域.Rng_选择范围.End
            Dim ShapeCount As Integer
            If WFS.Chk_限于选定区域 Then ShapeCount = WFS.C_选择区域.Rng_前部范围.Tables.Count Else ShapeCount = 0
            '参数初始化▲-----------------------------------
            '选区开始
            With WFS
                ' Clears the numbering-ambiguity state kept on WFS so that nothing left over from
                ' an earlier pass carries into this one.
                .PreviousObj.intStart = -1
                .PreviousObj.Bol歧义编号数字_123 = False
                .PreviousObj.Bol歧义编号中文_一二三 = False
                .PreviousObj.Bol歧义编号中文_双圆括号一二三 = False
            End With '选区结束
            WFS.C_选择区域.Rng_开始点.Select()
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("图表标题排版...")
            ' myRange is a field, not a local, so the styling helpers it is passed to act on the
            ' same Range that drives this loop.
            myRange = WFS.oWORD.Selection.Paragraphs(1).Range
            Do While myRange.InRange(WFS.C_选择区域.Rng_选择范围)
                ' Word.Range is an interface type, so this copies a reference. SetRange on myRange
                ' also moves myRangeTemp, and the field-skipping loop below depends on that.
                Dim myRangeTemp As Word.Range = myRange '记录循环开始的时候的myRange,如果出错可以利用其前后位置进行恢复
                Try
                    If WFS.mController.Running Then
                        ' Percent comes from the paragraph start over the selection end; for
                        ' example, start 5000 and end 20000 gives 25.
                        WFS.mController.SetPercent(CInt(myRangeTemp.Start / EndPoint * 100))
                    Else
                        WFS.mController.Completed(True)
                        Exit Do
                    End If
                    Pri_备注 = String.Empty
                    If Not CBool(myRangeTemp.Information(Word.WdInformation.wdWithInTable)) Then
                        Dim lnRangeCount As Integer = myRangeTemp.Characters.Count '段落字符数
                        ' Paragraphs of two characters or fewer are skipped, which covers empty
                        ' lines that hold only the paragraph mark.
                        If lnRangeCount > 2 Then
                            Dim lsAsc_First As String, lnAsc_First As Integer
                            Try
                                lsAsc_First = myRangeTemp.Characters.First.Text '段落第一个字
                                lnAsc_First = Asc(lsAsc_First)
                            Catch
                                ' If the first character cannot be read, the second character
                                ' stands in as the paragraph's first letter.
                                lsAsc_First = myRangeTemp.Characters(2).Text '段落第一个字
                                lnAsc_First = Asc(lsAsc_First)
                            End Try
                            '-----段首域检查-----
                            If myRangeTemp.Fields.Count > 0 Then '检测段落有无域
                                Dim Str代码 = UCase(myRangeTemp.Fields(1).Code.Text)
                                ' Only the paragraph's first field is examined. TOC matches are
                                ' ignored when the code also contains AUTOCAD.
                                If InStr(Str代码, "HYPERLINK") > 0 Or InStr(Str代码, "PAGEREF") > 0 Or (InStr(Str代码, "TOC") > 0 And InStr(Str代码, "AUTOCAD") = 0) Then '检测到域,因为27段为AUTOCAD的域，所以排除
                                    ' Treated as a contents heading only when it starts with 图, 表,
                                    ' 目 or 主, contains 目, has 录 or 次 just before the paragraph
                                    ' mark, and has at most 8 characters, for example 图表目录.
                                    If InStr("图表目主", lsAsc_First) > 0 And InStr(myRangeTemp.Text, "目") > 0 And InStr("录次", myRangeTemp.Characters(lnRangeCount - 1).Text) > 0 And lnRangeCount <= 8 Then
                                        If InStr("目主", lsAsc_First) > 0 Then
                                            Auto_段落样式_设置(myRange, 1, WFS.中文_目录)
                                        Else
                                            Auto_段落样式_设置(myRange, 1, WFS.目录_图表标题)
                                        End If
                                    Else
                                        WFS.mController.排版ListView(WFS.Cout_PB, "目录", myRangeTemp.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, myRangeTemp.Text, "未处理，该区域可能包含目录，代码{" & Str代码 & "}", "", 6, WFS.Col_未处理颜色)
                                    End If
                                    ' Because myRangeTemp shares myRange's object, each SetRange
                                    ' moves both to the next paragraph until one without fields is
                                    ' reached. This skips the whole generated list.
                                    Do While myRangeTemp.Fields.Count > 0
                                        myRange.SetRange(myRangeTemp.Paragraphs(1).Next.Range.Start, myRangeTemp.Paragraphs(1).Next.Range.End)
                                    Loop
                                    lsAsc_First = myRangeTemp.Characters.First.Text '段落第一个字
                                    lnAsc_First = Asc(lsAsc_First)
                                    lnRangeCount = myRangeTemp.Characters.Count
                                ElseIf myRangeTemp.Characters.First.Fields.Count > 0 AndAlso InStr(Str代码, "\O\") > 0 Then
                                    Style_设置字体和段落格式(myRange, WFS.数字_5Ji)
                                    Auto_段落样式_设置(myRange, 1, WFS.特殊字符_圈123)
                                    ' Zero keeps the break-character check below from firing on
                                    ' this paragraph.
                                    lnAsc_First = 0
                                End If
                            End If
                            '-----段首域检查-----
                            If lnAsc_First = 12 Or lnAsc_First = 14 Then
                                If myRangeTemp.Characters.Count > 1 Then
                                    myRangeTemp.SetRange(myRangeTemp.Start + 1, myRangeTemp.End)
                                    lsAsc_First = myRangeTemp.Characters(1).Text '段落第一个字
                                    lnAsc_First = Asc(lsAsc_First)
                                End If
                                Pri_备注 = "警告:段首可能为分页分栏符号"
                            End If
                            Dim Str_段落去段首6字符后的文字 As String = Left(myRangeTemp.Text, 6)
                            Pos = InStr(_Net_Key, "|" & Str_段落去段首6字符后的文字)
                            If Pos = 0 Then
                                ' Retries with a form feed in front and five characters, so keys
                                ' stored with a leading page break still match.
                                Pos = InStr(_Net_Key, "|" & vbFormFeed & Left(Str_段落去段首6字符后的文字, 5))
                            End If
                            Dim MyGroup As Integer, EndPos As Integer
                            Dim Str_GPower As String()
                            ' Pos points at the '|' before the matched text. The rule line is
                            ' taken from just after the previous vbCr up to two characters before
                            ' that '|'. For example, in vbCr & "A|⊕ABC|x|Figure", Pos is 10,
                            ' EndPos is 8 and MyGroup is 1. Mid then gives "A|⊕ABC|", so element 1
                            ' is "⊕ABC".
                            EndPos = Pos - 2
                            If EndPos > 0 Then
                                MyGroup = InStrRev(_Net_Key, vbCr, Pos, CompareMethod.Text) '向左查找匹配行的起点，用段落前6个字符检索排版代码去套用
                                Str_GPower = Split(Mid(_Net_Key, MyGroup + 1, EndPos - MyGroup), "|")
                                ' A rule line with fewer than two '|' fields throws here; the
                                ' inner Catch logs it and the walk moves on.
                                Select Case Str_GPower(1)
                                    Case "⊕ABC"
                                        If InStr("TtFf", lsAsc_First) > 0 Then
                                            ' TABLE is tested before TAB, and FIGURE before FIG,
                                            ' because the shorter word is contained in the longer
                                            ' one. The number passed equals the length of the
                                            ' matched word.
                                            If WFS.英文_Tab.Boolean_是否处理 And InStr(UCase(Left(myRange.Text, 10)), "TABLE") > 0 Then
                                                Auto_段落样式_设置(myRange, 5, WFS.英文_Tab)
                                            ElseIf WFS.英文_Tab.Boolean_是否处理 And InStr(UCase(Left(myRange.Text, 10)), "TAB") > 0 Then
                                                Auto_段落样式_设置(myRange, 3, WFS.英文_Tab)
                                            ElseIf WFS.英文_Fig.Boolean_是否处理 And InStr(UCase(Left(myRange.Text, 10)), "FIGURE") > 0 Then
                                                Auto_段落样式_设置(myRange, 6, WFS.英文_Fig)
                                            ElseIf WFS.英文_Fig.Boolean_是否处理 And InStr(UCase(Left(myRange.Text, 10)), "FIG") > 0 Then
                                                Auto_段落样式_设置(myRange, 3, WFS.英文_Fig)
                                            End If
                                        End If
                                    Case "⊕中文关键字"
                                        If InStr("图表", lsAsc_First) > 0 Then
                                            PRO_中文图表编号摘要目录关键字等(myRange, lsAsc_First, lnRangeCount)
                                        End If
                                    Case Else '其他排版代码
                                        ' The second-to-last character is the last one before the
                                        ' paragraph mark, so this catches lines that end in 表 or
                                        ' 图.
                                        Dim lsFirst As String = myRange.Characters(myRange.Characters.Count - 1).Text
                                        If lsFirst = "表" Or lsFirst = "图" Then
                                            PRO_中文图表编号摘要目录关键字等(myRange, lsFirst, lnRangeCount)
                                        End If
                                End Select
                            End If
                        End If
                    Else
                        ' For a table, jumping to its last character lets the Next step below land
                        ' on the first paragraph after the table.
                        myRange = myRangeTemp.Tables(1).Range.Characters.Last
                    End If
                Catch ex As Exception
                    ' Errors in one paragraph are logged with its page number, and the loop still
                    ' advances.
                    WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", myRangeTemp.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, myRangeTemp.Text, "段落排版内循环中遇到未知错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
                End Try
                myRangeTemp = Nothing
                Try
                    ' Next fails at the end of the document. The handler logs whether that was the
                    ' real end or an early stop, then leaves directly.
                    myRange = myRange.Next.Paragraphs(1).Range
                Catch
                    If myRange.End = WFS.W0.Range.Paragraphs.Last.Range.End Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "段落排版结束", myRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "======文档尾部退出，位置：" & myRange.End, "", 1, WFS.Col_默认颜色)
                    Else
                        WFS.mController.排版ListView(WFS.Cout_PB, "段落排版结束", myRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "======意外退出，位置：" & myRange.End & ";总计" & WFS.W0.Range.Paragraphs.Last.Range.End, "", 1, WFS.Col_警告颜色)
                    End If
                    Exit Sub
                End Try
            Loop
            ' Reached when the loop leaves the selected area or is stopped; the document-end
            ' exit has already logged and returns directly.
            WFS.mController.排版ListView(WFS.Cout_PB, "段落排版结束", myRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "======超出设定范围或终止退出，位置：" & myRange.End & ";总计" & WFS.W0.Range.Paragraphs.Last.Range.End, "", 1, WFS.Col_警告颜色)
        Catch ex As Exception '主程序出错，返回错误值
            ' Errors outside the paragraph loop, such as during setup, are reported against
            ' wherever myRange was last placed.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", myRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "段落排版主程序出现错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

End Class
