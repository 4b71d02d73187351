' Applies a stored custom font and paragraph format to the Word selection in one of three modes
' picked by an enum. Manual_格式快速设置 checks that the selection lies in the main text. It then either
' copies template properties onto the selection itself, or widens the selection to whole
' paragraphs and passes that range to a helper. The clearing path calls ClearFormatting first. The
' automatic path skips that step and calls the clearing helper once per paragraph.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices.Marshal
Imports System.Windows.Forms
Partial Public Class Manual
    ''' <summary>
    ''' Under On Error Resume Next, any property assignment that Word rejects is skipped and the
    ''' remaining assignments still run.
    ''' </summary>
    Public Sub Manual_格式快速设置(ByVal WFS As WdFlySet.ClsSet, ByVal E_当前快速设置模式 As WdFlySet.E_快速设置模式, ByVal 格式 As WdFlySet.Struct_自定义格式, ByVal 是否在表格内 As Boolean)
        On Error Resume Next
        Dim 段落格式 As Microsoft.Office.Interop.Word.ParagraphFormat = 格式.Word_Paragraphs, 字体格式 As Microsoft.Office.Interop.Word.Font = 格式.Word_Font
        Dim rng As Microsoft.Office.Interop.Word.Range, Sel As Microsoft.Office.Interop.Word.Selection = WFS.oWORD.Selection
        ' Selections in headers, footnotes, text boxes or other stories are refused with a modal
        ' message before anything changes.
        If WFS.oWORD.Selection.StoryType <> Microsoft.Office.Interop.Word.WdStoryType.wdMainTextStory Then MsgBox("选择的位置必须在正文中！", MsgBoxStyle.OkOnly + MsgBoxStyle.SystemModal + MsgBoxStyle.Critical) : Exit Sub
        If E_当前快速设置模式 = WdFlySet.E_快速设置模式.自动模式 Then
            ' Widens a partial selection to whole paragraphs, from the first paragraph's start to
            ' the last paragraph's end.
            rng = WFS.W0.Range(Sel.Paragraphs.Item(1).Range.Start, Sel.Paragraphs.Last.Range.End)
            自动模式_单个段落格式设置(rng, 段落格式, 字体格式)
        ElseIf E_当前快速设置模式 = WdFlySet.E_快速设置模式.仅复制模式 Then
            ' Only the exact selection is touched here. The template's names, size, bold, italic,
            ' underline, colour and strikethrough are copied, and every other listed effect is
            ' forced to a fixed plain value.
            With WFS.oWORD.Selection.Font
                .Name = 字体格式.Name
                .NameAscii = 字体格式.NameAscii
                .NameOther = 字体格式.NameOther
                .NameFarEast = 字体格式.NameFarEast
                .Size = 字体格式.Size
                .Bold = 字体格式.Bold
                .Italic = 字体格式.Italic
                .Underline = 字体格式.Underline
                .ColorIndex = 字体格式.ColorIndex
                .StrikeThrough = 字体格式.StrikeThrough
                .UnderlineColor = Microsoft.Office.Interop.Word.WdColor.wdColorAutomatic
                .DoubleStrikeThrough = 0
                .Outline = 0
                .Emboss = 0
                .Shadow = 0
                .Hidden = 0
                .SmallCaps = 0
                .AllCaps = 0
                .Engrave = 0
                .Scaling = 100
                .Kerning = 1
                .Animation = Microsoft.Office.Interop.Word.WdAnimation.wdAnimationNone
                .DisableCharacterSpaceGrid = False
                .EmphasisMark = Microsoft.Office.Interop.Word.WdEmphasisMark.wdEmphasisMarkNone
            End With
            With WFS.oWORD.Selection.ParagraphFormat
                .Alignment = 段落格式.Alignment
                .OutlineLevel = 段落格式.OutlineLevel
                .CharacterUnitLeftIndent = 段落格式.CharacterUnitLeftIndent
                .CharacterUnitRightIndent = 段落格式.CharacterUnitRightIndent
                .CharacterUnitFirstLineIndent = 段落格式.CharacterUnitFirstLineIndent
                .LeftIndent = 段落格式.LeftIndent
                .RightIndent = 段落格式.RightIndent
                .FirstLineIndent = 段落格式.FirstLineIndent
                ' Point spacing is zeroed so spacing comes only from the line-unit values copied
                ' next.
                .SpaceBefore = 0
                .SpaceBeforeAuto = 0
                .SpaceAfter = 0
                .SpaceAfterAuto = 0
                ' The rule is set to multiple before the line units are applied, then replaced by
                ' the template's rule just before LineSpacing. The final rule and value therefore
                ' both come from the template.
                .LineSpacingRule = Microsoft.Office.Interop.Word.WdLineSpacing.wdLineSpaceMultiple
                .LineUnitBefore = 段落格式.LineUnitBefore
                .LineUnitAfter = 段落格式.LineUnitAfter
                .LineSpacingRule = 段落格式.LineSpacingRule
                .LineSpacing = 段落格式.LineSpacing
                .AutoAdjustRightIndent = 段落格式.AutoAdjustRightIndent
                .DisableLineHeightGrid = 段落格式.DisableLineHeightGrid
                .WidowControl = 段落格式.WidowControl
                .KeepWithNext = 段落格式.KeepWithNext
                .KeepTogether = 段落格式.KeepTogether
                .PageBreakBefore = 段落格式.PageBreakBefore
                .NoLineNumber = 段落格式.NoLineNumber
                .Hyphenation = 段落格式.Hyphenation
                .FarEastLineBreakControl = 段落格式.FarEastLineBreakControl
                .WordWrap = 段落格式.WordWrap
                .HangingPunctuation = 段落格式.HangingPunctuation
                .HalfWidthPunctuationOnTopOfLine = 段落格式.HalfWidthPunctuationOnTopOfLine
                .AddSpaceBetweenFarEastAndAlpha = 段落格式.AddSpaceBetweenFarEastAndAlpha
                .AddSpaceBetweenFarEastAndDigit = 段落格式.AddSpaceBetweenFarEastAndDigit
                .BaseLineAlignment = 段落格式.BaseLineAlignment
            End With
        Else
            WFS.oWORD.Selection.ClearFormatting()
            rng = WFS.W0.Range(Sel.Paragraphs.Item(1).Range.Start, Sel.Paragraphs.Last.Range.End)
            清除模式_单个段落格式设置(rng, 段落格式, 字体格式)
        End If
        rng = Nothing
        Sel = Nothing
    End Sub
    Private Sub 清除模式_单个段落格式设置(ByVal lsRange As Microsoft.Office.Interop.Word.Range, _
                                 ByVal 段落格式 As Microsoft.Office.Interop.Word.ParagraphFormat, _
                                 ByVal 字体格式 As Microsoft.Office.Interop.Word.Font)
        Dim strText_字体 As String, rng As Microsoft.Office.Interop.Word.Range = lsRange
        ' When the first character's code is 63, its font name is saved and written back after the
        ' template font is applied, so only that character keeps its font.
        If Asc(rng.Characters.First.Text) = 63 Then '设置第一个字符为Wingding字符
            strText_字体 = rng.Characters.First.Font.Name
            rng.Font = 字体格式
            rng.Characters.First.Font.Name = strText_字体
        Else
            rng.Font = 字体格式
        End If
        rng.ParagraphFormat = 段落格式
        ' First-line indent is written again after the whole-format assignment, so the range ends
        ' with the template's value.
        rng.ParagraphFormat.FirstLineIndent = 段落格式.FirstLineIndent
        rng = Nothing
        lsRange = Nothing
    End Sub
    ''' <summary>
    ''' Auto mode: without clearing the selection's formatting first, each paragraph of the range in
    ''' turn gets the font and paragraph format as the clearing mode sets them.
    ''' </summary>
    Private Sub 自动模式_单个段落格式设置(ByVal lsRange As Microsoft.Office.Interop.Word.Range, _
                                 ByVal 段落格式 As Microsoft.Office.Interop.Word.ParagraphFormat, _
                                 ByVal 字体格式 As Microsoft.Office.Interop.Word.Font)
        ' Each paragraph is passed separately, so the first-character check runs per paragraph. A
        ' three-paragraph range gives three calls, each testing its own first character.
        For Each 段落 As Microsoft.Office.Interop.Word.Paragraph In lsRange.Paragraphs
            清除模式_单个段落格式设置(段落.Range, 段落格式, 字体格式)
        Next
    End Sub
End Class
