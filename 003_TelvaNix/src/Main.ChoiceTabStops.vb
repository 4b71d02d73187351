' Applies left-aligned tab stops, entered in centimetres in a text box, to choice-question option
' paragraphs in the Word selection. The handler blocks concurrent runs through the shared Chk_Run
' flag, widens a bare cursor to its paragraph, and clears existing tab stops. It then builds the
' new stops on the Find replacement paragraph format and runs wildcard replace-all passes, chosen
' by checkboxes, so that matching text takes that format. The inputs are saved to My.Settings, and
' the Finally block always releases the flag and restores the button colour.
Imports Microsoft.Office.Interop.Word
Imports App.Workspace
Imports WdFlySet

Namespace TelvaNix
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "试卷相关-选择题调制表位"

    ''' <summary>
    ''' Form event handler; every Find pass works on the selection held in _documentObject, which is
    ''' assigned inside the Try and cleared in Finally.
    ''' </summary>
    Private Sub ApplyChoiceTabStops(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' This exit comes before the Try, so a failed check leaves Chk_Run and the button colour
        ' untouched.
        If Not n.Authorization(1972) Then
            Exit Sub
        End If

        ' Chk_Run is the shared busy flag, so a process that is already running blocks this one.
        If SharedState.ClassSettings.Chk_Run = True Then
            MsgBox(Win32Api.mGetStr_程序正在运行请先中止处理过程, MsgBoxStyle.SystemModal, ThisAddIn.AppName)
            Exit Sub
        End If


        Try
            ' Exiting here still passes through Finally, which resets Chk_Run to False.
            If 选择题调整段落制表位TextBox.Text = String.Empty Then
                MsgBox("没有输入制表位的值", MsgBoxStyle.SystemModal, ThisAddIn.AppName)
                Exit Sub
            End If
            SharedState.ClassSettings.Chk_Run = True
            选择题调整段落制表位Button.BackColor = Color.LimeGreen

            With SharedState.ClassSettings.oWORD.Selection
                ' A bare insertion point is widened to its first paragraph. Where possible the
                ' range starts one character earlier, so the end of the preceding paragraph is
                ' included; at the start of the document it begins at 0.
                If .Type = WdSelectionType.wdSelectionIP Then
                    If .Paragraphs.First.Range.Start > 0 Then
                        Dim S As Range = SharedState.ClassSettings.oWORD.ActiveDocument.Range(.Paragraphs.First.Range.Start - 1, .Paragraphs.First.Range.End)
                        S.Select()
                    Else
                        Dim S As Range = SharedState.ClassSettings.oWORD.ActiveDocument.Range(0, .Paragraphs.First.Range.End)
                        S.Select()
                    End If
                End If
            End With

            With SharedState.ClassSettings.oWORD
                ' Clears tab stops on the selected paragraphs directly, before any replacement
                ' adds the new ones.
                .Selection.ParagraphFormat.TabStops.ClearAll()
                _documentObject = .Selection

                _documentObject.Find.ClearFormatting()
                _documentObject.Find.Replacement.ClearFormatting()

                With _documentObject.Find.Replacement.ParagraphFormat

                    ' Several values are split on the separator, and each numeric piece becomes a
                    ' tab stop while other pieces are skipped; for example, 2 and 4.5 give stops
                    ' at about 56.7 and 127.6 points.
                    If InStr(选择题调整段落制表位TextBox.Text, 制表位分隔符_井号) Then
                        Dim T = Split(选择题调整段落制表位TextBox.Text, 制表位分隔符_井号)
                        .TabStops.ClearAll()
                        For i As Integer = 0 To UBound(T)
                            If IsNumeric(T(i)) Then
                                .TabStops.Add(Position:= .TabStops.Application.CentimetersToPoints(CSng(T(i))), Alignment:=WdTabAlignment.wdAlignTabLeft, Leader:=WdTabLeader.wdTabLeaderSpaces)
                            End If
                        Next
                    ElseIf IsNumeric(选择题调整段落制表位TextBox.Text) Then
                        ' A single number gives one stop. Text that is neither a number nor
                        ' separated values leaves the replacement format without stops, yet the
                        ' passes below still run.
                        .TabStops.ClearAll()
                        .TabStops.Add(Position:= .TabStops.Application.CentimetersToPoints(CSng(选择题调整段落制表位TextBox.Text)), Alignment:=WdTabAlignment.wdAlignTabLeft, Leader:=WdTabLeader.wdTabLeaderSpaces)
                    End If

                End With

                ' Exactly one of these two passes runs, and this checkbox chooses which pattern it
                ' uses.
                If 选择题ABC加各种空格CheckBox.Checked Then
                    With _documentObject.Find
                        .Text = "" + SharedState.ClassSettings.KeyWords.Str_空格和制表符 + ""
                        ' With Format on and empty replacement text, Word applies only the
                        ' replacement paragraph format to each match and keeps its text.
                        .Replacement.Text = ""

                        .Format = True
                        .MatchCase = False
                        .MatchWholeWord = False
                        .MatchByte = False
                        .MatchAllWordForms = False
                        .MatchSoundsLike = False
                        .MatchWildcards = True
                    End With
                    _documentObject.Find.Execute(Replace:=WdReplace.wdReplaceAll)

                Else

                    With _documentObject.Find
                        .Text = 小写英文和选项括弧 + 空白符号_空格和制表符 + 单侧选择题标点
                        .Replacement.Text = ""

                        .Format = True
                        .MatchCase = False
                        .MatchWholeWord = False
                        .MatchByte = False
                        .MatchAllWordForms = False
                        .MatchSoundsLike = False
                        .MatchWildcards = True
                    End With
                    _documentObject.Find.Execute(Replace:=WdReplace.wdReplaceAll)
                End If


                ' This pass and the next are independent extra passes over the same selection,
                ' each giving its matches the same tab stops.
                If 选择题ABC加双侧圆括弧CheckBox.Checked Then
                    With _documentObject.Find
                        .Text = 普通插入符号_回车 + 空白符号_空格和制表符 + 小写英文
                        .Replacement.Text = ""

                        .Format = True
                        .MatchCase = False
                        .MatchWholeWord = False
                        .MatchByte = False
                        .MatchAllWordForms = False
                        .MatchSoundsLike = False
                        .MatchWildcards = True
                    End With
                    _documentObject.Find.Execute(Replace:=WdReplace.wdReplaceAll)
                End If

                If 选择题ABC加单侧圆括弧CheckBox.Checked Then
                    With _documentObject.Find
                        .Text = 小写英文 + 空白符号_空格和制表符 + 单侧选择题标点
                        .Replacement.Text = ""

                        .Format = True
                        .MatchCase = False
                        .MatchWholeWord = False
                        .MatchByte = False
                        .MatchAllWordForms = False
                        .MatchSoundsLike = False
                        .MatchWildcards = True
                    End With
                    _documentObject.Find.Execute(Replace:=WdReplace.wdReplaceAll)
                End If

                ' Stores the current entries in user settings, including two controls this method
                ' does not otherwise read.
                With My.Settings
                    .VS_试卷_选择题调整段落制表位 = 选择题调整段落制表位TextBox.Text

                    .VS_试卷_选择题制表位统一 = 选择题制表位统一ComboBox.SelectedIndex
                    .VS_试卷_选择题制表位修正首行缩进字符 = 选择题制表位修正首行缩进2字符CheckBox.Checked
                End With
                总进程ToolStripStatusLabel.Text = "制表位设置为：" + 选择题调整段落制表位TextBox.Text


            End With

        Catch ex As Exception
            总进程ToolStripStatusLabel.Text = ex.Message
        Finally
            ' Placed in Finally, this cleanup runs on success, on the early exit and after any
            ' exception alike.
            _documentObject = Nothing
            SharedState.ClassSettings.Chk_Run = False
            选择题调整段落制表位Button.BackColor = SystemColors.Control
        End Try

    End Sub
#End Region


End Class
End Namespace
