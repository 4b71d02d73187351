Imports WdFlySet
Imports Microsoft.Office.Interop.Word
Imports Word = Microsoft.Office.Interop.Word

Partial Public Class OneKey

#Region "段落样式设置单元"

    '段落设置单元，与 Auto_段落样式_浏览 同样检查，检查通过时设置格式
    Private Sub Auto_段落样式_设置(ByVal lsRange As Word.Range, ByVal 序号长度 As Integer, ByVal 使用格式 As Struct_自定义格式)
        If 使用格式.Boolean_是否处理 = False Then Exit Sub
        With lsRange
            Try
                If .Fields.Count > 0 And 使用格式.Boolean_是否检查域 Then
                    WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{包含域}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，段落包含域(目录,公式...)，可以：①手工检查，②参数中关闭{ " & 使用格式.Str_特征字符串 & " }的域识别！", "", 6, WFS.Col_未处理颜色)
                ElseIf 使用格式.Boolean_序号在段落中连续时设为正文 And Not WFS.Chk_大纲修复 _
                    AndAlso WFS.PreviousObj.Style使用格式.Str_特征字符串 = 使用格式.Str_特征字符串 _
                    AndAlso .Paragraphs(1).Previous IsNot Nothing AndAlso .Paragraphs(1).Previous.Range.Start = WFS.PreviousObj.intStart Then
                    '续前面段落，在序号文中连续统一设定为正文
                    Style_设置字体和段落格式(lsRange, WFS.数字_5Ji)
                    WFS.mController.排版ListView(WFS.Cout_PB, "{连续编号}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "连续编号设置为正文，可以：①手工检查，②关闭{ " & 使用格式.Str_特征字符串 & " }连续编号识别为正文！", "", 4, WFS.Col_警告颜色)
                ElseIf .Characters.Count - 1 <= 使用格式.Len_判断长度 Or 使用格式.Len_判断长度 = 0 Then
                    Style_设置字体和段落格式(lsRange, 使用格式)
                    If WFS.Chk_段落排版使用样式 And 使用格式.Style IsNot Nothing And Not WFS.Chk_大纲修复 Then .Style = 使用格式.Style
                    If 使用格式.Boolean_序号单独处理 And 使用格式.Word_序号Font IsNot Nothing And Not WFS.Chk_大纲修复 Then Title_单独处理(lsRange, 序号长度, 使用格式)
                    WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串, .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "√" & Pri_备注, "", 111, 使用格式.Color_颜色)
                Else
                    '过长，说明可能正文有这种编号，不处理
                    WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{过长}", .Information(WdInformation.wdActiveEndPageNumber).ToString, Left(.Text, 15), "未处理，因为段落长度{" & CStr(.Characters.Count - 1) & "}≥{" & CStr(使用格式.Len_判断长度) & "}，可以：①手工检查，②关闭{ " & 使用格式.Str_特征字符串 & " }识别，③参数中修改判断长度！", "", 4, WFS.Col_未处理颜色)
                End If
            Catch ex As Exception
                WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "段落设置错误：" & ex.Message, "", 7, WFS.Col_警告颜色)
            End Try
            WFS.PreviousObj.Style使用格式 = 使用格式
            WFS.PreviousObj.intStart = .Start
        End With
    End Sub

    '多级数字编号（1.1、1.1.1 …）的设置单元：先修正编号后的空格，再按修正后的编号长度设置
    Private Sub Auto_段落样式_设置1234Ji(ByVal lsRange As Word.Range, ByVal 序号长度 As Integer, ByVal 使用格式 As Struct_自定义格式)
        If 使用格式.Boolean_是否处理 = False Then Exit Sub
        If WFS.Chk_任意序号浏览 Then
            Auto_段落样式_浏览(lsRange, 序号长度, 使用格式)
            Exit Sub
        End If
        If 使用格式.Boolean_自动修正序号后空格 Or WFS.Chk_任意序号后标点修复 Then 序号长度 = Title_修正空格(lsRange, 序号长度, 使用格式)
        If Not WFS.Chk_任意序号后标点修复 Then Auto_段落样式_设置(lsRange, 序号长度, 使用格式)
    End Sub

    '任意序号处理的设置单元：浏览、序号后标点修复或设置格式，限制段尾无标点时段尾有标点的段落不处理
    Private Sub 任意序号处理_段落样式设置(ByVal lsRange As Word.Range, ByVal 序号长度 As Integer, ByVal 分隔字符数 As Integer, ByVal 特征字符数 As Integer, ByVal 使用格式 As Struct_自定义格式)
        With lsRange
            If VS_任意序号处理_限制_段尾无标点 And .Characters.Count > 1 Then
                If InStr(使用格式.Str_段尾标点, .Characters(.Characters.Count - 1).Text) > 0 Then
                    WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{标点}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，段尾有标点，可以：关闭{段尾无标点}限制！", "", 4, WFS.Col_未处理颜色)
                    Exit Sub
                End If
            End If
            Pri_备注 = "；序号{" & 序号长度 & "}分隔{" & 分隔字符数 & "}特征{" & 特征字符数 & "}"
            If WFS.Chk_任意序号浏览 Then
                Auto_段落样式_浏览(lsRange, 序号长度, 使用格式)
            ElseIf WFS.Chk_任意序号后标点修复 Then
                WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串, .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "序号后标点修复", "", 21, 使用格式.Color_颜色)
                Title_修正空格(lsRange, 序号长度, 使用格式)
            Else
                Auto_段落样式_设置(lsRange, 序号长度, 使用格式)
            End If
        End With
    End Sub

    '段落先清除格式再设置现有段落和字体
    Private Sub Style_先清除段落格式再设置现有段落和字体(lsRange As Word.Range, 使用格式 As Struct_自定义格式)
        With lsRange
            .ParagraphFormat.TabStops.ClearAll()
            .ParagraphFormat.DisableLineHeightGrid = 0
            .Font.Bold = 0
            .Font.Italic = 0
            .Font.Underline = WdUnderline.wdUnderlineNone
            .Font = 使用格式.Word_Font
        End With
        Style_直接设置现有段落和字体(lsRange, 使用格式)
    End Sub

    '段落先设置为正文再设置现有段落和字体
    Private Sub Style_段落先设置为正文再设置现有段落和字体(lsRange As Word.Range, 使用格式 As Struct_自定义格式)
        With lsRange
            .Font = WFS.数字_5Ji.Word_Font
            .ParagraphFormat = WFS.数字_5Ji.Word_Paragraphs
        End With
        Style_直接设置现有段落和字体(lsRange, 使用格式)
    End Sub

    '在文档中建立（或更新）与格式同名的样式，格式记住该样式
    Private Sub 设置样式格式(ByRef 使用格式 As Struct_自定义格式)
        Dim 样式 As Word.Style = Nothing
        For Each s As Word.Style In WFS.W0.Styles
            If s.NameLocal = 使用格式.Name Then 样式 = s : Exit For
        Next
        If 样式 Is Nothing Then 样式 = WFS.W0.Styles.Add(使用格式.Name, WdStyleType.wdStyleTypeParagraph)
        样式.Font = 使用格式.Word_Font
        样式.ParagraphFormat = 使用格式.Word_Paragraphs
        使用格式.Style = 样式
    End Sub

    '段落排版使用样式时，先在文档中建立所有格式的样式
    Private Sub Auto_样式工具_文档中新建所有格式()
        With WFS
            WFS.mController.Display("建立样式...")
            设置样式格式(.数字_5Ji) : 设置样式格式(.中文_第X章) : 设置样式格式(.中文_第X节)
            设置样式格式(.中文_一二三) : 设置样式格式(.中文_单圆括号一二三) : 设置样式格式(.中文_双圆括号一二三) : 设置样式格式(.中文_双方括号一二三)
            设置样式格式(.数字_2Ji) : 设置样式格式(.数字_3Ji) : 设置样式格式(.数字_4Ji) : 设置样式格式(.数字_2AJi) : 设置样式格式(.数字_3AJi) : 设置样式格式(.数字_4AJi)
            设置样式格式(.数字_123) : 设置样式格式(.数字_单圆括号123) : 设置样式格式(.数字_双圆括号123) : 设置样式格式(.数字_双方括号123)
            设置样式格式(.英文_ABC) : 设置样式格式(.英文_单圆括号ABC) : 设置样式格式(.英文_双圆括号ABC) : 设置样式格式(.英文_双方括号ABC)
            设置样式格式(.中文_表标题) : 设置样式格式(.中文_图标题) : 设置样式格式(.表格_首行) : 设置样式格式(.表格_内容)
            设置样式格式(.嵌入式图形) : 设置样式格式(.浮动式图形)
            WFS.mController.排版ListView(WFS.Cout_PB, "样式", "", "新建所有格式的样式", "√", "", 18, WFS.Col_默认颜色)
        End With
    End Sub

    '在段落前插入分节符（下一页），用于首个编号前分节
    Private Sub Title_段前自动插入分节(ByVal lsRange As Word.Range, ByVal 使用格式 As Struct_自定义格式)
        Dim 插入点 As Word.Range = lsRange.Duplicate
        插入点.Collapse(WdCollapseDirection.wdCollapseStart)
        插入点.InsertBreak(WdBreakType.wdSectionBreakNextPage)
        WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{分节}", lsRange.Information(WdInformation.wdActiveEndPageNumber).ToString, lsRange.Text, "√，首个编号前插入分节符", "", 18, 使用格式.Color_颜色)
    End Sub

#End Region

#Region "表格和图形单元"

    '实线边框表格：字体段落、首行、边框，按设置再做标题和制表、自动分页
    Private Sub 单个普通表格处理(ByVal 表格 As Word.Table, ByVal 表格计数 As Integer, ByVal 首行格式 As Struct_自定义格式, ByVal 内容格式 As Struct_自定义格式)
        子程序_表格字体段落设置(表格, 首行格式, 内容格式)
        单个表格边框处理(表格, 表格计数)
        If WFS.C_表格与图形处理.表格标题智能识别 Then 子程序_单表格标题和制表处理(表格, 表格计数)
        If WFS.C_表格与图形处理.表格自动分页同步处理 Then 子程序_单表格自动分页(表格, 表格计数)
        子程序_表格处理记录(表格, 表格计数, "√表格排版", 内容格式.Color_颜色)
    End Sub

    '虚边框表格：只在开启时处理字体段落和边框
    Private Sub 单个虚边框表格处理(ByVal 表格 As Word.Table, ByVal 表格计数 As Integer, ByVal 首行格式 As Struct_自定义格式, ByVal 内容格式 As Struct_自定义格式)
        If WFS.C_表格与图形处理.处理虚边框表格字体段落和边框 Then
            子程序_表格字体段落设置(表格, 首行格式, 内容格式)
            单个表格边框处理(表格, 表格计数)
            子程序_表格处理记录(表格, 表格计数, "√虚边框表格排版", 内容格式.Color_颜色)
        Else
            子程序_表格处理记录(表格, 表格计数, "未处理，虚边框表格的字体段落和边框未开启", WFS.Col_未处理颜色)
        End If
    End Sub

    Private Sub 子程序_表格字体段落设置(ByVal 表格 As Word.Table, ByVal 首行格式 As Struct_自定义格式, ByVal 内容格式 As Struct_自定义格式)
        With 表格.Range
            If WFS.C_表格与图形处理.表格处理模式_字体 Then
                If Not (WFS.C_表格与图形处理.表格字号小于设置时不处理字号 And .Font.Size < WFS.C_表格与图形处理.表格字号小于设置时不处理字号数值) Then .Font = 内容格式.Word_Font
            End If
            If WFS.C_表格与图形处理.表格处理模式_段落 Then .ParagraphFormat = 内容格式.Word_Paragraphs
            .Paragraphs.OutlineLevel = WdOutlineLevel.wdOutlineLevelBodyText
        End With
        With 表格.Rows(1).Range
            If WFS.C_表格与图形处理.表格处理模式_字体 Then .Font = 首行格式.Word_Font
            If WFS.C_表格与图形处理.表格处理模式_段落 Then .ParagraphFormat = 首行格式.Word_Paragraphs
        End With
    End Sub

    Private Sub 子程序_表格处理记录(ByVal 表格 As Word.Table, ByVal 表格计数 As Integer, ByVal 信息 As String, ByVal 颜色 As Color)
        If WFS.Chk_表格列表显示信息 Then
            WFS.mController.表格ListView(WFS.Cout_PB, 表格.Range.Information(WdInformation.wdActiveEndPageNumber).ToString, 表格.Rows.Count.ToString, 表格.Columns.Count.ToString, 信息, "", 24, 颜色)
        Else
            WFS.mController.排版ListView(WFS.Cout_PB, "表格", 表格计数.ToString, "行{" & 表格.Rows.Count & "}×列{" & 表格.Columns.Count & "}", 信息, "", 5, 颜色)
        End If
    End Sub

    '嵌入式图形所在段落：格式、固定行距改为单倍行距、居中
    Private Sub 单个嵌入式图形排版(ByVal lsRange As Word.Range, ByVal 图形 As Word.InlineShape, ByVal 图形计数 As Integer, ByVal 页码 As Integer)
        With WFS.C_表格与图形处理
            Dim 在表格内 As Boolean = CBool(lsRange.Information(WdInformation.wdWithInTable))
            If (在表格内 And Not .嵌入式图形_表格区域) Or (Not 在表格内 And Not .嵌入式图形_非表格区域) Then
                WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形", 图形计数.ToString, "页{" & 页码 & "}宽{" & 图形.Width & "}×高{" & 图形.Height & "}", "未处理，不在设定的处理区域", "", 1, WFS.Col_未处理颜色)
                Exit Sub
            End If
            If Not 在表格内 Then
                If WFS.嵌入式图形.Len_判断长度 = 0 Or lsRange.Characters.Count <= WFS.嵌入式图形.Len_判断长度 Then Style_设置字体和段落格式(lsRange, WFS.嵌入式图形)
            End If
            If .嵌入式图形_所在段落为固定行距时调整为自动行距 And lsRange.ParagraphFormat.LineSpacingRule = WdLineSpacing.wdLineSpaceExactly Then lsRange.ParagraphFormat.LineSpacingRule = WdLineSpacing.wdLineSpaceSingle
            If .嵌入式图形_段落文本对齐方式修正为居中 Then lsRange.ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphCenter
        End With
        WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形", 图形计数.ToString, "页{" & 页码 & "}宽{" & 图形.Width & "}×高{" & 图形.Height & "}", "√", "", 111, WFS.嵌入式图形.Color_颜色)
    End Sub

    '浮动式图形锚定段落：单个图形（非组合）按设置处理，锚定段落设为浮动式图形格式
    Private Sub 单个浮动式图形排版(ByVal lsRange As Word.Range, ByVal 图形 As Word.Shape, ByVal 组合数 As Integer, ByVal 页码 As Integer)
        If 组合数 = 0 And Not WFS.C_表格与图形处理.浮动式图形_处理单个浮动式图形 Then
            WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形", 页码.ToString, 图形.Name, "未处理，单个浮动式图形未开启", "", 1, WFS.Col_未处理颜色)
            Exit Sub
        End If
        If Not CBool(lsRange.Information(WdInformation.wdWithInTable)) Then Style_设置字体和段落格式(lsRange, WFS.浮动式图形)
        WFS.mController.排版ListView(WFS.Cout_PB, "浮动式图形", 页码.ToString, 图形.Name, "√组合{" & 组合数 & "}", "", 111, WFS.浮动式图形.Color_颜色)
    End Sub

#End Region

End Class
