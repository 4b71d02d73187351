Imports WdFlySet
Imports Word = Microsoft.Office.Interop.Word

''' <summary>图形工具 without a body elsewhere, the table browser and the browser of any object (E_任意对象).</summary>
Partial Public Class Tools

#Region "图形工具"
    ''' <summary>The inline pictures of the region.</summary>
    Private Function 子函数_嵌入式图形列表() As List(Of Word.InlineShape)
        Dim 图形 As New List(Of Word.InlineShape)
        For Each 图 As Word.InlineShape In WFS.C_选择区域.Rng_选择范围.InlineShapes
            图形.Add(图)
        Next
        Return 图形
    End Function

    ''' <summary>Puts the brightness and contrast of each inline picture of the region back to Word's normal (50%).</summary>
    Private Sub Tools_图形工具_亮度或对比度()
        Const 正常 As Single = 0.5F
        Dim 图形 As List(Of Word.InlineShape) = 子函数_嵌入式图形列表()
        Try
            For i As Integer = 0 To 图形.Count - 1
                If Not 子函数_继续运行(i + 1, 图形.Count, "亮度或对比度...") Then Exit Sub
                With 图形(i).PictureFormat
                    If .Brightness <> 正常 OrElse .Contrast <> 正常 Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "亮度或对比度", 图形(i).Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "图形" & (i + 1), "亮度{" & Format(.Brightness, "0%") & "}、对比度{" & Format(.Contrast, "0%") & "}改为50%", "", 111, WFS.Col_默认颜色)
                        .Brightness = 正常
                        .Contrast = 正常
                    End If
                End With
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "亮度或对比度失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>Writes each inline picture of the region to a document of its own beside the locked one (name_图形n).</summary>
    Private Sub Tools_图形工具_图形导出()
        Dim 图形 As List(Of Word.InlineShape) = 子函数_嵌入式图形列表()
        Try
            For i As Integer = 0 To 图形.Count - 1
                If Not 子函数_继续运行(i + 1, 图形.Count, "图形导出...") Then Exit Sub
                子函数_另存到旁边文件(图形(i).Range, "_图形" & (i + 1), "图形导出")
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "图形导出失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>Leaves one empty paragraph before and after each paragraph of the region that holds an inline picture (outside tables).</summary>
    Private Sub Tools_图形工具_嵌入式图形前后增删空行()
        Dim 段落 As New List(Of Word.Range)
        For Each 图 As Word.InlineShape In 子函数_嵌入式图形列表()
            Dim 所在段落 As Word.Range = 图.Range.Paragraphs(1).Range
            If 所在段落.Information(Word.WdInformation.wdWithInTable) = False AndAlso Not 段落.Any(Function(r) r.Start = 所在段落.Start) Then 段落.Add(所在段落)
        Next
        Try
            For i As Integer = 段落.Count - 1 To 0 Step -1
                If Not 子函数_继续运行(段落.Count - i, 段落.Count, "嵌入式图形前后增删空行...") Then Exit Sub
                Dim 变化 As Integer = 子函数_前后保留一个空段落(段落(i).Start, 段落(i).End)
                If 变化 > 0 Then WFS.mController.排版ListView(WFS.Cout_PB, "图形前后增删空行", 段落(i).Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "图形段落" & (i + 1), "增删空段落{" & 变化 & "}个", "", 111, WFS.Col_默认颜色)
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "嵌入式图形前后增删空行失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>Puts the text of each text box anchored in the region into the document, as paragraphs before its anchor
    ''' paragraph, and deletes the text box.</summary>
    Private Sub Tools_图形工具_文本框转文本()
        Dim 范围 As Word.Range = WFS.C_选择区域.Rng_选择范围
        Dim 文本框 As New List(Of Word.Shape)
        For Each 图 As Word.Shape In WFS.W0.Shapes
            If 图.Type = Microsoft.Office.Core.MsoShapeType.msoTextBox AndAlso 图.Anchor.Start >= 范围.Start AndAlso 图.Anchor.Start <= 范围.End Then 文本框.Add(图)
        Next
        Try
            For i As Integer = 0 To 文本框.Count - 1
                If Not 子函数_继续运行(i + 1, 文本框.Count, "文本框转文本...") Then Exit Sub
                Dim 文字 As String = 文本框(i).TextFrame.TextRange.Text
                Do While 文字.EndsWith(vbCr)
                    文字 = Left(文字, Len(文字) - 1)
                Loop
                Dim 锚点段落 As Word.Range = 文本框(i).Anchor.Paragraphs(1).Range
                If 文字 <> "" Then WFS.W0.Range(锚点段落.Start, 锚点段落.Start).InsertBefore(文字 & vbCr)
                WFS.mController.排版ListView(WFS.Cout_PB, "文本框转文本", 锚点段落.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(文字, 30), 文本框(i).Name & "已转为文本", "", 111, WFS.Col_默认颜色)
                文本框(i).Delete()
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "文本框转文本失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>The region in pieces of one page each: the paragraphs that begin on the same page.</summary>
    Private Function 子函数_按页分段(ByVal 范围 As Word.Range) As List(Of Word.Range)
        Dim 部分 As New List(Of Word.Range)
        Dim 当前页 As Integer = -1
        For Each 段落 As Word.Paragraph In 范围.Paragraphs
            Dim 页 As Integer = CInt(WFS.W0.Range(段落.Range.Start, 段落.Range.Start).Information(Word.WdInformation.wdActiveEndPageNumber))
            If 页 <> 当前页 Then
                部分.Add(WFS.W0.Range(段落.Range.Start, 段落.Range.End))
                当前页 = 页
            Else
                部分(部分.Count - 1).End = 段落.Range.End
            End If
        Next
        Return 部分
    End Function

    ''' <summary>Replaces the text of each page of the region by a picture of it (copied as a picture and pasted as an
    ''' enhanced metafile), from the last page back; the last paragraph mark of each page stays.</summary>
    Private Sub Tools_图形工具_选中区域每页转化为图片()
        Try
            Dim 页 As List(Of Word.Range) = 子函数_按页分段(WFS.C_选择区域.Rng_选择范围)
            For i As Integer = 页.Count - 1 To 0 Step -1
                If Not 子函数_继续运行(页.Count - i, 页.Count, "选中区域每页转化为图片...") Then Exit Sub
                Dim 本页 As Word.Range = 页(i)
                If 本页.End > 本页.Start + 1 AndAlso 本页.Characters.Last.Text = vbCr Then 本页.End -= 1
                If 本页.End <= 本页.Start Then Continue For
                Dim 页码 As String = 本页.Information(Word.WdInformation.wdActiveEndPageNumber).ToString
                Dim 文字 As String = Left(本页.Text, 30)
                本页.CopyAsPicture()
                本页.PasteSpecial(Placement:=Word.WdOLEPlacement.wdInLine, DataType:=Word.WdPasteDataType.wdPasteEnhancedMetafile)
                WFS.mController.排版ListView(WFS.Cout_PB, "每页转化为图片", 页码, 文字, "本页已转为图片", "", 111, WFS.Col_默认颜色)
            Next
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "选中区域每页转化为图片失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>Selects the first inline picture of the region and runs Word's own picture compression (压缩图片) on the pictures.</summary>
    Private Sub Tools_图形工具_系统图片压缩()
        Dim 图形 As List(Of Word.InlineShape) = 子函数_嵌入式图形列表()
        Try
            If 图形.Count = 0 Then
                WFS.mController.排版ListView(WFS.Cout_PB, "系统图片压缩", "", "", "没有嵌入式图形", "", 4, WFS.Col_未处理颜色)
                Exit Sub
            End If
            If Not 子函数_继续运行(0, 1, "系统图片压缩...") Then Exit Sub
            图形(0).Select()
            WFS.oWORD.CommandBars.ExecuteMso("PicturesCompress")
            WFS.mController.排版ListView(WFS.Cout_PB, "系统图片压缩", 图形(0).Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "嵌入式图形{" & 图形.Count & "}个", "已执行Word压缩图片", "", 111, WFS.Col_默认颜色)
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "系统图片压缩失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub
#End Region

#Region "浏览器"
    ''' <summary>Steps the selection to the next table of the document and selects it.</summary>
    Private Sub Tools_表格浏览器()
        Dim 表格 As New List(Of Word.Range)
        For Each 表 As Word.Table In WFS.W0.Tables
            表格.Add(表.Range)
        Next
        子函数_选中下一个(表格, "表格", Function(r) r.Rows.Count & "行×" & r.Tables(1).Columns.Count & "列")
    End Sub

    ''' <summary>
    ''' Steps the selection to the next object of the kind 对象类型 after it: by the document's collections where Word
    ''' keeps them, by Word's browse buttons (Browser) for the kinds named after them, else by Selection.GoTo.
    ''' </summary>
    Private Sub Tools_任意对象浏览器(ByVal 对象类型 As E_任意对象)
        Dim 对象 As New List(Of Word.Range)
        Dim 名称 As String = 对象类型.ToString
        Try
            Select Case 对象类型
                Case E_任意对象.域Field
                    Tools_段落工具_浏览域()
                    Exit Sub
                Case E_任意对象.表格Table
                    Tools_表格浏览器()
                    Exit Sub
                Case E_任意对象.自动编号List
                    Tools_段落工具_浏览项目符号和编号()
                    Exit Sub
                Case E_任意对象.公式Equation, E_任意对象.公式OMath
                    对象 = 子函数_公式范围列表(WFS.W0.Content)
                Case E_任意对象.节Section
                    For Each 节 As Word.Section In WFS.W0.Sections
                        对象.Add(节.Range)
                    Next
                Case E_任意对象.嵌入图形InlineShape
                    For Each 图 As Word.InlineShape In WFS.W0.InlineShapes
                        对象.Add(图.Range)
                    Next
                Case E_任意对象.浮动式图形Shape
                    For Each 图 As Word.Shape In WFS.W0.Shapes
                        对象.Add(图.Anchor)
                    Next
                Case E_任意对象.图文框Frame
                    For Each 框 As Word.Frame In WFS.W0.Frames
                        对象.Add(框.Range)
                    Next
                Case E_任意对象.书签Bookmark
                    For Each 书签 As Word.Bookmark In WFS.W0.Bookmarks
                        对象.Add(书签.Range)
                    Next
                Case E_任意对象.段落Paragraph
                    For Each 段落 As Word.Paragraph In WFS.W0.Paragraphs
                        对象.Add(段落.Range)
                    Next
                Case E_任意对象.修订标记Revision
                    If WFS.oWORD.Selection.NextRevision() Is Nothing Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "浏览" & 名称, "", "", "后面没有" & 名称, "", 4, WFS.Col_未处理颜色)
                    Else
                        子程序_记录浏览位置(名称)
                    End If
                    Exit Sub
                Case E_任意对象.图形BrowseGraphic, E_任意对象.尾注BrowseEndnote, E_任意对象.脚注BrowseFootnote, E_任意对象.批注BrowseComment, E_任意对象.标题BrowseHeading, E_任意对象.编辑位置BrowseEdit, E_任意对象.页BrowsePage
                    Dim 目标 As Word.WdBrowseTarget() = {Word.WdBrowseTarget.wdBrowseGraphic, Word.WdBrowseTarget.wdBrowseEndnote, Word.WdBrowseTarget.wdBrowseFootnote, Word.WdBrowseTarget.wdBrowseComment, Word.WdBrowseTarget.wdBrowseHeading, Word.WdBrowseTarget.wdBrowseEdit, Word.WdBrowseTarget.wdBrowsePage}
                    Dim 类型 As E_任意对象() = {E_任意对象.图形BrowseGraphic, E_任意对象.尾注BrowseEndnote, E_任意对象.脚注BrowseFootnote, E_任意对象.批注BrowseComment, E_任意对象.标题BrowseHeading, E_任意对象.编辑位置BrowseEdit, E_任意对象.页BrowsePage}
                    WFS.oWORD.Browser.Target = 目标(Array.IndexOf(类型, 对象类型))
                    WFS.oWORD.Browser.Next()
                    子程序_记录浏览位置(名称)
                    Exit Sub
                Case E_任意对象.对象Object, E_任意对象.拼写错误SpellingError, E_任意对象.语法错误GrammaticalError, E_任意对象.校对错误ProofreadingError, E_任意对象.行Line, E_任意对象.百分比Percent
                    Dim 项目 As Word.WdGoToItem() = {Word.WdGoToItem.wdGoToObject, Word.WdGoToItem.wdGoToSpellingError, Word.WdGoToItem.wdGoToGrammaticalError, Word.WdGoToItem.wdGoToProofreadingError, Word.WdGoToItem.wdGoToLine, Word.WdGoToItem.wdGoToPercent}
                    Dim 类型 As E_任意对象() = {E_任意对象.对象Object, E_任意对象.拼写错误SpellingError, E_任意对象.语法错误GrammaticalError, E_任意对象.校对错误ProofreadingError, E_任意对象.行Line, E_任意对象.百分比Percent}
                    WFS.oWORD.Selection.GoTo(What:=项目(Array.IndexOf(类型, 对象类型)), Which:=Word.WdGoToDirection.wdGoToNext)
                    子程序_记录浏览位置(名称)
                    Exit Sub
                Case Else
                    ' 控件, 标签 and 屏幕 have neither a collection nor a browse or go-to target of their own.
                    WFS.mController.排版ListView(WFS.Cout_PB, "浏览" & 名称, "", "", "Word不能按此类对象浏览", "", 4, WFS.Col_未处理颜色)
                    Exit Sub
            End Select
            子函数_选中下一个(对象, 名称, Function(r) "位置：" & r.Start)
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", "浏览" & 名称 & "失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>Logs where a browse by Word (browse button, go-to or next revision) left the selection.</summary>
    Private Sub 子程序_记录浏览位置(ByVal 名称 As String)
        With WFS.oWORD.Selection
            WFS.mController.排版ListView(WFS.Cout_PB, "浏览" & 名称, .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(.Paragraphs(1).Range.Text, 30), "位置：" & .Start, "", 10, WFS.Col_默认颜色)
        End With
    End Sub
#End Region

End Class
