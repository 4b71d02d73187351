' Applies header and footer settings to each section of the active Word document, one section at a
' time, and records what each section ended up with. A service result split on ChrW(182) gives a
' start section, an end section and a count of sections to process. If the start section is 0, the
' document is scanned to find them. Each section is then matched by its first substantial
' paragraph to one settings group, and f_匹配设置字体段落 applies it. The section's header, footer and
' page-setup state is then written to the list view. The controller's Running flag is checked per
' section so a stop request can end the loop early.
Imports Microsoft.Office.Interop
Imports App.Workspace.SharedState

Namespace TelvaNix
Partial Public Class Worker
    Implements Background.IWorker

    ''' <summary>
    ''' Runs in two phases. The first finds SS1来源, SS2修改 and 预设末节号. The second walks sections 1 to
    ''' 预设末节号 and passes each one, its trimmed first text, a settings group and the two flags to
    ''' f_匹配设置字体段落. A failure in the first phase aborts the whole method. A failure in one section
    ''' of the second phase only skips that section.
    ''' </summary>
    Private Sub ProcessSectionHeaders() Implements Background.IWorker.ProcessSectionHeaders
        ' SS1来源 and SS2修改 hold the first and last section numbers of the chapter range. 0 in SS1来源
        ' means no range, and both start at 0 so a missing or non-numeric field leaves them unset.
        Dim SS1来源, SS2修改 As Integer
        Dim i, j, 节数, 预设末节号 As Integer
        ' These flags are passed unchanged to every f_匹配设置字体段落 call. b1章首页 is set only when the
        ' digit scan finds a range. b2目录首页 is set only when the literal-character scan finds one,
        ' so at most one of them is True.
        Dim b1章首页, b2目录首页 As Boolean
        b1章首页 = False
        b2目录首页 = False
        SS1来源 = 0 : SS2修改 = 0
        Try
            ' The service result must have at least three ChrW(182)-separated fields. With fewer,
            ' SInfo(1) or SInfo(2) throws and control goes to the Catch below. A non-numeric field
            ' is ignored and keeps its default of 0.
            Dim SInfo() As String = Split(WdFlySet.ServiceProxy.service.Set_GetHeaderFooterString(Set_GetSectionFirstParString(ClassSettings.ActiveDocument2)), ChrW(182))
            If IsNumeric(SInfo(0)) Then
                SS1来源 = CInt(SInfo(0))
            End If
            If IsNumeric(SInfo(1)) Then
                SS2修改 = CInt(SInfo(1))
            End If
            If IsNumeric(SInfo(2)) Then
                预设末节号 = CInt(SInfo(2))
            End If

            ' Detection runs only when the service gives no start section. A non-zero SS1来源 from
            ' the service is used as is, together with its SS2修改.
            If SS1来源 = 0 Then
                节数 = ClassSettings.ActiveDocument2.Sections.Count
                For j = 1 To 节数
                    With ClassSettings.ActiveDocument2.Sections(j).Range
                        i = 1
                        Dim tstr As String = String.Empty
                        ' Skips short paragraphs: Word paragraph text includes its closing mark,
                        ' so Length > 2 needs at least two other characters. The loop also stops
                        ' once i reaches Paragraphs.Count. It reads paragraphs 1 to Count-1, or
                        ' only paragraph 1 when the section has a single paragraph, and keeps the
                        ' last text read even if it is short.
                        Do
                            tstr = .Paragraphs(i).Range.Text
                            i += 1
                        Loop Until tstr.Length > 2 Or i >= .Paragraphs.Count
                        ' A section counts as a chapter start when that paragraph's first
                        ' character is a digit. The forward scan therefore gives the first such
                        ' section.
                        If IsNumeric(tstr.Chars(0)) Then
                            SS1来源 = j
                            Exit For
                        End If
                    End With
                Next

                ' The backward scan uses the same test, so any section the forward scan accepted
                ' also qualifies here. Whenever SS1来源 > 0, SS2修改 ends at or after it.
                For j = 节数 To 1 Step -1
                    With ClassSettings.ActiveDocument2.Sections(j).Range
                        i = 1
                        Dim tstr As String = String.Empty
                        Do
                            tstr = .Paragraphs(i).Range.Text
                            i += 1
                        Loop Until tstr.Length > 2 Or i >= .Paragraphs.Count
                        If IsNumeric(tstr.Chars(0)) Then
                            SS2修改 = j
                            Exit For
                        End If
                    End With
                Next

                ' Because of the backward scan, this test fails only when no section started with
                ' a digit. Only then does the fallback scan below run.
                If SS1来源 > 0 And SS2修改 >= SS1来源 Then
                    b1章首页 = True
                Else
                    For j = 1 To 节数
                        With ClassSettings.ActiveDocument2.Sections(j).Range
                            i = 1
                            Dim tstr As String = String.Empty
                            Do
                                tstr = .Paragraphs(i).Range.Text
                                i += 1
                            Loop Until tstr.Length > 2 Or i >= .Paragraphs.Count
                            ' Fallback test: InStr returns a position > 0 when the first character
                            ' occurs anywhere in this fixed literal, including its final "1". The
                            ' first and last matching sections become the range.
                            If InStr("仿宋_GB2312黑体方正小标宋简体1", tstr.Chars(0)) > 0 Then
                                SS1来源 = j
                                Exit For
                            End If
                        End With
                    Next

                    For j = 节数 To 1 Step -1
                        With ClassSettings.ActiveDocument2.Sections(j).Range
                            i = 1
                            Dim tstr As String = String.Empty
                            Do
                                tstr = .Paragraphs(i).Range.Text
                                i += 1
                            Loop Until tstr.Length > 2 Or i >= .Paragraphs.Count
                            If InStr("仿宋_GB2312黑体方正小标宋简体1", tstr.Chars(0)) > 0 Then
                                SS2修改 = j
                                Exit For
                            End If
                        End With
                    Next

                    ' With both fallback bounds found, the range is treated as the b2目录首页 case. If
                    ' nothing matched, SS1来源 stays 0 and the front/back keyword branches below
                    ' handle every section.
                    If SS1来源 > 0 And SS2修改 >= SS1来源 Then
                        b2目录首页 = True
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception while reading the service result or scanning sections, including too
            ' few fields, is logged here. The method then returns before any section is changed.
            ClassSettings.mController.排版ListView(ClassSettings.Cout_PB, "●", "", WdFlySet.Win32Api.mGetStr_网络服务器连接出错请稍后重试(), "■■错误0：遍历所有节，获取来源节和目标节，其他功能也会收到同样错误：", "", 7, ClassSettings.Col_警告颜色)
            Exit Sub
        End Try

        ' 预设末节号 must come as a non-zero number from field 2. Otherwise no section is processed and
        ' only this message is logged.
        If 预设末节号 = 0 Then
            ClassSettings.mController.排版ListView(ClassSettings.Cout_PB, "●", "", WdFlySet.Win32Api.mGetStr_网络服务器连接出错请稍后重试(), "■■错误1：首节页眉页脚的设置要求未配置", "", 7, ClassSettings.Col_警告颜色)
        Else
            ClassSettings.mController.SetPercent(0)
            ' Shows the three values that drive the classification below, so a wrong result can be
            ' traced to the service or to the scan.
            ClassSettings.mController.Display("预设正文末节号" & 预设末节号 & "正文起始章号" & SS1来源 & "，章节结束章号" & SS2修改 & "。")

            ' The loop bound is 预设末节号, not Sections.Count. If it is larger, Sections(i) throws for
            ' the extra indexes, and each throw is caught and logged by the per-iteration Catch.
            For i = 1 To 预设末节号
                Try
                    If ClassSettings.mController.Running Then
                        ' Progress is the share of sections reached. For example, with 预设末节号 = 8,
                        ' i = 2 gives 25, and i = 3 gives CInt(37.5), which banker's rounding
                        ' makes 38.
                        ClassSettings.mController.SetPercent(CInt(i / 预设末节号 * 100))
                    Else
                        ' Stop path: moves the selection back to the start of the document,
                        ' restores print view and reports completion with True. The remaining
                        ' sections are left untouched.
                        ClassSettings.ActiveDocument2.Paragraphs.First.Range.Select()
                        ' With no split pane, the view type is set on the active pane; with a
                        ' split, it is set on the window's view. This mirrors the restore done
                        ' after the loop.
                        If ClassSettings.ActiveDocument2.ActiveWindow.View.SplitSpecial = Word.WdSpecialPane.wdPaneNone Then
                            ClassSettings.ActiveDocument2.ActiveWindow.ActivePane.View.Type = Word.WdViewType.wdPrintView
                        Else
                            ClassSettings.ActiveDocument2.ActiveWindow.View.Type = Word.WdViewType.wdPrintView
                        End If
                        ClassSettings.mController.Completed(True)
                        Exit Sub
                    End If
                    Dim Sec As Word.Section = ClassSettings.ActiveDocument2.Sections(i)
                    Dim k As Integer = 1
                    Dim sFY As String = String.Empty
                    ' Uses the same short-paragraph skip as the detection scan, so the text
                    ' classified here is the same paragraph the scan judged.
                    Do
                        sFY = Sec.Range.Paragraphs(k).Range.Text
                        k += 1
                    Loop Until sFY.Length > 2 Or k >= Sec.Range.Paragraphs.Count
                    ' Drops the last character, which is the paragraph mark Word keeps at the end
                    ' of a paragraph's text, so keyword tests and logs see only the visible text.
                    sFY = Mid(sFY, 1, sFY.Length - 1)

                    ' With no range (SS1来源 = 0), every section is matched against the front
                    ' keyword groups. For example, only section 1 falls back to 页眉页脚_封面, and every
                    ' later unmatched section falls back to 页眉页脚_非特定节前部.
                    If SS1来源 = 0 Then
                        If i = 1 Then
                            ' The keyword groups are tried in order from 1 to 5, and the first
                            ' group whose 关键字 f_比较关键字 accepts wins. A text matching two groups
                            ' always gets the lower-numbered one.
                            If f_比较关键字(sFY, ClassSettings.页眉页脚_首部节1.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节1, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_首部节2.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节2, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_首部节3.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节3, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_首部节4.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节4, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_首部节5.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节5, b1章首页, b2目录首页)
                            Else
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_封面, b1章首页, b2目录首页)
                            End If
                        Else
                            ' This is the same chain as for section 1; only the fallback group
                            ' differs.
                            If f_比较关键字(sFY, ClassSettings.页眉页脚_首部节1.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节1, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_首部节2.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节2, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_首部节3.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节3, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_首部节4.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节4, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_首部节5.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节5, b1章首页, b2目录首页)
                            Else
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_非特定节前部, b1章首页, b2目录首页)
                            End If
                        End If
                    ElseIf SS1来源 = 1 Then
                        ' When the range starts at section 1, there are no front sections.
                        ' Sections 1 to SS2修改 use the chapter groups, with section 1 as 页眉页脚_第1章,
                        ' and later sections go to the back keyword chain.
                        If i <= SS2修改 Then
                            If i = 1 Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_第1章, b1章首页, b2目录首页)
                            Else
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_第2到X章, b1章首页, b2目录首页)
                            End If
                        Else
                            ' Back sections are tested against 尾部节1 to 5 in order. When none
                            ' matches, 页眉页脚_非特定节尾部 is used.
                            If f_比较关键字(sFY, ClassSettings.页眉页脚_尾部节1.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_尾部节1, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_尾部节2.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_尾部节2, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_尾部节3.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_尾部节3, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_尾部节4.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_尾部节4, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_尾部节5.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_尾部节5, b1章首页, b2目录首页)
                            Else
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_非特定节尾部, b1章首页, b2目录首页)
                            End If
                        End If
                    Else '2,SS1来源--目录+章节 ，SS2修改--尾节
                        ' General case for a range starting after section 1. For example, with
                        ' SS1来源 = 3, SS2修改 = 7 and 预设末节号 = 9: section 1 gets front keywords or 封面,
                        ' section 2 gets front keywords or 非特定节前部, section 3 gets 第1章, sections 4
                        ' to 7 get 第2到X章, and sections 8 and 9 get the back chain.
                        If i = 1 Then
                            If f_比较关键字(sFY, ClassSettings.页眉页脚_首部节1.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节1, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_首部节2.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节2, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_首部节3.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节3, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_首部节4.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节4, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_首部节5.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节5, b1章首页, b2目录首页)
                            Else
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_封面, b1章首页, b2目录首页)
                            End If
                        ElseIf i < SS1来源 Then
                            If f_比较关键字(sFY, ClassSettings.页眉页脚_首部节1.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节1, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_首部节2.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节2, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_首部节3.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节3, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_首部节4.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节4, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_首部节5.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_首部节5, b1章首页, b2目录首页)
                            Else
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_非特定节前部, b1章首页, b2目录首页)
                            End If
                        ElseIf i <= SS2修改 Then
                            If i = SS1来源 Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_第1章, b1章首页, b2目录首页)
                            Else
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_第2到X章, b1章首页, b2目录首页)
                            End If
                        Else
                            If f_比较关键字(sFY, ClassSettings.页眉页脚_尾部节1.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_尾部节1, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_尾部节2.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_尾部节2, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_尾部节3.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_尾部节3, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_尾部节4.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_尾部节4, b1章首页, b2目录首页)
                            ElseIf f_比较关键字(sFY, ClassSettings.页眉页脚_尾部节5.关键字) Then
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_尾部节5, b1章首页, b2目录首页)
                            Else
                                Call f_匹配设置字体段落(Sec, sFY, ClassSettings.页眉页脚_非特定节尾部, b1章首页, b2目录首页)
                            End If
                        End If
                    End If

                    With Sec
                        ' After the settings are applied, the section is logged with its primary
                        ' footer and header text, their LinkToPrevious state, its column count and
                        ' its odd/even and first-page flags. The branch chosen sets the second
                        ' column, the numeric argument and the colour. This branch handles
                        ' sections whose page height is not greater than their width.
                        If .PageSetup.PageHeight <= .PageSetup.PageWidth Then
                            If .Range.Characters.Count > 12 Then
                                ClassSettings.mController.排版ListView(ClassSettings.Cout_PB, "章节结束", .Index.ToString, sFY, "" & _
                                "EPSFY" & .Index & "  页脚文本:" & .Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text & "  建立链接：" & .Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious & _
                                vbCr & "EPSTX  页眉文本：" & .Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text & "  建立链接：" & .Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious & _
                                vbCr & "EPRowJP  分栏数" & .PageSetup.TextColumns.Count & "  差异显示" & .PageSetup.OddAndEvenPagesHeaderFooter & "  首页不同" & .PageSetup.DifferentFirstPageHeaderFooter & _
                                vbCr & " 第节 ", "", 111, ClassSettings.Col_警告颜色)
                            Else
                                ' Short sections in this branch log the page number at the active
                                ' end of the Word selection instead of the section index. The loop
                                ' does not move the selection, so that number reflects wherever
                                ' the selection currently sits.
                                ClassSettings.mController.排版ListView(ClassSettings.Cout_PB, "章节结束", ClassSettings.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, sFY, "" & _
                                "EPSFY" & .Index & "  页脚文本:" & .Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text & "  建立链接：" & .Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious & _
                                vbCr & "EPSTX  页眉文本：" & .Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text & "  建立链接：" & .Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious & _
                                vbCr & "EPRowJP  分栏数" & .PageSetup.TextColumns.Count & "  差异显示" & .PageSetup.OddAndEvenPagesHeaderFooter & "  首页不同" & .PageSetup.DifferentFirstPageHeaderFooter & _
                                vbCr & " 第节 ", "", 1, ClassSettings.Col_警告颜色)
                            End If
                        ElseIf .Range.Characters.Count > 12 Then
                            ' For portrait sections with more than 12 characters, a first
                            ' character equal to 章识别首字 picks the colour. If sFY also fits within
                            ' 中文_第X章.Len_判断长度, that group's colour is used; otherwise 未处理颜色 is
                            ' used.
                            If .Range.Characters.First.Text = ClassSettings.C_章与节.章识别首字 Then
                                If sFY.Length <= ClassSettings.中文_第X章.Len_判断长度 Then
                                    ClassSettings.mController.排版ListView(ClassSettings.Cout_PB, "章节结束", .Index.ToString, sFY, "" & _
                                    "EPSFY" & .Index & "  页脚文本:" & .Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text & "  建立链接：" & .Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious & _
                                    vbCr & "EPSTX  页眉文本：" & .Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text & "  建立链接：" & .Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious & _
                                    vbCr & "EPRowJP  分栏数" & .PageSetup.TextColumns.Count & "  差异显示" & .PageSetup.OddAndEvenPagesHeaderFooter & "  首页不同" & .PageSetup.DifferentFirstPageHeaderFooter & _
                                    vbCr & " 第节 ", "", 111, ClassSettings.中文_第X章.Color_颜色)
                                Else
                                    ClassSettings.mController.排版ListView(ClassSettings.Cout_PB, "章节结束", .Index.ToString, sFY, "" & _
                                    "EPSFY" & .Index & "  页脚文本:" & .Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text & "  建立链接：" & .Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious & _
                                    vbCr & "EPSTX  页眉文本：" & .Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text & "  建立链接：" & .Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious & _
                                    vbCr & "EPRowJP  分栏数" & .PageSetup.TextColumns.Count & "  差异显示" & .PageSetup.OddAndEvenPagesHeaderFooter & "  首页不同" & .PageSetup.DifferentFirstPageHeaderFooter & _
                                    vbCr & " 第节 ", "", 1, ClassSettings.Col_未处理颜色)
                                End If
                            Else
                                ClassSettings.mController.排版ListView(ClassSettings.Cout_PB, "章节结束", .Index.ToString, sFY, "" & _
                                "EPSFY" & .Index & "  页脚文本:" & .Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text & "  建立链接：" & .Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious & _
                                vbCr & "EPSTX  页眉文本：" & .Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text & "  建立链接：" & .Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious & _
                                vbCr & "EPRowJP  分栏数" & .PageSetup.TextColumns.Count & "  差异显示" & .PageSetup.OddAndEvenPagesHeaderFooter & "  首页不同" & .PageSetup.DifferentFirstPageHeaderFooter & _
                                vbCr & " 第节 ", "", 111, ClassSettings.Col_默认颜色)
                            End If
                        Else
                            ' Portrait sections of 12 characters or fewer are logged with the
                            ' warning colour and argument 1.
                            ClassSettings.mController.排版ListView(ClassSettings.Cout_PB, "章节结束", .Index.ToString, sFY, "" & _
                            "EPSFY" & .Index & "  页脚文本:" & .Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text & "  建立链接：" & .Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious & _
                            vbCr & "EPSTX  页眉文本：" & .Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).Range.Text & "  建立链接：" & .Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).LinkToPrevious & _
                            vbCr & "EPRowJP  分栏数" & .PageSetup.TextColumns.Count & "  差异显示" & .PageSetup.OddAndEvenPagesHeaderFooter & "  首页不同" & .PageSetup.DifferentFirstPageHeaderFooter & _
                            vbCr & " 第节 ", "", 1, ClassSettings.Col_警告颜色)
                        End If
                    End With
                Catch ex As Exception
                    ' An exception in one section, including an index beyond Sections.Count, is
                    ' logged with its section number. The loop then continues with the next
                    ' section.
                    ClassSettings.mController.排版ListView(ClassSettings.Cout_PB, ex.Message & "跳过设置页眉页脚文本，不影响其他步骤排版", i.ToString, "设置页眉页脚文本", "", "", 7, ClassSettings.Col_警告颜色)
                End Try
            Next
            ' After all sections are done, the selection returns to the start of the document and
            ' print view is restored, the same as on the stop path but without calling Completed.
            With ClassSettings.oWORD.Selection
                .HomeKey(Unit:=Word.WdUnits.wdStory)
                ClassSettings.ActiveDocument2.Paragraphs.First.Range.Select()
                If ClassSettings.ActiveDocument2.ActiveWindow.View.SplitSpecial = Word.WdSpecialPane.wdPaneNone Then
                    ClassSettings.ActiveDocument2.ActiveWindow.ActivePane.View.Type = Word.WdViewType.wdPrintView
                Else
                    ClassSettings.ActiveDocument2.ActiveWindow.View.Type = Word.WdViewType.wdPrintView
                End If
            End With
        End If
    End Sub
End Class
End Namespace
