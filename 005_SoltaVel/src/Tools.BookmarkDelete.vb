' Deletes bookmarks in the current selection whose names carry a formatting-category prefix, but
' only for categories switched on in My.Settings, and logs each deletion or each unrecognised
' bookmark to the controller's list view. The controller supplies progress reporting and a
' cancellation flag that is checked before each bookmark. Any exception ends the whole pass and is
' shown in a message box.
Imports WdFlySet
Imports Microsoft.Office.Interop

Partial Public Class Tools

    ''' <summary>
    ''' The number of bookmarks removed depends on the prefixes and settings; a bookmark whose
    ''' category setting is off is kept and produces no log row.
    ''' </summary>
    Private Sub 删除定义格式的书签()
        Try
            ' The total is used only as the divisor for the progress percentage; with no bookmarks
            ' the loop body never runs, so no division by zero happens.
            Dim total As Integer = WFS.C_选择区域.Rng_选择范围.Bookmarks.Count
            Dim i As Integer = 0
            WFS.mController.Display("正在处理书签...." & "共" & total)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            With WFS.W0
                Dim mybook As Word.Bookmark
                ' The bookmarks are copied into a list first because Delete is called inside the
                ' loop and would otherwise change the live collection being enumerated.
                For Each mybook In WFS.C_选择区域.Rng_选择范围.Bookmarks.Cast(Of Word.Bookmark)().ToList()
                    i = i + 1
                    If WFS.mController.Running Then
                        ' The percentage comes from the loop position, for example the 3rd of 12
                        ' bookmarks gives 25.
                        WFS.mController.SetPercent(CInt(i / total * 100))
                    Else
                        ' When the controller stops running, it is marked completed and the method
                        ' returns at once; bookmarks already deleted stay deleted.
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    ' The prefix runs up to and including the last underscore, so "格式_上标_7" yields
                    ' "格式_上标_". A name with no underscore yields an empty string and falls to Case
                    ' Else.
                    Dim s As String = Left(mybook.Name, InStrRev(mybook.Name, "_"))
                    Select Case s
                        Case "格式_上标_"
                            If My.Settings.VS_书签与格式_上标 = True Then
                                ' The row is logged before Delete because the bookmark's range,
                                ' text and name are read for it; the page number comes from the
                                ' end of the bookmark's range.
                                WFS.mController.排版ListView(WFS.Cout_PB, "删除书签", mybook.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), mybook.Range.Text, mybook.Name, "", 44, WFS.Col_默认颜色)
                                mybook.Delete()
                            End If
                        Case "格式_下标_"
                            If My.Settings.VS_书签与格式_下标 = True Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "删除书签", mybook.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), mybook.Range.Text, mybook.Name, "", 44, WFS.Col_默认颜色)
                                mybook.Delete()
                            End If
                        Case "格式_斜体_"
                            If My.Settings.VS_书签与格式_斜体 = True Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "删除书签", mybook.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), mybook.Range.Text, mybook.Name, "", 44, WFS.Col_默认颜色)
                                mybook.Delete()
                            End If
                        Case "格式_加粗_"
                            If My.Settings.VS_书签与格式_加粗 = True Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "删除书签", mybook.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), mybook.Range.Text, mybook.Name, "", 44, WFS.Col_默认颜色)
                                mybook.Delete()
                            End If
                        Case "格式_下划线_"
                            If My.Settings.VS_书签与格式_下划线 = True Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "删除书签", mybook.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), mybook.Range.Text, mybook.Name, "", 44, WFS.Col_默认颜色)
                                mybook.Delete()
                            End If
                        Case "格式_居中对齐_"
                            If My.Settings.VS_书签与格式_居中对齐 = True Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "删除书签", mybook.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), mybook.Range.Text, mybook.Name, "", 44, WFS.Col_默认颜色)
                                mybook.Delete()
                            End If
                        Case "格式_右对齐_"
                            If My.Settings.VS_书签与格式_右对齐 = True Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "删除书签", mybook.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), mybook.Range.Text, mybook.Name, "", 44, WFS.Col_默认颜色)
                                mybook.Delete()
                            End If
                        ' The Chinese and English font prefixes share one setting, so both are
                        ' deleted or both kept.
                        Case "格式_字体中文_", "格式_字体英文_"
                            If My.Settings.VS_书签与格式_字体 = True Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "删除书签", mybook.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), mybook.Range.Text, mybook.Name, "", 44, WFS.Col_默认颜色)
                                mybook.Delete()
                            End If
                        Case "格式_字号_"
                            If My.Settings.VS_书签与格式_字号 = True Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "删除书签", mybook.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), mybook.Range.Text, mybook.Name, "", 44, WFS.Col_默认颜色)
                                mybook.Delete()
                            End If
                        ' Outline levels 1 through 9 all share one setting.
                        Case "格式_大纲1_", "格式_大纲2_", "格式_大纲3_", "格式_大纲4_", "格式_大纲5_", "格式_大纲6_", "格式_大纲7_", "格式_大纲8_", "格式_大纲9_"
                            If My.Settings.VS_书签与格式_大纲 = True Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "删除书签", mybook.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), mybook.Range.Text, mybook.Name, "", 44, WFS.Col_默认颜色)
                                mybook.Delete()
                            End If
                        Case "格式_颜色_"
                            If My.Settings.VS_书签与格式_颜色 Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "删除书签", mybook.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), mybook.Range.Text, mybook.Name, "", 44, WFS.Col_默认颜色)
                                mybook.Delete()
                            End If
                        ' Every highlight colour prefix listed here shares one setting.
                        Case "格式_突出显示黄色_", "格式_突出显示鲜绿_", "格式_突出显示青绿_", "格式_突出显示粉红_", "格式_突出显示蓝色_", _
                            "格式_突出显示红色_", "格式_突出显示深蓝_", "格式_突出显示青色_", "格式_突出显示绿色_", "格式_突出显示紫罗兰_", "格式_突出显示深红_", _
                            "格式_突出显示深黄_", "格式_突出显示灰色50_", "格式_突出显示灰色25_", "格式_突出显示黑色_"
                            If My.Settings.VS_书签与格式_突出显示 Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "删除书签", mybook.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), mybook.Range.Text, mybook.Name, "", 44, WFS.Col_默认颜色)
                                mybook.Delete()
                            End If
                        ' A bookmark with an unrecognised prefix is never deleted; it is only
                        ' logged with the ignore colour.
                        Case Else : WFS.mController.排版ListView(WFS.Cout_PB, "无效", mybook.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString(), mybook.Range.Text, mybook.Name, "", 11, WFS.Col_忽略颜色)
                    End Select
                Next
            End With
        Catch ex As Exception
            ' Because the handler sits outside the loop, one failing bookmark stops processing of
            ' all remaining ones, while earlier deletions are not undone.
            MsgBox(ex.Message & vbLf & "书签与格式处理失败！", MsgBoxStyle.SystemModal + MsgBoxStyle.Critical)
        End Try
    End Sub


End Class
