' Runs the formatting passes of a background worker over the Word document held in
' SharedState.ClassSettings.ActiveDocument2. After an early exit on a lookup flag and a status
' display, each pass runs only when its own My.Settings toggle is on. Two setting-gated blocks
' then refresh the search text of many heading and numbering settings through 刷新查找文本 and 刷新英文查找文本,
' trying a later candidate string whenever the earlier call returns False. Extra formatting is
' applied when the first paragraph is short and starts and ends with listed characters. Finally
' the DB3 save methods and then the matching DB3 load methods run against SharedState.TextValue3.
Imports System.IO.Compression
Imports Microsoft.Office.Interop

Imports WdFlySet.转换
Imports WdFlySet
Imports WdFlySet.Skins

Imports SoltaVel
Imports WdFlyAuto


Imports V排版大师
Imports Microsoft.VisualBasic.PowerPacks

Imports App.Workspace


Namespace TelvaNix
Partial Public Class Worker
    Implements Background.IWorker


    ''' <summary>
    ''' Set to zero before the DB3 save calls and again before the DB3 load calls.
    ''' </summary>
    Dim _pendingSpacing As Single

    Private Sub ApplyFormattingPasses() Implements Background.IWorker.ApplyFormattingPasses
        ' When this flag is set the whole method returns at once, so no pass runs and nothing is
        ' saved or reloaded.
        If StringTable.Lookup.GetFlag(3324) Then Exit Sub

        ' The status text goes through the shared controller before any pass touches the document.
        SharedState.ClassSettings.mController.Display(
            StringTable.Lookup.GetString(268432))


        ' Each pass is gated by its own Boolean setting and they run in the order written; turning
        ' one off skips only that pass.
        If My.Settings.VS_文中提取_页面设置 Then Call 页面设置()

        If My.Settings.VS_文中提取_目录格式 Then Call 目录的设置()

        If My.Settings.VS_文中提取_页眉页脚 Then Call 页眉页脚()

        If My.Settings.VS_文中提取_脚注尾注 Then Call 脚注与尾注()

        If My.Settings.VS_文中提取_表格首行和内容 Then Call 表格_首行文本()

        If My.Settings.VS_文中提取_表格格式 Then Call 表格格式_设置()

        If My.Settings.VS_文中提取_表X和图X标题 Then Call 图表标题_需要美化()

        If My.Settings.VS_文中提取_关闭未使用的标题 Then Call 关闭未使用的标题()

        ' Everything up to the matching End If refreshes heading and numbering search text and
        ' runs only when this setting is on.
        If My.Settings.VS_文中提取_主要标题格式 Then


            ' Four candidate strings are tried in turn. A later one is used only when every
            ' earlier call returned False, and the result of the last call is ignored.
            If 刷新查找文本(SharedState.ClassSettings.正文处理, StringTable.Lookup.GetString(268462), 0, False, True) = False Then
                If 刷新查找文本(SharedState.ClassSettings.正文处理, StringTable.Lookup.GetString(268602), 0, False, True) = False Then
                    If 刷新查找文本(SharedState.ClassSettings.正文处理, StringTable.Lookup.GetString(268624), 0, False, True) = False Then
                        Call 刷新查找文本(SharedState.ClassSettings.正文处理, StringTable.Lookup.GetString(268654), 0, False, True)
                    End If
                End If
            End If

            ' Two-step fallback: the first candidate is tried with 12 as the third argument, and
            ' the second candidate with 8 only if the first returns False.
            If 刷新查找文本(SharedState.ClassSettings.中文_前言序言引言, StringTable.Lookup.GetString(268672), 12, True, True) = False Then
                Call 刷新查找文本(SharedState.ClassSettings.中文_前言序言引言, StringTable.Lookup.GetString(268716), 8, True, True)
            End If


            If 刷新查找文本(SharedState.ClassSettings.中文_目录, StringTable.Lookup.GetString(268746), 12, True, True) = False Then
                Call 刷新查找文本(SharedState.ClassSettings.中文_目录, StringTable.Lookup.GetString(268796), 8, True, True)
            End If
            ' A single candidate with no fallback, unlike the two settings above it.
            Call 刷新查找文本(SharedState.ClassSettings.目录_图表标题, StringTable.Lookup.GetString(268824), 8, True, True)


            ' Inside this block the range is exactly the document's first paragraph, so
            ' .Paragraphs.Last.Range below is that same paragraph.
            With SharedState.ClassSettings.ActiveDocument2.Range.Paragraphs.First.Range
                Try
                    ' In Word the last character of a paragraph range is the paragraph mark, so
                    ' Characters.Last.Previous is the final visible character. InStr(list, ch) > 0
                    ' tests whether that character is in the looked-up list. With the
                    ' non-short-circuit And all three tests run. Example: five visible characters
                    ' plus the mark give a count of 6, which passes; a count of 8 fails.
                    If InStr(StringTable.Lookup.GetString(268860), .Characters.First.Text) > 0 And
                       InStr(StringTable.Lookup.GetString(268870), .Characters.Last.Previous.Text) > 0 And
                       .Characters.Count < 8 Then

                        Call 精确查找_替换_格式_增补(SharedState.ClassSettings.中文_前言序言引言, .Paragraphs.Last.Range, 12, -1)
                    End If

                    If InStr(StringTable.Lookup.GetString(240692), .Characters.First.Text) > 0 And
                       InStr(StringTable.Lookup.GetString(268876), .Characters.Last.Previous.Text) > 0 And
                       .Characters.Count < 8 Then

                        Call 精确查找_替换_格式_增补(SharedState.ClassSettings.中文_摘要, SharedState.ClassSettings.ActiveDocument2.Range.Paragraphs.First.Range, 12, -1)
                    End If


                    If InStr(StringTable.Lookup.GetString(268882), .Characters.First.Text) > 0 And
                       InStr(StringTable.Lookup.GetString(268888), .Characters.Last.Previous.Text) > 0 And
                       .Characters.Count < 8 Then

                        Call 精确查找_替换_格式_增补(SharedState.ClassSettings.中文_目录, SharedState.ClassSettings.ActiveDocument2.Range.Paragraphs.First.Range, 12, -1)
                    End If
                Catch
                End Try
            End With


            ' These three calls share the same prefix and suffix strings, and only the middle
            ' character taken from C_章与节 differs for each level.
            Call 刷新查找文本(
                SharedState.ClassSettings.中文_第X篇,
                StringTable.Lookup.GetString(268896) + SharedState.ClassSettings.C_章与节.篇识别次字 + StringTable.Lookup.GetString(268932), 50, True, True)
            Call 刷新查找文本(
                SharedState.ClassSettings.中文_第X章,
                StringTable.Lookup.GetString(268896) + SharedState.ClassSettings.C_章与节.章识别次字 + StringTable.Lookup.GetString(268932), 50, True, True)
            Call 刷新查找文本(
                SharedState.ClassSettings.中文_第X节,
                StringTable.Lookup.GetString(268896) + SharedState.ClassSettings.C_章与节.节识别次字 + StringTable.Lookup.GetString(268932), 50, True, True)

            ' The shared space-and-tab string from KeyWords is inserted between the two looked-up
            ' parts of the pattern.
            Call 刷新查找文本(
                SharedState.ClassSettings.数字_123,
                StringTable.Lookup.GetString(268962) + SharedState.ClassSettings.KeyWords.Str_空格和制表符 + StringTable.Lookup.GetString(268998), 40, True, True)

            ' The 2Ji and 3Ji levels pass 50 and True, while the 4Ji level passes 0 and False. The
            ' AJi group below repeats the same split.
            Call 刷新查找文本(SharedState.ClassSettings.数字_2Ji, StringTable.Lookup.GetString(269046), 50, True, True)
            Call 刷新查找文本(SharedState.ClassSettings.数字_3Ji, StringTable.Lookup.GetString(269138), 50, True, True)
            Call 刷新查找文本(SharedState.ClassSettings.数字_4Ji, StringTable.Lookup.GetString(269242), 0, False, True)

            Call 刷新查找文本(SharedState.ClassSettings.数字_2AJi, StringTable.Lookup.GetString(269334), 50, True, True)
            Call 刷新查找文本(SharedState.ClassSettings.数字_3AJi, StringTable.Lookup.GetString(269426), 50, True, True)
            Call 刷新查找文本(SharedState.ClassSettings.数字_4AJi, StringTable.Lookup.GetString(269530), 0, False, True)



            Call 刷新查找文本(SharedState.ClassSettings.数字_双方括号123, StringTable.Lookup.GetString(269622), 0, False, True)
            Call 刷新查找文本(SharedState.ClassSettings.中文_一二三,
                StringTable.Lookup.GetString(269658) + SharedState.ClassSettings.KeyWords.Str_空格和制表符 + StringTable.Lookup.GetString(268932), 50, True, True)
            ' These three bracketed forms pass 50 with False as the fourth argument but still True
            ' as the last.
            Call 刷新查找文本(SharedState.ClassSettings.中文_双圆括号一二三, StringTable.Lookup.GetString(269706),
                50, False, True)
            Call 刷新查找文本(SharedState.ClassSettings.中文_单圆括号一二三, StringTable.Lookup.GetString(269766),
                50, False, True)
            Call 刷新查找文本(SharedState.ClassSettings.中文_双方括号一二三, StringTable.Lookup.GetString(269816),
                50, False, True)
            ' From here to the last bullet setting, each call passes 0, False, False.
            Call 刷新查找文本(SharedState.ClassSettings.数字_单圆括号123, StringTable.Lookup.GetString(269864), 0, False, False) '现实中一般需要修改，所以不限定
            Call 刷新查找文本(SharedState.ClassSettings.数字_双圆括号123, StringTable.Lookup.GetString(269902), 0, False, False)

            Call 刷新查找文本(SharedState.ClassSettings.英文_单圆括号ABC, StringTable.Lookup.GetString(169512), 0, False, False)
            Call 刷新查找文本(SharedState.ClassSettings.英文_双圆括号ABC, StringTable.Lookup.GetString(169566), 0, False, False)
            Call 刷新查找文本(SharedState.ClassSettings.英文_双方括号ABC, StringTable.Lookup.GetString(269950), 0, False, False)

            Call 刷新查找文本(SharedState.ClassSettings.英文_ABC, StringTable.Lookup.GetString(269992) & SharedState.ClassSettings.KeyWords.Str_空格和制表符 & StringTable.Lookup.GetString(270034), 0, False, False)

            Call 刷新查找文本(SharedState.ClassSettings.特殊字符_圈123, StringTable.Lookup.GetString(169690), 0, False, False)
            Call 刷新查找文本(SharedState.ClassSettings.特殊字符_罗马123,
                StringTable.Lookup.GetString(169726), 0, False, False)

            Call 刷新查找文本(SharedState.ClassSettings.项目符号1, StringTable.Lookup.GetString(270062), 0, False, False)
            Call 刷新查找文本(SharedState.ClassSettings.项目符号2, StringTable.Lookup.GetString(270092), 0, False, False)
            Call 刷新查找文本(SharedState.ClassSettings.项目符号3, StringTable.Lookup.GetString(270122), 0, False, False)
            Call 刷新查找文本(SharedState.ClassSettings.项目符号4, StringTable.Lookup.GetString(270154), 0, False, False)
            Call 刷新查找文本(SharedState.ClassSettings.项目符号5, StringTable.Lookup.GetString(270184), 0, False, False)
            Call 刷新查找文本(SharedState.ClassSettings.项目符号6, StringTable.Lookup.GetString(270214), 0, False, False)

            ' Same two-step fallback as the other paired calls, first with 12 and then with 8.
            If 刷新查找文本(SharedState.ClassSettings.中文_摘要, StringTable.Lookup.GetString(270244), 12, True, True) = False Then
                Call 刷新查找文本(SharedState.ClassSettings.中文_摘要, StringTable.Lookup.GetString(270284), 8, True, True)
            End If

            ' This repeats the first-paragraph check for 中文_摘要 made earlier, now after 中文_摘要 has
            ' been refreshed just above.
            With SharedState.ClassSettings.ActiveDocument2.Range.Paragraphs.First.Range
                Try
                    If InStr(StringTable.Lookup.GetString(240692), .Characters.First.Text) > 0 And
                       InStr(StringTable.Lookup.GetString(268876), .Characters.Last.Previous.Text) > 0 And
                       .Characters.Count < 8 Then

                        Call 精确查找_替换_格式_增补(SharedState.ClassSettings.中文_摘要, SharedState.ClassSettings.ActiveDocument2.Range.Paragraphs.First.Range, 12, -1)
                    End If
                Catch
                End Try
            End With
        End If

        ' A second independent block. It runs regardless of the main heading setting and uses its
        ' own toggle.
        If My.Settings.VS_文中提取_论文标题格式 Then
            Call 刷新查找文本(SharedState.ClassSettings.中文_关键字, StringTable.Lookup.GetString(270306), 0, True, True)
            ' Both candidates for 中文_参考文献 use 12, so the second differs only in its string.
            If 刷新查找文本(SharedState.ClassSettings.中文_参考文献, StringTable.Lookup.GetString(270336), 12, True, True) = False Then


                Call 刷新查找文本(SharedState.ClassSettings.中文_参考文献, StringTable.Lookup.GetString(270362), 12, True, True)

            End If

            ' The 附录 and 附件 fallbacks pass False as the last argument, unlike the True used for
            ' 参考文献.
            If 刷新查找文本(SharedState.ClassSettings.中文_附录, StringTable.Lookup.GetString(270394), 12, True, False) = False Then
                Call 刷新查找文本(SharedState.ClassSettings.中文_附录, StringTable.Lookup.GetString(270436), 12, True, False)
            End If

            If 刷新查找文本(SharedState.ClassSettings.中文_附件, StringTable.Lookup.GetString(270458), 50, True, False) = False Then
                Call 刷新查找文本(SharedState.ClassSettings.中文_附件, StringTable.Lookup.GetString(270504), 50, True, False)
            End If


            ' Three single calls and one fallback pair, all passing 0, True, False.
            Call 刷新查找文本(SharedState.ClassSettings.中文_注注释, StringTable.Lookup.GetString(270526), 0, True, False)
            Call 刷新查找文本(SharedState.ClassSettings.中文_例示例, StringTable.Lookup.GetString(270606), 0, True, False)
            Call 刷新查找文本(SharedState.ClassSettings.中文_作者, StringTable.Lookup.GetString(270636), 0, True, False)

            If 刷新查找文本(SharedState.ClassSettings.中文_资料数据, StringTable.Lookup.GetString(270658), 0, True, False) = False Then
                Call 刷新查找文本(SharedState.ClassSettings.中文_资料数据, StringTable.Lookup.GetString(270684), 0, True, False)
            End If

            ' The English headings go through 刷新英文查找文本 instead; only 英文_KeyWords passes False as
            ' the fourth argument.
            Call 刷新英文查找文本(SharedState.ClassSettings.英文_Contents, StringTable.Lookup.GetString(270710), 12, True, True)
            Call 刷新英文查找文本(SharedState.ClassSettings.英文_Chapter, StringTable.Lookup.GetString(270734), 0, True, True)
            Call 刷新英文查找文本(SharedState.ClassSettings.英文_Abstract, StringTable.Lookup.GetString(270756), 0, True, True)

            Call 刷新英文查找文本(SharedState.ClassSettings.英文_KeyWords, StringTable.Lookup.GetString(270780), 0, False, True)

            Call 刷新英文查找文本(SharedState.ClassSettings.英文_Appendix, StringTable.Lookup.GetString(270794), 0, True, True)
        End If

        _pendingSpacing = 0

        ' All three DB3 save calls run before any DB3 load call, so the loads that follow run only
        ' after every save has finished.
        SharedState.ClassSettings.DB3所有字体段落格式保存(SharedState.TextValue3)

        SharedState.ClassSettings.DB3保存参数_页面设置(SharedState.TextValue3)

        SharedState.ClassSettings.DB3保存参数_表格与图形(SharedState.TextValue3)

        _pendingSpacing = 0

        ' The load calls mirror the save groups above: font and paragraph formats, page setup, and
        ' tables and graphics.
        SharedState.ClassSettings.最快DB3所有字体段落格式加载(SharedState.TextValue3)

        SharedState.ClassSettings.DB3读取参数_页面设置(SharedState.TextValue3)
        SharedState.ClassSettings.DB3读取参数_表格与图形(SharedState.TextValue3)

        ' The controller call is the final step, reached only after the DB3 load calls.
        SharedState.ClassSettings.mController.后台控制主窗口(0, False, "", "", 1)
    End Sub
End Class
End Namespace
