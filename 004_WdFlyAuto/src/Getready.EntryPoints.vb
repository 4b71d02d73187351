Imports WdFlySet
Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' The public entry points of Getready (the one-click preparation steps and the hidden / white text
''' checks), the list icon of the preparation rows, and the leading-space steps. Each entry point
''' sets WFS first and copies its VS_ options from the arguments or from My.Settings.
''' </summary>
Partial Public Class Getready

    '列表中的图标：查找并显示、查找并修正、查找但不处理
    Private Enum iProcesss
        查找显示处理 = 111
        查找修正处理 = 6
        查找不处理 = 4
    End Enum

    Private Sub 子程序_读取设置()
        With My.Settings
            VS_查找清除空段落_限制段落字符数 = .VS_查找清除空段落_限制段落字符数
            VS_突出显示查找到的域 = .VS_突出显示查找到的域
            VS_图形分析_显示嵌入式图形分析结果 = .VS_图形分析_显示嵌入式图形分析结果
            VS_图形分析_显示浮动式图形分析结果 = .VS_图形分析_显示浮动式图形分析结果
            VS_图形分析_只显示有疑问嵌入式图形分析结果 = .VS_图形分析_只显示有疑问嵌入式图形分析结果
        End With
    End Sub

#Region "一键处理步骤"
    ''' <summary>
    ''' True when the document holds hidden text. 删除 deletes it, otherwise 浏览 lists it.
    ''' </summary>
    Public Function GetReady_预处理_隐藏文字浏览或删除(ByVal WFS1 As ClsSet, ByVal 浏览 As Boolean, ByVal 删除 As Boolean) As Boolean
        WFS = WFS1
        Dim 找到 As Boolean = 子函数_字体文字浏览或删除("隐藏文字", True, False, False)
        If 找到 Then
            If 删除 Then
                GetReady_预处理_删除隐藏文字()
            ElseIf 浏览 Then
                GetReady_预处理_查找隐藏文字()
            End If
        End If
        Return 找到
    End Function

    ''' <summary>
    ''' True when the document holds white text. 删除 deletes it, otherwise 浏览 lists it.
    ''' </summary>
    Public Function GetReady_预处理_白色文字浏览或删除(ByVal WFS1 As ClsSet, ByVal 浏览 As Boolean, ByVal 删除 As Boolean) As Boolean
        WFS = WFS1
        Return 子函数_字体文字浏览或删除("白色文字", False, 浏览, 删除)
    End Function

    Public Sub ClearComments(ByVal WFS1 As ClsSet, ByVal 是否清除 As Boolean)
        WFS = WFS1
        GetReady_预处理_处理批注(是否清除)
    End Sub

    Public Sub AcceptRevisions(ByVal WFS1 As ClsSet, ByVal 接受修订 As Boolean)
        WFS = WFS1
        If 接受修订 Then GetReady_预处理_接受所有修订() Else GetReady_预处理_查找修订()
    End Sub

    Public Sub ListNumbersToText(ByVal WFS1 As ClsSet, ByVal 转化 As Boolean)
        WFS = WFS1
        If 转化 Then GetReady_预处理_转化自动编号() Else GetReady_预处理_查找自动编号()
    End Sub

    Public Sub FieldsToText(ByVal WFS1 As ClsSet, ByVal 转化 As Boolean)
        WFS = WFS1
        子程序_读取设置()
        If 转化 Then GetReady_预处理_转化域() Else GetReady_预处理_查找域()
    End Sub

    ''' <summary>
    ''' The three steps 1/3 (paragraph ends), 2/3 (paragraph starts), 3/3 (tables and the paragraphs
    ''' after them). Tabs count as spaces where the settings say so.
    ''' </summary>
    Public Sub TrimParagraphSpaces(ByVal WFS1 As ClsSet)
        WFS = WFS1
        Dim 段首字符 As String = WFS.KeyWords.Str_空格
        Dim 段尾字符 As String = WFS.KeyWords.Str_空格
        If WFS.C_企业化设置.清除空格_包括制表符 Then 段首字符 &= vbTab
        If WFS.C_企业化设置.清除空格_包括段落尾部 Then 段尾字符 &= vbTab
        子程序_清空段尾空格(段尾字符)
        子程序_清空段首空格(段首字符, 段首字符)
        子程序_清空表格及尾段段首空格(段首字符, 段首字符)
    End Sub

    Public Sub RemoveEmptyParagraphs(ByVal WFS1 As ClsSet, ByVal 清除 As Boolean)
        WFS = WFS1
        子程序_读取设置()
        If 清除 Then GetReady_预处理_一键清除空白段落() Else GetReady_预处理_查找空段落()
    End Sub

    Public Sub FixFrames(ByVal WFS1 As ClsSet, ByVal 是否修正 As Boolean)
        WFS = WFS1
        GetReady_预处理_修正图文框(是否修正)
    End Sub

    Public Sub SwapHighlightShading(ByVal WFS1 As ClsSet, ByVal 突出显示转底纹 As Boolean)
        WFS = WFS1
        If 突出显示转底纹 Then GetReady_预处理_突出显示转底纹() Else GetReady_预处理_底纹转突出显示()
    End Sub
#End Region

    ''' <summary>
    ''' Finds hidden (隐藏) or white text from the top of the document; lists it when 浏览 or 删除,
    ''' deletes it when 删除. True when any was found.
    ''' </summary>
    Private Function 子函数_字体文字浏览或删除(ByVal 提示信息 As String, ByVal 隐藏 As Boolean, ByVal 浏览 As Boolean, ByVal 删除 As Boolean) As Boolean
        Dim 找到 As Boolean = False
        Try
            Pri_SelectRange = WFS.oWORD.Selection
            With Pri_SelectRange
                .HomeKey(Unit:=Word.WdUnits.wdStory)
                .Find.ClearFormatting()
                If 隐藏 Then .Find.Font.Hidden = TriState.True Else .Find.Font.Color = Word.WdColor.wdColorWhite
                With .Find
                    .Text = ""
                    .Replacement.Text = ""
                    .Forward = True
                    .Wrap = Word.WdFindWrap.wdFindStop
                    .Format = True
                    .MatchCase = False
                    .MatchWholeWord = False
                    .MatchWildcards = False
                    .MatchSoundsLike = False
                    .MatchAllWordForms = False
                End With
                While .Find.Execute
                    找到 = True
                    If Not (浏览 Or 删除) Then Exit While
                    WFS.mController.排版ListView(WFS.Cout_PB, 提示信息, .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, .Range.Text, "段落：" & .Paragraphs(1).Range.Text, "", IIf(删除, 1, 4), IIf(删除, WFS.Col_警告颜色, WFS.Col_未处理颜色))
                    If 删除 Then .Range.Text = String.Empty
                    .Collapse(Word.WdCollapseDirection.wdCollapseEnd)
                End While
                .Find.ClearFormatting()
                .Find.Text = ""
            End With
            Pri_SelectRange = Nothing
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", "", 提示信息 & "查找失败", ex.Message, "", 7, WFS.Col_警告颜色)
        End Try
        Return 找到
    End Function

#Region "段首空格－清除"
    ''' <summary>
    ''' 段首空格－② Finds a paragraph, column, page or line break followed by a character from
    ''' 空格和特殊字符 and hands the text after the break to 子程序_单个段落的处理.
    ''' </summary>
    Private Sub 子程序_清空段首空格(ByVal 空格和特殊字符 As String, ByVal 特殊字符 As String)
        Try
            Dim pRange As Word.Range
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            WFS.mController.Display("清段首特殊字符2/3...")
            WFS.C_选择区域.Rng_开始点.Select()
            Pri_SelectRange = WFS.oWORD.Selection
            With Pri_SelectRange
                .Find.ClearFormatting()
                With .Find
                    .Text = "[^13^n^m^l][" & 空格和特殊字符 & "]"
                    .Forward = True
                    .Wrap = Word.WdFindWrap.wdFindStop
                    .Format = False
                    .MatchCase = False
                    .MatchWholeWord = False
                    .MatchAllWordForms = False
                    .MatchSoundsLike = False
                    .MatchWildcards = True
                End With
                Do While .Find.Execute()
                    If WFS.mController.Running Then
                        WFS.mController.SetPercent(CInt(.Information(Word.WdInformation.wdActiveEndPageNumber)) / CInt(.Information(Word.WdInformation.wdNumberOfPagesInDocument)) * 100)
                    Else
                        .Find.ClearFormatting()
                        .Find.Text = ""
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If
                    If WFS.Chk_限于选定区域 Then
                        If .InRange(WFS.C_选择区域.Rng_选择范围) = False Then Exit Do
                    End If
                    ' Without a paragraph mark in the hit, the text after the break stands for the
                    ' paragraph.
                    pRange = .Paragraphs.Last.Range
                    If InStr(.Text, Chr(13)) = 0 Then pRange = WFS.W0.Range(.Start + 1, pRange.End)
                    Dim StartPos As Integer = .Start
                    子程序_单个段落的处理(pRange, 特殊字符, WFS.Col_默认颜色)
                    .SetRange(pRange.Start, pRange.Start)
                    If .Start < StartPos Then Exit Do
                Loop
                .Find.ClearFormatting()
                .Find.Text = ""
            End With
            Pri_SelectRange = Nothing
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "[" & 空格和特殊字符 & "] 清除失败，可能文档中不存在，错误：", ex.Message & "", "", 7, WFS.Col_警告颜色)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the characters of 特殊字符 at the start of lsRange, up to the first other character or
    ''' a character that carries a shape, and lists what was deleted.
    ''' </summary>
    Private Sub 子程序_单个段落的处理(ByVal lsRange As Word.Range, ByVal 特殊字符 As String, ByVal 颜色 As Color)
        Dim Count_空格 As Integer = 0
        Dim AscList As String = String.Empty
        With lsRange
            Do While Count_空格 < .Characters.Count - 1
                Dim NowChar As Word.Range = .Characters(Count_空格 + 1)
                If InStr(特殊字符, NowChar.Text) = 0 Or NowChar.ShapeRange.Count > 0 Then Exit Do
                If AscList = String.Empty Then AscList = Asc(NowChar.Text).ToString Else AscList &= ";" & Asc(NowChar.Text).ToString
                Count_空格 += 1
            Loop
            If Count_空格 > 0 Then
                WFS.W0.Range(.Start, .Start + Count_空格).Text = String.Empty
                WFS.mController.排版ListView(WFS.Cout_PB, "清段首特殊字符", .Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(.Text, 15), "删{" & Count_空格 & "}个;Asc={" & AscList & "}", "", 111, 颜色)
            End If
        End With
    End Sub
#End Region

End Class
