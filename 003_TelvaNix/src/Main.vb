' Four click handlers each crop the Word inline pictures the user has picked, passing every
' picture to InlineShapes_Picture_裁剪图形 with the spinner's crop size, a baseline value and a
' message text. They share one flow and differ only in which button they recolor, whether the
' baseline is a height or a width, the starting text of pz, and whether they cap the picture count
' at 8. Pictures come from the selection range, or, if that holds none, from the first paragraph
' of the selection. The shared flag SharedState.ClassSettings.Chk_Run blocks a second run while
' one is in progress, and every exit path after it is set clears it again.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports TelvaNix.Common3
Imports TelvaNix.Common
Imports TelvaNix.FontCommon
Imports System.Runtime.InteropServices
Imports TelvaNix.VBAHelper.Words
Imports App.Workspace

Namespace TelvaNix
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents 上部裁剪Button As System.Windows.Forms.Button
    Friend WithEvents 下部裁剪Button As System.Windows.Forms.Button
    Friend WithEvents 左侧裁剪Button As System.Windows.Forms.Button
    Friend WithEvents 右侧裁剪Button As System.Windows.Forms.Button
    ''' <summary>
    ''' The Checked state of this radio button switches all four handlers into baseline mode, where
    ''' a minimum picture dimension is computed and at least two pictures are required.
    ''' </summary>
    Friend WithEvents 选中图形以小图为基准裁剪RadioButton As System.Windows.Forms.RadioButton

#Region "裁剪组_格式快速设置"


    ''' <summary>
    ''' The baseline in this handler, when used, is the smallest picture height.
    ''' </summary>
    Private Sub 上部裁剪Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The whole body runs only when VBA equals 3; for any other value the click does nothing.
        If VBA = 3 Then

            ' With On Error Resume Next, a failing Word call continues at the next statement
            ' instead of throwing, so the color reset and Chk_Run = False at the end are still
            ' reached.
            On Error Resume Next
            ' If any of the four handlers has set Chk_Run and not yet cleared it, this click
            ' returns at once without touching the button color or the settings.
            If SharedState.ClassSettings.Chk_Run Then Exit Sub
            SharedState.ClassSettings.Chk_Run = True

            上部裁剪Button.BackColor = Color.LimeGreen


            ' The spinner value is stored before any picture is checked, so it is kept even when
            ' the handler later stops with a message.
            My.Settings.VS_格式快速设置_图形裁剪尺寸 = Convert.ToSingle(图形裁剪尺寸NumericUpDown.Value)
            My.Settings.Save() '保存配置

            Dim aw As InlineShape, ah As Single
            ' 连续性 is read back from the stored setting and passed unchanged to every crop call.
            Dim 连续性 As Single = My.Settings.VS_格式快速设置_图形裁剪尺寸
            ' pz is handed to the crop helper as text; in baseline mode a second prefix is placed
            ' in front of it.
            Dim pz As String = "，为保证图片大小的连续性，将各图片尺寸按底部最小图片裁剪到cm"

            ' The selection range is the first source of pictures; the paragraph fallback is tried
            ' only when this count is 0.
            If SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes.Count > 0 Then
                ' More than 8 selected pictures are refused with a message, and nothing is
                ' cropped.
                If SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes.Count <= 8 Then
                    If 选中图形以小图为基准裁剪RadioButton.Checked Then
                        ' A minimum over one picture is just that picture, so baseline mode needs
                        ' at least two. This early exit restores the button color and clears
                        ' Chk_Run itself.
                        If SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes.Count = 1 Then
                            MsgBox("只选中一张图片时系统不能执行““以最小图片为基准””的裁剪。", vbSystemModal, "VB.Net提示您")
                            上部裁剪Button.BackColor = Control.DefaultBackColor
                            SharedState.ClassSettings.Chk_Run = False
                            Exit Sub
                        Else
                            ' This is a running minimum seeded with the first picture. For heights
                            ' of 120, 90 and 150 points, ah goes 120, then 90, and stays 90. In
                            ' normal mode ah keeps its default of 0.
                            ah = SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes(1).Height
                            For Each aw In SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes
                                If aw.Height < ah Then
                                    ah = aw.Height
                                End If
                            Next
                            pz = "，为保证图片大小的连续性，将各图片尺寸按照底部最小图片裁剪到" & pz
                        End If

                    End If

                    ' Every picture is cropped with the same 连续性, ah and pz, so all share one
                    ' baseline.
                    For Each aw In SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes
                        InlineShapes_Picture_裁剪图形(aw, 连续性, ah, pz)
                    Next



                Else
                    MsgBox("您所选择的图片超过8张，无法操作，最多仅能同时对8张及以下的图片实施更改尺寸操作，还请见谅。！", vbSystemModal, "VB.Net提示您")
                End If

            ElseIf SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes.Count > 0 Then
                ' This path is reached only when the selection range holds no pictures, for
                ' example when the cursor sits in a picture paragraph. No 8-picture cap is checked
                ' here.
                If 选中图形以小图为基准裁剪RadioButton.Checked Then
                    If SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes.Count = 1 Then
                        MsgBox("光标处段落只含一张图片时系统不能执行““以最小图片为基准””的裁剪。", vbSystemModal, "VB.Net提示您")
                        上部裁剪Button.BackColor = Control.DefaultBackColor
                        SharedState.ClassSettings.Chk_Run = False
                        Exit Sub
                    Else
                        ' This is the same minimum-height scan, run over the paragraph's pictures
                        ' instead of the selection's.
                        ah = SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes(1).Height
                        For Each aw In SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes
                            If aw.Height < ah Then
                                ah = aw.Height
                            End If
                        Next
                        pz = "，为保证图片大小的连续性，将各图片尺寸按照底部最小图片裁剪到" & pz
                    End If

                End If

                ' Each picture of the paragraph is cropped with the shared values.
                For Each aw In SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes
                    InlineShapes_Picture_裁剪图形(aw, 连续性, ah, pz)
                Next
            Else
                ' Neither the selection nor its first paragraph holds an inline picture, so only a
                ' message is shown.
                MsgBox("请先选中你要更改尺寸的图片然后再运行，不要在没选中图片时运行。", vbSystemModal, "VB.Net提示您")
            End If
            上部裁剪Button.BackColor = Control.DefaultBackColor
            ' Clearing the flag on the normal exit lets the next click of any of the four buttons
            ' run.
            SharedState.ClassSettings.Chk_Run = False
        End If
    End Sub


    ''' <summary>
    ''' This handler follows the same flow and height-based baseline as the top handler, but it sets
    ''' no upper limit on the number of selected pictures.
    ''' </summary>
    Private Sub BottomCropButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If VBA = 3 Then


            ' Errors skip ahead to the next statement, so the cleanup at the end still runs after
            ' a failed Word call.
            On Error Resume Next
            If SharedState.ClassSettings.Chk_Run Then Exit Sub
            SharedState.ClassSettings.Chk_Run = True
            下部裁剪Button.BackColor = Color.LimeGreen
            My.Settings.VS_格式快速设置_图形裁剪尺寸 = Convert.ToSingle(图形裁剪尺寸NumericUpDown.Value)
            My.Settings.Save() '保存配置

            Dim aw As InlineShape, ah As Single
            Dim 连续性 As Single = My.Settings.VS_格式快速设置_图形裁剪尺寸
            Dim pz As String = "，为保证图片大小的连续性，将各图片尺寸按顶部最小图片裁剪到cm"

            ' Any number of selected pictures above 0 is accepted here.
            If SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes.Count > 0 Then
                If 选中图形以小图为基准裁剪RadioButton.Checked Then
                    If SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes.Count = 1 Then
                        MsgBox("只选中一张图片时系统不能执行““以最小图片为基准””的裁剪。", vbSystemModal, "VB.Net提示您")
                        下部裁剪Button.BackColor = Control.DefaultBackColor
                        SharedState.ClassSettings.Chk_Run = False
                        Exit Sub
                    Else
                        ' The minimum height is found over the selected pictures. For heights of
                        ' 80 and 60, ah ends at 60.
                        ah = SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes(1).Height
                        For Each aw In SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes
                            If aw.Height < ah Then
                                ah = aw.Height
                            End If
                        Next
                        pz = "，为保证图片大小的连续性，将各图片尺寸按照底部最小图片裁剪到" & pz
                    End If

                End If

                ' Every selected picture gets the same arguments.
                For Each aw In SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes
                    InlineShapes_Picture_裁剪图形(aw, 连续性, ah, pz)
                Next

            ElseIf SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes.Count > 0 Then
                ' This is the paragraph fallback with the same single-picture check as the
                ' selection path.
                If 选中图形以小图为基准裁剪RadioButton.Checked Then
                    If SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes.Count = 1 Then
                        MsgBox("光标处段落只含一张图片时系统不能执行““以最小图片为基准””的裁剪。", vbSystemModal, "VB.Net提示您")
                        下部裁剪Button.BackColor = Control.DefaultBackColor
                        SharedState.ClassSettings.Chk_Run = False
                        Exit Sub
                    Else
                        ' The minimum-height scan runs over the paragraph's pictures.
                        ah = SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes(1).Height
                        For Each aw In SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes
                            If aw.Height < ah Then
                                ah = aw.Height
                            End If
                        Next
                        pz = "，为保证图片大小的连续性，将各图片尺寸按照底部最小图片裁剪到" & pz
                    End If

                End If


                ' Each paragraph picture is cropped with the shared baseline.
                For Each aw In SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes
                    InlineShapes_Picture_裁剪图形(aw, 连续性, ah, pz)
                Next
            Else
                ' No picture was found in the selection or its first paragraph.
                MsgBox("请先选中你要更改尺寸的图片然后再运行，不要在没选中图片时运行。", vbSystemModal, "VB.Net提示您")
            End If

            下部裁剪Button.BackColor = Control.DefaultBackColor
            ' Released here so that later clicks are not blocked.
            SharedState.ClassSettings.Chk_Run = False
        End If
    End Sub

    ''' <summary>
    ''' This handler follows the same flow as the top handler, but the baseline is the smallest
    ''' picture width.
    ''' </summary>
    Private Sub LeftCropButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If VBA = 3 Then

            On Error Resume Next
            If SharedState.ClassSettings.Chk_Run Then Exit Sub
            SharedState.ClassSettings.Chk_Run = True
            左侧裁剪Button.BackColor = Color.LimeGreen
            My.Settings.VS_格式快速设置_图形裁剪尺寸 = Convert.ToSingle(图形裁剪尺寸NumericUpDown.Value)
            My.Settings.Save() '保存配置

            Dim aw As InlineShape, ah As Single
            Dim 连续性 As Single = My.Settings.VS_格式快速设置_图形裁剪尺寸
            Dim pz As String = "，为保证图片大小的连续性，将各图片尺寸按左边最小图片裁剪到cm"

            If SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes.Count > 0 Then
                ' The 8-picture cap applies to pictures taken from the selection range.
                If SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes.Count <= 8 Then
                    If 选中图形以小图为基准裁剪RadioButton.Checked Then
                        If SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes.Count = 1 Then
                            MsgBox("只选中一张图片时系统不能执行““以最小图片为基准””的裁剪。", vbSystemModal, "VB.Net提示您")
                            左侧裁剪Button.BackColor = Control.DefaultBackColor
                            SharedState.ClassSettings.Chk_Run = False
                            Exit Sub
                        Else
                            ' The minimum is taken over widths. For widths of 200, 160 and 180, ah
                            ' ends at 160.
                            ah = SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes(1).Width
                            For Each aw In SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes
                                If aw.Width < ah Then
                                    ah = aw.Width
                                End If
                            Next
                            pz = "，为保证图片大小的连续性，将各图片尺寸按照底部最小图片裁剪到" & pz
                        End If

                    End If
                    ' All selected pictures share one width baseline.
                    For Each aw In SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes
                        InlineShapes_Picture_裁剪图形(aw, 连续性, ah, pz)
                    Next

                Else
                    MsgBox("您所选择的图片超过8张，无法操作，最多仅能同时对8张及以下的图片实施更改尺寸操作，还请见谅。！", vbSystemModal, "VB.Net提示您")
                End If
            ElseIf SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes.Count > 0 Then


                ' The paragraph fallback has no count cap but still needs two pictures in baseline
                ' mode.
                If 选中图形以小图为基准裁剪RadioButton.Checked Then
                    If SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes.Count = 1 Then
                        MsgBox("光标处段落只含一张图片时系统不能执行““以最小图片为基准””的裁剪。", vbSystemModal, "VB.Net提示您")
                        左侧裁剪Button.BackColor = Control.DefaultBackColor
                        SharedState.ClassSettings.Chk_Run = False
                        Exit Sub
                    Else
                        ' The width minimum is taken over the paragraph's pictures.
                        ah = SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes(1).Width
                        For Each aw In SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes
                            If aw.Width < ah Then
                                ah = aw.Width
                            End If
                        Next
                        pz = "，为保证图片大小的连续性，将各图片尺寸按照底部最小图片裁剪到" & pz
                    End If

                End If
                For Each aw In SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes
                    InlineShapes_Picture_裁剪图形(aw, 连续性, ah, pz)
                Next
            Else
                ' Shown when no inline picture is found at all.
                MsgBox("请先选中你要更改尺寸的图片然后再运行，不要在没选中图片时运行。", vbSystemModal, "VB.Net提示您")
            End If

            左侧裁剪Button.BackColor = Control.DefaultBackColor
            ' Normal exit releases the shared flag.
            SharedState.ClassSettings.Chk_Run = False
        End If
    End Sub

    ''' <summary>
    ''' This handler matches the left handler step for step: the same width baseline, the same
    ''' 8-picture cap, and the same starting text for pz. Only the button it recolors differs.
    ''' </summary>
    Private Sub RightCropButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If VBA = 3 Then


            On Error Resume Next
            If SharedState.ClassSettings.Chk_Run Then Exit Sub
            SharedState.ClassSettings.Chk_Run = True
            右侧裁剪Button.BackColor = Color.LimeGreen
            My.Settings.VS_格式快速设置_图形裁剪尺寸 = Convert.ToSingle(图形裁剪尺寸NumericUpDown.Value)
            My.Settings.Save() '保存配置

            Dim aw As InlineShape, ah As Single
            Dim 连续性 As Single = My.Settings.VS_格式快速设置_图形裁剪尺寸
            Dim pz As String = "，为保证图片大小的连续性，将各图片尺寸按左边最小图片裁剪到cm"


            ' The selection range is tried first, and the first paragraph only when the range
            ' holds no pictures.
            If SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes.Count > 0 Then
                If SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes.Count <= 8 Then
                    If 选中图形以小图为基准裁剪RadioButton.Checked Then
                        If SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes.Count = 1 Then
                            MsgBox("只选中一张图片时系统不能执行““以最小图片为基准””的裁剪。", vbSystemModal, "VB.Net提示您")
                            右侧裁剪Button.BackColor = Control.DefaultBackColor
                            SharedState.ClassSettings.Chk_Run = False
                            Exit Sub
                        Else
                            ' The width minimum is seeded with the first picture. With a
                            ' single-picture selection this line is never reached, because of the
                            ' check above.
                            ah = SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes(1).Width
                            For Each aw In SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes
                                If aw.Width < ah Then
                                    ah = aw.Width
                                End If
                            Next
                            pz = "，为保证图片大小的连续性，将各图片尺寸按照底部最小图片裁剪到" & pz
                        End If
                    End If
                    ' Each selected picture is cropped with the same 连续性, ah and pz.
                    For Each aw In SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes
                        InlineShapes_Picture_裁剪图形(aw, 连续性, ah, pz)
                    Next

                Else
                    MsgBox("您所选择的图片超过8张，无法操作，最多仅能同时对8张及以下的图片实施更改尺寸操作，还请见谅。！", vbSystemModal, "VB.Net提示您")
                End If
            ElseIf SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes.Count > 0 Then
                ' Baseline mode on the paragraph path also refuses a lone picture.
                If 选中图形以小图为基准裁剪RadioButton.Checked Then
                    If SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes.Count = 1 Then
                        MsgBox("光标处段落只含一张图片时系统不能执行““以最小图片为基准””的裁剪。", vbSystemModal, "VB.Net提示您")
                        右侧裁剪Button.BackColor = Control.DefaultBackColor
                        SharedState.ClassSettings.Chk_Run = False
                        Exit Sub
                    Else
                        ' The width minimum is taken over the paragraph's pictures.
                        ah = SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes(1).Width
                        For Each aw In SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes
                            If aw.Width < ah Then
                                ah = aw.Width
                            End If
                        Next
                        pz = "，为保证图片大小的连续性，将各图片尺寸按照底部最小图片裁剪到" & pz
                    End If
                End If
                ' Crops each picture of the paragraph with the shared values.
                For Each aw In SharedState.ClassSettings.oWORD.Selection.Paragraphs.First.Range.InlineShapes
                    InlineShapes_Picture_裁剪图形(aw, 连续性, ah, pz)
                Next
            Else
                ' Shown when no inline picture is in the selection or its first paragraph.
                MsgBox("请先选中你要更改尺寸的图片然后再运行，不要在没选中图片时运行。", vbSystemModal, "VB.Net提示您")
            End If

            右侧裁剪Button.BackColor = Control.DefaultBackColor
            ' Clearing the flag here ends the run, so any of the four buttons can start the next
            ' one.
            SharedState.ClassSettings.Chk_Run = False
        End If
    End Sub


#End Region

End Class


End Namespace
