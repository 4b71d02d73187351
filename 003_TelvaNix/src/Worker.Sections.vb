Imports App.Workspace
Imports WdFlySet
Imports Word = Microsoft.Office.Interop.Word

Namespace TelvaNix
''' <summary>
''' What ProcessSectionHeaders uses: the first text of each section that it sends to the rule server
''' (ServiceProxy), the keyword test and the header and footer settings of one section.
''' </summary>
Partial Public Class Worker

    ''' <summary>The first paragraph of each section that is longer than two characters (as ProcessSectionHeaders reads it), without its mark.</summary>
    Private Function Set_GetSectionFirstParString(ByVal 文档 As Word.Document) As String()
        Dim 文本 As New List(Of String)
        For Each 节 As Word.Section In 文档.Sections
            Dim s As String = String.Empty
            For Each p As Word.Paragraph In 节.Range.Paragraphs
                s = Replace(p.Range.Text, vbCr, "")
                If s.Length > 1 Then Exit For
            Next
            文本.Add(s)
        Next
        Return 文本.ToArray()
    End Function

    ''' <summary>True when the text holds one of the keywords (separated by |, comma or semicolon, full or half width).</summary>
    Private Function f_比较关键字(ByVal 文本 As String, ByVal 关键字 As String) As Boolean
        If String.IsNullOrEmpty(关键字) Then Return False
        For Each k In 关键字.Split({"|"c, ","c, "，"c, ";"c, "；"c}, StringSplitOptions.RemoveEmptyEntries)
            If Trim(k) <> "" AndAlso InStr(文本, Trim(k)) > 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Sets the section's headers and footers from 设置: first page and odd/even pages different as
    ''' the main slots say, each slot's link to the previous section, text, font and paragraph format,
    ''' and the page numbers; a chapter or contents start (b1章首页, b2目录首页) that must start on an odd
    ''' page gets an odd-page section start.
    ''' </summary>
    Private Sub f_匹配设置字体段落(ByVal Sec As Word.Section, ByVal sFY As String, ByVal 设置 As Struct_页眉页脚, ByVal b1章首页 As Boolean, ByVal b2目录首页 As Boolean)
        With 设置
            If .页眉设置 Or .页脚设置 Then
                Sec.PageSetup.DifferentFirstPageHeaderFooter = IIf(.页眉结构_主页.首页不同 <> 0, -1, 0)
                Sec.PageSetup.OddAndEvenPagesHeaderFooter = IIf(.页眉结构_主页.奇偶页不同 <> 0, -1, 0)
                If .页眉结构_主页.必须奇数页开始 And (b1章首页 Or b2目录首页) Then Sec.PageSetup.SectionStart = Word.WdSectionStart.wdSectionOddPage
            End If
            If .页眉设置 Then
                设置页眉页脚(Sec.Headers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary), .页眉结构_主页, sFY)
                If .页眉结构_主页.首页不同 <> 0 Then 设置页眉页脚(Sec.Headers(Word.WdHeaderFooterIndex.wdHeaderFooterFirstPage), .页眉结构_首页, sFY)
                If .页眉结构_主页.奇偶页不同 <> 0 Then 设置页眉页脚(Sec.Headers(Word.WdHeaderFooterIndex.wdHeaderFooterEvenPages), .页眉结构_偶数页, sFY)
            End If
            If .页脚设置 Then
                设置页眉页脚(Sec.Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary), .页脚结构_主页, sFY)
                If .页眉结构_主页.首页不同 <> 0 Then 设置页眉页脚(Sec.Footers(Word.WdHeaderFooterIndex.wdHeaderFooterFirstPage), .页脚结构_首页, sFY)
                If .页眉结构_主页.奇偶页不同 <> 0 Then 设置页眉页脚(Sec.Footers(Word.WdHeaderFooterIndex.wdHeaderFooterEvenPages), .页脚结构_偶数页, sFY)
            End If
            If .页码设置 Then
                With Sec.Footers(Word.WdHeaderFooterIndex.wdHeaderFooterPrimary).PageNumbers
                    .RestartNumberingAtSection = 设置.页脚结构_主页.页码重新编号
                    If 设置.页脚结构_主页.页码重新编号 Then .StartingNumber = 设置.页脚结构_主页.页码起始页
                    .NumberStyle = 设置.页脚结构_主页.页码类型
                End With
            End If
        End With
    End Sub

    ''' <summary>One header or footer: linked to the previous section, or its own text (as 文字内容类型 says), font and paragraph format.</summary>
    Private Sub 设置页眉页脚(ByVal 页眉页脚 As Word.HeaderFooter, ByVal 结构 As Struct_HeaderFooter, ByVal sFY As String)
        页眉页脚.LinkToPrevious = 结构.续前节
        If 结构.续前节 Then Exit Sub
        Dim r As Word.Range = 页眉页脚.Range
        Select Case 结构.文字内容类型
            Case E_页眉页脚文字.无文字内容 : r.Text = ""
            Case E_页眉页脚文字.固定字符 : r.Text = 结构.文字内容
            Case E_页眉页脚文字.固定字符加第I页
                r.Text = 结构.文字内容
                r = 页眉页脚.Range
                r.Collapse(Word.WdCollapseDirection.wdCollapseEnd)
                r.Fields.Add(r, Word.WdFieldType.wdFieldPage)
            Case E_页眉页脚文字.第X章, E_页眉页脚文字.节首段内容 : r.Text = sFY
        End Select
        r = 页眉页脚.Range
        If 结构.Word_Font IsNot Nothing Then r.Font = 结构.Word_Font
        If 结构.Word_Paragraphs IsNot Nothing Then r.ParagraphFormat = 结构.Word_Paragraphs
    End Sub

End Class
End Namespace
