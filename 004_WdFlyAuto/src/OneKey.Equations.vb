' Walks a Word document through the COM interop selection to find figure/table captions and
' numbered equations and hands each match to the shared styling helpers. Each routine moves the
' shared Word selection forward paragraph by paragraph, or match by match. It reports progress and
' aborts through WFS.mController, and stops at the end of WFS.C_选择区域.Rng_选择范围 when work is limited
' to the selection. Failures inside a loop are logged with the page number and the loop carries
' on. Auto_公式调整 either delegates to the extended bracket-number search or walks Equation fields
' and then OMath objects.
Imports Microsoft.Office.Interop

Partial Public Class OneKey

    ''' <summary>
    ''' Holds the Word selection only while the extended equation search runs and is reset to
    ''' Nothing when it ends. It is declared as Object, so calls made through it are resolved at run
    ''' time.
    ''' </summary>
    Private Pri_SelectRange As Object

    ''' <summary>
    ''' Older caption pass: visits every paragraph inside the selection range, skips tables, and
    ''' styles paragraphs whose first letters or last character mark them as a contents heading, an
    ''' English Table/Figure caption or a Chinese caption.
    ''' </summary>
    Private Sub BAKAuto_图表标题处理(ByVal lsRange As Word.Range)
        '段落编号法
        Dim SprersCount As Integer
        Try
            ' Start of the last paragraph handled; a paragraph whose start is not beyond it means
            ' the selection stopped moving.
            Dim 开始查找的位置 As Integer = -1
            ' Counts the tables before the selection when work is limited to it, otherwise zero.
            If WFS.Chk_限于选定区域 = True Then
                SprersCount = WFS.C_选择区域.Rng_前部范围.Tables.Count
            Else
                SprersCount = 0
            End If
            ' Clears the ambiguous-numbering flags so that state left by an earlier pass does not
            ' carry into this walk.
            With WFS '设置内部参数
                .PreviousObj.intStart = -1
                .PreviousObj.Bol歧义编号数字_123 = False
                .PreviousObj.Bol歧义编号中文_一二三 = False
                .PreviousObj.Bol歧义编号中文_双圆括号一二三 = False
            End With
            WFS.C_选择区域.Rng_开始点.Select()
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            Dim myS As Word.Selection = WFS.oWORD.Selection
            While WFS.oWORD.Selection.InRange(WFS.C_选择区域.Rng_选择范围)
                Try
                    If WFS.mController.Running = True Then
                        ' Progress is the selection start as a share of the range end, e.g. start
                        ' 500 in a range ending at 2000 gives 25.
                        WFS.mController.SetPercent(myS.Start / WFS.C_选择区域.Rng_选择范围.End * 100)
                        WFS.mController.Display("图表标题排版...")
                    Else
                        WFS.mController.Completed(True)
                        Exit While
                    End If
                    Pri_备注 = String.Empty
                    myRange = myS.Paragraphs(1).Range
                    ' When MoveDown did not advance (end of document), jumping two paragraphs is
                    ' tried once; if the start still has not moved past the previous one, the loop
                    ' ends instead of spinning forever.
                    If myRange.Start <= 开始查找的位置 Then
                        myS.MoveDown(Unit:=Word.WdUnits.wdParagraph, Count:=2, Extend:=Word.WdMovementType.wdMove)
                        myRange = myS.Paragraphs(1).Range
                        If myRange.Start <= 开始查找的位置 Then '添加一个判断，不法原来退出的逻辑，只会影响到段首的段落
                            WFS.mController.排版ListView(WFS.Cout_PB, "图表标题排版结束",
                                                  myS.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), myRange.Text, "==============文档尾部退出，范围起点位置：" & myRange.Start, "", 1, WFS.Col_警告颜色)
                            Exit While
                        End If
                    End If
                    开始查找的位置 = myRange.Start
                    If CBool(myS.Information(Word.WdInformation.wdWithInTable)) = False Then  '段落处理
                        Dim firstC, lastC As String
                        Dim ascW As Integer '第一个字符ASC值
                        Dim myLen As Integer 'myRANGE段落长度
                        ' A paragraph of one character holds only its paragraph mark and is
                        ' skipped.
                        If myRange.Characters.Count > 1 Then
                            firstC = myRange.Characters.First.Text
                            ascW = Asc(firstC)
                            If myRange.Fields.Count > 0 Then
                                Dim fldstr As String = UCase(myRange.Fields(1).Code.Text)
                                ' AUTOCAD is excluded because its letters contain TOC and would
                                ' otherwise count as a contents field.
                                If (InStr(fldstr, "HYPERLINK") > 0) Or
                                   (InStr(fldstr, "PAGEREF") > 0) Or
                                   (InStr(fldstr, "TOC") > 0 And InStr(fldstr, "AUTOCAD") = 0) Then
                                    ' A contents heading is short (at most 8 characters), begins
                                    ' with one of 图表目主, contains 目, and has 录 or 次 just before the
                                    ' paragraph mark, which is why Count - 1 is used.
                                    If InStr("图表目主", firstC) > 0 And
                                                InStr(myRange.Text, "目") > 0 And
                                                InStr("录次", myRange.Characters.Item(myRange.Characters.Count - 1).Text) > 0 And myRange.Characters.Count <= 8 Then  '通过轮廓统计后出现的TOC
                                        If InStr("目主", firstC) > 0 Then '是“目录”或“目次”
                                            Auto_段落样式_设置(myRange, 1, WFS.中文_目录)
                                        Else '表明是“图表目录”
                                            Auto_段落样式_设置(myRange, 1, WFS.目录_图表标题)
                                        End If
                                    Else
                                        WFS.mController.排版ListView(WFS.Cout_PB, "目录",
                                                  myS.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), myRange.Text,
                                                  "未处理，该区域可能包含目录，代码{" & fldstr & "}", "", 6, WFS.Col_未处理颜色)
                                    End If
                                    ' Moves past every following paragraph that still carries a
                                    ' field, so the entries of a contents list are not taken as
                                    ' captions; a MoveDown that returns 0 ends the skip at the
                                    ' document end.
                                    While myS.Paragraphs(1).Range.Fields.Count > 0 '向下翻滚，防止采集的段落中还有目录
                                        If myS.MoveDown(Unit:=Word.WdUnits.wdParagraph, Count:=1, Extend:=Word.WdMovementType.wdMove) = 0 Then Exit While
                                    End While
                                    ' The paragraph and its first character are read again because
                                    ' the skip above moved the selection.
                                    myRange = myS.Paragraphs(1).Range
                                    firstC = myRange.Characters.First.Text
                                    ascW = Asc(firstC)
                                ElseIf myRange.Characters.First.Fields.Count > 0 AndAlso InStr(fldstr, "\O\") > 0 Then
                                    Style_设置字体和段落格式(myRange, WFS.数字_5Ji)
                                    Auto_段落样式_设置(myRange, 1, WFS.特殊字符_圈123)
                                    ' Setting ascW to 0 keeps this paragraph out of the English
                                    ' branch and sends it to the last-character test below.
                                    ascW = 0
                                End If
                            End If
                            myLen = myRange.Characters.Count

                            If ascW >= 65 AndAlso ascW <= 90 OrElse
                               ascW >= 97 AndAlso ascW <= 122 Then  '英文
                                ' Only the first 10 characters are upper-cased and searched. The
                                ' longer keyword is tested before its prefix, so TABLE wins over
                                ' TAB and FIGURE over FIG. The count passed equals the keyword
                                ' length, 5, 3, 6 or 3.
                                If InStr("TtFf", firstC) > 0 Then
                                    If WFS.英文_Tab.Boolean_是否处理 And
                                       InStr(UCase(Left(myRange.Text, 10)), "TABLE") > 0 Then
                                        Auto_段落样式_设置(myRange, 5, WFS.英文_Tab)
                                    ElseIf WFS.英文_Tab.Boolean_是否处理 And
                                           InStr(UCase(Left(myRange.Text, 10)), "TAB") > 0 Then
                                        Auto_段落样式_设置(myRange, 3, WFS.英文_Tab)
                                    ElseIf WFS.英文_Fig.Boolean_是否处理 And
                                        InStr(UCase(Left(myRange.Text, 10)), "FIGURE") > 0 Then '图
                                        Auto_段落样式_设置(myRange, 6, WFS.英文_Fig)
                                    ElseIf WFS.英文_Fig.Boolean_是否处理 And
                                        InStr(UCase(Left(myRange.Text, 10)), "FIG") > 0 Then '图
                                        Auto_段落样式_设置(myRange, 3, WFS.英文_Fig)
                                    End If
                                End If
                            Else
                                ' For two specific first-character codes the first character is
                                ' passed on; any other paragraph is passed on only when its last
                                ' visible character is 表 or 图.
                                Select Case ascW
                                    Case -12868, -19987 '中文标题
                                        PRO_中文图表编号摘要目录关键字等(myRange, firstC, myLen)
                                    Case Else
                                        lastC = myRange.Characters.Item(myRange.Characters.Count - 1).Text
                                        If lastC = "表" Or lastC = "图" Then
                                            PRO_中文图表编号摘要目录关键字等(myRange, lastC, myLen)
                                        End If
                                End Select
                            End If

                        End If
                    Else '表格处理
                        ' Selecting the last character of the table makes the MoveDown at the loop
                        ' end leave the table in one step.
                        With myS.Tables(1)
                            .Range.Characters.Last.Select()
                        End With
                    End If
                Catch ex As Exception
                    ' An error in one paragraph is logged and the loop continues with the next
                    ' paragraph.
                    WFS.mController.排版ListView(WFS.Cout_PB, "未知错误",
                    WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), myRange.Text, "段落排版内循环中遇到未知错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
                End Try
                myS.MoveDown(Unit:=Word.WdUnits.wdParagraph, Count:=1, Extend:=Word.WdMovementType.wdMove)
            End While
            WFS.mController.排版ListView(WFS.Cout_PB, "图表标题排版结束",
            myS.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), myRange.Text,
            "==========超出设定范围或终止退出，位置：" & WFS.oWORD.Selection.Start, "", 1, WFS.Col_警告颜色)
            myS = Nothing
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误",
            WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), myRange.Text,
            "段落排版主程序出现错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>
    ''' 公式处理程序
    ''' </summary>
    ''' <param name="突出显示">用于参数设置，突出显示选择的项目或不进程参数设置</param>
    ''' <param name="Equation公式"></param>
    ''' <param name="OMaths公式"></param>
    Private Sub Auto_公式调整(ByVal 突出显示 As Boolean, ByVal Equation公式 As Boolean, ByVal OMaths公式 As Boolean)
        ' When the extended bracket-number option is on and the call is not for highlighting, the
        ' extended search replaces both equation walks.
        If WFS.C_表格与图形处理.公式_扩展识别所有段尾带括弧编号的段落 = True And (突出显示 = False) Then
            子程序_公式_扩展识别所有段尾带括弧编号的段落()
            Exit Sub
        End If


        Dim MyRangeStart As Integer = -1
        Dim myRange As Word.Range
        Dim myS As Word.Selection = WFS.oWORD.Selection
        WFS.C_选择区域.Rng_开始点.Select() '20130612

        If Equation公式 = True Then  '处理Equation公式
            WFS.mController.Display("Equation公式...")
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            ' Stepping back one character lets the GoTo below also find an equation that starts
            ' exactly at the start point.
            If myS.Start > 0 Then myS.MoveLeft(Word.WdUnits.wdCharacter, 1)
            ' The loop goes on only while each GoTo leaves the selection beyond the start recorded
            ' last time; once no equation lies further on, the start stops growing and the loop
            ' ends.
            While myS.Start > MyRangeStart
                Try
                    myS.GoTo(Word.WdGoToItem.wdGoToEquation, Word.WdGoToDirection.wdGoToNext, 1, "")
                    If WFS.mController.Running = True Then
                        ' Progress uses the start recorded in the previous pass, so the first
                        ' report is negative because MyRangeStart is still -1.
                        WFS.mController.SetPercent(MyRangeStart / WFS.C_选择区域.Rng_选择范围.End * 100)
                    Else
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    If WFS.Chk_限于选定区域 = True AndAlso myS.InRange(WFS.C_选择区域.Rng_选择范围) = False Then
                        Exit While
                    End If
                    MyRangeStart = myS.Start
                    myRange = myS.Paragraphs(1).Range
                    ' Only paragraphs that hold a field are judged as Equation formulas.
                    If myRange.Fields.Count > 0 Then
                        公式形式判断子函数(myRange, (突出显示))
                    End If
                Catch ex As Exception
                    WFS.mController.排版ListView(WFS.Cout_PB, "公式",
                    myS.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), myS.Paragraphs(1).Range.Text, "Equation公式处理失败！" & ex.Message, "", 1, WFS.Col_重要颜色)
                End Try
            End While
        End If
        ' OMath objects are checked only when WFS.Word_Ver is above 11 and the range contains at
        ' least one of them.
        If OMaths公式 = True AndAlso WFS.Word_Ver > 11 AndAlso WFS.C_选择区域.Rng_选择范围.OMaths.Count > 0 Then  '处理OMath公式
            WFS.mController.Display("OMaths公式...")
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            For Each MyOMath As Word.OMath In WFS.C_选择区域.Rng_选择范围.OMaths '从OMath中中取数据
                Try
                    MyOMath.Range.Select()
                    myRange = myS.Paragraphs(1).Range
                    If WFS.mController.Running = True Then
                        ' Progress here is by page, e.g. page 3 of 12 gives 25.
                        WFS.mController.SetPercent(CInt(myS.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(myS.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100)
                        公式形式判断子函数(myRange, (突出显示))
                        ' The math font is set only after the paragraph was judged, and only while
                        ' the run has not been stopped.
                        MyOMath.Range.Font.Name = "Cambria Math"
                    Else
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                Catch ex As Exception
                    WFS.mController.排版ListView(WFS.Cout_PB, "公式",
                    myS.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), myS.Paragraphs(1).Range.Text, "OMaths公式处理失败！" & ex.Message, "", 1, WFS.Col_重要颜色)
                End Try
            Next


        End If
        myS = Nothing
    End Sub

    ''' <summary>
    ''' Finds every closing parenthesis, half or full width, that ends a paragraph. When a digit
    ''' precedes it and a matching opening bracket is followed by a digit, the paragraph is styled
    ''' and aligned as a numbered equation.
    ''' </summary>
    Private Sub 子程序_公式_扩展识别所有段尾带括弧编号的段落()
        Dim MyRange As Word.Range
        Try
            Dim lsStart As Integer
            Dim lsCount As Integer
            Dim lsCount3 As Integer
            Dim str括弧编号() As String
            Dim myFind As Object
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("扩展识别所有带编号的公式...")
            WFS.C_选择区域.Rng_开始点.Select()
            Pri_SelectRange = WFS.oWORD.Selection
            myFind = Pri_SelectRange
            myFind.Find.ClearFormatting()
            With myFind.Find
                ' With wildcards on, [)）] matches either closing parenthesis and [^13] the
                ' paragraph mark right after it.
                .Text = "[)）][^13]"
                .Forward = True 'ture为向下搜索
                ' The search stops at the document end; the range check and the no-advance
                ' check below can also end it.
                .Wrap = Word.WdFindWrap.wdFindStop '到达末尾后停止查找
                .Format = False '查找格式，并查找与指定段落相同格式
                .MatchCase = False  '区分大小写，
                .MatchWholeWord = False '全字匹配
                .MatchAllWordForms = False '  '使用全部形式进行搜索
                .MatchSoundsLike = False ' '同音
                .MatchWildcards = True '允许使用通配符
            End With
            Do While myFind.Find.Execute '查找文本
                Try
                    If WFS.mController.Running = True Then  '是否继续进行排版
                        ' Progress is the current page over the page count, e.g. page 5 of 20
                        ' gives 25.
                        WFS.mController.SetPercent(CInt(myFind.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(myFind.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100)
                    Else
                        ' The pattern is cleared before aborting so a later Find on the selection
                        ' does not inherit it.
                        myFind.Find.ClearFormatting()
                        myFind.Find.Text = ""
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    If WFS.Chk_限于选定区域 = True AndAlso myFind.InRange(WFS.C_选择区域.Rng_选择范围) = False Then '20111027添加-节范围
                        Exit Do
                    End If
                    ' The match ends on a paragraph mark, so the last paragraph it touches is the
                    ' one that carries the number.
                    MyRange = myFind.Paragraphs.Last.Range
                    If CBool(MyRange.Information(Word.WdInformation.wdWithInTable)) = False Then '不在表格中
                        lsCount = MyRange.Characters.Count
                        ' The last character is the paragraph mark and the one before it is the
                        ' closing bracket, so lsCount - 2 is the character before the bracket. In
                        ' "x(12)" plus the mark, the count is 6 and character 4 is "2".
                        If lsCount > 5 Then
                            If IsNumeric(MyRange.Characters(lsCount - 2).Text) Then
                                lsCount3 = 0
                                ' The result is used as a character position: only a positive
                                ' value whose next character is a digit confirms a bracketed
                                ' number, e.g. 2 in the example above points to "1".
                                lsCount3 = 段落关键字判断_带空格(MyRange, New String() {ChrW(&H28), ChrW(&HFF08)}, True)
                                If lsCount3 > 0 AndAlso IsNumeric(MyRange.Characters(lsCount3 + 1).Text) Then
                                    Auto_段落样式_设置(MyRange, 0, WFS.中文_公式)
                                    str括弧编号 = New String() {ChrW(&HFF08), ChrW(&H28)}
                                    指定段落表格标题处理(WFS.中文_公式.Boolean_是否处理, MyRange, str括弧编号, WFS.中文_公式, WFS.C_表格与图形处理.公式_对齐方式, New String() {"", ""}, True)
                                End If
                            End If
                        End If
                        ' The start is saved before moving down; a move that does not go past it
                        ' ends the search, because Find would keep returning the same last match.
                        lsStart = CInt(myFind.Start)
                        myFind.Movedown(Unit:=Word.WdUnits.wdParagraph, Count:=1, Extend:=Word.WdMovementType.wdMove)
                        ' A MoveDown that does not advance means the end was
                        ' reached.
                        If myFind.Start <= lsStart Then
                            Exit Do
                        End If
                    Else '表格中处理
                        ' Inside a table the selection jumps to the table's last character, so the
                        ' next MoveDown leaves the table and the search resumes after it.
                        myFind.Range.Characters.Last.select()
                        myFind.Movedown(Unit:=Word.WdUnits.wdParagraph, Count:=1, Extend:=Word.WdMovementType.wdMove)
                    End If


                Catch ex As Exception
                    ' An error is logged and the search goes on with the next match.
                    WFS.mController.排版ListView(WFS.Cout_PB, "公式",
                    myFind.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), myFind.Paragraphs(1).Range.Text, "公式编号处理失败！" & ex.Message, "", 1, WFS.Col_重要颜色)
                End Try
            Loop
            ' The find settings are cleared after the loop so the wildcard pattern does not stay
            ' on the selection for later searches.
            myFind.Find.ClearFormatting()
            myFind.Find.Text = ""
            myFind = Nothing
            Pri_SelectRange = Nothing
            MyRange = Nothing
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误",
            WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), "查找公式编号失败，错误：", ex.Message & "", "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

End Class
