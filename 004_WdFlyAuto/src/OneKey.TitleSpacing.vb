' Normalises the gap between a heading's leading number and its text inside a Word range.
' Title_修正空格 receives the number's length and steps to the first character after it. By format
' name it strips or rewrites stray spaces and punctuation there, then inserts the format's
' separator string. Where an edit could damage content, such as a number followed directly by
' digits, units or math symbols, it leaves or only overwrites the text, marks the spot pink
' through Title_标识提示 and adds a row to the layout report through WFS.mController.排版ListView. The
' three VS_任意序号处理 fields are shared state read only by the 中文_段落 case.
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports System.Math
Imports WdFlySet
Imports WdFlyChange

Partial Public Class OneKey
#Region "标题"

    ''' <summary>
    ''' Leading characters of the number pattern. In the 中文_段落 case, a value starting with "123"
    ''' selects the digit path, and a non-empty value found inside "表图" selects the caption-style
    ''' scan.
    ''' </summary>
    Private VS_任意序号处理_首字符 As String


    ''' <summary>
    ''' Separator characters of that pattern. The 中文_段落 digit path also requires this to contain
    ''' ".".
    ''' </summary>
    Private VS_任意序号处理_分割字符 As String
    ''' <summary>
    ''' When non-empty, the 中文_段落 digit path treats a following letter, as well as a digit, unit or
    ''' math symbol, as a reason to warn and stop. When empty, only 0-9, unit symbols and math
    ''' symbols count.
    ''' </summary>
    Private VS_任意序号处理_特征字符 As String '提供特征字符，防止修改大小写汉转阿拉伯数字
#End Region
    ''' <summary>
    ''' Edits lsRange in place and returns one less than the index where the separator was inserted
    ''' or where processing stopped. For 序号长度 outside 1..11 the input comes back unchanged. After an
    ''' exception the current 序号长度 is returned without the final subtraction.
    ''' </summary>
    Private Function Title_修正空格(ByVal lsRange As Microsoft.Office.Interop.Word.Range, ByVal 序号长度 As Integer, ByVal 使用格式 As Struct_自定义格式) As Integer
        ' Cout bounds the index the scanning loops may reach. ls文本 is the set of characters
        ' treated as removable filler between number and text.
        Dim Cout As Integer, ls文本 As String '16-21 18-29
        ' Set when at least one filler character was deleted. With Boolean_修正序号要求分隔符 on, the
        ' separator is inserted only in that case.
        Dim Boolean_标识 As Boolean, Boolean_标识中文 As Boolean
        Try

            ' Lengths 1 to 11 are processed. Any other value goes to the Else branch, whose +1
            ' cancels the -1 on return.
            If 序号长度 > 0 And 序号长度 < 12 Then
                ' ls文本 includes the format's own separator, so an existing separator is stripped
                ' and then inserted once instead of doubled. The +1 below moves 序号长度 from the
                ' number's last character to the first one after it, since Word's Characters
                ' collection is 1-based.
                ls文本 = WFS.KeyWords.Str_空格和制表符 & WFS.C_章与节.标点_序号检查 & 使用格式.Str_序号后空格
                With lsRange
                    序号长度 += 1
                    ' The cases differ in which following characters count as filler, which
                    ' neighbours make deletion unsafe, and whether they warn instead of editing.
                    Select Case 使用格式.Name
                        Case "数字_123"
                            Boolean_标识 = False
                            ' Deleting a character pulls the next one into the same index, and the
                            ' -1/+1 pair keeps the index fixed. The loop therefore strips a whole
                            ' run at one position, and the bound of 3 only decides whether it runs
                            ' at all. A three-digit number such as "100" starts at 4 and goes
                            ' straight to the insertion.
                            While 序号长度 <= 3
                                If InStr(ls文本, .Characters(序号长度).Text) > 0 Then  'WFS.KeyWords.Str_空格和制表符 为后面留下一个空格
                                    ' If the character after the filler is not a digit, unit or
                                    ' math symbol, the filler can usually be removed. Otherwise,
                                    ' for example "1.5" when "." is in ls文本, the spot is only
                                    ' overwritten or reported.
                                    If InStr("1234567890" & WFS.KeyWords.Str_常用单位符号 & WFS.KeyWords.Str_数学运算符号, .Characters(序号长度 + 1).Text) = 0 Then
                                        ' Catches punctuation, then a space or tab, then a digit,
                                        ' unit or math symbol, e.g. "1. 5" when "." is in 标点_序号检查.
                                        ' VB's And does not short-circuit, so all three lookups
                                        ' always run. A lookup past the range's end raises an
                                        ' error that lands in the Catch.
                                        If InStr(WFS.C_章与节.标点_序号检查, .Characters(序号长度).Text) > 0 And InStr(WFS.KeyWords.Str_空格和制表符, .Characters(序号长度 + 1).Text) > 0 And InStr("1234567890" & WFS.KeyWords.Str_常用单位符号 & WFS.KeyWords.Str_数学运算符号, .Characters(序号长度 + 2).Text) > 0 Then
                                            ' The punctuation is overwritten and the row coloured
                                            ' Col_未处理颜色 only when the separator is ".", "．" or
                                            ' "、". Any other separator leaves the text and logs a
                                            ' Col_警告颜色 warning.
                                            If InStr(".．、", 使用格式.Str_序号后空格) > 0 Then
                                                .Characters(序号长度).Text = 使用格式.Str_序号后空格 '16-10-17
                                                Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink)
                                                WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "已修复，因为数字序号后接数字或特殊字符，可以：①手工确认，②参数(序号)中关闭修复！", "", 4, WFS.Col_未处理颜色)
                                            Else
                                                Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink)
                                                WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未修正序号后的符号，因为数字序号后接数字或特殊字符，可以：①手工确认，②参数(序号)中关闭修复！", "", 4, WFS.Col_警告颜色)
                                            End If
                                            ' Jumping to the end label skips the insertion, so the
                                            ' return value is the flagged index minus 1.
                                            GoTo GoTo_最后的替换
                                        End If
                                        '16-11-13
                                        .Characters(序号长度).Text = String.Empty '只将序号后的一个多余的中文或者数字空格去除
                                        序号长度 -= 1
                                        Boolean_标识 = True
                                    Else
                                        ' Filler followed directly by a digit, unit or math symbol
                                        ' gets the same overwrite-or-warn choice, without the
                                        ' space test.
                                        If InStr(".．、", 使用格式.Str_序号后空格) > 0 Then
                                            .Characters(序号长度).Text = 使用格式.Str_序号后空格 '16-10-17
                                            Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink)
                                            WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "已修复，因为数字序号后接数字或特殊字符，可以：①手工确认，②参数(序号)中关闭修复！", "", 4, WFS.Col_未处理颜色)
                                        Else
                                            Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink)
                                            WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未修正序号后的符号，因为数字序号后接数字或特殊字符，可以：①手工确认，②参数(序号)中关闭修复！", "", 4, WFS.Col_警告颜色)
                                        End If
                                        GoTo GoTo_最后的替换
                                    End If
                                Else
                                    ' The first non-filler character ends the scan, and the
                                    ' separator goes before it.
                                    Exit While
                                End If
                                序号长度 += 1
                            End While
                            ' When a separator is required, it is inserted only if filler was
                            ' removed. A number touching its text, e.g. "1标题", leaves the index at
                            ' 2 and is flagged instead.
                            If 使用格式.Boolean_修正序号要求分隔符 Then
                                If Boolean_标识 Then
                                    .Characters(序号长度).InsertBefore(使用格式.Str_序号后空格)
                                Else
                                    Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink)
                                    WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未修正序号后的符号，因为序号后没有分割符或接数字等特殊符号，可以：①手工确认，②参数(序号)中关闭修复！", "", 4, WFS.Col_警告颜色)
                                End If
                            Else
                                ' Without that requirement the separator is always inserted, even
                                ' when nothing was removed.
                                .Characters(序号长度).InsertBefore(使用格式.Str_序号后空格)
                            End If
                        ' Letter numbers use the same run stripping, but the bound of 2 means only
                        ' one-letter numbers are scanned. A following letter, digit, unit or math
                        ' symbol simply ends the scan, with no warning at that point.
                        Case "英文_ABC", "英文_小写abc"
                            Boolean_标识 = False
                            While 序号长度 <= 2
                                If InStr(ls文本, .Characters(序号长度).Text) > 0 _
                                    And InStr(WFS.KeyWords.Str_字母数字符号 & WFS.KeyWords.Str_常用单位符号 & WFS.KeyWords.Str_数学运算符号, .Characters(序号长度 + 1).Text) = 0 Then
                                    .Characters(序号长度).Text = String.Empty '只将序号后的一个多余的中文或者数字空格去除
                                    序号长度 -= 1 '16-11-13
                                    Boolean_标识 = True
                                Else
                                    Exit While
                                End If
                                序号长度 += 1
                            End While
                            ' With a separator required, nothing happens unless filler was
                            ' removed. Then the character now at the index decides: filler, a
                            ' letter/digit/Chinese symbol, a unit or a math symbol is flagged, and
                            ' anything else gets the separator.
                            If 使用格式.Boolean_修正序号要求分隔符 Then
                                If Boolean_标识 Then
                                    If InStr(ls文本 & WFS.KeyWords.Str_字母数字和中文符号 & WFS.KeyWords.Str_常用单位符号 & WFS.KeyWords.Str_数学运算符号, .Characters(序号长度).Text) > 0 Then
                                        Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink)
                                        WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未修正序号后的符号，因为序号后接数字、字母或特殊字符，可以：①手工确认，②参数(序号)中关闭修复！", "", 4, WFS.Col_警告颜色)
                                    Else
                                        .Characters(序号长度).InsertBefore(使用格式.Str_序号后空格)
                                    End If
                                End If
                            Else
                                ' Without the requirement, the same test runs whether or not
                                ' anything was removed, so a number touching such a character is
                                ' always flagged.
                                If InStr(ls文本 & WFS.KeyWords.Str_字母数字和中文符号 & WFS.KeyWords.Str_常用单位符号 & WFS.KeyWords.Str_数学运算符号, .Characters(序号长度).Text) > 0 Then
                                    Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink)
                                    WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未修正序号后的符号，因为序号后接数字、字母或特殊字符，可以：①手工确认，②参数(序号)中关闭修复！", "", 4, WFS.Col_警告颜色)
                                Else
                                    .Characters(序号长度).InsertBefore(使用格式.Str_序号后空格)
                                End If
                            End If
                        ' Chinese numerals follow the letter logic with a bound of 3, so one- or
                        ' two-character numerals are scanned. The look-ahead uses Str_字母数字和中文符号.
                        Case "中文_一二三"
                            Boolean_标识中文 = False
                            While 序号长度 <= 3
                                If InStr(ls文本, .Characters(序号长度).Text) > 0 _
                                    And InStr(WFS.KeyWords.Str_字母数字和中文符号 & WFS.KeyWords.Str_常用单位符号 & WFS.KeyWords.Str_数学运算符号, .Characters(序号长度 + 1).Text) = 0 Then
                                    .Characters(序号长度).Text = String.Empty '只将序号后的一个多余的中文或者数字空格去除
                                    序号长度 -= 1 '16-11-13
                                    Boolean_标识中文 = True
                                Else
                                    Exit While
                                End If
                                序号长度 += 1
                            End While
                            If 使用格式.Boolean_修正序号要求分隔符 Then
                                If Boolean_标识中文 Then
                                    If InStr(ls文本 & WFS.KeyWords.Str_字母数字和中文符号 & WFS.KeyWords.Str_常用单位符号 & WFS.KeyWords.Str_数学运算符号, .Characters(序号长度).Text) > 0 Then
                                        Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink)
                                        WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未修正序号后的符号，因为序号后接数字、字母或特殊字符，可以：①手工确认，②参数(序号)中关闭修复！", "", 4, WFS.Col_警告颜色)
                                    Else
                                        .Characters(序号长度).InsertBefore(使用格式.Str_序号后空格)
                                    End If
                                End If
                            Else
                                If InStr(ls文本 & WFS.KeyWords.Str_字母数字和中文符号 & WFS.KeyWords.Str_常用单位符号 & WFS.KeyWords.Str_数学运算符号, .Characters(序号长度).Text) > 0 Then
                                    Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink)
                                    WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未修正序号后的符号，因为序号后接数字、字母或特殊字符，可以：①手工确认，②参数(序号)中关闭修复！", "", 4, WFS.Col_警告颜色)
                                Else
                                    .Characters(序号长度).InsertBefore(使用格式.Str_序号后空格)
                                End If
                            End If
                        ' Multi-level numbers: Cout is the smaller of Count-1 and 分隔符间隔长度_4j. A
                        ' number whose next index already exceeds Cout skips the loop and gets the
                        ' separator directly.
                        Case "数字_2Ji", "数字_3Ji", "数字_4Ji", "数字_2AJi", "数字_3AJi", "数字_4AJi"
                            If .Characters.Count - 1 > WFS.C_章与节.分隔符间隔长度_4j Then
                                Cout = WFS.C_章与节.分隔符间隔长度_4j
                            Else
                                Cout = .Characters.Count - 1
                            End If
                            While 序号长度 <= Cout
                                If InStr(ls文本, .Characters(序号长度).Text) > 0 Then
                                    ' Filler followed by anything other than a letter, digit, unit
                                    ' or math symbol is deleted.
                                    If InStr(WFS.KeyWords.Str_字母数字符号 & WFS.KeyWords.Str_常用单位符号 & WFS.KeyWords.Str_数学运算符号, .Characters(序号长度 + 1).Text) = 0 Then
                                        .Characters(序号长度).Text = String.Empty
                                        序号长度 -= 1 '16-11-13
                                    Else
                                        ' Otherwise a space or tab is replaced in place by the
                                        ' separator, but only when the separator itself starts
                                        ' with a space or tab. Every other case is flagged. Both
                                        ' outcomes jump past the insertion, so a replaced
                                        ' separator is not doubled.
                                        If InStr(WFS.KeyWords.Str_空格和制表符, .Characters(序号长度).Text) > 0 Then
                                            If InStr(WFS.KeyWords.Str_空格和制表符, Left(使用格式.Str_序号后空格, 1)) > 0 Then
                                                .Characters(序号长度).Text = 使用格式.Str_序号后空格
                                            Else
                                                Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink)
                                                WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未修正序号后的符号，因为序号后接数字、字母或特殊字符，可以：①手工确认，②参数(序号)中关闭修复！", "", 4, WFS.Col_警告颜色)
                                            End If
                                        Else
                                            Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink)
                                            WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未修正序号后的符号，因为序号后接数字、字母或特殊字符，可以：①手工确认，②参数(序号)中关闭修复！", "", 4, WFS.Col_警告颜色)
                                        End If
                                        GoTo GoTo_最后的替换
                                    End If
                                Else
                                    Exit While
                                End If
                                序号长度 += 1
                            End While
                            ' Reached once the run is stripped or when the first following
                            ' character is not filler.
                            .Characters(序号长度).InsertBefore(使用格式.Str_序号后空格)
                        Case "中文_图标题", "中文_表标题", "表格_副标题栏2"
                            If 序号长度 > 0 Then
                                If .Characters.Count - 1 > WFS.C_章与节.分隔符间隔长度_4j Then
                                    Cout = WFS.C_章与节.分隔符间隔长度_4j
                                Else
                                    Cout = .Characters.Count - 1
                                End If
                                ' Only a one-character caption prefix (index 2 after the
                                ' increment) gets the forward scan over the caption's own number.
                                If 序号长度 = 2 Then
                                    ' Spaces and tabs directly after the prefix are deleted, and
                                    ' the index stays at 2.
                                    While 序号长度 <= Cout
                                        If InStr(WFS.KeyWords.Str_空格和制表符, .Characters(序号长度).Text) > 0 Then
                                            .Characters(序号长度).Text = String.Empty
                                            序号长度 -= 1 '16-11-13
                                        Else
                                            Exit While
                                        End If
                                        序号长度 += 1
                                    End While
                                    If 序号长度 = 2 Then '前面如果是空格，删除掉空格后，这条是有可能为汉字的
                                        ' Walks from index 2 to Cout over brackets, dashes,
                                        ' tildes, Str_字母数字和中文符号 and 标点_序号检查 characters, stopping
                                        ' at the first character outside that set. If nothing
                                        ' stops it, 序号长度 ends at Cout + 1.
                                        For 序号长度 = 2 To Cout '17_覆盖不修改错误。例如：第七章  食品添加重复常用类型的添加  第一节  食品添加剂的品种分类（1）食品着色剂 一、食品着色剂的作用：  中，第一节不会删除，只会修正为一个空格
                                            If InStr("（(-－~～)）" & WFS.KeyWords.Str_字母数字和中文符号 & WFS.C_章与节.标点_序号检查, .Characters(序号长度).Text) = 0 Then
                                                Exit For
                                            Else
                                                ' And binds tighter than Or, so this holds for a
                                                ' space, tab, colon or closing parenthesis, and the
                                                ' index steps past it. E.g. in "表（1）说明", if "1" is
                                                ' in Str_字母数字和中文符号, the scan passes "（" and "1",
                                                ' stops on "）" at 4 and moves to 5.
                                                If InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(序号长度).Text) > 0 Or InStr(WFS.KeyWords.Str_空格和制表符 & ")）", .Characters(序号长度).Text) > 0 _
                                                            And InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(序号长度).Text) = 0 Then
                                                    '【第4.5.2条款】【】
                                                    序号长度 += 1
                                                    Exit For
                                                End If
                                            End If
                                        Next
                                    End If
                                End If

                                ' The common tail strips filler at the chosen index and inserts
                                ' the separator there.
                                While 序号长度 <= Cout
                                    If InStr(ls文本, .Characters(序号长度).Text) > 0 Then
                                        .Characters(序号长度).Text = String.Empty
                                        序号长度 -= 1 '16-11-13
                                    Else
                                        Exit While
                                    End If
                                    序号长度 += 1
                                End While
                                .Characters(序号长度).InsertBefore(使用格式.Str_序号后空格)
                            End If
                        ' Bracketed, circled and Roman numbering strip filler right after the
                        ' number, with no look-ahead, and then insert the separator.
                        Case "特殊字符_罗马123", "特殊字符_圈123", "中文_单圆括号一二三", "中文_双圆括号一二三", "中文_双方括号一二三", "数字_单圆括号123", "数字_双圆括号123", "数字_双方括号123", "英文_单圆括号ABC", "英文_双圆括号ABC", "英文_双方括号ABC", "英文_小写单圆括号abc", "英文_小写双圆括号abc", "英文_小写双方括号abc"
                            If 序号长度 > 0 Then
                                If .Characters.Count - 1 > WFS.C_章与节.分隔符间隔长度_4j Then
                                    Cout = WFS.C_章与节.分隔符间隔长度_4j
                                Else
                                    Cout = .Characters.Count - 1
                                End If
                                ' The -1/+1 pair keeps the index fixed, so the whole run of filler
                                ' at that position is removed.
                                While 序号长度 <= Cout
                                    If InStr(ls文本, .Characters(序号长度).Text) > 0 Then
                                        .Characters(序号长度).Text = String.Empty
                                        序号长度 -= 1 '16-11-13
                                    Else
                                        Exit While
                                    End If
                                    序号长度 += 1
                                End While
                                .Characters(序号长度).InsertBefore(使用格式.Str_序号后空格)
                            End If
                        ' Free-form paragraph numbering, steered by the VS_任意序号处理 fields.
                        Case "中文_段落"
                            If .Characters.Count - 1 > WFS.C_章与节.分隔符间隔长度_4j Then
                                Cout = WFS.C_章与节.分隔符间隔长度_4j
                            Else
                                Cout = .Characters.Count - 1
                            End If
                            ' The digit path needs 首字符 to begin with "123" and 分割字符 to contain
                            ' ".".
                            If InStr(1, VS_任意序号处理_首字符, "123") = 1 And InStr(VS_任意序号处理_分割字符, ".") > 0 Then
                                If VS_任意序号处理_特征字符.Length > 0 Then
                                    While 序号长度 <= Cout
                                        If InStr(ls文本, .Characters(序号长度).Text) > 0 Then
                                            If InStr(WFS.KeyWords.Str_字母数字符号 & WFS.KeyWords.Str_常用单位符号 & WFS.KeyWords.Str_数学运算符号, .Characters(序号长度 + 1).Text) = 0 Then
                                                .Characters(序号长度).Text = String.Empty
                                                序号长度 -= 1 '16-11-13
                                            Else
                                                Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink)
                                                WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未修正序号后的符号，因为序号后接数字、字母或特殊字符，可以：①手工确认，②参数(序号)中关闭修复！", "", 4, WFS.Col_警告颜色)
                                                ' Flagged cases jump past the insertion and leave
                                                ' the text untouched.
                                                GoTo GoTo_最后的替换
                                            End If
                                        Else
                                            Exit While
                                        End If
                                        序号长度 += 1
                                    End While
                                Else
                                    While 序号长度 <= Cout
                                        If InStr(ls文本, .Characters(序号长度).Text) > 0 Then
                                            If InStr("0123456789" & WFS.KeyWords.Str_常用单位符号 & WFS.KeyWords.Str_数学运算符号, .Characters(序号长度 + 1).Text) = 0 Then
                                                .Characters(序号长度).Text = String.Empty
                                                序号长度 -= 1 '16-11-13

                                            Else
                                                Title_标识提示(lsRange, 序号长度, 0, WdColorIndex.wdPink)
                                                WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{异常}", .Information(WdInformation.wdActiveEndPageNumber).ToString, .Text, "未修正序号后的符号，因为序号后接数字、字母或特殊字符，可以：①手工确认，②参数(序号)中关闭修复！", "", 4, WFS.Col_警告颜色)
                                                GoTo GoTo_最后的替换
                                            End If
                                        Else
                                            Exit While
                                        End If
                                        序号长度 += 1
                                    End While
                                End If
                                ' Reached only when every filler character was deletable or none
                                ' was present.
                                .Characters(序号长度).InsertBefore(使用格式.Str_序号后空格)
                            Else
                                ' InStr returns 1 for an empty search string, so the Len test
                                ' stops an empty 首字符 from matching. A 首字符 found in "表图" resets the
                                ' index to 2 and reuses the caption scan.
                                If Len(VS_任意序号处理_首字符) > 0 AndAlso InStr("表图", VS_任意序号处理_首字符) > 0 Then
                                    序号长度 = 2
                                    While 序号长度 <= Cout
                                        If InStr(WFS.KeyWords.Str_空格和制表符, .Characters(序号长度).Text) > 0 Then
                                            .Characters(序号长度).Text = String.Empty
                                            序号长度 -= 1 '16-11-13
                                        Else
                                            Exit While
                                        End If
                                        序号长度 += 1
                                    End While
                                    If 序号长度 = 2 Then '前面如果是空格，删除掉空格后，这条是有可能为汉字的
                                        For 序号长度 = 2 To Cout '17_覆盖不修改错误。例如：第七章  食品添加重复常用类型的添加  第一节  食品添加剂的品种分类（1）食品着色剂 一、食品着色剂的作用：  中，第一节不会删除，只会修正为一个空格
                                            If InStr("（(-－~～)）" & WFS.KeyWords.Str_字母数字和中文符号 & WFS.C_章与节.标点_序号检查, .Characters(序号长度).Text) = 0 Then
                                                Exit For
                                            Else
                                                If InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(序号长度).Text) > 0 Or InStr(WFS.KeyWords.Str_空格和制表符 & ")）", .Characters(序号长度).Text) > 0 _
                                                            And InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(序号长度).Text) = 0 Then
                                                    '【第4.5.2条款】【】
                                                    序号长度 += 1
                                                    Exit For
                                                End If
                                            End If
                                        Next
                                    End If
                                End If
                                ' Other 首字符 values arrive here with 序号长度 unchanged, so only filler
                                ' right after the number is stripped.
                                While 序号长度 <= Cout
                                    If InStr(ls文本, .Characters(序号长度).Text) > 0 Then
                                        .Characters(序号长度).Text = String.Empty
                                        序号长度 -= 1 '16-11-13
                                    Else
                                        Exit While
                                    End If
                                    序号长度 += 1
                                End While
                                '16-10-14
                                .Characters(序号长度).InsertBefore(使用格式.Str_序号后空格)
                            End If
                        ' Keyword headings ignore the passed length and start at index 2.
                        Case "中文_关键字", "英文_KeyWords"
                            序号长度 = 2
                            If .Characters.Count - 1 > WFS.C_章与节.分隔符间隔长度_4j Then
                                Cout = WFS.C_章与节.分隔符间隔长度_4j
                            Else
                                Cout = .Characters.Count - 1
                            End If
                            '删除标题中 前面的空格()
                            While 序号长度 <= Cout
                                ' Spaces, tabs and colons are deleted, characters of
                                ' "关键字词KEYWORDS" are stepped over (case-insensitive), and any
                                ' other character ends the scan. E.g. "关键词： 水": 键 and 词 are
                                ' passed, the colon at 4 is deleted, then the space if it is in
                                ' Str_空格和制表符, and the separator goes before 水.
                                If InStr(WFS.KeyWords.Str_空格和制表符 & "：:", .Characters(序号长度).Text) > 0 Then
                                    .Characters(序号长度).Text = String.Empty
                                    序号长度 -= 1 '16-11-13
                                ElseIf InStr("关键字词KEYWORDS", .Characters(序号长度).Text, CompareMethod.Text) = 0 Then
                                    Exit While
                                End If
                                序号长度 += 1
                            End While
                            .Characters(序号长度).InsertBefore(使用格式.Str_序号后空格)
                        ' Any other format name.
                        Case Else
                            ' A three-character range gets the separator before its second
                            ' character, with no checks.
                            If .Characters.Count = 3 Then
                                .Characters(2).InsertBefore(使用格式.Str_序号后空格)
                            Else '17_增加处理若超过规定分隔符间隔，则不处理，不排版
                                ' Skipped when the second-to-last character is in 标点_序号检查 and the
                                ' paragraph's outline level is below 该级别前大纲段落强制处理. And evaluates
                                ' both sides, so Word_Paragraphs is read either way.
                                If InStr(WFS.C_章与节.标点_序号检查, .Characters(.Characters.Count - 1).Text) > 0 And 使用格式.Word_Paragraphs.OutlineLevel < WFS.C_章与节.该级别前大纲段落强制处理 Then
                                    GoTo GoTo_最后的替换
                                End If
                                If .Characters.Count - 1 > WFS.C_章与节.分隔符间隔长度_4j Then
                                    Cout = WFS.C_章与节.分隔符间隔长度_4j
                                Else
                                    Cout = .Characters.Count - 1
                                End If
                                ' If filler sits at index 2, the scan starts there regardless of
                                ' the passed length, so filler right after the first character is
                                ' also removed.
                                If InStr(ls文本, .Characters(2).Text) > 0 Then
                                    序号长度 = 2
                                End If
                                While 序号长度 <= Cout
                                    If InStr(ls文本, .Characters(序号长度).Text) > 0 Then
                                        .Characters(序号长度).Text = String.Empty
                                        序号长度 -= 1 '16-11-13
                                    Else
                                        Exit While
                                    End If
                                    序号长度 += 1
                                End While
                                .Characters(序号长度).InsertBefore(使用格式.Str_序号后空格)
                            End If
                    End Select
' Every jump lands here after the last edit, so the return below reflects where processing ended.
GoTo_最后的替换:
                End With
            Else
                序号长度 += 1
            End If
            ' Normal result: one less than the index of the insertion or flagged character, e.g. 2
            ' after inserting before index 3.
            Return 序号长度 - 1
        Catch ex As Exception
            ' On a failure, such as a Characters index past the range's end, the index is returned
            ' without subtracting 1. Edits already made stay in the document.
            Return 序号长度
        End Try
    End Function

End Class
