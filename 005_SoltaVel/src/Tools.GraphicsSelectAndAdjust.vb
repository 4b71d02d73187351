' Two Word-automation routines work on inline pictures and report through a progress controller
' and a result list. The first marks a paragraph tied to each inline picture (the one holding it,
' or the one before or after it) as an everyone-editable range, selects all marked ranges at once,
' and then removes the marks so only the selection remains. The second is reached through the
' combined fix-up routine, which runs floating-to-inline conversion before it and table-picture
' adjustment after it. It scales each picture to a share of its section's usable page area and
' restyles the paragraphs around it as captions, using a helper that decides whether a
' neighbouring paragraph looks like a caption. Both check the controller's Running flag before
' each picture and stop once it is cleared.
Imports WdFlySet
Imports Microsoft.Office.Core
Imports WdApp = Microsoft.Office.Interop.Word
Partial Public Class Tools



#Region "图形工具　2P3P图形工具栏 及 图题注分类组合"


#Region "选中图形或段落"

    Private Sub Tools_图形工具_选中嵌入式图形或周边段落()
        Dim Rng_Select_Range As WdApp.Range
        Dim rs As System.Collections.IEnumerator
        Dim InLineShapesCount As Integer
        Dim 区前主题段数 As Integer
        Dim Current_i As Integer
        Dim 类型名称 As String
        Try
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            rs = WFS.C_选择区域.Rng_选择范围.InlineShapes.GetEnumerator
            ' The count of pictures before the selection offsets the progress figures, so
            ' numbering continues from the front range.
            InLineShapesCount = WFS.C_选择区域.Rng_选择范围.InlineShapes.Count
            区前主题段数 = WFS.C_选择区域.Rng_前部范围.InlineShapes.Count
            Current_i = 区前主题段数 + 1
            With WFS.W0
                '2013/7/6修改
                .Paragraphs.First.Range.Select()
                .DeleteAllEditableRanges(WdApp.WdEditorType.wdEditorEveryone)
                '2013.06.24
                While rs.MoveNext
                    Dim 图形 As WdApp.InlineShape = CType(rs.Current, WdApp.InlineShape)
                    If WFS.mController.Running Then
                        ' With 3 pictures in front and 5 selected, Current_i starts at 4, so the
                        ' first picture shows 4/8 = 50%.
                        WFS.mController.SetPercent(CInt(Current_i / (InLineShapesCount + 区前主题段数) * 100))
                        WFS.mController.Display("选中文档中所有单张嵌入式图形的段落,共{" + InLineShapesCount.ToString + "}")
                    Else
                        WFS.mController.Completed(True)
                        Exit While
                    End If

                    Try
                        ' At the document's first or last paragraph, Previous or Next can return
                        ' Nothing. The exception is swallowed by the inner Try, and that picture
                        ' is skipped.
                        Select Case My.Settings.VS_图形工具_选中嵌入式图形或周边段落类型
                            Case "选中嵌入式图形前1段落"
                                Rng_Select_Range = 图形.Range.Paragraphs.First.Previous.Range
                                类型名称 = "图形前1段落"
                            Case "选中嵌入式图形后1段落"
                                Rng_Select_Range = 图形.Range.Paragraphs.First.Next.Range
                                类型名称 = "图形后1段落"
                            Case Else '"选中嵌入式图形所在段落"
                                Rng_Select_Range = 图形.Range.Paragraphs.First.Range
                                类型名称 = "图形所在段落"
                        End Select
                        With Rng_Select_Range
                            If .Information(WdApp.WdInformation.wdWithInTable) = True Then
                                ' Characters.Count includes the paragraph mark, hence limit+1.
                                ' With a limit of 20, a 20-character paragraph counts 21 and
                                ' passes; 0 disables the limit.
                                If My.Settings.VS_图形工具_选中嵌入式图形或周边段落包括表格内容 = True And (My.Settings.VS_图形工具_选中嵌入式图形或周边段落长度限制 = 0 Or .Characters.Count <= My.Settings.VS_图形工具_选中嵌入式图形或周边段落长度限制 + 1) Then
                                    ' Marking the range as everyone-editable is how each chosen
                                    ' paragraph is collected for the final multi-range selection.
                                    .Editors.Add(WdApp.WdEditorType.wdEditorEveryone)
                                    WFS.mController.排版ListView(WFS.Cout_PB, 类型名称, Current_i.ToString, .Text, "√，表内，段落长度=" + (.Characters.Count - 1).ToString + "，图形：高{" + Int(图形.Height).ToString + "}×宽{" + Int(图形.Width).ToString + "}磅," + 图形.Type.ToString, "", 5, WFS.Col_表格颜色)
                                End If
                            Else
                                If My.Settings.VS_图形工具_选中嵌入式图形或周边段落长度限制 = 0 Or .Characters.Count <= My.Settings.VS_图形工具_选中嵌入式图形或周边段落长度限制 + 1 Then
                                    .Editors.Add(WdApp.WdEditorType.wdEditorEveryone)
                                    WFS.mController.排版ListView(WFS.Cout_PB, 类型名称, Current_i.ToString, .Text, "√，段落长度=" + (.Characters.Count - 1).ToString + "，图形：高{" + Int(图形.Height).ToString + "}×宽{" + Int(图形.Width).ToString + "}磅," + 图形.Type.ToString, "", 10, WFS.Col_默认颜色)
                                End If
                            End If
                        End With
                    Catch
                    End Try
                    ' The counter advances for skipped and failed pictures too, so list numbers
                    ' stay tied to picture order.
                    Current_i += 1
                End While
                '2013.06.26 改代码为先全选，再删除
                .SelectAllEditableRanges(WdApp.WdEditorType.wdEditorEveryone)
                ' The order matters: selecting all marked ranges first keeps them as the
                ' selection, then deleting the marks leaves the document unchanged.
                .DeleteAllEditableRanges(WdApp.WdEditorType.wdEditorEveryone)
            End With
        Catch ex As Exception
            WFS.mController.排版ListView(WFS.Cout_PB, "未知错误，请重启Word", "", "发生在选中文档中所有单张嵌入式图形的段落过程中", ex.Message + "", "", 1, WFS.Col_警告颜色)
            MsgBox(ex.Message + vbLf + "1.请重新打开要处理的Word文档并锁定文档" + vbLf + "2.可能需要重新启动Word和软件！" + vbLf + "3.如果Word被意外关闭或挂机,强烈建议将文档分成几部分单独处理,再用批量处理工具合并", MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

#End Region

#Region "图形综合收口"
    Private Sub Tools_图形工具_图形统一修正()
        With My.Settings
            ' Conversion runs first so floating pictures turned inline are also caught by the
            ' inline passes that follow.
            If .VS_图形裁剪_浮动式图形转嵌入式图形 Then Tools_图形工具_浮动式图形转嵌入式图形()
            If .VS_图形裁剪_自动修剪超大图片 = True Or .VS_图形裁剪_自动统一图形前后标题 = True Then Tools_图形裁剪_图形及标题调整()
            If .VS_图形裁剪_自动调整表格内的图片 Then Tools_图形裁剪_自动调整表格内的图片()
        End With
    End Sub
#End Region

    Private Sub Tools_图形裁剪_图形及标题调整()
        Dim edit As Integer
        Dim 样式处理 As Boolean
        Dim 修正比例 As Single, rng_位置 As WdApp.Range, 参与修正的最小图片比例 As Single
        Dim Page_Height As Single
        Dim Page_Width As Single
        Dim 区域开始 As Long

        Dim InLineShapes As WdApp.InlineShapes
        '取得洗编辑参数,修正比例
        Try
            With My.Settings
                修正比例 = .VS_图形裁剪_自动修剪超大图片比例 / 100
                参与修正的最小图片比例 = .VS_图形裁剪_参与修正的最小图片比例 / 100
            End With
            Try
                区域开始 = WFS.W0.Sections.Item(1).Range.Start
                With WFS.W0.Sections.Item(1).PageSetup
                    ' Usable size is page minus margins, e.g. 595 − (90 + 90) = 415 points wide.
                    Page_Height = .PageHeight - (.TopMargin + .BottomMargin)
                    Page_Width = .PageWidth - (.LeftMargin + .RightMargin)
                End With
            Catch
            End Try

            ' Chk_限于选定区域 limits the pass to the current selection; otherwise it covers the
            ' whole document.
            If WFS.Chk_限于选定区域 = True Then
                InLineShapes = WFS.oWORD.Selection.Range.InlineShapes
            Else
                InLineShapes = WFS.W0.Range.InlineShapes
            End If
            Dim InLineShapesCount As Integer = InLineShapes.Count
            Dim InLineShapesa_i As Integer = 0
            WFS.mController.SetPercent(0)
            WFS.mController.设置总完成量("请最小化Word以提高速度")
            For Each 图形 As WdApp.InlineShape In InLineShapes
                InLineShapesa_i += 1
                If WFS.mController.Running Then
                    WFS.mController.SetPercent(InLineShapesa_i / InLineShapesCount * 100)
                    WFS.mController.Display("超大图形调整...共{" & InLineShapesCount & "}")
                Else
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
                Try
                图形.Select()
                '2015.01.17
                rng_位置 = 图形.Range.Paragraphs.Item(1).Range
                With 图形
                    If My.Settings.VS_图形裁剪_自动修剪超大图片 = True Then
                        '2013/3/10修改，替换上方获取值，实现处理不同横向纵向分节的图形问题
                        Try
                            ' The picture was just selected, so the selection's section is the
                            ' picture's section. Comparing start positions avoids re-reading
                            ' PageSetup for every picture in the same section, which handles mixed
                            ' portrait and landscape sections.
                            If 区域开始 <> WFS.oWORD.Selection.Range.Sections(1).Range.Start Then
                                区域开始 = WFS.oWORD.Selection.Range.Sections(1).Range.Start
                                With WFS.oWORD.Selection.Range.Sections(1).PageSetup
                                    Page_Height = .PageHeight - (.TopMargin + .BottomMargin)
                                    Page_Width = .PageWidth - (.LeftMargin + .RightMargin)
                                End With
                            End If
                        Catch
                        End Try
                        ' The original size is kept to detect whether Word already rescaled the
                        ' other side. The 1.005 and 0.995 factors leave a 0.5% band around the
                        ' target where a picture is left alone.
                        Dim 宽度0 As Single = .Width
                        Dim 高度0 As Single = .Height
                        '---------【超大图片缩小】-----------
                        If .Width > (修正比例 * Page_Width) * 1.005 Then
                            Dim ss As Single
                            ' With target 0.9 × 415 = 373.5 and width 500, ss = 0.747. That is
                            ' logged as CInt(74.7)/100 = 0.75.
                            ss = (修正比例 * Page_Width) / .Width
                            .LockAspectRatio = MsoTriState.msoTrue
                            .Width = 修正比例 * Page_Width
                            ' If locking the aspect ratio did not rescale the height, the same
                            ' factor is applied by hand.
                            If .Height = 高度0 Then .Height = 高度0 * ss

                            WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形", InLineShapesa_i.ToString, "超宽图片缩小，宽{" + .Width.ToString + "}×高{" + .Height.ToString + "}", "√，调整比例：×" & CInt(CSng(ss * 100)) / 100, "", 10, WFS.Col_警告颜色)
                        ElseIf .Height > (修正比例 * Page_Height) * 1.005 Then
                            Dim ss As Single
                            ss = (修正比例 * Page_Height) / .Height
                            .LockAspectRatio = MsoTriState.msoTrue
                            .Height = 修正比例 * Page_Height
                            If .Width = 宽度0 Then .Width = 宽度0 * ss
                            WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形", InLineShapesa_i.ToString, "超高图片缩小，宽{" + .Width.ToString + "}×高{" + .Height.ToString + "}", "√，调整比例：×" & CInt(CSng(ss * 100)) / 100, "", 10, WFS.Col_上标颜色)

                            '---------【处理小于最高限范围，大于最小允许范围 的 小图片放大】-----------
                        ElseIf .Width <= (修正比例 * Page_Width) * 0.995 And .Width >= 参与修正的最小图片比例 * Page_Width Then
                            Dim ss As Single
                            ' Pictures between the minimum share and just under the target are
                            ' enlarged to the target width.
                            ss = (修正比例 * Page_Width) / .Width
                            .LockAspectRatio = MsoTriState.msoTrue
                            .Width = 修正比例 * Page_Width
                            If .Height = 高度0 Then .Height = 高度0 * ss
                            '2013/6/11升级2.3.6
                            '2015.01.14
                            宽度0 = .Width
                            高度0 = .Height
                            ' Enlarging by width can push the height past the limit, so height is
                            ' rechecked and ss becomes the height-based factor.
                            If .Height > (修正比例 * Page_Height) * 1.005 Then
                                ss = (修正比例 * Page_Height) / .Height
                                .LockAspectRatio = MsoTriState.msoTrue
                                .Height = 修正比例 * Page_Height
                                If .Width = 宽度0 Then .Width = 宽度0 * ss
                            End If
                            ' ss only drops below 0.995 when the height cap was applied, so this
                            ' branch reports that height, not width, bounded the picture.
                            If ss < (1 * 0.995) Then
                                WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形", InLineShapesa_i.ToString, "高度已经最大，宽{" + .Width.ToString + "}×高{" + .Height.ToString + "}", "√，调整比例：×" & CInt(CSng(ss * 100)) / 100, "", 1, WFS.Col_警告颜色)
                            Else
                                '2013/6/11
                                WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形", InLineShapesa_i.ToString, "小图片放大，宽{" + .Width.ToString + "}×高{" + .Height.ToString + "}", "√，调整比例：×" & CInt(CSng(ss * 100)) / 100, "", 46, WFS.Col_默认颜色)
                            End If
                        ' Pictures narrower than the minimum share are only logged, never resized.
                        ElseIf .Width < 参与修正的最小图片比例 * Page_Width Then
                            WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形", InLineShapesa_i.ToString, "小图片，宽{" + .Width.ToString + "}×高{" + .Height.ToString + "}", "未处理，因为小于参与修正的最小图片比例，可以修改参数或手工确认！", "", 4, WFS.Col_未处理颜色)
                        End If

                    End If
                    If My.Settings.VS_图形裁剪_自动统一图形前后标题 = True Then
                        With rng_位置
                            '处理条件：段落长度<10
                            If .Characters.Count <= WFS.嵌入式图形.Len_判断长度 Then
                                With rng_位置
                                    ' Indents and line-unit spacing are reset before the stored
                                    ' picture paragraph format is applied.
                                    .ParagraphFormat.CharacterUnitLeftIndent = 0
                                    .ParagraphFormat.CharacterUnitRightIndent = 0
                                    .ParagraphFormat.CharacterUnitFirstLineIndent = 0
                                    .ParagraphFormat.LeftIndent = rng_位置.Application.CentimetersToPoints(0)
                                    .ParagraphFormat.RightIndent = rng_位置.Application.CentimetersToPoints(0)
                                    .ParagraphFormat.FirstLineIndent = rng_位置.Application.CentimetersToPoints(0)
                                    .ParagraphFormat.LineUnitBefore = 0
                                    .ParagraphFormat.LineUnitAfter = 0
                                    '2012/3/25不改变段中不分页，优化为确定段前后是否设置了段中不分页，如果设置就设置图前文体为段中不分页
                                    '2015.01.04，建立取消段落其中分页，再还原段落其中分页的设置
                                    edit = .ParagraphFormat.KeepWithNext
                                    ' Assigning a whole ParagraphFormat overwrites keep-with-next,
                                    ' so the value saved just above is restored after it.
                                    .ParagraphFormat = WFS.嵌入式图形.Word_Paragraphs
                                    '2015.01.04
                                    .ParagraphFormat.KeepWithNext = edit
                                End With
                                '2011/06/04，修改KeepWithNext = 0为.Paragraphs(1).ParagraphFormat.KeepWithNext = False
                                Dim round1 As WdApp.Range = WFS.W0.Range(rng_位置.Start, rng_位置.Start)
                                ' Both ranges start collapsed at the picture paragraph's edges.
                                ' Moving one character outward lands them in the previous and next
                                ' paragraphs.
                                Dim round2 As WdApp.Range = WFS.W0.Range(rng_位置.End, rng_位置.End)
                                round1.Start -= 1

                                子函数_图形前后段落样式设置(round1.Paragraphs(1).Range, WFS.中文_图标题, "图形前段落设置")
                                ' Only the following paragraph's result is kept; the preceding
                                ' paragraph is styled without affecting keep-with-next.
                                round2.End += 1
                                样式处理 = 子函数_图形前后段落样式设置(round2.Paragraphs(1).Range, WFS.中文_图标题, "图形后段落设置")
                                ' When the next paragraph became a caption, the picture paragraph
                                ' is kept with it so the two are not split across pages.
                                If 样式处理 = True Then
                                    rng_位置.ParagraphFormat.KeepWithNext = True
                                Else
                                    rng_位置.ParagraphFormat.KeepWithNext = False
                                End If
                                round1 = Nothing
                                round2 = Nothing
                            Else
                                ' Picture paragraphs longer than the length limit are left
                                ' unformatted and reported with their length.
                                WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形", InLineShapesa_i.ToString, "宽{" + 图形.Width.ToString + "}×高{" + 图形.Height.ToString + "}" + rng_位置.Text, "未处理，因为图形所在段落长度{" + rng_位置.Characters.Count.ToString + "}>{" + WFS.嵌入式图形.Len_判断长度.ToString + "}，可以修改参数或手工确认", "", 1, WFS.Col_未处理颜色)
                            End If
                        End With
                    End If
                End With
                Catch exPic As Exception
                    ' A failure on one picture is logged and the loop continues with the next.
                    WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形", InLineShapesa_i.ToString, exPic.Message, "未处理", "", 1, WFS.Col_未处理颜色)
                End Try
            Next
        Catch ex As Exception
            ' Exceptions not handled for a single picture are logged with this one message.
            WFS.mController.排版ListView(WFS.Cout_PB, "嵌入式图形", "", "文档或选中区域没有嵌入式图形（InlineShapes）！", "", "", 7, WFS.Col_未处理颜色)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when lsRange was judged a caption and given the caption format; False
    ''' means it was left untouched.
    ''' </summary>
    Private Function 子函数_图形前后段落样式设置(ByVal lsRange As WdApp.Range, ByVal 使用格式 As Struct_自定义格式, ByVal 备注信息 As String) As Boolean
        With lsRange
            ' A paragraph counts as a caption only if all of these hold: more than 2 characters,
            ' within the caption length limit, no inline pictures, and an outline level above 3,
            ' which excludes heading levels 1–3. Its first character must also have an Asc code
            ' outside 0–127 and not appear in any of the keyword character sets.
            If .Characters.Count > 2 And .Characters.Count <= WFS.中文_图标题.Len_判断长度 And .InlineShapes.Count = 0 And .ParagraphFormat.OutlineLevel > 3 And (Asc(.Characters.First.Text) < 0 Or Asc(.Characters.First.Text) > 127) And InStr(WFS.KeyWords.Str_中文后编号特征 & WFS.KeyWords.Str_字母数字符号 & WFS.KeyWords.Str_数学运算符号 & WFS.KeyWords.Str_常用单位符号, .Characters.First.Text) = 0 Then
                ' Characters(Count − 1) is the last character before the paragraph mark. A match
                ' in the punctuation list rejects the paragraph when that option is on.
                If 使用格式.Boolean_段尾有标点时设为正文 AndAlso InStr(使用格式.Str_段尾标点, .Characters(.Characters.Count - 1).Text) > 0 Then
                    ' The end page number identifies the rejected paragraph in the log.
                    WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串 & "{标点}", .Information(WdApp.WdInformation.wdActiveEndPageNumber).ToString, .Text, "未处理，标题段尾不应带标点，可以：①手工检查，②参数中关闭段尾有标点时设为正文！", "", 4, WFS.Col_未处理颜色)
                    Return False
                End If
                ' Font color, size and names are taken from the caption format, and its paragraph
                ' format is assigned whole.
                .Font.Color = 使用格式.Word_Font.Color
                .Font.Size = 使用格式.Font_中文字体.Size
                .ParagraphFormat = 使用格式.Word_Paragraphs
                .Font.NameFarEast = 使用格式.Word_Font.NameFarEast
                .Font.NameAscii = 使用格式.Word_Font.NameAscii
                WFS.mController.排版ListView(WFS.Cout_PB, 使用格式.Str_特征字符串, .Information(WdApp.WdInformation.wdActiveEndPageNumber).ToString, .Text, 备注信息, "", 111, 使用格式.Color_颜色)
            Else
                Return False
            End If
        End With
        ' Reached only after formatting was applied.
        Return True
    End Function

#End Region

End Class
