' Recolours text in the active Word document by finding each run whose font colour equals the
' stored original colour and repainting it with the colour of a neighbouring character. The search
' runs on the Word selection, starting from the stored start point. It stops on cancel, on leaving
' the chosen range when that option is set, or when moving the selection fails. Each change is
' logged through the controller.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Win32
Imports Excel = Microsoft.Office.Interop.Excel
Imports Word = Microsoft.Office.Interop.Word

Imports System.Data
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Drawing

Partial Public Class Tools

    '=================================================================================================================================
    Dim VS_颜色替换_原颜色 As Color '可能要改动
    Dim VS_颜色替换_新颜色 As Color '可能要改动
    Dim VS_颜色替换_原目标为颜色 As Boolean
    Dim VS_颜色替换_新目标为颜色 As Boolean
    Dim VS_颜色替换_原突出显示 As Microsoft.Office.Interop.Word.WdColorIndex
    Dim VS_颜色替换_新突出显示 As Microsoft.Office.Interop.Word.WdColorIndex


    Private Sub 颜色比较替换方式()
        Try
            Dim r As Microsoft.Office.Interop.Word.Range
            Dim p As Microsoft.Office.Interop.Word.Range

            ' VB.RGB packs the colour as R + G*256 + B*65536, which is the number Word uses for
            ' font colours; for example, pure blue (0,0,255) gives 16711680.
            Dim BR As Integer = VB.RGB(VS_颜色替换_原颜色.R, VS_颜色替换_原颜色.G, VS_颜色替换_原颜色.B)

            Dim BYR As Integer = VB.RGB(VS_颜色替换_新颜色.R, VS_颜色替换_新颜色.G, VS_颜色替换_新颜色.B)

            Pri_SelectRange = WFS.oWORD.Selection

            ' Selecting the start point places the shared selection there, so the first search
            ' begins at that point.
            WFS.C_选择区域.Rng_开始点.Select()

            With Pri_SelectRange
                .Find.ClearFormatting()
                ' Empty search text with Format set means matching is by font colour alone.
                ' Execute is called without a replace option, so each match is only found, and the
                ' loop body recolours it.
                .Find.Font.Color = CType(BR, Microsoft.Office.Interop.Word.WdColor)
                .Find.Replacement.ClearFormatting()
                .Find.Replacement.Font.Color = CType(BYR, Microsoft.Office.Interop.Word.WdColor)
                With .Find
                    .Text = ""
                    .Replacement.Text = ""
                    .Forward = True
                    ' Because the search wraps, the loop relies on the exits below rather than on
                    ' Execute returning False at the document end.
                    .Wrap = Microsoft.Office.Interop.Word.WdFindWrap.wdFindContinue
                    .Format = True
                    .MatchCase = False
                    .MatchWholeWord = False
                    .MatchByte = True
                    .MatchWildcards = False
                    .MatchSoundsLike = False
                    .MatchAllWordForms = False
                End With

                Dim 外部字符_HaveValue As Object
                While .Find.Execute

                    '============单击“取消”时跳出循环
                    If WFS.mController.Running Then
                        ' Progress is the page count so far over total pages; for example, page 3
                        ' of 12 gives 25.
                        WFS.mController.SetPercent(CInt(.Information(Microsoft.Office.Interop.Word.WdInformation.wdActiveEndPageNumber)) / CInt(.Information(Microsoft.Office.Interop.Word.WdInformation.wdNumberOfPagesInDocument)) * 100)
                    Else
                        MsgBox("终止可能导致色彩混乱，是否退出？")
                        WFS.mController.Completed(True)
                        Exit Sub
                    End If

                    ' With the limit option on, the first match outside the chosen range ends the
                    ' whole search.
                    If WFS.Chk_限于选定区域 Then
                        外部字符_HaveValue = .InRange(WFS.C_选择区域.Rng_选择范围)
                        If 外部字符_HaveValue = False Then
                            Exit While
                        End If
                    End If

                    r = .Range
                    p = .Paragraphs(1).Range
                    If r.Font.Color = BR Then '=================替换操作
                        '如何避免最后一个段落的搜索问题
                        If r.End + 1 < p.End OrElse r.Start = 0 Then
                            p.SetRange(r.End, r.End + 1)
                        Else
                            p.SetRange(r.Start - 1, r.Start)
                        End If
                        r.Font.Color = p.Font.Color

                        ' Outline levels below the threshold are logged as headings in the
                        ' original colour; others are logged as body text in the default colour.
                        If r.ParagraphFormat.OutlineLevel < WFS.C_章与节.该级别前大纲段落强制处理 Then
                            WFS.mController.段落ListView(WFS.Cout_PB, VS_颜色替换_原颜色.Name & "→" & p.Font.Color.ToString, .Information(Microsoft.Office.Interop.Word.WdInformation.wdActiveEndPageNumber).ToString, p.Paragraphs(1).Range.Text, "（标题）" & r.Text, "", VS_颜色替换_原颜色)
                        Else
                            WFS.mController.段落ListView(WFS.Cout_PB, VS_颜色替换_原颜色.Name & "→" & p.Font.Color.ToString, .Information(Microsoft.Office.Interop.Word.WdInformation.wdActiveEndPageNumber).ToString, p.Paragraphs(1).Range.Text, "（正文）" & r.Text, "", WFS.Col_默认颜色)
                        End If
                    End If
                    ' Moving one character right takes the selection past the current match before
                    ' the next Execute; any failure here ends the loop.
                    Try
                        .MoveRight(Unit:=Microsoft.Office.Interop.Word.WdUnits.wdCharacter, Count:=1)
                    Catch
                        Exit While
                    End Try
                End While

                .Find.ClearFormatting()
                p = Nothing
            End With

            Pri_SelectRange = Nothing
            r = Nothing
        Catch ex As Exception
            ' Any COM or other error aborts the whole recolouring with a modal error box.
            MsgBox(ex.Message + vbLf + "，颜色整体替换失败！", MsgBoxStyle.SystemModal Or MsgBoxStyle.Critical)
            Exit Sub
        End Try

    End Sub
End Class
