' Walks the Fields collection of WFS.W0, selecting each field through the shared Word selection
' and logging one ListView row per field through WFS.mController. One method highlights every
' field gray and colors its row by field type. Another clears italic, superscript and subscript
' only on fields that start a paragraph, then types two paragraph marks at the end with formatting
' set at the caret. A helper logs a field and unlinks it when asked. Each loop reports progress as
' a percentage and stops early, calling Completed(True), once Running is false.
Imports Microsoft.Office.Interop
Imports Word = Microsoft.Office.Interop.Word
Imports System.Drawing

Partial Public Class Getready


    ''' <summary>
    ''' 预处理 突出显示域 未经处理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetReady_预处理_突出显示域()
        ' Any Word error ends the whole pass at that field and is shown in a system-modal message
        ' box instead of propagating.
        Try

            Dim I_F As Integer
            Dim aFields As Word.Fields
            aFields = WFS.W0.Fields

            ' The count is read once and used as the percentage divisor; with zero fields the loop
            ' never runs, so it never divides by zero.
            I_F = aFields.Count
            WFS.mController.Display("突出显示域,共{" & CStr(I_F) & "}...")
            WFS.mController.设置总完成量("请最小化Word以提高速度")

            Dim aField As Word.Field
            Dim cell_cout As Integer
            Dim oS As Word.Selection
            ' oS is the live application Selection, so after each aField.Select() it describes the
            ' current field's range and page.
            oS = WFS.oWORD.Selection
            Dim a_type As String

            For Each aField In aFields
                cell_cout += 1
                a_type = aField.Type.ToString
                aField.Select()

                oS.Range.HighlightColorIndex = Word.WdColorIndex.wdGray25

                If WFS.mController.Running Then
                    ' Example: the 3rd of 12 fields gives 3 / 12 * 100 = 25.
                    WFS.mController.SetPercent(cell_cout / I_F * 100)

                    ' Rows for fields with Type 13 get the unprocessed color. Rows whose type name
                    ' occurs inside "EMBEDwdFieldEmbed" get the warning color; for example,
                    ' "wdFieldEmbed" is found at position 6. All other rows get the default color.
                    If aField.Type = 13 Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "突出显示域", oS.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, oS.Range.Text, "类型{" & a_type & "};代码{" & aField.Code.Text & "}", "", 111, WFS.Col_未处理颜色)
                    ElseIf InStr("EMBEDwdFieldEmbed", a_type) > 0 Then
                        WFS.mController.排版ListView(WFS.Cout_PB, "突出显示域", oS.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, oS.Range.Text, "类型{" & a_type & "};代码{" & aField.Code.Text & "}", "", 111, WFS.Col_警告颜色)
                    Else
                        WFS.mController.排版ListView(WFS.Cout_PB, "突出显示域", oS.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, oS.Range.Text, "类型{" & a_type & "};代码{" & aField.Code.Text & "}", "", 111, WFS.Col_默认颜色)
                    End If
                Else
                    ' The field just highlighted stays gray but gets no row, and later fields are
                    ' left untouched.
                    WFS.mController.Completed(True)
                    Exit Sub
                End If

            Next

            oS = Nothing
        Catch ex As Exception
            MsgBox(ex.Message & vbLf & "，突出显示域错误！", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.SystemModal)
        End Try
    End Sub
    ''' <summary>
    ''' 清除域上下标斜体格式 Format 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 清除域上下标斜体格式()
        Try


            Dim I_F As Integer = WFS.W0.Fields.Count

            WFS.W0.Select()
            Dim R1, R2, N_F As Integer

            R1 = WFS.oWORD.Selection.Start
            R2 = WFS.oWORD.Selection.End

            N_F = R1
            WFS.mController.Display("初始化域格式,共{" & CStr(I_F) & "}...")
            WFS.mController.设置总完成量("请最小化Word以提高速度")

            Dim aField As Word.Field
            Dim cell_cout As Integer
            Dim oS As Word.Selection
            oS = WFS.oWORD.Selection

            Dim a_type As String

            ' Collapsing leaves a caret at the start before the loop re-selects each field.
            oS.Collapse(Word.WdCollapseDirection.wdCollapseStart)

            For Each aField In WFS.W0.Fields
                cell_cout += 1
                a_type = aField.Type.ToString
                aField.Select()
                ' A field counts as paragraph-leading only when its selection start equals its
                ' first paragraph's start; only those get formatting cleared.
                If oS.Start = oS.Paragraphs(1).Range.Start Then

                    oS.Font.Italic = 0
                    oS.Font.Superscript = 0

                    oS.Font.Subscript = 0
                    ' Only the paragraph's first 15 characters are logged.
                    WFS.mController.排版ListView(WFS.Cout_PB, "{初始化域格式,段首}", oS.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(oS.Paragraphs(1).Range.Text, 15), "类型{" & a_type & "};代码{" & aField.Code.Text & "};文本{" & aField.Result.Text & "}", "", 111, WFS.Col_表格颜色)
                Else
                    WFS.mController.排版ListView(WFS.Cout_PB, "{初始化域格式,段中}", oS.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, Left(oS.Paragraphs(1).Range.Text, 15), "类型{" & a_type & "};代码{" & aField.Code.Text & "};文本{" & aField.Result.Text & "}", "", 111, WFS.Col_未处理颜色)
                End If

                ' Unlike the highlight pass, the stop check runs after the field is formatted and
                ' logged.
                If WFS.mController.Running Then
                    WFS.mController.SetPercent(cell_cout / I_F * 100)
                Else
                    WFS.mController.Completed(True)
                    Exit Sub
                End If
            Next

            WFS.oWORD.Selection.EndKey(Word.WdUnits.wdStory)

            ' Two paragraph marks are typed at the end of the story. The next font settings apply
            ' to text typed at the caret, first after the second mark, then one character back,
            ' between the marks.
            oS.TypeParagraph()
            oS.TypeParagraph()

            oS.Font.Superscript = True
            oS.Font.Italic = True
            oS.MoveLeft(Word.WdUnits.wdCharacter, 1)
            oS.Font.Subscript = True
            oS = Nothing
        Catch ex As Exception
            MsgBox(ex.Message & vbLf & "，清除上下标和斜体错误！", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.SystemModal)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing unless 是否进行转换 is True. The caller must have selected field0 first, because the
    ''' logged page and text come from the current selection.
    ''' </summary>
    Private Sub 域转化子函数(ByVal 是否进行转换 As Boolean, ByVal field0 As Word.Field, ByVal field_type As String, ByVal 颜色 As Color)
        Dim oS As Word.Selection
        oS = WFS.oWORD.Selection
        If 是否进行转换 Then
            If WFS.mController.Running Then
                WFS.mController.排版ListView(WFS.Cout_PB, "域转文本", oS.Information(Word.WdInformation.wdActiveEndPageNumber).ToString, oS.Range.Text, "√，类型{" & field_type & "};代码{" & field0.Code.Text & "};文本{" & field0.Result.Text & "}", "", 111, WFS.Col_默认颜色)
                ' Unlink replaces the field with its result text, so Code and Result are read for
                ' the log before this line.
                field0.Unlink()
            Else
                WFS.mController.Completed(True)
                Exit Sub
            End If
        End If
        oS = Nothing
    End Sub

End Class
