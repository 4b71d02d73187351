' Runs batch operations over a queue of Word documents: find-and-replace, printing, writing
' summary properties, adding read-only protection and removing protection. Each routine walks
' WFS.Str_文件队列 in order and checks WFS.mController.Running before each file, either reporting
' progress or marking the run completed and returning. Each routine except printing opens the file
' in the shared WFS.oWORD instance, acts on it, and closes it with saving unless its name matches
' WFS.W0. Replace and print read the VS_ fields, which must be set before the call. Signing and
' protecting show a Word dialog on the first file and reuse its values for every later file.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Word = Microsoft.Office.Interop.Word
Imports WdFlySet
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Convert
Imports Microsoft.VisualBasic.ControlChars
Imports System.Math
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop.Word.Section
Imports System.Drawing

Partial Public Class Tools
#Region ""
#Region ""
#Region "工具箱窗体设置变量"

#Region "批量处理_文本模式替换"
    Private VS_批量处理_文本模式替换区分大小写 As Boolean '批量处理_文本模式替换区分大小写
    Private VS_批量处理_文本模式替换整字匹配 As Boolean '批量处理_文本模式替换整字匹配
    Private VS_批量处理_文本模式替换区分半全角 As Boolean '批量处理_文本模式替换区分半全角
    ''' <summary>
    ''' Holds the source items joined by "^". The replace routine splits this field and the
    ''' replacement field and pairs their items by position, so item j here is replaced by item j of
    ''' the replacement list.
    ''' </summary>
    Private VS_批量处理_文本模式替换原字符 As String '批量处理_文本模式替换原字符
    Private VS_批量处理_文本模式替换新字符 As String '批量处理_文本模式替换新字符
#End Region

#Region "批量处理_批量打印"
    ''' <summary>
    ''' Passed as Copies to PrintOut for every file in the queue.
    ''' </summary>
    Private VS_批量处理_打印份数 As Integer     '批量处理_批量打印份数
#End Region

#End Region

#Region "工具箱私有方法"

#Region "批量处理_文本模式替换多个文档"
    ''' <summary>
    ''' Applies every old→new pair to the whole text of each queued document, logs one row per pair,
    ''' then saves and closes the document.
    ''' </summary>
    Private Sub Tools_批量处理_文本模式替换多个文档()
        开启Word提示()
        Dim i As Integer
        Dim myRange As Word.Range
        Dim j As Integer

        Try
            Dim oldStr() As String
            Dim newStr() As String

            With My.Settings
                oldStr = Split(VS_批量处理_文本模式替换原字符, "^")
                newStr = Split(VS_批量处理_文本模式替换新字符, "^")
            End With

            For i = 0 To WFS.Str_文件队列.Length - 1
                Dim wd As Word.Document = WFS.oWORD.Documents.Open(WFS.Str_文件队列(i).ToString)
                WFS.oWORD.WindowState = Word.WdWindowState.wdWindowStateMinimize
                ' One range spanning the whole document is reused for every pair, so each Find
                ' runs over the full text.
                myRange = wd.Range()
                '显示进度   返回：true 需要停止
                If WFS.mController.Running Then
                    WFS.mController.Display("替换:" & WFS.Str_文件队列(i))
                    ' Progress is the share of files already finished. With 4 files, i = 1 gives
                    ' CInt(1 / 4 * 100) = 25, and the last file shows 75 rather than 100.
                    WFS.mController.SetPercent(CInt(i / WFS.Str_文件队列.Length * 100))
                Else
                    WFS.mController.Completed(True)
                    ' Returns before any replacement is made on this file.
                    Exit Sub
                End If

                For j = 0 To oldStr.Length - 1
                    With myRange.Find
                        .ClearFormatting()
                        .Text = oldStr(j)
                        .Replacement.Text = newStr(j)
                        .Forward = True
                        .Wrap = Word.WdFindWrap.wdFindContinue
                        .Format = False
                        .MatchCase = VS_批量处理_文本模式替换区分大小写
                        .MatchWholeWord = VS_批量处理_文本模式替换整字匹配  '整字匹配
                        .MatchByte = VS_批量处理_文本模式替换区分半全角 '区分全半角  
                        '通配符处理
                        .MatchAllWordForms = False  '所有形式
                        .MatchSoundsLike = False  '同音
                        ' With wildcards off, characters such as ( ) [ ] * ? < > @ in each old item
                        ' are read as plain text, not as pattern syntax.
                        .MatchWildcards = False  '通配符
                        ' Pairs run in order and each one sees the text left by the ones before
                        ' it. With old "a^b" and new "b^c", "a" first becomes "b" and then becomes
                        ' "c".
                        .Execute(Replace:=Word.WdReplace.wdReplaceAll)
                    End With
                    WFS.mController.批量处理ListView(WFS.Cout_PB, "批量替换", (i + 1).ToString, WFS.Str_文件队列(i), oldStr(j) & "→" & newStr(j), 39, WFS.Col_表格颜色)
                Next j
                ' The document whose name matches WFS.W0 stays open with its changes unsaved.
                ' Every other document is saved and closed.
                If wd.Name <> WFS.W0.Name Then wd.Close(Word.WdSaveOptions.wdSaveChanges)
            Next


        Catch ex As Exception
            ' Any exception ends the whole batch, so files after the failing one are not
            ' processed.
            MsgBox(ex.Message & Lf & "，批量替换失败！", MsgBoxStyle.OkOnly Or MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical Or MsgBoxStyle.Question)
        End Try
    End Sub
#End Region

#Region "批量打印"
    ''' <summary>
    ''' Prints each queued file by passing its path as FileName to Application.PrintOut, without
    ''' opening the file in this loop.
    ''' </summary>
    Private Sub Tools_批量处理_打印()
        开启Word提示()
        Dim I As Integer
        Try
            For I = 0 To WFS.Str_文件队列.Length - 1
                '显示进度   返回：true 需要停止
                If WFS.mController.Running Then
                    WFS.mController.Display("打印文档:" & WFS.Str_文件队列(I))
                    WFS.mController.SetPercent(CInt(I / WFS.Str_文件队列.Length * 100))
                Else
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
                ' The row is logged before PrintOut is called, so it appears even if printing then
                ' throws.
                WFS.mController.批量处理ListView(WFS.Cout_PB, "打印文档", (I + 1).ToString, WFS.Str_文件队列(I), "√", 11, WFS.Col_表格颜色)
                WFS.oWORD.Application.PrintOut(Background:=True, Pages:="", Range:=Word.WdPrintOutRange.wdPrintAllDocument, Item:=Word.WdPrintOutItem.wdPrintDocumentContent, _
                    Copies:=VS_批量处理_打印份数, PageType:=Word.WdPrintOutPages.wdPrintAllPages, PrintToFile:=False, Collate:=True, FileName:=WFS.Str_文件队列(I).ToString, _
                    ManualDuplexPrint:=False, PrintZoomColumn:=0, PrintZoomRow:=0, PrintZoomPaperWidth:=0, PrintZoomPaperHeight:=0)
                '打印：   要打印测份数
                '页码列表（使用页码的纯数字表达，包含以逗号分隔的多项，每项或者是一个数字，或者是两个用连字符分隔的数字以表示一个闭区间）
                ' 后台打印：后台打印，否则阻止其打印时，一直显示进度条，当前进度一直为0 不执行下去
                '打印所有页，包括奇数和偶数
            Next

        Catch ex As Exception
            MsgBox(ex.Message & Lf & "，批量打印失败！", MsgBoxStyle.OkOnly Or MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical Or MsgBoxStyle.Question)
        End Try
    End Sub
#End Region

#Region "批量签名"
    ''' <summary>
    ''' Asks once for title, subject, author, keywords and comments, then writes those same values
    ''' into every queued document.
    ''' </summary>
    Private Sub Tools_批量处理_签名()
        开启Word提示()
        Dim i As Integer
        Try
            ' These start empty and are filled from the dialog shown for the first file, then
            ' reused unchanged for the rest.
            Dim strTitle As String = ""
            Dim strSubject As String = ""
            Dim strAuthor As String = ""
            Dim strKeywords As String = ""
            Dim strComments As String = ""

            For i = 0 To WFS.Str_文件队列.Length - 1
                '显示进度   返回：true 需要停止
                If WFS.mController.Running Then
                    WFS.mController.Display("签名:" & WFS.Str_文件队列(i))
                    WFS.mController.SetPercent(CInt(i / WFS.Str_文件队列.Length * 100))
                Else
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
                WFS.mController.批量处理ListView(WFS.Cout_PB, "批量签名", (i + 1).ToString, WFS.Str_文件队列(i), "√", 11, WFS.Col_表格颜色)
                Dim wd As Word.Document = WFS.oWORD.Documents.Open(WFS.Str_文件队列(i).ToString)
                WFS.oWORD.WindowState = Word.WdWindowState.wdWindowStateMinimize
                If i = 0 Then
                    With WFS.oWORD.Dialogs(Word.WdWordDialog.wdDialogFileSummaryInfo)
                        ' Show returns -1 only when the user confirms. Any other result closes the
                        ' first document without saving and ends the batch.
                        If .Show() <> -1 Then
                            If wd.Name <> WFS.W0.Name Then wd.Close(Word.WdSaveOptions.wdDoNotSaveChanges)
                            WFS.mController.Completed(True)
                            Exit Sub
                        End If
                        strTitle = .Title().ToString
                        strSubject = .Subject().ToString
                        strAuthor = .Author().ToString
                        strKeywords = .Keywords().ToString
                        strComments = .Comments().ToString
                    End With
                End If
                ' The values are written through the summary dialog and applied with Execute,
                ' which acts on the active document, the one just opened.
                With WFS.oWORD.Dialogs(Word.WdWordDialog.wdDialogFileSummaryInfo)
                    .Title() = strTitle
                    .Subject() = strSubject
                    .Author() = strAuthor
                    .Keywords() = strKeywords
                    .Comments() = strComments
                    .Execute()
                End With
                If wd.Name <> WFS.W0.Name Then wd.Close(Word.WdSaveOptions.wdSaveChanges)
            Next

        Catch ex As Exception
            MsgBox(ex.Message & Lf & "，批量签名失败！", MsgBoxStyle.OkOnly Or MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical Or MsgBoxStyle.Question)
        End Try
    End Sub
#End Region

#Region "加密"
    ''' <summary>
    ''' Adds read-only protection to every unprotected queued document, using the options and
    ''' password chosen in the first file's dialog.
    ''' </summary>
    Private Sub Tools_批量处理_加密()
        开启Word提示()

        '//错误处理，解决解密时“无效的密码”的问题
        On Error GoTo ErrHandler

        Dim i As Integer
        Dim vNoReset As Object, vUseIRM As Object
        Dim vEnforceStyleLock As Object, vPassword As Object
        Dim vProtectionType As Word.WdProtectionType
        ' The protection type stays read-only whatever is chosen in the dialog. Only the reset,
        ' IRM, style-lock and password values are read from it.
        vProtectionType = Word.WdProtectionType.wdAllowOnlyReading
        vNoReset = CObj(False)
        vUseIRM = CObj(False)
        vEnforceStyleLock = CObj(False)
        vPassword = String.Empty

        For i = 0 To WFS.Str_文件队列.Length - 1
            '显示进度   返回：true 需要停止
            If WFS.mController.Running Then
                WFS.mController.Display("加密:" & WFS.Str_文件队列(i))
                WFS.mController.SetPercent(CInt(i / WFS.Str_文件队列.Length * 100))
            Else
                WFS.mController.Completed(True)
                Exit Sub
            End If
            Dim wd As Word.Document = WFS.oWORD.Documents.Open(WFS.Str_文件队列(i).ToString)
            WFS.oWORD.WindowState = Word.WdWindowState.wdWindowStateMinimize

            If i = 0 Then
                Dim pDialog As Word.Dialog
                pDialog = WFS.oWORD.Dialogs(Word.WdWordDialog.wdDialogToolsProtectDocument)
                With pDialog
                    ' Cancelling the dialog closes the first file without saving and stops the
                    ' batch before anything is protected.
                    If pDialog.Show() <> -1 Then
                        If wd.Name <> WFS.W0.Name Then wd.Close(Word.WdSaveOptions.wdDoNotSaveChanges)
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    vNoReset = .NoReset
                    vUseIRM = .UseIRM
                    vEnforceStyleLock = .EnforceStyleLock
                    vPassword = .Password
                End With
                pDialog = Nothing
            End If
            '保护尚未保护的文档，若文档已经加密，则跳过
            If wd.ProtectionType = Word.WdProtectionType.wdNoProtection Then
                ' Documents that are already protected are still saved and closed, but keep their
                ' existing protection.
                wd.Protect(vProtectionType, vNoReset, vPassword, vUseIRM, vEnforceStyleLock)
            End If
            If wd.Name <> WFS.W0.Name Then wd.Close(Word.WdSaveOptions.wdSaveChanges)
            WFS.mController.批量处理ListView(WFS.Cout_PB, "批量加密", (i + 1).ToString, WFS.Str_文件队列(i), "√", 11, WFS.Col_表格颜色)
        Next
        ' Leaves before the handler so a successful run shows no error box.
        Exit Sub
ErrHandler:
        ' A failure on any file ends the loop, so later files are left untouched.
        MsgBox(Err.Description & Lf & "，批量加密失败！", MsgBoxStyle.OkOnly Or MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical Or MsgBoxStyle.Question)
    End Sub
#End Region

#Region "解密"
    ''' <summary>
    ''' Removes protection from each queued document with the one given password, then sets the view
    ''' back to print layout and saves.
    ''' </summary>
    Private Sub Tools_批量处理_解密(ByVal strPassword As String)
        开启Word提示()

        '//错误处理，解决解密时“无效的密码”的问题
        On Error Resume Next

        Dim i As Integer

        For i = 0 To WFS.Str_文件队列.Length - 1
            '显示进度   返回：true 需要停止
            If WFS.mController.Running Then
                WFS.mController.Display("解密:" & WFS.Str_文件队列(i))
                WFS.mController.SetPercent(CInt(i / WFS.Str_文件队列.Length * 100))
            Else
                WFS.mController.Completed(True)
                Exit Sub
            End If
            ' The "√" row is logged before the file is opened, so it does not show whether
            ' unprotecting worked.
            WFS.mController.批量处理ListView(WFS.Cout_PB, "批量解密", (i + 1).ToString, WFS.Str_文件队列(i), "√", 11, WFS.Col_表格颜色)
            Dim wd As Word.Document = WFS.oWORD.Documents.Open(WFS.Str_文件队列(i).ToString)
            WFS.oWORD.WindowState = Word.WdWindowState.wdWindowStateMinimize


            With wd
                If .ProtectionType <> Word.WdProtectionType.wdNoProtection Then
                    ' The view is switched to web layout just before unprotecting a protected
                    ' document. Both branches below reset it to print layout.
                    .ActiveWindow.View.Type = Word.WdViewType.wdWebView
                    .Unprotect(strPassword.ToString)
                Else
                    .Unprotect()
                End If
                ' With no split pane, the active pane's view is set. Otherwise the window's view
                ' is set.
                If .ActiveWindow.View.SplitSpecial = Word.WdSpecialPane.wdPaneNone Then
                    .ActiveWindow.ActivePane.View.Type = Word.WdViewType.wdPrintView
                Else
                    .ActiveWindow.View.Type = Word.WdViewType.wdPrintView
                End If
            End With

            If wd.Name <> WFS.W0.Name Then wd.Close(Word.WdSaveOptions.wdSaveChanges)
        Next
    End Sub
#End Region

#End Region
#End Region
#End Region

    ''' <summary>
    ''' The WFS parameter hides the class member of the same name inside this method. The method
    ''' writes one sample row, showing the arrow-length setting, to the layout list.
    ''' </summary>
    Public Sub Tools_测试(ByVal WFS As WdFlySet.ClsSet)
        WFS.mController.排版ListView(WFS.Cout_PB, "测试", "测试号", My.Settings.CAD_100箭头边长, "备注", "", 43, WFS.Col_表格颜色)


    End Sub

    ''' <summary>
    ''' Three numbered modes: 0 superscript, 1 subscript, 2 unit symbols.
    ''' </summary>
    Private Enum Enmu_上标下标单位符号 As Integer
        上标处理 = 0
        下标处理 = 1
        单位符号 = 2
    End Enum

End Class
