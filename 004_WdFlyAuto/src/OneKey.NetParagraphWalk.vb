' Walks paragraph by paragraph through the selected part of the Word document and applies heading,
' numbering, caption or body formatting to each paragraph. Each paragraph's first characters are
' looked up in a pipe-delimited text table that WFS.Set_GetNetString returns once per run, and the
' category on the matched line picks one of the PRO_ or Auto_ formatting routines. Tables are
' passed as a block to the table handlers and then stepped over. Progress, cancellation and log
' rows all go through WFS.mController. WFS.PreviousObj is reset before the walk, and an error in
' one paragraph is logged without stopping the loop.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports WdFlySet
Imports WdFlySet.Win32Api
Imports Background

Partial Public Class OneKey

    ''' <summary>
    ''' End position of the selection range, set at the start of each run; it is the denominator of
    ''' the progress percentage, so a paragraph starting at 500 of 2000 reports 25.
    ''' </summary>
    Private Pri_Len_DocEnd As Integer

    ''' <summary>
    ''' Runs one formatting pass over the current selection, moving myRange from the first paragraph
    ''' to the next until it leaves the selection, the user cancels, or no following paragraph
    ''' exists.
    ''' </summary>
    Private Sub 自动排版_测试网络数组比对算法()
        Try

            ' TempAil holds the character code of the paragraph's first character, and mCount is
            ' the running table number shown in log rows.
            Dim TempAil As Integer, mCount As Integer
            Dim Tempstr As String
            Dim TempHead As String

            ' The table is read once here and then searched with InStr for every paragraph. Its
            ' lines end in carriage returns and its fields are split on "|".
            Dim netstring As String = WFS.Set_GetNetString()
            ' Execution continues after this log row; with an empty table every InStr below
            ' returns 0, so no category handler runs and only default body formatting applies.
            If netstring = String.Empty Then
                '未知异常
                Me.WFS.mController.排版ListView(Me.WFS.Cout_PB, "未知错误", "", Win32Api.mGetStr_网络服务器连接出错请稍后重试, "段落排版未完成！", "", 7, Me.WFS.Col_警告颜色)
            End If

            Dim TempL As Integer
            Dim TempIndex As Integer = 0
            Dim TempPosition As Integer = 0
            Dim PP As Integer
            Dim tempArray As String()
            Dim opaNAME As String

            ' Captured before the loop so the percentage is measured against the selection's end
            ' and not against the current paragraph.
            Pri_Len_DocEnd = WFS.C_选择区域.Rng_选择范围.End
            TempAil = Asc(WFS.C_R3.Str_第)
            ' When formatting is limited to the selection, table numbering starts after the tables
            ' in front of it. For example, 3 earlier tables make the first table met here number
            ' 4.
            If WFS.Chk_限于选定区域 Then
                mCount = WFS.C_选择区域.Rng_前部范围.Tables.Count
            Else
                mCount = 0
            End If
            '初始化PreviousObj
            With WFS
                ' With -1, the first paragraph's Start is always above intStart, so the check
                ' before default body formatting passes for it.
                .PreviousObj.intStart = -1
                .PreviousObj.Bol歧义编号数字_123 = False
                .PreviousObj.Bol歧义编号中文_一二三 = False
                .PreviousObj.Bol歧义编号中文_双圆括号一二三 = False
            End With

            ' Putting the cursor at the selection's start makes Selection.Paragraphs.Item(1) the
            ' first paragraph to process.
            WFS.C_选择区域.Rng_开始点.Select()

            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("段落排版...")
            myRange = WFS.oWORD.Selection.Paragraphs.Item(1).Range
            ' The walk stops as soon as the current paragraph is no longer contained in the
            ' selection range.
            Do While myRange.InRange(WFS.C_选择区域.Rng_选择范围)
                With myRange
                    Try
                        ' Cancellation is checked once per paragraph; when Running is false the
                        ' controller is told the run completed and the loop ends.
                        If WFS.mController.Running Then
                            TempL = (.Start / Pri_Len_DocEnd * 100)
                            WFS.mController.SetPercent((.Start / Pri_Len_DocEnd * 100))
                        Else
                            WFS.mController.Completed(True)
                            Exit Do
                        End If
                        ' Cleared per paragraph so the break-character warning set further down
                        ' belongs only to the paragraph being processed.
                        Pri_备注 = String.Empty
                        ' Paragraphs inside a table skip all text analysis and go to the table
                        ' branch instead.
                        If Not .Information(Microsoft.Office.Interop.Word.WdInformation.wdWithInTable) Then

                            PP = .Characters.Count
                            ' The count includes the paragraph mark. Paragraphs of one or two
                            ' characters, such as an empty line or a lone symbol, skip the lookup
                            ' and go to the special-symbol branch.
                            If PP > 2 Then
                                ' If the first character cannot be read, the second character is
                                ' used as the paragraph's leading character instead.
                                Try
                                    Tempstr = .Characters.First.Text
                                    TempAil = Asc(Tempstr)
                                Catch
                                    Tempstr = .Characters(2).Text
                                    TempAil = Asc(Tempstr)
                                End Try

                                ' Only the paragraph's first field is examined, and its code is
                                ' upper-cased so the keyword tests ignore case.
                                If .Fields.Count > 0 Then
                                    opaNAME = UCase(.Fields.Item(1).Code.Text)
                                    ' The AUTOCAD test exists because "AUTOCAD" contains the
                                    ' letters "TOC", so without it such a field code would be
                                    ' taken for a table of contents.
                                    If InStr(opaNAME, "HYPERLINK") > 0 Or InStr(opaNAME, "PAGEREF") > 0 Or (InStr(opaNAME, "TOC") > 0 And InStr(opaNAME, "AUTOCAD") = 0) Then
                                        ' A short paragraph (at most 8 characters with the mark)
                                        ' that starts with one of 图表目主, contains 目 and whose last
                                        ' visible character is 录 or 次 is treated as a contents
                                        ' heading rather than a contents entry.
                                        If InStr("图表目主", Tempstr) > 0 And InStr(.Text, "目") > 0 And InStr("录次", .Characters(PP - 1).Text) > 0 And PP <= 8 Then
                                            '如果是标题图标题录
                                            If InStr("目主", Tempstr) > 0 Then
                                                Call Auto_段落样式_设置(myRange, 1, WFS.中文_目录)
                                            Else
                                                Auto_段落样式_设置(myRange, 1, WFS.目录_图表标题)
                                            End If
                                        Else
                                            WFS.mController.排版ListView(WFS.Cout_PB, "目录", .Information(Microsoft.Office.Interop.Word.WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，该区域可能包含目录，代码{" & opaNAME & "}", "", 6, WFS.Col_未处理颜色)
                                        End If

                                        ' Skips every following paragraph that still holds fields
                                        ' or has two characters or fewer, so the contents entries
                                        ' themselves are left unformatted.
                                        Dim Tempn As Microsoft.Office.Interop.Word.Range = myRange.Duplicate
                                        Do While .Fields.Count > 0 Or .Characters.Count <= 2
                                            If WFS.mController.Running Then
                                            Else
                                                WFS.mController.Completed(True)
                                                Exit Do
                                            End If
                                            ' Tempn is pointed at the next paragraph. If myRange
                                            ' already lies inside it, SetRange would not advance,
                                            ' so the branch below moves the selection down
                                            ' instead.
                                            Tempn.SetRange(.Paragraphs.Item(1).Next.Range.Start, .Paragraphs.Item(1).Next.Range.End)
                                            If Not myRange.InRange(Tempn) Then
                                                myRange.SetRange(.Paragraphs.Item(1).Next.Range.Start, .Paragraphs.Item(1).Next.Range.End)
                                            Else
                                                .Select()
                                                With WFS.oWORD.Selection
                                                    ' Moves down a paragraph at a time until one holds
                                                    ' no fields; a MoveDown result of 0 means the cursor
                                                    ' could not move, which ends the loop.
                                                    Do While .Paragraphs.Item(1).Range.Fields.Count > 0
                                                        If .MoveDown(Microsoft.Office.Interop.Word.WdUnits.wdParagraph, 1, Microsoft.Office.Interop.Word.WdMovementType.wdMove) = 0 Then Exit Do
                                                    Loop
                                                    myRange.SetRange(.Start, .End)
                                                End With

                                                Exit Do
                                            End If
                                        Loop
                                        ' The leading character and length are read again because
                                        ' myRange may now cover a different paragraph than the one
                                        ' tested above.
                                        Tempstr = .Characters.First.Text
                                        TempAil = Asc(Tempstr)
                                        PP = .Characters.Count
                                    ' A field on the very first character whose upper-cased code
                                    ' contains \O\ gets body formatting plus the circled-number
                                    ' style. Zeroing TempAil keeps the break-character test below
                                    ' from matching.
                                    ElseIf .Characters.First.Fields.Count > 0 Then
                                        If InStr(opaNAME, "\O\") > 0 Then
                                            Call Style_设置字体和段落格式(myRange, WFS.数字_5Ji)
                                            Call Auto_段落样式_设置(myRange, 1, WFS.特殊字符_圈123)
                                            TempAil = 0
                                        End If
                                    End If
                                End If


                                ' Word stores a page or section break as code 12 and a column
                                ' break as 14. Moving the start past it makes both the lookup and
                                ' the formatting begin at the next character.
                                If TempAil = 12 Or TempAil = 14 Then '分页分栏符号
                                    If .Characters.Count > 1 Then
                                        .SetRange(.Start + 1, .End)
                                        Tempstr = .Characters.Item(1).Text
                                        TempAil = Asc(Tempstr)
                                    End If
                                    Pri_备注 = "警告:段首可能为分页分栏符号"
                                End If

                                '测试安全性和网络
                                TempHead = Left(.Text, 6)
                                ' A match is the position of the "|" that precedes the paragraph's
                                ' first six characters in the table.
                                TempPosition = InStr(netstring, "|" & TempHead)


                                If TempPosition = 0 Then
                                    ' Second try for table entries that begin with a form feed,
                                    ' matched against only the first five characters.
                                    TempPosition = InStr(netstring, "|" & vbFormFeed & Left(TempHead, 5))
                                End If

                                ' With no match TempPosition is 0 and TempIndex is -2, so the
                                ' category dispatch is skipped and only default body formatting
                                ' can apply.
                                TempIndex = TempPosition - 2
                                If TempIndex > 0 Then
                                    TempL = InStrRev(netstring, vbCr, TempPosition, CompareMethod.Text)
                                    ' Takes the text from just after the preceding carriage return
                                    ' up to two characters before the matched "|". For example,
                                    ' the line "k|⊕123|2|x|1、ab" matched at "|1、ab" yields
                                    ' "k|⊕123|2|", so field 1 is "⊕123" and field 2 is "2".
                                    tempArray = Split(Mid(netstring, TempL + 1, TempIndex - TempL), "|")
                                    ' Field 1 names the category, and most handlers receive field
                                    ' 2 through CInt; a non-numeric field 2 raises an exception
                                    ' that the catch below logs.
                                    Select Case tempArray(1)
                                        Case "⊕图片"
                                            Call PRO_图形修正(myRange, PP, Tempstr)
                                        Case "⊕1.1.1"
                                            Call PRO_X111(myRange, CInt(tempArray(2)), PP, True, WFS.数字_123, WFS.数字_2Ji)
                                        Case "⊕A.1.1"
                                            Call PRO_X111(myRange, CInt(tempArray(2)), PP, False, WFS.英文_ABC, WFS.数字_2AJi)
                                        Case "⊕年月日"
                                            Call Auto_段落样式_设置(myRange, 0, WFS.中文_日期)
                                        Case "⊕标识提示"
                                            Title_标识提示(myRange, CInt(tempArray(2)), 0, Microsoft.Office.Interop.Word.WdColorIndex.wdPink)
                                        Case "⊕自定义"
                                            Call PRO_自定义字符集中处理1到42(myRange, Tempstr, PP)
                                        Case "⊕英文关键字"
                                            Call PRO_英文图表编号摘要目录关键字等(myRange, Tempstr, PP)
                                        Case "⊕ABC"
                                            Call PRO_ABC(myRange, CInt(tempArray(2)), WFS.英文_ABC)
                                        Case "⊕(A)(B)(C)"
                                            Call Auto_段落样式_设置(myRange, CInt(tempArray(2)), WFS.英文_双圆括号ABC)
                                        Case "⊕A)B)C)"
                                            Call Auto_段落样式_设置(myRange, CInt(tempArray(2)), WFS.英文_单圆括号ABC)
                                        Case "⊕[A][B][C]"
                                            Call Auto_段落样式_设置(myRange, CInt(tempArray(2)), WFS.英文_双方括号ABC)
                                        Case "⊕123", "⊕⒈⒉⒊"
                                            Call PRO_123(myRange, CInt(tempArray(2)), PP, WFS.数字_123)
                                        Case "⊕(1)(2)(3)", "⊕⑴⑵⑶"
                                            Call Auto_段落样式_设置(myRange, CInt(tempArray(2)), WFS.数字_双圆括号123)
                                        Case "⊕1)2)3)"
                                            Call Auto_段落样式_设置(myRange, CInt(tempArray(2)), WFS.数字_单圆括号123)
                                        Case "⊕[1][2][3]"
                                            Call Auto_段落样式_设置(myRange, CInt(tempArray(2)), WFS.数字_双方括号123)
                                        Case "⊕一二三"
                                            Call PRO_中文一二三(myRange, PP, WFS.中文_单圆括号一二三, WFS.中文_一二三)
                                        Case "⊕(一)(二)(三)", "⊕㈠㈡㈢"
                                            Call Auto_段落样式_设置(myRange, CInt(tempArray(2)), WFS.中文_双圆括号一二三)
                                        Case "⊕[一][二][三]"
                                            Call Auto_段落样式_设置(myRange, CInt(tempArray(2)), WFS.中文_双方括号一二三)
                                        Case "⊕①②③"
                                            Call Auto_段落样式_设置(myRange, 1, WFS.特殊字符_圈123)
                                        Case "⊕ⅠⅡⅢ"
                                            Call Auto_段落样式_设置(myRange, 1, WFS.特殊字符_罗马123)
                                        Case "⊕项目符号"
                                            PRO_特殊字符63处理(myRange, Tempstr, PP)
                                        Case "⊕中文_第X章", "⊕中文_第X篇", "⊕中文_第X节"
                                            Call PRO_第字处理(myRange, Tempstr, PP)
                                        Case "⊕中文关键字"
                                            ' A "⊕中文关键字" entry whose first character sits at
                                            ' position 2 of that character list is formatted here
                                            ' only when smart table-caption recognition is off;
                                            ' any other leading character always goes to the
                                            ' handler.
                                            If InStr(WFS.C_R3.Str_图表备注例示附录前序引摘关说目参作资数, Tempstr) = 2 Then
                                                If Not WFS.C_表格与图形处理.表格标题智能识别 Then
                                                    Call PRO_中文图表编号摘要目录关键字等(myRange, Tempstr, PP)
                                                End If
                                            Else
                                                Call PRO_中文图表编号摘要目录关键字等(myRange, Tempstr, PP)
                                            End If
                                        ' Reached only when a table line matched but its category
                                        ' is none of those listed; TempAil may be 0 here after the
                                        ' field case above.
                                        Case Else
                                            Call PRO_中文无编号短段落(myRange, Tempstr, TempAil, WFS.中文_无编号中文短段落)
                                    End Select
                                End If

                                ' Default body formatting applies only when neither heading-only
                                ' option is set. It is also skipped when intStart is at or
                                ' past this paragraph's start.
                                If Not WFS.Chk_主要标题排版 And Not WFS.Chk_所有标题排版 Then
                                    If WFS.PreviousObj.intStart < .Start Then
                                        Call Style_设置字体和段落格式(myRange, WFS.数字_5Ji)
                                    End If
                                End If
                            Else
                                '特殊符号
                                If Not WFS.Chk_主要标题排版 And Not WFS.Chk_所有标题排版 Then
                                    ' Short paragraphs whose first character code is 1, 47 or 21
                                    ' go to the picture handler with a length of 1; the others get
                                    ' body formatting, but only when the heading-only options are
                                    ' both off.
                                    Select Case Asc(.Characters.First.Text)
                                        Case 1, 47, 21
                                            PRO_图形修正(myRange, 1, .Characters.First.Text)
                                        Case Else
                                            Call Style_设置字体和段落格式(myRange, WFS.数字_5Ji)
                                    End Select
                                End If
                            End If


                        Else

                            ' Only the first table touching the paragraph is handled, and mCount
                            ' rises only when a table handler actually runs.
                            With .Tables.Item(1)
                                If WFS.Chk_一键处理 And WFS.C_企业化设置.一键处理_表格排版 Then
                                    mCount = mCount + 1
                                    ' A table with no top border is routed to the dashed-border
                                    ' handler, or just logged as ignored when that option is off.
                                    If .Borders(Microsoft.Office.Interop.Word.WdBorderType.wdBorderTop).LineStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone Then
                                        If WFS.C_表格与图形处理.处理虚边框表格自动调整 Then
                                            Call 单个虚边框表格处理(myRange.Tables(1), mCount, WFS.表格_首行, WFS.表格_内容)
                                        Else
                                            WFS.mController.排版ListView(WFS.Cout_PB, "表格", mCount.ToString, "虛边框表格，行{" & .Rows.Count & "}×列{" & .Columns.Count & "}", "未处理，可以忽略，如果需要在表格参数内开启", "", 5, WFS.Col_忽略颜色)
                                        End If
                                    Else
                                        Call 单个普通表格处理(myRange.Tables(1), mCount, WFS.表格_首行, WFS.表格_内容)
                                    End If
                                ElseIf Not WFS.Chk_主要标题排版 And WFS.C_表格与图形处理.表格标题智能识别 Then
                                    mCount = mCount + 1
                                    Call 子程序_单表格标题和制表处理(myRange.Tables(1), mCount)
                                End If
                                ' Moving myRange to the table's last character makes the step
                                ' below land on the first paragraph after the table instead of
                                ' revisiting each cell.
                                myRange = .Range.Characters.Last
                            End With


                        End If
                    Catch ex As Exception
                        ' Logs the page and text of the failing paragraph; the loop then still
                        ' advances to the next paragraph.
                        WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", .Information(Microsoft.Office.Interop.Word.WdInformation.wdActiveEndPageNumber).ToString, .Text, "段落排版内循环中遇到未知错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
                    End Try
                End With
                Try
                    ' At the end of the document there is no following range, so this call fails
                    ' and the catch below ends the walk.
                    myRange = myRange.Next.Paragraphs.Item(1).Range
                Catch
                    ' Ending on the document's last paragraph is logged as a normal finish; any
                    ' other position is logged in the warning colour with both positions.
                    If myRange.End = WFS.W0.Range.Paragraphs.Last.Range.End Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "段落排版结束", myRange.Information(Microsoft.Office.Interop.Word.WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "======文档尾部退出，位置：" & myRange.End, "", 1, WFS.Col_默认颜色)
                    Else
                        WFS.mController.排版ListView(WFS.Cout_PB, "段落排版结束", myRange.Information(Microsoft.Office.Interop.Word.WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "======意外退出，位置：" & myRange.End & ";总计" & WFS.W0.Range.Paragraphs.Last.Range.End, "", 1, WFS.Col_警告颜色)
                    End If
                    Exit Do
                End Try
            Loop

        Catch ex As Exception
            ' Catches failures outside the per-paragraph block, such as those before the loop, and
            ' logs them with myRange's page and text.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", myRange.Information(Microsoft.Office.Interop.Word.WdInformation.wdActiveEndPageNumber).ToString, myRange.Text, "段落排版主程序出现错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub


End Class
