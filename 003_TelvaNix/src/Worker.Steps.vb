Imports App.Workspace
Imports WdFlySet
Imports Word = Microsoft.Office.Interop.Word

Namespace TelvaNix
''' <summary>
''' The steps of the one-click processing (RunOneClickProcessing). Most are the public steps of 004's
''' Getready and OneKey; RemoveHyperlinks, ResetBodyFormat, ApplyPageSetup, FinishPageSetup,
''' FormatFootnotes and BuildTableOfContents act on the document with the settings ClsSet holds for them.
''' </summary>
Partial Public Class Worker

    ''' <summary>When the one-click run began; its caller sets it before the run, the run reports the time since.</summary>
    Friend BeginTime As Date
    Private End3 As Date
    Private DiffTime As TimeSpan

#Region "004 的步骤"
    Private Sub ClearComments(ByVal 是否清除 As Boolean)
        SharedState.GetReadyAction.ClearComments(SharedState.ClassSettings, 是否清除)
    End Sub

    Private Sub AcceptRevisions(ByVal 接受修订 As Boolean)
        SharedState.GetReadyAction.AcceptRevisions(SharedState.ClassSettings, 接受修订)
    End Sub

    Private Sub ListNumbersToText(ByVal 转化 As Boolean)
        SharedState.GetReadyAction.ListNumbersToText(SharedState.ClassSettings, 转化)
    End Sub

    Private Sub FieldsToText(ByVal 转化 As Boolean)
        SharedState.GetReadyAction.FieldsToText(SharedState.ClassSettings, 转化)
    End Sub

    Private Sub ClearSeparators(ByVal 清除分隔符 As Boolean) Implements Background.IWorker.ClearSeparators
        SharedState.OneKeyAction.ClearSeparators(SharedState.ClassSettings, 清除分隔符)
    End Sub

    Private Sub TrimParagraphSpaces()
        SharedState.GetReadyAction.TrimParagraphSpaces(SharedState.ClassSettings)
    End Sub

    Private Sub RemoveEmptyParagraphs(ByVal 清除 As Boolean)
        SharedState.GetReadyAction.RemoveEmptyParagraphs(SharedState.ClassSettings, 清除)
    End Sub

    Private Sub FormatParagraphs()
        SharedState.OneKeyAction.FormatParagraphs(SharedState.ClassSettings)
    End Sub

    Private Sub FormatTables()
        SharedState.OneKeyAction.FormatTables(SharedState.ClassSettings)
    End Sub

    Private Sub FormatInlineShapes()
        SharedState.OneKeyAction.FormatInlineShapes(SharedState.ClassSettings)
    End Sub

    Private Sub FormatEquations(ByVal 突出显示 As Boolean, ByVal Equation公式 As Boolean, ByVal OMaths公式 As Boolean)
        SharedState.OneKeyAction.FormatEquations(SharedState.ClassSettings, 突出显示, Equation公式, OMaths公式)
    End Sub

    Private Sub FixFrames(ByVal 是否修正 As Boolean)
        SharedState.GetReadyAction.FixFrames(SharedState.ClassSettings, 是否修正)
    End Sub

    Private Sub FormatFloatingShapes()
        SharedState.OneKeyAction.FormatFloatingShapes(SharedState.ClassSettings)
    End Sub

    Private Sub RepeatTableHeaders()
        SharedState.OneKeyAction.RepeatTableHeaders(SharedState.ClassSettings)
    End Sub
#End Region

#Region "本程序的步骤"
    ''' <summary>Lists each hyperlink of the region; 是否清除 removes the link and keeps its text.</summary>
    Private Sub RemoveHyperlinks(ByVal 是否清除 As Boolean)
        With SharedState.ClassSettings
            Dim 链接 As Word.Hyperlinks = If(.Chk_限于选定区域, .C_选择区域.Rng_选择范围.Hyperlinks, .W0.Hyperlinks)
            For i As Integer = 链接.Count To 1 Step -1
                Dim h As Word.Hyperlink = 链接(i)
                .mController.排版ListView(.Cout_PB, "超级链接", h.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, h.TextToDisplay, h.Address, "", IIf(是否清除, 1, 4), IIf(是否清除, .Col_默认颜色, .Col_未处理颜色))
                If 是否清除 Then h.Delete()
            Next
        End With
    End Sub

    ''' <summary>Clears the direct formatting of 范围 and gives it the body format (正文处理).</summary>
    Private Sub ResetBodyFormat(ByVal 范围 As Word.Range, ByVal 设置正文格式 As Boolean)
        With SharedState.ClassSettings
            范围.Font.Reset()
            范围.ParagraphFormat.Reset()
            If 设置正文格式 Then
                If .正文处理.Word_Font IsNot Nothing Then 范围.Font = .正文处理.Word_Font
                If .正文处理.Word_Paragraphs IsNot Nothing Then 范围.ParagraphFormat = .正文处理.Word_Paragraphs
            End If
            .mController.排版ListView(.Cout_PB, "正文格式", "", Left(范围.Text, 15), "清除并设置正文格式", "", 1, .Col_默认颜色)
        End With
    End Sub

    ''' <summary>
    ''' The page setup of each section from C_页面设置: the block of the section's paper (A4 or A3) and
    ''' orientation, when that block's 使用页面设置 is on: paper size, margins, gutter, header and footer distances
    ''' (C_页面设置 holds millimetres).
    ''' </summary>
    Private Sub ApplyPageSetup()
        With SharedState.ClassSettings
            For Each s As Word.Section In .W0.Sections
                Dim 块 As String = 页面设置块(s.PageSetup)
                If 页面设置项(块, "使用页面设置") Then
                    With s.PageSetup
                        .PageWidth = SharedState.ClassSettings.oWORD.MillimetersToPoints(页面设置项(块, "纸张宽度"))
                        .PageHeight = SharedState.ClassSettings.oWORD.MillimetersToPoints(页面设置项(块, "纸张高度"))
                        .TopMargin = SharedState.ClassSettings.oWORD.MillimetersToPoints(页面设置项(块, "页面上边距"))
                        .BottomMargin = SharedState.ClassSettings.oWORD.MillimetersToPoints(页面设置项(块, "页面下边距"))
                        .LeftMargin = SharedState.ClassSettings.oWORD.MillimetersToPoints(页面设置项(块, "页面左边距"))
                        .RightMargin = SharedState.ClassSettings.oWORD.MillimetersToPoints(页面设置项(块, "页面右边距"))
                        .Gutter = SharedState.ClassSettings.oWORD.MillimetersToPoints(页面设置项(块, "装订线边距"))
                        .HeaderDistance = SharedState.ClassSettings.oWORD.MillimetersToPoints(页面设置项(块, "页眉边距"))
                        .FooterDistance = SharedState.ClassSettings.oWORD.MillimetersToPoints(页面设置项(块, "页脚边距"))
                    End With
                    .mController.排版ListView(.Cout_PB, "页面设置", s.Index.ToString, 块, "纸张与页边距", "", 1, .Col_默认颜色)
                End If
            Next
        End With
    End Sub

    ''' <summary>After the layout: the line and character grids and the column spacing of each section, where its block uses them.</summary>
    Private Sub FinishPageSetup()
        With SharedState.ClassSettings
            For Each s As Word.Section In .W0.Sections
                Dim 块 As String = 页面设置块(s.PageSetup)
                If 页面设置项(块, "使用页面设置") Then
                    With s.PageSetup
                        If 页面设置项(块, "使用文档行网格") Then .LinesPage = 页面设置项(块, "文档行网格")
                        If 页面设置项(块, "使用文档字符网格") Then .CharsLine = 页面设置项(块, "文档字符网格")
                        If 页面设置项(块, "使用分栏间距") And .TextColumns.Count > 1 Then .TextColumns.Spacing = SharedState.ClassSettings.oWORD.MillimetersToPoints(页面设置项(块, "分栏间距"))
                    End With
                    .mController.排版ListView(.Cout_PB, "页面设置", s.Index.ToString, 块, "网格与分栏", "", 1, .Col_默认颜色)
                End If
            Next
        End With
    End Sub

    ''' <summary>The footnotes get the format 中文_脚注, the endnotes 中文_尾注.</summary>
    Private Sub FormatFootnotes()
        With SharedState.ClassSettings
            For Each n As Word.Footnote In .W0.Footnotes
                设置格式(n.Range, .中文_脚注)
                .mController.排版ListView(.Cout_PB, "脚注", n.Reference.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(n.Range.Text, 15), "脚注格式", "", 1, .Col_默认颜色)
            Next
            For Each n As Word.Endnote In .W0.Endnotes
                设置格式(n.Range, .中文_尾注)
                .mController.排版ListView(.Cout_PB, "尾注", "", Left(n.Range.Text, 15), "尾注格式", "", 1, .Col_默认颜色)
            Next
        End With
    End Sub

    ''' <summary>
    ''' A contents list of the headings of outline levels 1 to 3 with their page numbers, after the
    ''' paragraph 目录 (added at the start of the document, in the format 中文_目录, when there is none);
    ''' each line in the format 目录_主目录1级…3级.
    ''' </summary>
    Private Sub BuildTableOfContents()
        With SharedState.ClassSettings
            Dim 行 As New List(Of KeyValuePair(Of Integer, String))
            For Each p As Word.Paragraph In .W0.Paragraphs
                Dim 级别 As Integer = p.OutlineLevel
                If 级别 >= 1 And 级别 <= 3 Then
                    Dim 文本 As String = Replace(p.Range.Text, vbCr, "")
                    If 文本 <> "" Then 行.Add(New KeyValuePair(Of Integer, String)(级别, 文本 & vbTab & p.Range.Information(Word.WdInformation.wdActiveEndPageNumber).ToString))
                End If
            Next
            If 行.Count = 0 Then Exit Sub
            Dim 标题 As Word.Range = Nothing
            For Each p As Word.Paragraph In .W0.Paragraphs
                If Replace(Replace(p.Range.Text, vbCr, ""), " ", "") = "目录" Then 标题 = p.Range : Exit For
            Next
            If 标题 Is Nothing Then
                .W0.Range(0, 0).InsertBefore("目录" & vbCr)
                标题 = .W0.Paragraphs(1).Range
                设置格式(标题, .中文_目录)
            End If
            Dim 位置 As Integer = 标题.End
            For Each l In 行
                .W0.Range(位置, 位置).InsertBefore(l.Value & vbCr)
                Dim r As Word.Range = .W0.Range(位置, 位置 + l.Value.Length + 1)
                设置格式(r, Choose(l.Key, .目录_主目录1级, .目录_主目录2级, .目录_主目录3级))
                位置 = r.End
                .mController.排版ListView(.Cout_PB, "目录", "", l.Value, "目录" & l.Key & "级", "", 1, .Col_默认颜色)
            Next
        End With
    End Sub

    ''' <summary>Gives 范围 the font and paragraph format of a preset, where the preset holds them.</summary>
    Private Sub 设置格式(ByVal 范围 As Word.Range, ByVal 格式 As Struct_自定义格式)
        If 格式.Word_Font IsNot Nothing Then 范围.Font = 格式.Word_Font
        If 格式.Word_Paragraphs IsNot Nothing Then 范围.ParagraphFormat = 格式.Word_Paragraphs
    End Sub

    ''' <summary>The block of C_页面设置 for a page: A3 or A4 by its size, 竖向 or 横向 by its orientation.</summary>
    Private Function 页面设置块(ByVal 页面 As Word.PageSetup) As String
        Return IIf(Math.Max(页面.PageWidth, 页面.PageHeight) > 1000, "A3", "A4") & IIf(页面.PageHeight >= 页面.PageWidth, "竖向", "横向")
    End Function

    ''' <summary>A field of C_页面设置 by its block and name (A4竖向 and 纸张宽度 read A4竖向_纸张宽度).</summary>
    Private Property 页面设置项(ByVal 块 As String, ByVal 项 As String) As Object
        Get
            Return GetType(Struct_页面设置).GetField(块 & "_" & 项).GetValue(SharedState.ClassSettings.C_页面设置)
        End Get
        Set(ByVal value As Object)
            Dim 设置 As ValueType = SharedState.ClassSettings.C_页面设置 ' ValueType, not Object: VB would copy a boxed Object before SetValue
            Dim f = GetType(Struct_页面设置).GetField(块 & "_" & 项)
            f.SetValue(设置, Convert.ChangeType(value, f.FieldType))
            SharedState.ClassSettings.C_页面设置 = DirectCast(设置, Struct_页面设置)
        End Set
    End Property
#End Region

End Class
End Namespace
