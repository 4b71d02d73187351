Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Core
Imports System.Runtime.InteropServices.Marshal
Imports System.Math

Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word

Imports WdFlySet

Partial Public Class OneKey

    ''' <summary>
    ''' Formats each non-table paragraph of the selection by the locally set leading-character
    ''' rules. Errors in one paragraph are logged and the walk goes on.
    ''' </summary>
    Private Sub 本地Auto_自定义字符(ByVal lsRange As Word.Range)
        Try
            Dim vPos As Integer, vSelRangeTableCount As Integer
            Dim vEndPostion As Integer
            Dim vAsclength As Integer
            Dim vBackspaceslength As Integer
            Dim vText As String = ""

            vPos = 0
            vBackspaceslength = 0
            vEndPostion = WFS.C_选择区域.Rng_选择范围.End
            If WFS.Chk_限于选定区域 = True Then
                vSelRangeTableCount = WFS.C_选择区域.Rng_前部范围.Tables.Count
            Else
                vSelRangeTableCount = 0
            End If
            With WFS
                ' Clears the state carried between paragraphs so nothing from an earlier run
                ' affects this one.
                .PreviousObj.intStart = -1
                .PreviousObj.Bol歧义编号数字_123 = False
                .PreviousObj.Bol歧义编号中文_一二三 = False
                .PreviousObj.Bol歧义编号中文_双圆括号一二三 = False
            End With
            WFS.C_选择区域.Rng_开始点.Select()
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("自定义段落排版...")

            myRange = WFS.oWORD.Selection.Paragraphs(1).Range
            ' The walk stops at the first paragraph that does not lie wholly inside the selection.
            Do While myRange.InRange(WFS.C_选择区域.Rng_选择范围)
                With myRange
                    Try
                        If WFS.mController.Running Then
                            ' Progress is measured against the selection end. Example: a start of
                            ' 2500 with an end of 10000 gives 25.
                            WFS.mController.SetPercent(CInt(.Start / vEndPostion * 100))
                        Else : WFS.mController.Completed(True) : Exit Do
                        End If
                        Pri_备注 = String.Empty
                        If Not CBool(.Information(WdInformation.wdWithInTable)) Then
                            vAsclength = .Characters.Count
                            ' Paragraphs of two characters or fewer, counting the mark, are left
                            ' untouched.
                            If vAsclength > 2 Then
                                Try
                                    vText = .Characters.First.Text
                                    ' If reading the first character fails, the second is used
                                    ' instead.
                                    vPos = Asc(vText)
                                Catch
                                    vText = .Characters(2).Text
                                    vPos = Asc(vText)
                                End Try
                                If .Fields.Count > 0 Then
                                    Dim PubstrU As String = UCase(.Fields(1).Code.Text)
                                    ' And binds tighter than Or, so the AUTOCAD exclusion only
                                    ' qualifies the TOC match. HYPERLINK or PAGEREF codes match on
                                    ' their own.
                                    If InStr(PubstrU, "HYPERLINK") > 0 Or InStr(PubstrU, "PAGEREF") > 0 _
                                    Or InStr(PubstrU, "TOC") > 0 And InStr(PubstrU, "AUTOCAD") = 0 Then
                                        ' A contents heading needs a first character from the set,
                                        ' a 目 somewhere, 录 or 次 just before the paragraph mark,
                                        ' and at most 8 characters counting the mark. Example: 目录
                                        ' plus the mark counts 3, and character 2 is 录.
                                        If InStr("图表目主", vText) > 0 _
                                        And InStr(.Text, "目") > 0 And InStr("录次", .Characters(vAsclength - 1).Text) > 0 And vAsclength <= 8 Then
                                            If InStr("目主", vText) > 0 Then
                                                Auto_段落样式_设置(myRange, 1, WFS.中文_目录)
                                            Else
                                                Auto_段落样式_设置(myRange, 1, WFS.目录_图表标题)
                                            End If
                                        Else
                                            WFS.mController.排版ListView(WFS.Cout_PB, "目录", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，该区域可能包含目录，代码{" & PubstrU & "}", "", 6, WFS.Col_未处理颜色)
                                        End If
                                        ' Moves forward a paragraph at a time until one has no
                                        ' fields, so the whole field-built contents block is
                                        ' passed over.
                                        Do While .Fields.Count > 0
                                            myRange.SetRange(.Paragraphs(1).[Next]().Range.Start, .Paragraphs(1).[Next]().Range.End)
                                        Loop
                                        ' Re-reads from the paragraph after the block so the
                                        ' checks below see its text.
                                        vText = .Characters.First.Text
                                        vPos = Asc(vText)
                                        vAsclength = .Characters.Count
                                    ElseIf .Characters.First.Fields.Count > 0 _
                                    AndAlso InStr(PubstrU, "\O\") > 0 _
                                    Then
                                        Me.Style_设置字体和段落格式(myRange, WFS.数字_5Ji)
                                        Me.Auto_段落样式_设置(myRange, 1, WFS.特殊字符_圈123)
                                        ' Zero keeps the break check below from firing on this
                                        ' paragraph.
                                        vPos = 0
                                    End If
                                End If
                                ' In Word text, Asc 12 is a page or section break and 14 is a
                                ' column break when either leads a paragraph.
                                If vPos = 12 Or vPos = 14 Then
                                    '去除段落标记前的分页符等，重新识别该段的序号
                                    If .Characters.Count > 1 Then
                                        ' Trimming moves myRange itself, so the walk continues
                                        ' from the trimmed paragraph.
                                        .SetRange(.Start + 1, .End)
                                        vText = .Characters(1).Text
                                        vPos = Asc(vText)
                                    End If
                                    Pri_备注 = "警告:段首可能为分页分栏符号"
                                End If
                                '自定义段落排版集
                                If InStr(WFS.Str_全部自定义特征字符串首字, vText) > 0 Then PRO_自定义字符集中处理1到42(myRange, vText, vAsclength)
                            End If
                        Else
                            With .Tables(1)
                                ' Parking on the last character of the first table makes the Next
                                ' step below leave the table, so a table is skipped whole.
                                myRange = .Range.Characters.Last
                            End With
                        End If
                    Catch ex As Exception
                        WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "段落排版内循环中遇到未知错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
                    End Try
                End With
                Try
                    ' A failure here means there is no following range. The end check tells a
                    ' normal end of document from a stop elsewhere.
                    myRange = myRange.Next().Paragraphs(1).Range
                Catch
                    If myRange.End = WFS.W0.Range.Paragraphs.Last.Range.End Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "段落排版结束", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "======文档尾部退出，位置：" & myRange.End, "", 1, WFS.Col_默认颜色)
                    Else
                        WFS.mController.排版ListView(WFS.Cout_PB, "段落排版结束", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "======意外退出，位置：" & myRange.End & ";总计" & WFS.W0.Range.Paragraphs.Last.Range.End, "", 1, WFS.Col_警告颜色)
                    End If
                    Exit Sub
                End Try
            Loop
            ' Reached when the loop leaves the selected area or is stopped; the exits above have
            ' already logged and return directly.
            WFS.mController.排版ListView(WFS.Cout_PB, "段落排版结束", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "======超出设定范围或终止退出，位置：" & myRange.End & ";总计" & WFS.W0.Range.Paragraphs.Last.Range.End, "", 1, WFS.Col_警告颜色)
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "段落排版主程序出现错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>
    ''' Same walk as the local version, but a paragraph is handled only when the online list has a
    ''' line matching its leading text that names the ⊕自定义 rule.
    ''' </summary>
    Private Sub Auto_自定义字符(ByVal lsRange As Word.Range)
        Try
            Dim vPos As Integer, vSelRangeTableCount As Integer
            Dim vEndPostion As Integer
            Dim vAsclength As Integer

            Dim vText As String, stmp As String, sTempArray() As String, bTemp1 As Integer, remarklength As Integer, midposition As Integer
            Dim mySimples As String

            mySimples = WFS.Set_GetNetString()
            ' An empty list is logged as a connection error, but the walk still runs.
            If mySimples = String.Empty Then WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", WdFlySet.Win32Api.mGetStr_网络服务器连接出错请稍后重试(), "段落排版未完成！", "", 7, WFS.Col_警告颜色)
            vPos = 0
            bTemp1 = 0
            vEndPostion = WFS.C_选择区域.Rng_选择范围.End
            If WFS.Chk_限于选定区域 = True Then
                vSelRangeTableCount = WFS.C_选择区域.Rng_前部范围.Tables.Count
            Else
                vSelRangeTableCount = 0
            End If
            With WFS
                .PreviousObj.intStart = -1
                .PreviousObj.Bol歧义编号数字_123 = False
                .PreviousObj.Bol歧义编号中文_一二三 = False
                .PreviousObj.Bol歧义编号中文_双圆括号一二三 = False
            End With
            WFS.C_选择区域.Rng_开始点.Select()
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("自定义段落排版...")

            myRange = WFS.oWORD.Selection.Paragraphs(1).Range
            Do While myRange.InRange(WFS.C_选择区域.Rng_选择范围)
                With myRange
                    ' The lead-in steps match the local version. Only the rule lookup below
                    ' differs.
                    Try
                        If WFS.mController.Running Then
                            WFS.mController.SetPercent(CInt(.Start / vEndPostion * 100))
                        Else : WFS.mController.Completed(True) : Exit Do
                        End If
                        Pri_备注 = String.Empty
                        If Not CBool(.Information(WdInformation.wdWithInTable)) Then
                            vAsclength = .Characters.Count
                            If vAsclength > 2 Then
                                Try
                                    vText = .Characters.First.Text
                                    vPos = Asc(vText)
                                Catch
                                    vText = .Characters(2).Text
                                    vPos = Asc(vText)
                                End Try
                                If .Fields.Count > 0 Then
                                    Dim PubstrU As String = UCase(.Fields(1).Code.Text)
                                    If InStr(PubstrU, "HYPERLINK") > 0 Or InStr(PubstrU, "PAGEREF") > 0 _
                                    Or InStr(PubstrU, "TOC") > 0 And InStr(PubstrU, "AUTOCAD") = 0 Then
                                        If InStr("图表目主", vText) > 0 _
                                        And InStr(.Text, "目") > 0 And InStr("录次", .Characters(vAsclength - 1).Text) > 0 And vAsclength <= 8 Then
                                            If InStr("目主", vText) > 0 Then
                                                Auto_段落样式_设置(myRange, 1, WFS.中文_目录)
                                            Else
                                                Auto_段落样式_设置(myRange, 1, WFS.目录_图表标题)
                                            End If
                                        Else
                                            WFS.mController.排版ListView(WFS.Cout_PB, "目录", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，该区域可能包含目录，代码{" & PubstrU & "}", "", 6, WFS.Col_未处理颜色)
                                        End If
                                        Do While .Fields.Count > 0
                                            myRange.SetRange(.Paragraphs(1).[Next]().Range.Start, .Paragraphs(1).[Next]().Range.End)
                                        Loop
                                        vText = .Characters.First.Text
                                        vPos = Asc(vText)
                                        vAsclength = .Characters.Count
                                    ElseIf .Characters.First.Fields.Count > 0 _
                                    AndAlso InStr(PubstrU, "\O\") > 0 _
                                    Then
                                        Me.Style_设置字体和段落格式(myRange, WFS.数字_5Ji)
                                        Me.Auto_段落样式_设置(myRange, 1, WFS.特殊字符_圈123)
                                        vPos = 0
                                    End If
                                End If
                                If vPos = 12 Or vPos = 14 Then
                                    '去除段落标记前的分页符等，重新识别该段的序号
                                    If .Characters.Count > 1 Then
                                        .SetRange(.Start + 1, .End)
                                        vText = .Characters(1).Text
                                        vPos = Asc(vText)
                                    End If
                                    Pri_备注 = "警告:段首可能为分页分栏符号"
                                End If

                                '取匹配首个字符，是有点问题，如果匹配重复。
                                stmp = Left(.Text, 6)
                                ' The key is "|" followed by the first six characters of the
                                ' paragraph text.
                                bTemp1 = InStr(mySimples, "|" & stmp)
                                '去除前面的分节符
                                If bTemp1 = 0 Then bTemp1 = InStr(mySimples, "|" & Chr(12) & Left(stmp, 5))

                                remarklength = bTemp1 - 2
                                ' The match must sit at position 3 or later for the slice to have
                                ' a length.
                                If remarklength > 0 Then
                                    midposition = InStrRev(mySimples, vbCr, bTemp1, CompareMethod.Text)
                                    ' Takes the text from just after the last carriage return
                                    ' before the match up to two characters before the "|".
                                    ' Example: a CR at 10 and a match at 30 give remarklength 28
                                    ' and Mid from 11 for 18 characters, so positions 11 to 28.
                                    ' Field 1 of that text names the rule kind. With fewer than
                                    ' two fields the index fails and the inner handler logs it.
                                    sTempArray = Split(Mid(mySimples, midposition + 1, remarklength - midposition), "|")
                                    Select Case sTempArray(1)
                                        Case "⊕自定义"
                                            PRO_自定义字符集中处理1到42(myRange, vText, vAsclength)
                                    End Select
                                End If

                            End If
                        Else
                            With .Tables(1)
                                myRange = .Range.Characters.Last
                            End With
                        End If
                    Catch ex As Exception
                        WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "段落排版内循环中遇到未知错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
                    End Try
                End With
                Try
                    myRange = myRange.Next().Paragraphs(1).Range
                Catch
                    If myRange.End = WFS.W0.Range.Paragraphs.Last.Range.End Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "段落排版结束", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "======文档尾部退出，位置：" & myRange.End, "", 1, WFS.Col_默认颜色)
                    Else
                        WFS.mController.排版ListView(WFS.Cout_PB, "段落排版结束", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "======意外退出，位置：" & myRange.End & ";总计" & WFS.W0.Range.Paragraphs.Last.Range.End, "", 1, WFS.Col_警告颜色)
                    End If
                    Exit Sub
                End Try
            Loop
            WFS.mController.排版ListView(WFS.Cout_PB, "段落排版结束", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "======超出设定范围或终止退出，位置：" & myRange.End & ";总计" & WFS.W0.Range.Paragraphs.Last.Range.End, "", 1, WFS.Col_警告颜色)
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", myRange.Information(WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "段落排版主程序出现错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

End Class
