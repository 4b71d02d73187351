' Runs a fixed sequence of clean-up and formatting operations on the open Word document. Flags on
' the shared settings' C_企业化设置 block decide whether each step runs or is skipped. For each step
' the method resets the shared progress controller, adds a row to its list view with a "step of
' total" label, then calls the matching operation of this partial Worker class; a skipped step
' usually gets a row as well. The controller's Running flag is polled between steps, so a cancel
' takes effect at the next step boundary. Every exit goes through the 收尾 label, which resets the
' view, moves the selection and reports the elapsed time.
Imports App.Workspace
Imports System.Math
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports WdFlySet.ClsSet
Namespace TelvaNix
Partial Public Class Worker
    Implements Background.IWorker


    ''' <summary>
    ''' This is the interface's one-click entry point. The step order below is fixed. Moving a block
    ''' changes both what each operation finds in the document and the step numbers shown to the
    ''' user.
    ''' </summary>
    Private Sub RunOneClickProcessing() Implements Background.IWorker.RunOneClickProcessing


        ' When this lookup flag is false, the method returns without touching the document, the
        ' progress controller or the timing fields.
        If StringTable.Lookup.GetFlag(3384) Then
            ' On Error Resume Next makes a runtime error in any step ignored, and execution
            ' continues at the next statement. This also covers the Word calls in the cleanup
            ' block. So a failing operation neither stops the sequence nor skips the cancellation
            ' checks that follow it.
            On Error Resume Next
            ' i is the displayed step number and j the displayed total. i is incremented after
            ' each block, so the labels run from 1 of 20 up to 20 of 20.
            Dim i, j As Integer

            ' Every flag read below lives on this shared settings object and is read at the moment
            ' its step is reached. The only setting this method changes along the way is the table
            ' mode at step 19.
            With SharedState.ClassSettings
                '一键处理预处理
                .Chk_一键处理 = True
                i = 1 '＝开始
                ' The total of 20 matches the labels. The pre-check is step 1 and i rises once per
                ' block after that. The inline-shape/equation block and the frame block share step
                ' 15, so the table-of-contents block ends at 20.
                j = 20
                ' Step 1 is the hidden-or-white-text pre-check. The outer flag only decides
                ' whether progress is reset and which label prefix is logged. The two inner flags
                ' decide which checks actually run, so with the outer flag on and both inner flags
                ' off, only the log row appears.
                If .C_企业化设置.一键处理_检查隐藏或白色文字 Then
                    ' Every performed step follows the same pattern: reset the percentage to 0,
                    ' set the controller's total from the same lookup, then log the row. The row
                    ' is logged before the operation is called, so it is already visible while
                    ' that operation works.
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    ' The row's label is a prefix lookup, then i, a separator lookup, then j.
                    ' Performed steps use this prefix, while the skip branches pass a different
                    ' prefix lookup. Both kinds of row pass the same constant 2 and the same
                    ' Col_重要颜色 colour.
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094),
                   "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString,
                     StringTable.Lookup.GetProcess(152738), "", 2,
                     SharedState.ClassSettings.Col_重要颜色)

                    If .C_企业化设置.一键处理_检查隐藏文字 Then
                        ' The check is called with False and True. A True result leads to a Yes/No
                        ' prompt. A False result moves straight on to the white-text check with no
                        ' prompt.
                        If SharedState.GetReadyAction.GetReady_预处理_隐藏文字浏览或删除(SharedState.ClassSettings, False, True) Then
                            Dim x As MsgBoxResult
                            x = MsgBox(StringTable.Lookup.GetProcess(273054), MsgBoxStyle.YesNo, StringTable.Lookup.GetProcess(97206))
                            If x = MsgBoxResult.No Then
                                ' Answering No jumps straight to cleanup, so none of the later
                                ' steps run. Unlike the cancel path, Completed is not called here.
                                GoTo 收尾
                            Else
                                ' After a Yes, a second row is logged under the same step number,
                                ' using the other prefix and its own description lookup.
                                SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094),
                                     "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString,
                                     StringTable.Lookup.GetProcess(273170), "", 2,
                                      SharedState.ClassSettings.Col_重要颜色)
                            End If
                        End If
                    End If
                    If .C_企业化设置.一键处理_检查白色文字 Then
                        ' This follows the same flow as the hidden-text check, with its own check,
                        ' prompt and confirmation row. It runs second, so answering No to the
                        ' first prompt means this prompt is never shown.
                        If SharedState.GetReadyAction.GetReady_预处理_白色文字浏览或删除(SharedState.ClassSettings, False, True) Then
                            Dim x As MsgBoxResult
                            x = MsgBox(StringTable.Lookup.GetProcess(273186), MsgBoxStyle.YesNo, StringTable.Lookup.GetProcess(97206))

                            If x = MsgBoxResult.No Then
                                GoTo 收尾
                            Else
                                SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094),
                                                                "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString,
                                                                StringTable.Lookup.GetProcess(273302), "", 2,
                                                                 SharedState.ClassSettings.Col_重要颜色)
                            End If
                        End If
                    End If
                Else
                    ' When the outer pre-check flag is off, step 1 logs only this row, with the
                    ' skip prefix and the same description as the performed case.
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094),
                        "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString,
                       StringTable.Lookup.GetProcess(152738), "", 2,
                        SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                ' Cancellation is polled only here, between steps. If the controller is no longer
                ' running, Completed(True) is called and control jumps to cleanup. The operation
                ' that was already running has finished by then, and no later step starts. The
                ' same check follows every block below.
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If
                ' Steps 2 to 7 repeat this exact run-or-log shape. They call, in order,
                ' ClearComments, AcceptRevisions, ListNumbersToText, FieldsToText,
                ' RemoveHyperlinks and ClearSeparators, each with True.
                If .C_企业化设置.一键处理_清除批注 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(68772), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    ClearComments(True)

                Else
                    ' A skip row reuses the description lookup of its performed row. The list
                    ' therefore holds a row for the step whether it ran or not, and only the
                    ' prefix tells the two apart.
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(68772), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If
                If .C_企业化设置.一键处理_接受修订 Then

                    '接受修订
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(68906), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    AcceptRevisions(True)
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(68906), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If

                ' Step 4 also requires Chk_自定编号转文本编号 to be False. If that setting is already True,
                ' the step is logged as skipped even though its own flag is on. And evaluates both
                ' operands here, which has no side effect for these Boolean reads.
                If .C_企业化设置.一键处理_自动编号转文本编号 And SharedState.ClassSettings.Chk_自定编号转文本编号 = False Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(26440), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    ListNumbersToText(True)
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(26440), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If
                If .C_企业化设置.一键处理_域转文本 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(69040), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    FieldsToText(True)

                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(69040), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If
                If .C_企业化设置.一键处理_取消超级链接 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(69220), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    RemoveHyperlinks(True)
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(69220), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If
                If .C_企业化设置.一键处理_清除分隔符 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(69430), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    ClearSeparators(True)
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(69430), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If

                ' Step 8: TrimParagraphSpaces takes no argument. The same is true of
                ' FloatingToInline, ApplyPageSetup and the later formatting calls, unlike steps 2
                ' to 7, which are passed True.
                If .C_企业化设置.一键处理_清除段首尾空格 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(69638), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    TrimParagraphSpaces()
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(69638), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If

                ' Step 9 runs RemoveEmptyParagraphs only when paragraph formatting is also
                ' enabled. If the empty-paragraph flag is on but paragraph formatting is off,
                ' neither branch logs anything. The list then has no row for step 9, but the
                ' counter still advances.
                If .C_企业化设置.一键处理_空段落清除 Then
                    If .C_企业化设置.一键处理_段落排版 Then
                        SharedState.ClassSettings.mController.SetPercent(0)
                        SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))

                        SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(69820), "", 2, SharedState.ClassSettings.Col_重要颜色)
                        RemoveEmptyParagraphs(True)
                    End If
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(69820), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If
                ' Step 10: FloatingToInline runs before the body, paragraph, table and shape
                ' formatting steps that follow.
                If .C_企业化设置.一键处理_浮动式图形转嵌入式图形 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(272882), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    FloatingToInline()
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(272882), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If
                ' Step 11: Chk_限于选定区域 only chooses the description of the logged row.
                ' ResetBodyFormat is called identically in both cases, with the range held in
                ' C_选择区域.Rng_选择范围.
                If .C_企业化设置.一键处理_清除并设置正文格式 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    If SharedState.ClassSettings.Chk_限于选定区域 = False Then
                        SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(203328), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    Else
                        SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(273318), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    End If

                    ResetBodyFormat(SharedState.ClassSettings.C_选择区域.Rng_选择范围, True)
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(203328), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If
                ' Steps 12 and 17 are both driven by 一键处理_页面设置. ApplyPageSetup runs here, before
                ' paragraph, table, shape and frame formatting, and FinishPageSetup runs after
                ' them. Turning the flag off skips both halves.
                If .C_企业化设置.一键处理_页面设置 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(273372), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    ApplyPageSetup()
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(273372), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾

                End If

                ' Step 13: FormatParagraphs. The same flag also gates empty-paragraph removal at
                ' step 9 and changes what step 14 does.
                If .C_企业化设置.一键处理_段落排版 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(107208), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    FormatParagraphs()
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(107208), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If
                If .C_企业化设置.一键处理_表格排版 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))

                    ' Step 14: when paragraph formatting is also enabled, only a row with a third
                    ' prefix lookup is logged and FormatTables is not called. FormatTables runs
                    ' only when the table flag is on and the paragraph flag is off.
                    If .C_企业化设置.一键处理_段落排版 Then
                        SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(273388) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(107330), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    Else
                        SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(107330), "", 2, SharedState.ClassSettings.Col_重要颜色)
                        FormatTables()
                    End If
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(107330), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If
                ' Step 15 runs two operations under one log row. FormatInlineShapes runs first,
                ' then the progress is reset a second time so FormatEquations starts again from 0
                ' with its own total.
                If .C_企业化设置.一键处理_嵌入式图形及公式排版 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(273402), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    FormatInlineShapes()
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    FormatEquations(False, True, True)
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(273402), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                ' The frame fix has no increment before it, so it shares step number 15 with the
                ' inline-shape block. That shared number is what makes the last step read 20 of
                ' 20. A cancel during step 15 is only noticed after both blocks.
                If .C_企业化设置.一键处理_修正图文框 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(69970), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    FixFrames(True)
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(69970), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If

                ' Step 16: FormatFloatingShapes runs after the conversion at step 10 and the
                ' inline-shape and frame work at step 15.
                If .C_企业化设置.一键处理_浮动式图形排版 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(107342), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    FormatFloatingShapes()
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(107342), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If
                ' Step 17 re-checks the same page-setup flag as step 12 and calls FinishPageSetup.
                ' Both page-setup halves therefore run together or not at all.
                If .C_企业化设置.一键处理_页面设置 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(273426), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    FinishPageSetup()
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(273426), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If

                ' Step 18: FormatFootnotes runs after both page-setup halves, when the page-setup
                ' flag is on.
                If .C_企业化设置.一键处理_设置脚注 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(153168), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    FormatFootnotes()
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(153168), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If
                ' Step 19 needs both the table flag and the repeat-header setting in C_表格与图形处理.
                ' There is no skip branch, so when either is off no row is logged, but the step
                ' number still advances.
                If .C_企业化设置.一键处理_表格排版 And .C_表格与图形处理.跨页表格标题行重复 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(273442), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    ' The browse-or-adjust mode on the shared settings is set just before
                    ' RepeatTableHeaders and is not restored afterwards. It keeps this value after
                    ' the run ends.
                    .C_表格与图形处理.表格浏览模式 = WdFlySet.E_表格浏览或调整模式.设置所有跨页表格首行为标题并重复
                    RepeatTableHeaders()
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If
                ' Step 20: the table of contents is built only when Chk_限于选定区域 is False. When it
                ' is set, a skip-prefix row with its own description is logged instead, even
                ' though the step's flag is on.
                If .C_企业化设置.一键处理_设置目录 Then
                    SharedState.ClassSettings.mController.SetPercent(0)
                    SharedState.ClassSettings.mController.设置总完成量(StringTable.Lookup.GetProcess(268100))
                    If .Chk_限于选定区域 = False Then
                        SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272834) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(152658), "", 2, SharedState.ClassSettings.Col_重要颜色)
                        BuildTableOfContents()
                    Else
                        SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(273468), "", 2, SharedState.ClassSettings.Col_重要颜色)
                    End If
                Else
                    SharedState.ClassSettings.mController.排版ListView(.Cout_PB, StringTable.Lookup.GetProcess(60094), "", StringTable.Lookup.GetProcess(272848) & i.ToString & StringTable.Lookup.GetProcess(114720) & j.ToString, StringTable.Lookup.GetProcess(152658), "", 2, SharedState.ClassSettings.Col_重要颜色)
                End If
                i = i + 1
                If SharedState.ClassSettings.mController.Running = False Then
                    SharedState.ClassSettings.mController.Completed(True)
                    GoTo 收尾
                End If
            End With
收尾:
            ' Cleanup is reached by falling through after step 20, by a cancel, or by a No at a
            ' text-check prompt. The Word application reference is taken from the shared settings
            ' only for this block.
            Dim W As Application
            With SharedState.ClassSettings
                W = .oWORD

                ' Selecting the first paragraph of W0 puts the selection at that paragraph before
                ' the view is switched.
                SharedState.ClassSettings.W0.Paragraphs.First.Range.Select()
                ' With no special split pane, the active pane's view is set to print layout.
                ' Otherwise the window-level view is set instead. Either way the window ends in
                ' print layout.
                If W.ActiveWindow.View.SplitSpecial = Microsoft.Office.Interop.Word.WdSpecialPane.wdPaneNone Then
                    W.ActiveWindow.ActivePane.View.Type = Microsoft.Office.Interop.Word.WdViewType.wdPrintView
                Else
                    W.ActiveWindow.View.Type = Microsoft.Office.Interop.Word.WdViewType.wdPrintView
                End If
                ' The selection then moves to C_选择区域.Rng_开始点, so the user ends up at that stored
                ' range rather than at the first paragraph.
                SharedState.ClassSettings.C_选择区域.Rng_开始点.Select()
                ' Only this local reference is cleared; the application object is still held by
                ' the shared settings.
                W = Nothing
                ' End3 and DiffTime are fields of the class. The elapsed time is measured from
                ' BeginTime, which this method does not set, so it spans from whatever that field
                ' last held.
                End3 = System.DateTime.Now
                DiffTime = End3.Subtract(BeginTime)

                ' Mid keeps the first eight characters of the TimeSpan text. For example,
                ' 00:02:37.4812345 becomes 00:02:37, which gives hh:mm:ss for runs under one day.
                ' This report is sent through the controller with 11, False and 1 on every exit
                ' path, including cancel and a declined prompt.
                SharedState.ClassSettings.mController.后台控制主窗口(11, False, Mid(DiffTime.ToString, 1, 8), "", 1)

            End With

        End If
    End Sub


End Class
End Namespace
