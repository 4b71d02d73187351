' Provides two Word tools that work on the shared WFS state. One walks the paragraphs of each
' chosen outline level and passes each body-text paragraph to the shared numbering check. The
' other finds listed Unicode symbols and gives them a chosen Western font. Both run Word's Find on
' the Selection, starting at the region start point in WFS.C_选择区域, and stop early when Chk_限于选定区域
' is on and a hit falls outside the region. Both report progress through WFS.mController as a page
' ratio and stop when it is no longer Running, while the class field Pri_SelectRange holds the
' Selection for the pass.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports Microsoft.VisualBasic
Imports WdFlySet.ClsFunc_字体
Imports WdFlySet.ClsFunc_偏移量
Imports WdFlySet.ClsSet
Imports WdFlySet.ClsStrings
Imports WdFlySet

Partial Public Class Tools

#Region "公共变量声明"
#End Region

#Region "代码间共享变量"
#End Region


#Region "私有变量和方法"
#Region "序号工具 常用模块变量"
    ''' <summary>
    ''' Colour given to the log rows for symbol hits in body text; table hits use WFS.Col_表格颜色
    ''' instead.
    ''' </summary>
    Private VS_批量替换_颜色 As Color
#End Region

#Region "纠错工具 常用模块变量"
    ''' <summary>
    ''' Bounds of the outline levels to check, 1 to 9, accepted in either order by
    ''' Tools_纠错工具_检查大纲编号.
    ''' </summary>
    Private VS_纠错工具_最高大纲级别 As Integer
    Private VS_纠错工具_最低大纲级别 As Integer
    Private Sub Tools_纠错工具_检查大纲编号()
        ' Called once before all levels, not once per level.
        WFS.初始化_纠错检查()
        Dim k As Integer
        ' Levels 1 to 9 match wdOutlineLevel1 to wdOutlineLevel9; 10 is body text and is kept
        ' out. The bounds may come in either order; when they are equal that single level
        ' is checked.
        If VS_纠错工具_最高大纲级别 <= VS_纠错工具_最低大纲级别 And VS_纠错工具_最低大纲级别 < 10 And VS_纠错工具_最高大纲级别 > 0 Then
            ' Every counter is reset before each level's pass, so numbers counted on one level
            ' never carry into the next; for example, bounds 1 and 3 give passes for levels 1, 2
            ' and 3.
            For k = VS_纠错工具_最高大纲级别 To VS_纠错工具_最低大纲级别
                WFS.中文_第X篇.Int_当前编号 = 0  ' 第k级重新恢复初始值（起始值）
                WFS.中文_第X章.Int_当前编号 = 0
                WFS.中文_第X节.Int_当前编号 = 0
                WFS.数字_2Ji.Int_当前编号 = 0
                WFS.数字_3Ji.Int_当前编号 = 0
                WFS.数字_4Ji.Int_当前编号 = 0
                WFS.中文_图标题.Int_当前编号 = 0
                WFS.中文_表标题.Int_当前编号 = 0
                WFS.英文_Tab.Int_当前编号 = 0
                WFS.英文_Fig.Int_当前编号 = 0
                WFS.英文_ABC.Int_当前编号 = 0
                WFS.英文_单圆括号ABC.Int_当前编号 = 0
                WFS.英文_双圆括号ABC.Int_当前编号 = 0
                WFS.英文_双方括号ABC.Int_当前编号 = 0
                WFS.英文_小写abc.Int_当前编号 = 0
                WFS.英文_小写单圆括号abc.Int_当前编号 = 0
                WFS.英文_小写双圆括号abc.Int_当前编号 = 0
                WFS.英文_小写双方括号abc.Int_当前编号 = 0
                WFS.中文_一二三.Int_当前编号 = 0
                WFS.中文_单圆括号一二三.Int_当前编号 = 0
                WFS.中文_双圆括号一二三.Int_当前编号 = 0
                WFS.中文_双方括号一二三.Int_当前编号 = 0
                WFS.数字_123.Int_当前编号 = 0
                WFS.数字_单圆括号123.Int_当前编号 = 0
                WFS.数字_双圆括号123.Int_当前编号 = 0
                WFS.数字_双方括号123.Int_当前编号 = 0
                WFS.特殊字符_圈123.Int_当前编号 = 0
                WFS.特殊字符_罗马123.Int_当前编号 = 0
                '开始按选定大纲级别循环纠错
                子程序_检查单个大纲编号(k)
            Next
        ElseIf VS_纠错工具_最高大纲级别 > VS_纠错工具_最低大纲级别 And VS_纠错工具_最低大纲级别 > 0 And VS_纠错工具_最高大纲级别 < 10 Then
            For k = VS_纠错工具_最低大纲级别 To VS_纠错工具_最高大纲级别
                WFS.中文_第X篇.Int_当前编号 = 0
                WFS.中文_第X章.Int_当前编号 = 0
                WFS.中文_第X节.Int_当前编号 = 0
                WFS.数字_2Ji.Int_当前编号 = 0
                WFS.数字_3Ji.Int_当前编号 = 0
                WFS.数字_4Ji.Int_当前编号 = 0
                WFS.中文_图标题.Int_当前编号 = 0
                WFS.中文_表标题.Int_当前编号 = 0
                WFS.英文_Tab.Int_当前编号 = 0
                WFS.英文_Fig.Int_当前编号 = 0
                WFS.英文_ABC.Int_当前编号 = 0
                WFS.英文_单圆括号ABC.Int_当前编号 = 0
                WFS.英文_双圆括号ABC.Int_当前编号 = 0
                WFS.英文_双方括号ABC.Int_当前编号 = 0
                WFS.英文_小写abc.Int_当前编号 = 0
                WFS.英文_小写单圆括号abc.Int_当前编号 = 0
                WFS.英文_小写双圆括号abc.Int_当前编号 = 0
                WFS.英文_小写双方括号abc.Int_当前编号 = 0
                WFS.中文_一二三.Int_当前编号 = 0
                WFS.中文_单圆括号一二三.Int_当前编号 = 0
                WFS.中文_双圆括号一二三.Int_当前编号 = 0
                WFS.中文_双方括号一二三.Int_当前编号 = 0
                WFS.数字_123.Int_当前编号 = 0
                WFS.数字_单圆括号123.Int_当前编号 = 0
                WFS.数字_双圆括号123.Int_当前编号 = 0
                WFS.数字_双方括号123.Int_当前编号 = 0
                WFS.特殊字符_圈123.Int_当前编号 = 0
                WFS.特殊字符_罗马123.Int_当前编号 = 0
                '开始按选定大纲级别循环纠错
                子程序_检查单个大纲编号(k)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Checks every paragraph of one outline level; the Integer level from the caller converts
    ''' implicitly to WdOutlineLevel.
    ''' </summary>
    Private Sub 子程序_检查单个大纲编号(ByVal 大纲级别 As WdOutlineLevel)
        Dim Int_分隔符间隔长度 As Integer
        Dim Int_中文编号长度 As Integer
        Dim Rng_定位点 As Range
        Dim Err_Message As Exception
        Try
            ' Both lengths are read once per level and passed on each call to the shared check
            ' function.
            Int_分隔符间隔长度 = WFS.C_章与节.分隔符间隔长度_4j
            Int_中文编号长度 = WFS.C_章与节.中文编号长度
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            ' Selecting the region start point places the Selection there, so Find searches
            ' forward from it; Pri_SelectRange then refers to that Selection.
            WFS.C_选择区域.Rng_开始点.Select()
            Pri_SelectRange = WFS.oWORD.Selection
            With Pri_SelectRange '提交查找搜索内容
                .Find.ClearFormatting()
                .Find.Replacement.ClearFormatting()
                ' With empty search text and Format on, Find matches on the paragraph outline
                ' level alone.
                With .Find.ParagraphFormat
                    .OutlineLevel = 大纲级别
                End With
                With .Find
                    .Text = ""
                    .Replacement.Text = ""
                    .Forward = True
                    ' Stop ends the search at the document end, so Execute fails there; the
                    ' loop also ends through its own exits: leaving the selected
                    ' region, a stop request, or the failed step after the last paragraph.
                    .Wrap = WdFindWrap.wdFindStop
                    .Format = True
                    .MatchCase = False '设置为区分大小写爱否
                    .MatchWholeWord = False '设置为仅查找整个单词
                    .MatchByte = True '带查找与替换的选项”对话框中“区分全/半角”的选项
                    .MatchWildcards = False '带查找与替换的选项”对话框中“使用通配符”选项
                    .MatchAllWordForms = False
                End With
                Do While .Find.Execute
                    ' Each hit is widened to its whole paragraph before it is checked.
                    Rng_定位点 = WFS.oWORD.Selection.Paragraphs(1).Range
                    With Rng_定位点
                        If WFS.Chk_限于选定区域 = True Then
                            ' The search runs forward from the region's start point, so the
                            ' first hit outside the region ends the pass.
                            If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then
                                Exit Do
                            End If
                        End If
                        If WFS.mController.Running Then
                            ' Progress is the current page over the total page count, for example
                            ' page 3 of 12 gives 25 percent.
                            WFS.mController.SetPercent(CInt(CInt(.Information(WdInformation.wdActiveEndPageNumber)) / CInt(.Information(WdInformation.wdNumberOfPagesInDocument)) * 100))
                            '提示当前操作的大纲语言
                            WFS.mController.Display("正在检查 " & CStr(大纲级别) & " 级大纲编号...")
                        Else
                            ' A stop request ends this level's pass, and control returns to the
                            ' caller's level loop.
                            WFS.mController.Completed(True)
                            Exit Sub
                        End If
                        If Not CBool(.Information(WdInformation.wdWithInTable)) Then
                            ' 正文情况下
                            Rng_定位点 = 子函数_编号检查公用循环代码(False, Rng_定位点.Duplicate, Int_分隔符间隔长度, Int_中文编号长度)
                        Else
                            ' 表格情况下
                            Rng_定位点 = .Tables(1).Range.Characters.Last
                        End If
                    End With
                    Try
                        ' Past the document end, Next returns Nothing and the Paragraphs access
                        ' throws; the Catch treats that as the end of the pass.
                        Rng_定位点 = Rng_定位点.Next.Paragraphs(1).Range
                    Catch
                        ' Rng_定位点 still holds the range from before the failed step. Ending
                        ' exactly at the last paragraph's end is logged as a normal end, and any
                        ' other position is logged in the warning colour with the position and the
                        ' document total.
                        If Rng_定位点.End = WFS.W0.Range.Paragraphs.Last.Range.End Then
                            WFS.mController.排版ListView(WFS.Cout_PB, "编号检查结束", Rng_定位点.Information(WdInformation.wdActiveEndPageNumber).ToString, Rng_定位点.Text, "======文档尾部退出，位置：" & CStr(Rng_定位点.End), "", 1, WFS.Col_默认颜色)
                        Else
                            WFS.mController.排版ListView(WFS.Cout_PB, "编号检查结束", Rng_定位点.Information(WdInformation.wdActiveEndPageNumber).ToString, Rng_定位点.Text, "======意外退出，位置：" & CStr(Rng_定位点.End) & ";总计" & CStr(WFS.W0.Range.Paragraphs.Last.Range.End), "", 1, WFS.Col_警告颜色)
                        End If
                        Exit Do
                    End Try
                Loop
                ' The Selection's Find keeps its settings between searches, so the outline-level
                ' condition is removed here and later searches do not inherit it.
                .Find.ClearFormatting() '重置查找参数
                .Find.Text = ""
            End With
            Pri_SelectRange = Nothing
        Catch Ex_Err As Exception
            Err_Message = Ex_Err
            ' Any other failure in a level's pass is logged as an unknown error with the
            ' Selection's page, and the caller goes on to the next level.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", WFS.oWORD.Selection.Information(WdInformation.wdActiveEndPageNumber).ToString, "错误发生在" & CStr(大纲级别) & "大纲段落编号检查中：", Err_Message.Message & "", "", 7, WFS.Col_警告颜色)
        End Try
    End Sub
#End Region
#End Region

#Region "公有变量和方法"
    Private Sub Tools_序号工具_修复特定字体的符号()
        Dim i As Integer
        Dim j As Integer
        Dim ASCW编码() As Integer
        Dim ASCW编码集() As String
        Dim Err_Message As Exception
        Try
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("修复特定字体的符号...")
            ' The option string is a comma-separated list of decimal character codes; for example,
            ' "65,x,66" searches for 65 and then 66 and skips x.
            ASCW编码集 = Split(VS_修复符号_ASCW字符串, ",")
            j = UBound(ASCW编码集, 1)
            If j >= 0 Then
                ReDim ASCW编码(j)
                For i = 0 To UBound(ASCW编码集, 1)
                    ' Entries that are not numeric are stored as 0 and are never searched.
                    If IsNumeric(ASCW编码集(i)) Then
                        ASCW编码(i) = CInt(ASCW编码集(i))
                        子函数_修复特定字体的符号("^u" & CStr(ASCW编码(i)), ASCW编码(i))
                    Else
                        ASCW编码(i) = 0
                    End If
                Next
            End If

        Catch Ex_Err As Exception
            Err_Message = Ex_Err
            ' A failed conversion, such as a code too large for CInt, ends the whole batch here.
            MsgBox(Err_Message.Message & vbLf & "，单字符批量替换失败,表达式输入错误！", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' When set, only symbols near the start of a paragraph are fixed, as limited by
    ''' VS_修复符号_限于段前字符.
    ''' </summary>
    Private VS_修复符号_是否限于段前字符 As Boolean
    ''' <summary>
    ''' Symbols inside tables are fixed only when this is set; outside tables they are always fixed.
    ''' </summary>
    Private VS_修复符号_包括表格内容 As Boolean
    ''' <summary>
    ''' Maximum character count from the paragraph start up to and including the symbol.
    ''' </summary>
    Private VS_修复符号_限于段前字符 As Integer
    Private VS_修复符号_ASCW字符串 As String
    ''' <summary>
    ''' Only this font's Name is applied to each symbol found.
    ''' </summary>
    Private VS_修复符号_西文字体 As System.Drawing.Font

    ''' <summary>
    ''' ASCW字符 is the Word Find code "^u" followed by the decimal value, so Find matches that single
    ''' character; ASCW编码 is used only in the log text.
    ''' </summary>
    Private Sub 子函数_修复特定字体的符号(ByVal ASCW字符 As String, ByVal ASCW编码 As Integer)
        Pri_SelectRange = WFS.oWORD.Selection
        Dim Rng_特定符号 As Range
        Dim Rng_段落 As Range
        Dim Str_临时文本 As String
        With Pri_SelectRange
            ' Each code gets its own pass from the region start point, so the Selection is reset
            ' on every call.
            WFS.C_选择区域.Rng_开始点.Select()
            With .Find '提交查找搜索内容
                .ClearFormatting()
                .Replacement.ClearFormatting()
                .Text = ASCW字符
                .Replacement.Text = ""
                .Forward = True '设置为向前查找
                .Wrap = WdFindWrap.wdFindStop
                ' With formatting cleared and Format off, hits match on the character alone,
                ' whatever font it is in.
                .Format = False '设置为搜索格式
                .MatchCase = False '设置为区分大小写爱否
                .MatchWholeWord = False '设置为仅查找整个单词
                .MatchByte = False '带查找与替换的选项”对话框中“区分全/半角”的选项
                .MatchAllWordForms = False
                .MatchSoundsLike = False
                .MatchWildcards = False '带查找与替换的选项”对话框中“使用通配符”选项
            End With
            Do While .Find.Execute
                Str_临时文本 = .Text
                ' A separate document Range with the hit's bounds, so the font and highlight go
                ' onto exactly the symbol found.
                Rng_特定符号 = WFS.W0.Range(CInt(.Range.Start), CInt(.Range.End))
                If WFS.mController.Running Then
                    WFS.mController.SetPercent(CInt(CInt(.Information(WdInformation.wdActiveEndPageNumber)) / CInt(.Information(WdInformation.wdNumberOfPagesInDocument)) * 100))
                Else
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
                ' This runs from the paragraph start to the end of the hit, so its character count
                ' gives the symbol's position in the paragraph.
                Rng_段落 = WFS.W0.Range(CInt(.Paragraphs(1).Range.Start) _
                                        , CInt(.End))
                If WFS.Chk_限于选定区域 Then
                    If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then
                        Exit Do
                    End If
                End If
                If VS_修复符号_是否限于段前字符 Then
                    ' With a limit of 3, a symbol at the 2nd character gives a count of 2 and is
                    ' fixed, while one at the 5th character gives 5 and is skipped.
                    If Rng_段落.Characters.Count > VS_修复符号_限于段前字符 Then GoTo L0USE
                    If Not CBool(.Information(WdInformation.wdWithInTable)) Then
                        '在正文中，全部有效
                        WFS.mController.排版ListView(WFS.Cout_PB, "修复特定符号", .Information(WdInformation.wdActiveEndPageNumber).ToString, Rng_段落.Text, "AscW:" & CStr(ASCW编码), "", 39, VS_批量替换_颜色)
                        ' The pink highlight marks each changed symbol in the document.
                        Rng_特定符号.Font.Name = VS_修复符号_西文字体.Name
                        Rng_特定符号.HighlightColorIndex = WdColorIndex.wdPink
                    Else
                        '在表格中，按条件处理
                        If VS_修复符号_包括表格内容 = True Then
                            WFS.mController.排版ListView(WFS.Cout_PB, "修复特定符号", .Information(WdInformation.wdActiveEndPageNumber).ToString, Rng_段落.Text, "表格内,AscW:" & CStr(ASCW编码), "", 39, WFS.Col_表格颜色)
                            Rng_特定符号.Font.Name = VS_修复符号_西文字体.Name
                            Rng_特定符号.HighlightColorIndex = WdColorIndex.wdPink
                        End If
                    End If
                Else
                    ' With no position limit, the same body-text and table rules apply to every
                    ' hit.
                    If Not CBool(.Information(WdInformation.wdWithInTable)) Then
                        '在正文中，全部有效
                        WFS.mController.排版ListView(WFS.Cout_PB, "修复特定符号", .Information(WdInformation.wdActiveEndPageNumber).ToString, Rng_段落.Text, "AscW:" & CStr(ASCW编码), "", 39, VS_批量替换_颜色)
                        Rng_特定符号.Font.Name = VS_修复符号_西文字体.Name
                        Rng_特定符号.HighlightColorIndex = WdColorIndex.wdPink
                    Else
                        '在表格中，按条件处理
                        If VS_修复符号_包括表格内容 = True Then
                            WFS.mController.排版ListView(WFS.Cout_PB, "修复特定符号", .Information(WdInformation.wdActiveEndPageNumber).ToString, Rng_段落.Text, "表格内,AscW:" & CStr(ASCW编码), "", 39, WFS.Col_表格颜色)
                            Rng_特定符号.Font.Name = VS_修复符号_西文字体.Name
                            Rng_特定符号.HighlightColorIndex = WdColorIndex.wdPink
                        End If
                    End If
                End If
L0USE:
                ' Only the prefix range collapses; the next Execute on the Selection continues
                ' from the current hit.
                Rng_段落.Collapse(WdCollapseDirection.wdCollapseEnd)
            Loop
        End With
        Rng_特定符号 = Nothing
        ' Clears the shared Selection reference at the end of each code's pass.
        Pri_SelectRange = Nothing
    End Sub

#End Region
End Class
