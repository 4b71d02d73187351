' Sorts paragraphs by their leading numbering character and passes each one, with the matching
' format taken from WFS, to Auto_段落样式_设置, or else to the custom character-set handler.
' Title_首个编号前插入分节 asks for a section break before a heading whose first "1" or "一" stands alone.
' Auto_段落样式_浏览 does not change the paragraph: it only writes a row to WFS.mController.排版ListView.
' It records each paragraph's format and start in WFS.PreviousObj, so paragraphs must be browsed
' in document order for its continuous-numbering check to work.
Imports WdFlySet

Partial Public Class OneKey
#Region "段落,标题检查单元"

#Region "双方括弧处理单元"
    ''' <summary>
    ''' Works only when at least one of the three double-bracket formats is enabled; otherwise it
    ''' goes straight to the custom character-set check. Or is used instead of OrElse, so all three
    ''' flags are always read.
    ''' </summary>
    Private Sub PRO_双方括弧处理(ByVal lsRange As Microsoft.Office.Interop.Word.Range, ByVal First_Str As String, ByVal Len_段落长度 As Integer)
        With lsRange
            If WFS.数字_双方括号123.Boolean_是否处理 = True Or _
            WFS.英文_双方括号ABC.Boolean_是否处理 = True Or _
             WFS.中文_双方括号一二三.Boolean_是否处理 = True Then
                Dim Double_bracket As String '双圆括号
                Dim Double_bracket_Asc As Integer
                Dim Series_Number_Pos As Integer
                Series_Number_Pos = 2
                ' Scanning starts at character 2, past the first character, and skips spaces and
                ' tabs. For "【 3】" the position moves from 2 to 3.
                Do While InStr(WFS.KeyWords.Str_空格和制表符, .Characters(Series_Number_Pos).Text) > 0
                    Series_Number_Pos += 1 '跳过空格和制表符
                Loop
                ' The character code of the first non-blank character picks the format below. In
                ' the example above "3" gives 51, which falls in 48 To 57.
                Double_bracket_Asc = Asc(.Characters(Series_Number_Pos).Text)
                Double_bracket = .Characters(Series_Number_Pos).Text
                ' The position is replaced by the helper's result for the "]" keyword, and that
                ' result is what Auto_段落样式_设置 receives.
                Series_Number_Pos = 子函数_有次关键字时返回编号位置(lsRange.Text, Series_Number_Pos, "]")

                Select Case Double_bracket_Asc
                    ' 48 to 57 are the ASCII digits, and 65 to 90 and 97 to 122 are the ASCII
                    ' upper- and lower-case letters.
                    Case 48 To 57
                        Auto_段落样式_设置(lsRange, Series_Number_Pos, WFS.数字_双方括号123)
                    Case 65 To 90, 97 To 122 '英文 ABC
                        Auto_段落样式_设置(lsRange, Series_Number_Pos, WFS.英文_双方括号ABC)
                    ' Only these exact negative codes select the Chinese double-bracket format.
                    ' Any other character goes to the custom character-set handler.
                    Case -11589, -18690, -14083, -13372, -12571, _
                         -15879, -14625, -20277, -16699, -13650, -24080
                        Auto_段落样式_设置(lsRange, Series_Number_Pos, WFS.中文_双方括号一二三)

                    Case Else
                        ' The custom handler runs only when the paragraph's first character
                        ' appears in the combined first-character string of all custom features.
                        If InStr(WFS.Str_全部自定义特征字符串首字, First_Str) > 0 Then
                            PRO_自定义字符集中处理1到42(lsRange, First_Str, Len_段落长度)
                        End If
                End Select
            Else
                If InStr(WFS.Str_全部自定义特征字符串首字, First_Str) > 0 Then
                    PRO_自定义字符集中处理1到42(lsRange, First_Str, Len_段落长度)
                End If
            End If
        End With
    End Sub

#End Region

#Region "数字圈，及特殊符号"
    Private Sub PRO_数字圈字及符号处理(ByVal lsRange As Microsoft.Office.Interop.Word.Range, _
                                ByVal First_Asc As Integer)
        ' Four code ranges are tested, each a contiguous block, and each passes position 1 with
        ' its own format. For example -23840 lies in -23847 To -23838 and selects WFS.特殊字符_圈123. A
        ' code outside all four ranges leaves the paragraph untouched.
        Select Case First_Asc
            Case -23847 To -23838
                Auto_段落样式_设置(lsRange, 1, WFS.特殊字符_圈123)
            Case -23867 To -23848
                Auto_段落样式_设置(lsRange, 1, WFS.数字_双圆括号123)
            Case -23887 To -23868
                Auto_段落样式_设置(lsRange, 1, WFS.数字_123)
            Case -23835 To -23826
                Auto_段落样式_设置(lsRange, 1, WFS.中文_双圆括号一二三)
        End Select
    End Sub
#End Region

#Region "标题首个编号前插入分节"

    ''' <summary>
    ''' Returns True only when Title_段前自动插入分节 was called for this range. The "1" test runs first, so
    ''' the "一" test is reached only when the digit test fails.
    ''' </summary>
    Private Function Title_首个编号前插入分节(ByVal lsRange As Microsoft.Office.Interop.Word.Range, _
                                                    ByVal 使用格式 As Struct_自定义格式) As Boolean
        '-----------------------------------
        '标题必须以1或阿拉伯数字开头，1符号一般为一级标题，第一个编号之前插入分节符，再执行编号处理
        '-----------------------------------
        With lsRange
            Dim Series_NumberOne, Series_NumberTwo As Integer
            Series_NumberOne = 0
            Series_NumberTwo = 0

            Series_NumberOne = InStr(.Text, "1") '首个1符号取位置
            Series_NumberTwo = InStr(.Text, "一") '首个中文“一”符号取位置

            ' InStr is 1-based and returns 0 when nothing is found, so "> 1" needs a "1" somewhere
            ' after the first character. The next character must not be a digit. For "(1)标题" the
            ' position is 2 and character 3 is ")", so a break is inserted; for "(12)" character 3
            ' is "2" and nothing happens.
            If Series_NumberOne > 1 And Not IsNumeric(.Characters(Series_NumberOne + 1).Text) Then
                Title_段前自动插入分节(lsRange, 使用格式)
                Return True
            ElseIf Series_NumberTwo > 1 And InStr("〇一二三四五六七八九十", .Characters(Series_NumberTwo + 1).Text) = 0 Then
                Title_段前自动插入分节(lsRange, 使用格式)
                Return True
            End If
        End With
        Return False
    End Function

#End Region

#Region "段落样式处理单元"

    '段落浏览单元
    Private Sub Auto_段落样式_浏览(ByVal lsRange As Microsoft.Office.Interop.Word.Range _
                                                     , ByVal 序号长度 As Integer _
                                                     , ByVal 使用格式 As Struct_自定义格式)
        '------------------
        '段落浏览单元，一，不检查域，二，符合特征的段落计数器加1
        '------------------
        If 使用格式.Boolean_是否处理 = False Then
            ' Leaving here also skips the PreviousObj update at the end, so a disabled format
            ' never becomes the previous paragraph for the continuity check.
            Exit Sub
        End If
        With lsRange
            Dim WriteLog_Also_Text, 备注信息 As String
            '连续段落不检查域
            Try
                If .Fields.Count = 0 Then '没有域
                    ' A paragraph counts as continuing the numbering only if its format has the
                    ' same feature string as the previous recorded paragraph, outline repair is
                    ' off, and the paragraph directly before it is the one recorded.
                    If 使用格式.Boolean_序号在段落中连续时设为正文 And Not WFS.Chk_大纲修复 _
                    AndAlso WFS.PreviousObj.Style使用格式.Str_特征字符串 = 使用格式.Str_特征字符串 Then
                        '续前面段落，在序号文中连续统一设定为正文
                        If .Paragraphs(1).Previous.Range.Start = WFS.PreviousObj.intStart Then

                            '标注为普通正文段落，请根据实际情况，1，恢复编号，2，在普通文本与编号普通文本中发生改变的位置插入文字
                            WFS.mController.排版ListView(WFS.Cout_PB _
                                , "{连续编号}" _
                                , .Information(Microsoft.Office.Interop.Word.WdInformation.wdActiveEndPageNumber).ToString _
                                , .Text _
                                , "未处理，连续编号设置为正文，可以：①手工检查，②关闭{ " & 使用格式.Str_特征字符串 & " }连续编号识别为正文！" _
                                , "" _
                                , 4 _
                                , WFS.Col_警告颜色)
                            ' Exit Try skips the normal heading row, but execution still reaches
                            ' the PreviousObj update below, so a run of three or more such
                            ' paragraphs keeps chaining.
                            Exit Try

                        End If
                    End If
                    ' A limit of 0 turns the length test off. With a limit of 30, a full character
                    ' count of 30 passes and 31 is logged as too long.
                    If .Characters.Count <= 使用格式.Len_判断长度 Or 使用格式.Len_判断长度 = 0 Then

                        '检查段落长度
                        WriteLog_Also_Text = String.Empty
                        ' The row uses code 111 and the format's own colour; the empty
                        ' WriteLog_Also_Text is followed by Pri_备注.
                        WFS.mController.排版ListView(WFS.Cout_PB _
                            , 使用格式.Str_特征字符串 _
                            , .Information(Microsoft.Office.Interop.Word.WdInformation.wdActiveEndPageNumber).ToString _
                            , .Text _
                            , WriteLog_Also_Text & Pri_备注 _
                            , "" _
                            , 111 _
                            , 使用格式.Color_颜色)
                    Else
                        '过长，说明可能正文有这种编号，不处理
                        WFS.mController.排版ListView(WFS.Cout_PB _
                            , 使用格式.Str_特征字符串 & "{过长}" _
                            , .Information(Microsoft.Office.Interop.Word.WdInformation.wdActiveEndPageNumber).ToString _
                            , Left(.Text, 15) _
                            , "未处理，因为段落长度{" & CStr(.Characters.Count - 1) & "}≥{" & CStr(使用格式.Len_判断长度) & "}，可以：①手工检查，②关闭{ " & 使用格式.Str_特征字符串 & " }识别，③参数中修改判断长度！" _
                            , "" _
                            , 4 _
                            , WFS.Col_未处理颜色)
                    End If

                Else
                    '检查段落域
                    If 使用格式.Boolean_是否检查域 Then
                        ' When field checking is on, any paragraph holding a field is only
                        ' reported as a hint with code 6, and its length is never tested.
                        WFS.mController.排版ListView(WFS.Cout_PB _
                            , 使用格式.Str_特征字符串 & "{包含域}" _
                            , .Information(Microsoft.Office.Interop.Word.WdInformation.wdActiveEndPageNumber).ToString _
                            , .Text _
                            , "提示：段落包含域(目录,公式...)，可以：①手工检查，②参数中关闭{ " & 使用格式.Str_特征字符串 & " }的域识别！" _
                            , "" _
                            , 6 _
                            , WFS.Col_未处理颜色)
                    Else '不检查域
                        ' This branch compares the count minus one, so with a limit of 30 a count
                        ' of 31 still passes here.
                        If .Characters.Count - 1 <= 使用格式.Len_判断长度 Or 使用格式.Len_判断长度 = 0 Then
                            '检查段落长度
                            备注信息 = String.Empty
                            WFS.mController.排版ListView(WFS.Cout_PB _
                                , 使用格式.Str_特征字符串 _
                                , .Information(Microsoft.Office.Interop.Word.WdInformation.wdActiveEndPageNumber).ToString _
                                , .Text _
                                , "√，段落包含域(目录,公式...)" & 备注信息 & Pri_备注 _
                                , "" _
                                , 111 _
                                , 使用格式.Color_颜色)
                        Else
                            '过长，说明可能正文有这种编号，不处理
                            WFS.mController.排版ListView(WFS.Cout_PB _
                                , 使用格式.Str_特征字符串 & "{过长}" _
                                , .Information(Microsoft.Office.Interop.Word.WdInformation.wdActiveEndPageNumber).ToString _
                                , Left(.Text, 15) _
                                , "未处理，因为段落长度{" & CStr(.Characters.Count - 1) & "}≥{" & CStr(使用格式.Len_判断长度) & "}，可以：①手工检查，②关闭{ " & 使用格式.Str_特征字符串 & " }识别，③参数中修改判断长度！" _
                                , "" _
                                , 4 _
                                , WFS.Col_未处理颜色)
                        End If

                    End If
                End If
            Catch ex As Exception
                ' Any exception is logged with code 7 in the warning colour. Control then
                ' continues, so PreviousObj is still updated.
                WFS.mController.排版ListView(WFS.Cout_PB _
                            , "未知错误" _
                            , .Information(Microsoft.Office.Interop.Word.WdInformation.wdActiveEndPageNumber).ToString _
                            , .Text _
                            , "段落浏览错误：" & ex.Message _
                            , "" _
                            , 7 _
                            , WFS.Col_警告颜色)

            End Try
            ' These two values are what the next call compares against at the continuity check.
            WFS.PreviousObj.Style使用格式 = 使用格式
            WFS.PreviousObj.intStart = .Start
            ' lsRange is passed ByVal, so this clears only the local reference and leaves the
            ' caller's range as it was.
            lsRange = Nothing
        End With
    End Sub
#End Region

#End Region
End Class
