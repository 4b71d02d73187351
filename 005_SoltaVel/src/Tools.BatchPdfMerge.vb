' Runs three batch jobs over the queue WFS.Str_文件队列 through one shared Word instance, WFS.oWORD.
' The jobs save each file as PDF, append all files into the first one, or run Word's Replace
' dialog over each file. Every job first calls 开启Word提示, then loops over the queue. Before each
' file it polls WFS.mController.Running so the user can stop mid-batch, then updates the percent
' bar and adds a ListView row. PDF and merge output goes to the first queued file's folder, and an
' exception not caught inside a loop ends the batch with a message box.
Imports Microsoft.Win32
Imports Excel = Microsoft.Office.Interop.Excel
Imports WORD = Microsoft.Office.Interop.Word

Partial Public Class Tools

#Region "批量存为PDF"

    ''' <summary>
    ''' Converts every queued file to a PDF named after its source, e.g. "report.docx" becomes
    ''' "report.PDF", written in the first queued file's folder.
    ''' </summary>
    Private Sub Tools_批量处理_批量存为PDF()
        开启Word提示()
        Try
            ' This keeps the path up to and including the last backslash or slash, e.g. "C:\a\b.docx"
            ' gives "C:\a\" and "/home/a/b.docx" "/home/a/".
            Dim savepath As String = Mid(WFS.Str_文件队列(0), 1, InStrRev(Replace(WFS.Str_文件队列(0), "/", "\"), "\"))
            WFS.mController.SetPercent(0)
            ' Header row showing the output folder before any file is processed.
            WFS.mController.批量处理ListView(WFS.Cout_BAT, "批量转PDF", "", "转换后文件位于第一个文件所在文件夹下", savepath, 11, WFS.Col_默认颜色)
            Dim i, LastDot As Integer
            Dim doc1 As WORD.Document
            Dim docname As String
            For i = 0 To WFS.Str_文件队列.Length - 1
                ' Checked before opening each file, so a stop leaves no document from this
                ' iteration open; Completed(True) reports the early end.
                If WFS.mController.Running Then
                    WFS.mController.Display("转PDF:" & WFS.Str_文件队列(i))
                    ' Percent of files started: with 4 files, i = 1 gives 1/4*100 = 25, so the bar
                    ' shows 0, 25, 50, 75 and reaches 100 only after the loop.
                    WFS.mController.SetPercent(i / WFS.Str_文件队列.Length * 100)
                Else
                    WFS.mController.Completed(True)
                    Exit Sub '停止命令
                End If
                doc1 = WFS.oWORD.Documents.Open(WFS.Str_文件队列(i).ToString)
                WFS.oWORD.Application.WindowState = WORD.WdWindowState.wdWindowStateMinimize '窗口最小化
                docname = doc1.Name
                ' InStrRev gives the 1-based position of the last dot: for "report.v2.docx" it is
                ' 10, and Left keeps 9 characters, "report.v2", giving "report.v2.PDF". Without a
                ' dot the user types the name into an InputBox instead.
                LastDot = InStrRev(docname, ".")
                If LastDot = 0 Then
                    docname = InputBox("文件名错误！")
                Else
                    docname = Left(docname, LastDot - 1)
                    docname = docname & ".PDF"
                End If
                ' The row is added before saving, so it shows the intended PDF name.
                WFS.mController.批量处理ListView(WFS.Cout_BAT, "转PDF", (i + 1).ToString, doc1.Name, "√，" & docname, 45, WFS.Col_默认颜色)

                '保存。Word 2010及以上版本用SaveAs2，否则用ExportAsFixedFormat
                Try
                ' Versions above 12 try SaveAs2 with the PDF format first and fall back to
                ' ExportAsFixedFormat if it throws; other versions use ExportAsFixedFormat
                ' directly.
                If WFS.Word_Ver > 12 Then
                    Try
                        doc1.SaveAs2(savepath & "\" & docname, WORD.WdSaveFormat.wdFormatPDF)
                    Catch
                        doc1.ExportAsFixedFormat(savepath & "\" & docname, WORD.WdExportFormat.wdExportFormatPDF)
                    End Try
                Else
                    doc1.ExportAsFixedFormat(savepath & "\" & docname, WORD.WdExportFormat.wdExportFormatPDF)
                End If

                Finally
                ' Runs whether or not the save succeeded. A document whose Name equals WFS.W0.Name
                ' stays open; any other is closed without saving, so its source file is left as it
                ' was.
                If doc1.Name <> WFS.W0.Name Then
                    doc1.Close(WORD.WdSaveOptions.wdDoNotSaveChanges)
                    doc1 = Nothing
                End If
                End Try
            Next

        Catch ex As Exception
            ' The first uncaught failure lands here and the remaining files are not processed.
            MsgBox(ex.Message & vbLf & "，请升级Word至2013版 或 WWW.DOWNLOADS.EXAMPLE下载PDF转换补丁！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.SystemModal)
        End Try
    End Sub
#End Region

#Region "合并文档"
    ''' <summary>
    ''' Appends queued files 2..n into the first one, each in a new section, then saves the result
    ''' as "合并后_" plus the first file's name.
    ''' </summary>
    Private Sub Tools_批量处理_合并多个文档()
        开启Word提示()
        Try
            Dim savepath As String = Mid(WFS.Str_文件队列(0), 1, InStrRev(Replace(WFS.Str_文件队列(0), "/", "\"), "\"))
            ' For this job Word is shown, with alerts set to -1 (all alerts) and screen updating
            ' on.
            WFS.oWORD.Visible = True
            WFS.oWORD.DisplayAlerts = -1
            WFS.oWORD.Application.ScreenUpdating = True
            WFS.mController.SetPercent(0)
            WFS.mController.批量处理ListView(WFS.Cout_BAT, "合并文档", "", "合并文件位于第一个文件所在文件夹下", savepath, 11, WFS.Col_默认颜色)
            ' Row 1 is logged with WFS.W0.Name before the loop, which starts at index 1.
            WFS.mController.批量处理ListView(WFS.Cout_BAT, "合并文档", "1", WFS.W0.Name, "√", 13, WFS.Col_表格颜色)

            Dim i As Integer
            Dim doc1, doc2 As WORD.Document
            Dim rng1 As WORD.Range
            ' doc1 is the merge target; it stays open through the whole loop and receives every
            ' other file's content.
            doc1 = WFS.oWORD.Documents.Open(WFS.Str_文件队列(0).ToString)
            For i = 1 To WFS.Str_文件队列.Length - 1
                If WFS.mController.Running Then
                    WFS.mController.Display("合并:" & WFS.Str_文件队列(i))
                    ' The loop starts at 1, so with 4 files the bar shows 25, 50, 75.
                    WFS.mController.SetPercent(i / WFS.Str_文件队列.Length * 100)
                Else
                    WFS.mController.Completed(True)
                    Exit Sub '停止命令
                End If

                ' Collects page-setup failure reasons for the current file only.
                Dim str_fail As String = String.Empty
                doc2 = WFS.oWORD.Documents.Open(WFS.Str_文件队列(i).ToString)
                WFS.oWORD.Application.WindowState = WORD.WdWindowState.wdWindowStateMinimize '窗口最小化

                '插入一个段落
                With doc1
                    .UndoClear()
                    rng1 = .Range.Paragraphs.Last.Range '取消会使用撤销功能再合并
                    ' Collapsing to the end of the last paragraph, adding a paragraph and
                    ' collapsing again puts the range after the final paragraph mark, so the
                    ' section break lands at the very end of doc1.
                    rng1.Collapse(WORD.WdCollapseDirection.wdCollapseEnd)
                    rng1.InsertParagraphAfter()
                    rng1.Collapse(WORD.WdCollapseDirection.wdCollapseEnd)
                    '插入分节符-下一页
                    rng1.InsertBreak(WORD.WdBreakType.wdSectionBreakNextPage)

                    '设置新节的页面设置与doc2一致，包括页大小、边距、版式等
                    Dim PageSetup As WORD.PageSetup = .Sections(.Sections.Count).PageSetup

                    ' Only doc2's first section is copied into doc1's new last section, and each
                    ' property is written only when it differs. A failure skips the rest of its
                    ' group, but the later groups still run.
                    Try '纸张大小
                        If PageSetup.PageWidth <> doc2.Sections(1).PageSetup.PageWidth Then
                            PageSetup.PageWidth = doc2.Sections(1).PageSetup.PageWidth
                        End If
                        If PageSetup.PageHeight <> doc2.Sections(1).PageSetup.PageHeight Then
                            PageSetup.PageHeight = doc2.Sections(1).PageSetup.PageHeight
                        End If
                    Catch ex As Exception
                        str_fail = "纸张大小未完全统一，因为：" & ex.Message
                    End Try
                    Try '页边距
                        If PageSetup.TopMargin <> doc2.Sections(1).PageSetup.TopMargin Then
                            PageSetup.TopMargin = doc2.Sections(1).PageSetup.TopMargin
                        End If
                        If PageSetup.BottomMargin <> doc2.Sections(1).PageSetup.BottomMargin Then
                            PageSetup.BottomMargin = doc2.Sections(1).PageSetup.BottomMargin
                        End If
                        If PageSetup.LeftMargin <> doc2.Sections(1).PageSetup.LeftMargin Then
                            PageSetup.LeftMargin = doc2.Sections(1).PageSetup.LeftMargin
                        End If
                        If PageSetup.RightMargin <> doc2.Sections(1).PageSetup.RightMargin Then
                            PageSetup.RightMargin = doc2.Sections(1).PageSetup.RightMargin
                        End If
                        If PageSetup.Gutter <> doc2.Sections(1).PageSetup.Gutter Then
                            PageSetup.Gutter = doc2.Sections(1).PageSetup.Gutter
                        End If
                        If PageSetup.HeaderDistance <> doc2.Sections(1).PageSetup.HeaderDistance Then
                            PageSetup.HeaderDistance = doc2.Sections(1).PageSetup.HeaderDistance
                        End If
                        If PageSetup.FooterDistance <> doc2.Sections(1).PageSetup.FooterDistance Then
                            PageSetup.FooterDistance = doc2.Sections(1).PageSetup.FooterDistance
                        End If
                    Catch ex As Exception
                        str_fail += "页边距未完全统一，因为：" & ex.Message
                    End Try
                    Try '文档网格-使用指定的行列数网格
                        If PageSetup.LayoutMode <> doc2.Sections(1).PageSetup.LayoutMode Then
                            PageSetup.LayoutMode = doc2.Sections(1).PageSetup.LayoutMode
                        End If
                        If PageSetup.CharsLine <> doc2.Sections(1).PageSetup.CharsLine Then
                            PageSetup.CharsLine = doc2.Sections(1).PageSetup.CharsLine
                        End If
                        If PageSetup.LinesPage <> doc2.Sections(1).PageSetup.LinesPage Then
                            PageSetup.LinesPage = doc2.Sections(1).PageSetup.LinesPage
                        End If
                    Catch ex As Exception
                        str_fail += "文档网格未完全统一，因为：" & ex.Message
                    End Try

                    '合并
                    rng1.Collapse(WORD.WdCollapseDirection.wdCollapseEnd)
                    ' Copies all of doc2 through the clipboard and pastes it at the end of doc1
                    ' with source formatting, replacing whatever the clipboard held.
                    doc2.Range.Copy()
                    rng1.PasteAndFormat(WORD.WdRecoveryType.wdFormatOriginalFormatting)
                End With

                ' str_fail stays empty when every group succeeded; any recorded reason gives a
                ' warning-colored row listing it.
                If str_fail.Length > 1 Then '如果有页面设置失败，则报警
                    WFS.mController.批量处理ListView(WFS.Cout_BAT, "合并文档", (i + 1).ToString, doc2.Name, "√," & str_fail, 13, WFS.Col_警告颜色)
                Else
                    WFS.mController.批量处理ListView(WFS.Cout_BAT, "合并文档", (i + 1).ToString, doc2.Name, "√", 13, WFS.Col_表格颜色)
                End If

                ' doc2 is closed without saving, so its file on disk is unchanged.
                doc2.Close(WORD.WdSaveOptions.wdDoNotSaveChanges)
                doc2 = Nothing
            Next
            ' savepath already ends with the separator, so the name is appended directly, e.g.
            ' "C:\a\" & "合并后_" & "x.docx".
            doc1.SaveAs(savepath & "合并后_" & doc1.Name)
            If doc1.Name <> WFS.W0.Name Then
                doc1 = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message & vbLf & "，合并完成！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.SystemModal)
        End Try

    End Sub

#End Region


#Region "Word模式替换"

    ''' <summary>
    ''' Asks once for find and replace terms, then applies Replace All to each queued file and saves
    ''' it in place.
    ''' </summary>
    Private Sub Tools_批量处理_Word模式替换多个文档()
        开启Word提示()
        Try
            Dim i As Integer
            Dim doc2 As WORD.Document
            For i = 0 To WFS.Str_文件队列.Length - 1
                If WFS.mController.Running Then
                    WFS.mController.Display("替换:" & WFS.Str_文件队列(i))
                    WFS.mController.SetPercent(i / WFS.Str_文件队列.Length * 100)
                Else
                    WFS.mController.Completed(True)
                    Exit Sub '停止命令
                End If
                WFS.mController.批量处理ListView(WFS.Cout_PB, "批量替换", (i + 1).ToString, WFS.Str_文件队列(i), "√，Word模式", 39, WFS.Col_表格颜色)
                doc2 = WFS.oWORD.Documents.Open(WFS.Str_文件队列(i).ToString)
                WFS.oWORD.WindowState = WORD.WdWindowState.wdWindowStateMinimize '窗口最小化
                ' On the first file the Replace dialog is shown so the user can enter terms; later
                ' files reuse the settings the dialog keeps.
                If i = 0 Then WFS.oWORD.Dialogs.Item(WORD.WdWordDialog.wdDialogEditReplace).Show()

                ' Setting ReplaceAll and calling Execute runs the dialog's current settings on the
                ' active document without showing it, the first file included.
                With WFS.oWORD.Dialogs.Item(WORD.WdWordDialog.wdDialogEditReplace)
                    .ReplaceAll = True '全部替换的开关
                    .Execute() '执行替换
                End With

                ' Close(-1) saves changes (wdSaveChanges); a document whose Name equals
                ' WFS.W0.Name is left open.
                If doc2.Name <> WFS.W0.Name Then doc2.Close(-1)
            Next
        Catch ex As Exception
            MsgBox(ex.Message & vbLf & "，批量替换失败！", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.SystemModal)
        End Try
    End Sub
#End Region

End Class
