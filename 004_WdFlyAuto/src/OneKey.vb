' Runs a paragraph-layout pass over a Word document and decides whether a range that starts like a
' numbered heading is really body text. All state comes through the shared WFS settings object:
' its flags, selection range, controller and document. The main routine optionally builds styles
' and clears outline levels, then resets the previous-paragraph state. When a fixed flag
' combination holds, it marks the document parts and runs the comparison and tail-matching
' routines. On both success and failure, the heading and style flags are cleared afterwards.
Imports Microsoft.Office.Interop

Partial Public Class OneKey
    ''' <summary>
    ''' Every member dereferences this object, so it must be assigned before any routine here runs.
    ''' </summary>
    Public WFS As WdFlySet.ClsSet

    ''' <summary>
    ''' Read after processing, where its end is compared with the end of the document's last
    ''' paragraph to decide whether to log an early-exit row.
    ''' </summary>
    Private myRange As Word.Range

    Private Sub Auto_段落排版主程序()
        Try
            ' Styles are created only when style use is on and processing is not limited to the
            ' selection.
            If WFS.Chk_段落排版使用样式 = True And WFS.Chk_限于选定区域 = False Then
                Auto_样式工具_文档中新建所有格式()
            End If
            '操作菜单一键处理中增加选项，处理前清空所有标题的大纲级别。 ，避免各种标题格式设置Bug。
            If WFS.C_企业化设置.一键处理_处理前清除所有大纲级别设置 Then
                ' Assigning OutlineLevel on the whole Paragraphs collection resets every selected
                ' paragraph to body text before headings are detected again.
                WFS.C_选择区域.Rng_选择范围.Paragraphs.OutlineLevel = Word.WdOutlineLevel.wdOutlineLevelBodyText
                WFS.mController.排版ListView(WFS.Cout_PB, "格式", "清除大纲级别设置", "", "", "", 18, WFS.Col_默认颜色)
            End If
            '初始化前一段落的样式为五级，因为大部分公文标题为五级
            With WFS
                ' Clears the table-last-row flag and title counter so state from an earlier run
                ' does not leak into this one.
                .PreviousObj.BolTableLastRow_IsDo = False
                .PreviousObj.intTableLastRow_Title = 0
                .PreviousObj.Style使用格式 = WFS.数字_5Ji
            End With
            WFS.mController.后台控制主窗口(10000, False, String.Empty, String.Empty, 15000)
            ' Because = binds tighter than And, this requires Chk_Valid, Fus_A and Fus_B to be
            ' True and both Fus_C and Fus_D to be False.
            If WFS.Chk_Valid And WFS.Fus_A And WFS.Fus_B And WFS.Fus_C = False And WFS.Fus_D = False Then
                '实验性函数，20100505补充编写
                WFS.公文_密级.Boolean_是否处理 = True
                ' These seven flags are set before the comparison routine runs, so it treats each
                ' of those document parts as one to process.
                WFS.公文_发文机关.Boolean_是否处理 = True
                WFS.公文_发文号.Boolean_是否处理 = True
                WFS.公文_文件标题.Boolean_是否处理 = True
                WFS.公文_主送单位.Boolean_是否处理 = True
                WFS.公文_摘要.Boolean_是否处理 = True
                WFS.公文_目录.Boolean_是否处理 = True
                自动排版_测试网络数组比对算法()
                ' Tail matching runs only when the custom first-character string contains a plus
                ' sign, and the end point is then reselected.
                If InStr(WFS.Str_全部自定义特征字符串首字, "+") > 0 Then
                    PRO_自定义尾部匹配处理()
                    WFS.C_选择区域.Rng_结束点.Select()
                End If
            End If
            ' myRange must have been set during processing; if it is Nothing, this throws and the
            ' Catch path reports instead. The document-end exit has already logged its own row.
            If Me.myRange.End <> WFS.W0.Range.Paragraphs.Last.Range.End Then WFS.mController.排版ListView(WFS.Cout_PB, "段落排版结束", Me.myRange.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Me.myRange.Text, "======超出设定范围或终止退出，位置：" & Me.myRange.End.ToString & ";总计" & WFS.W0.Range.Paragraphs.Last.Range.End.ToString, "", 1, WFS.Col_警告颜色)
            ' Both the Try and Catch paths clear the same four flags, so the next run starts with
            ' them unset.
            WFS.Chk_大纲修复 = False
            WFS.Chk_所有标题排版 = False
            WFS.Chk_主要标题排版 = False
            WFS.Chk_段落排版使用样式 = False
        Catch ex As Exception
            WFS.Chk_大纲修复 = False
            WFS.Chk_主要标题排版 = False
            WFS.Chk_所有标题排版 = False
            WFS.Chk_段落排版使用样式 = False
            ' Uses the application's Selection for the page number rather than myRange, which may
            ' be what failed.
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误", WFS.oWORD.Selection.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, "发生在段落排版中的错误，请关闭Word并重新启动！", ex.Message, "", 7, WFS.Col_警告颜色)
            MsgBox(ex.Message & vbLf & "段落排版中发生错误！" & vbLf & "1.请关闭Word并重新启动系统和软件！" & vbLf & "2.尝试将Word文档从出错位置分成多个文档，单独处理", MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the leading characters show the range is an ordinary paragraph rather than
    ''' a heading; False means a heading or undecided.
    ''' </summary>
    Private Function 子函数_分析开始编号查找到的段落(ByVal lsRange As Word.Range) As Boolean
        Dim myBoolean As Boolean = False
        Try
            '根据lsRange的范围中的第一个字符初步判断是否从中挖取到非标题格式的段落主题字符串，暂时使用使用MS中文首字母的方法
            Dim firstText As String = lsRange.Characters.First.Text
            Dim secondText As String = lsRange.Characters(2).Text
            ' Asc returns the code-page value, so the double-byte characters matched below appear
            ' as negative codes.
            Dim myAsc As Integer = Asc(firstText)
            Select Case myAsc
                Case 40, -23640
                    '“(”ASC编号40，乱码系列-23640，主要针对目录中的（一）编号
                    If InStr(WFS.KeyWords.Str_字母数字和中文符号 & WFS.KeyWords.Str_空格和制表符, secondText) > 0 Then
                        myBoolean = True
                    End If
                ' These labels are read from settings at run time; Select Case takes the first
                ' match, so a value equal to an earlier label never reaches this branch.
                Case Asc(WFS.C_章与节.篇识别首字), Asc(WFS.C_章与节.章识别首字), Asc(WFS.C_章与节.节识别首字), Asc(WFS.C_R3.Str_表), Asc(WFS.C_R3.Str_图)
                    '排除“第一篇”包含章节的标题，比如“第一章人工智能与精神实质”，此处需要获取前缀相关的信息
                    If InStr(WFS.KeyWords.Str_字母数字和中文符号 & WFS.KeyWords.Str_空格和制表符, secondText) > 0 Then
                        myBoolean = True
                    End If
                Case -10838
                    ' Tests the character just before the last character of the range.
                    If InStr("要", lsRange.Characters(lsRange.Characters.Count - 1).Text) > 0 Then
                        myBoolean = True
                    End If
                ' For example, "1." gives True because the second character is not numeric, and
                ' "12a" gives True. "123" stays False, and so does a two-character "12".
                Case 48 To 57
                    '1、首先对于数字开始的情况，分析第二个字符是否为数字 2、若为数字，则检查第三个字符是否为数字，若为数字则检查第四个字符，先简单假定都是非数字自然段
                    If IsNumeric(secondText) Then
                        If lsRange.Characters.Count > 2 Then
                            If IsNumeric(lsRange.Characters(3).Text) Then
                                '此处有可能是带有编号的前两个阿拉伯数字，形成标题，防范情况补充“else”的截止项目(空的，全部非true,非false)
                            Else
                                '第三个字符非数字的话,返回True，此时segment为数字开头的非标题段落
                                myBoolean = True
                            End If
                        End If
                    Else
                        myBoolean = True
                    End If
                Case -11589, -18690, -14083, -13372, -12571, -15879, -14625, -20277, -16699, -13650
                    '对中文数字开头序列进行分类处理，重点防范第三个字符开始为量词的情况，此时认为整个segment是非标题段落
                    '中文数字开头一：一是要确保后续字符号均为中文数字（中文数字在01320/Type0(选项1)和01320/Type1 (选项2)均进行检测）
                    If InStr("一二三四五六七八九十〇○", secondText) > 0 Then
                        '中文数字开头二：一2检查第二个字符是正常的中文“一二三...”还是需要排除的中文字符
                        '一2.1  若lsRange.Cwords.Count>2，检查第三个字符，先检查是「一二三四五六七八九十〇○<Str_中文量词>」，若不是<Str_中文量词>，也不是[，、；：（) 末尾可以是空格及空行，则判定
                        '一2.2  若lsRange.Cwords.Count<=2,检查lsRange.Cwords.Count=2时，第二个字符
                        If lsRange.Characters.Count > 2 Then
                            ' For example, with 三 second and 是 third, the result is True unless 是
                            ' is in the exclusion or quantifier lists; a third character from
                            ' those lists keeps False.
                            If InStr("一二三四五六七八九十〇○", lsRange.Characters(3).Text) > 0 Then
                                '此处有可能是带有编号的前两个阿拉伯数字，形成标题，标题，防范情况补充“else”的截止项目(空的，全部非true,非false)
                            Else
                                If InStr(WFS.C_章与节.中文_一二三编号需要排除的词组 & WFS.KeyWords.Str_常用中文量词 & WFS.KeyWords.Str_常用中文量词, lsRange.Characters(3).Text) = 0 Then
                                    '第三个字符非数字或中文字符的话,返回True，此时segment为数字开头的非标题段落
                                    myBoolean = True
                                End If
                            End If
                        End If
                    Else
                        '此处，24892/需要排除的章节符号/中文顿，针对一二三四五顿的章节
                        '第二个字符非数字或中文字符的话,返回True，此时segment为数字开头的非标题段落
                        If InStr(WFS.C_章与节.中文_一二三编号需要排除的词组 & WFS.KeyWords.Str_常用中文量词 & WFS.KeyWords.Str_常用中文量词, secondText) = 0 Then
                            '第二个字符非数字或中文字符的话,返回True，此时segment为数字开头的非标题段落
                            myBoolean = True
                        End If
                    End If
                Case 65 To 90, 97 To 122
                    '大写字母，小写字母
                    If (InStr("ABSTRACT", lsRange.Text, CompareMethod.Text) > 0 Or InStr("CONTENTS", lsRange.Text, CompareMethod.Text) > 0) And lsRange.Characters.Count < 12 Then
                        myBoolean = True
                    End If
                ' These code ranges give True whatever characters follow.
                Case -23857 To -23848, -23847 To -23838
                    myBoolean = True
                Case -23823 To -23812
                    myBoolean = True
                Case -23887 To -23878
                    myBoolean = True
            End Select
            Return myBoolean
        Catch ex As Exception
            ' Any failure, including indexing past the range's characters, makes the range count
            ' as not body text.
            Return False
        End Try
    End Function

    Private Sub 自动排版_norlatia()
    End Sub
End Class
