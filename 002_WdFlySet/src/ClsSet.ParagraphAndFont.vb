' Converts Word paragraph and font settings to and from portable forms for the settings class. One
' private routine flattens a ParagraphFormat into a pipe-separated string of Chinese labels,
' numbers and flags, then stores it through ClassAppSettings under a key ending in
' "_Word_Paragraphs". A matching reader splits such a string and rebuilds a ParagraphFormat by
' position, so the field order in both routines must stay identical. A third function builds a
' Word Font from a System.Drawing font, a color and a Western font name. Option Strict Off lets
' the reader assign string fields straight to numeric and boolean properties through implicit
' conversion.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Data.SqlClient
Imports CustomMethods

Partial Public Class ClsSet

    Public Delegate Sub Event_参数加载EventHandler()

#Region "段落保存相关"

    ''' <summary>
    ''' Fields are written in fixed order: alignment label, outline label, three character-unit
    ''' indents, line units before and after, the spacing rule as an integer, the spacing value,
    ''' fourteen flags and a baseline label.
    ''' </summary>
    Private Sub OLD保存段落格式2(ByVal a As ClassAppSettings, ByVal wpf As ParagraphFormat, ByVal str As String)
        Dim Str2 As String = String.Empty
        With wpf
            ' Any alignment outside the five listed is written as "不处理对齐", which the reader
            ' recognises as its own case.
            Select Case .Alignment
                Case WdParagraphAlignment.wdAlignParagraphCenter
                    Str2 = "居中"
                Case WdParagraphAlignment.wdAlignParagraphDistribute
                    Str2 = "分散对齐"
                Case WdParagraphAlignment.wdAlignParagraphJustify
                    Str2 = "两端对齐"
                Case WdParagraphAlignment.wdAlignParagraphLeft
                    Str2 = "左对齐"
                Case WdParagraphAlignment.wdAlignParagraphRight
                    Str2 = "右对齐"
                Case Else
                    Str2 = "不处理对齐"
            End Select

            ' Only these ten levels append a field, and the reader takes every later value by
            ' fixed position.
            Select Case .OutlineLevel
                Case WdOutlineLevel.wdOutlineLevel1
                    Str2 = Str2 & "|第1级"
                Case WdOutlineLevel.wdOutlineLevel2
                    Str2 = Str2 & "|第2级"
                Case WdOutlineLevel.wdOutlineLevel3
                    Str2 = Str2 & "|第3级"
                Case WdOutlineLevel.wdOutlineLevel4
                    Str2 = Str2 & "|第4级"
                Case WdOutlineLevel.wdOutlineLevel5
                    Str2 = Str2 & "|第5级"
                Case WdOutlineLevel.wdOutlineLevel6
                    Str2 = Str2 & "|第6级"
                Case WdOutlineLevel.wdOutlineLevel7
                    Str2 = Str2 & "|第7级"
                Case WdOutlineLevel.wdOutlineLevel8
                    Str2 = Str2 & "|第8级"
                Case WdOutlineLevel.wdOutlineLevel9
                    Str2 = Str2 & "|第9级"
                Case WdOutlineLevel.wdOutlineLevelBodyText
                    Str2 = Str2 & "|正文文本"
            End Select

            Str2 = Str2 & "|" & .CharacterUnitLeftIndent
            Str2 = Str2 & "|" & .CharacterUnitRightIndent
            Str2 = Str2 & "|" & .CharacterUnitFirstLineIndent
            Str2 = Str2 & "|" & .LineUnitBefore
            Str2 = Str2 & "|" & .LineUnitAfter

            ' The rule is kept as its numeric value so the reader can assign the text straight
            ' back to LineSpacingRule.
            Str2 = Str2 & "|" & CType(.LineSpacingRule, Integer)

            ' For AtLeast and Exactly the spacing is already in points and is kept as is; for
            ' other rules it is divided by 12 to give lines, e.g. 18 points becomes 1.5.
            If .LineSpacingRule = WdLineSpacing.wdLineSpaceAtLeast Or .LineSpacingRule = WdLineSpacing.wdLineSpaceExactly Then
                Str2 = Str2 & "|" & CStr(.LineSpacing)
            Else
                Str2 = Str2 & "|" & CStr(.LineSpacing / 12)
            End If

            ' Each flag is appended in its string form, and the reader turns the text back into
            ' the property value by implicit conversion.
            Str2 = Str2 & "|" & .AutoAdjustRightIndent
            Str2 = Str2 & "|" & .DisableLineHeightGrid
            Str2 = Str2 & "|" & .WidowControl
            Str2 = Str2 & "|" & .KeepWithNext
            Str2 = Str2 & "|" & .KeepTogether
            Str2 = Str2 & "|" & .PageBreakBefore
            Str2 = Str2 & "|" & .NoLineNumber
            Str2 = Str2 & "|" & .Hyphenation
            Str2 = Str2 & "|" & .FarEastLineBreakControl
            Str2 = Str2 & "|" & .WordWrap
            Str2 = Str2 & "|" & .HangingPunctuation
            Str2 = Str2 & "|" & .HalfWidthPunctuationOnTopOfLine
            Str2 = Str2 & "|" & .AddSpaceBetweenFarEastAndAlpha
            Str2 = Str2 & "|" & .AddSpaceBetweenFarEastAndDigit

            ' Each recognised baseline gets a label; a value outside these five appends nothing.
            Select Case .BaseLineAlignment
                Case WdBaselineAlignment.wdBaselineAlignAuto
                    Str2 = Str2 & "|自动"
                Case WdBaselineAlignment.wdBaselineAlignTop
                    Str2 = Str2 & "|顶端对齐"
                Case WdBaselineAlignment.wdBaselineAlignCenter
                    Str2 = Str2 & "|居中"
                Case WdBaselineAlignment.wdBaselineAlignBaseline
                    Str2 = Str2 & "|基线对齐"
                Case WdBaselineAlignment.wdBaselineAlignFarEast50
                    Str2 = Str2 & "|底端对齐"
            End Select

        End With
        ' The whole string is stored under the caller's prefix plus "_Word_Paragraphs", so each
        ' prefix keeps one paragraph setting.
        a.SaveSetting(str & "_Word_Paragraphs", Str2)
    End Sub



    ''' <summary>
    ''' Builds a standalone Word Font from the dialog-style inputs; the Chinese font supplies the
    ''' name, size and styles, and the Western name fills the ASCII and other-script slots. Under On
    ''' Error Resume Next a failing assignment is skipped and f is still returned with whatever was
    ''' set.
    ''' </summary>
    Public Function 读取Word字体格式(ByVal 中文字体 As System.Drawing.Font, ByVal 字体颜色 As System.Drawing.Color, _
                                  ByVal 西文字体 As String, ByVal 格式 As Struct_自定义格式) As Microsoft.Office.Interop.Word.Font
        On Error Resume Next

        Dim f As New Microsoft.Office.Interop.Word.Font
        '字体
        With f
            .Name = 中文字体.Name
            .NameAscii = 西文字体
            .NameOther = 西文字体
            .NameFarEast = 中文字体.Name
            '字号
            Select Case 中文字体.Size
                Case 12.25
                    .Size = 12
                Case 14.25
                    .Size = 14
                Case 14.75
                    .Size = 15
                Case 15.25
                    .Size = 15
                Case 15.75
                    .Size = 16
                Case 21.75
                    .Size = 22
                Case 26.25
                    .Size = 26
                Case Else
                    .Size = 中文字体.Size
            End Select
            '加粗斜体删除线下划线
            .Bold = 中文字体.Bold
            .Italic = 中文字体.Italic
            .StrikeThrough = 中文字体.Strikeout
            If 中文字体.Underline = True Then
                .Underline = WdUnderline.wdUnderlineSingle
            Else : .Underline = Microsoft.Office.Interop.Word.WdUnderline.wdUnderlineNone
            End If
            '颜色
            If 字体颜色 = Color.Black Then
                .Color = Microsoft.Office.Interop.Word.WdColor.wdColorAutomatic
            Else
                .Color = RGB(字体颜色.R, 字体颜色.G, 字体颜色.B)
            End If
            '字符间距
            .Spacing = 0
            .Scaling = 100
            .Position = 0
            .Kerning = 1
        End With

        Return f
    End Function

#End Region
#Region "读取段落格式"

    ''' <summary>
    ''' Reverses OLD保存段落格式2, reading indices 0 to 23 in the writer's order and returning the format
    ''' as Object. Split replaces the array declared with 23 slots, so the declared size does not
    ''' limit how many fields arrive.
    ''' </summary>
    Private Function 读取段落格式2(ByVal str As String) As Object
        Dim str2(22) As String
        str2 = Split(str, "|")

        Dim wpf As New ParagraphFormat
        With wpf
            Select Case str2(0)
                Case "左对齐"
                    .Alignment = WdParagraphAlignment.wdAlignParagraphLeft
                Case "居中"
                    .Alignment = WdParagraphAlignment.wdAlignParagraphCenter
                Case "右对齐"
                    .Alignment = WdParagraphAlignment.wdAlignParagraphRight
                Case "两端对齐"
                    .Alignment = WdParagraphAlignment.wdAlignParagraphJustify
                Case "分散对齐"
                    .Alignment = WdParagraphAlignment.wdAlignParagraphDistribute
                Case "不处理对齐"
                    ' This case receives 9999999 rather than one of the five named alignments.
                    .Alignment = 9999999
            End Select

            Select Case str2(1)
                Case "第1级"
                    .OutlineLevel = WdOutlineLevel.wdOutlineLevel1
                Case "第2级"
                    .OutlineLevel = WdOutlineLevel.wdOutlineLevel2
                Case "第3级"
                    .OutlineLevel = WdOutlineLevel.wdOutlineLevel3
                Case "第4级"
                    .OutlineLevel = WdOutlineLevel.wdOutlineLevel4
                Case "第5级"
                    .OutlineLevel = WdOutlineLevel.wdOutlineLevel5
                Case "第6级"
                    .OutlineLevel = WdOutlineLevel.wdOutlineLevel6
                Case "第7级"
                    .OutlineLevel = WdOutlineLevel.wdOutlineLevel7
                Case "第8级"
                    .OutlineLevel = WdOutlineLevel.wdOutlineLevel8
                Case "第9级"
                    .OutlineLevel = WdOutlineLevel.wdOutlineLevel9
                Case "正文文本"
                    .OutlineLevel = WdOutlineLevel.wdOutlineLevelBodyText
            End Select


            .CharacterUnitLeftIndent = str2(2)
            .CharacterUnitRightIndent = str2(3)
            .CharacterUnitFirstLineIndent = str2(4)
            ' A Word Application is started only to call CentimetersToPoints and quit; each
            ' character unit is scaled by 0.176 cm, e.g. 2 units give 0.352 cm, about 9.98 points.
            Dim WdApp As New Microsoft.Office.Interop.Word.Application
            .LeftIndent = WdApp.CentimetersToPoints(.CharacterUnitLeftIndent * 0.176)
            .RightIndent = WdApp.CentimetersToPoints(.CharacterUnitRightIndent * 0.176)
            WdApp.Quit()
            ' The point-based first-line indent is zeroed and then the character-unit value is
            ' applied again, so the character unit is what remains; point spacing before and after
            ' is cleared ahead of the line units.
            .FirstLineIndent = 0
            .CharacterUnitFirstLineIndent = str2(4)
            .SpaceBefore = 0
            .SpaceBeforeAuto = 0
            .SpaceAfter = 0
            .SpaceAfterAuto = 0

            ' The rule is set to multiple before the line units are written and is replaced by the
            ' stored rule two steps later.
            .LineSpacingRule = WdLineSpacing.wdLineSpaceMultiple

            .LineUnitBefore = str2(5)
            .LineUnitAfter = str2(6)

            .LineSpacingRule = str2(7)

            ' Mirrors the writer: AtLeast and Exactly values are points, any other rule multiplies
            ' stored lines by 12, e.g. 1.5 becomes 18 points.
            If .LineSpacingRule = WdLineSpacing.wdLineSpaceAtLeast Or .LineSpacingRule = WdLineSpacing.wdLineSpaceExactly Then
                .LineSpacing = str2(8)
            Else
                .LineSpacing = CSng(str2(8)) * 12
            End If

            ' Fields 9 to 22 are the fourteen flags in the writer's order.
            .AutoAdjustRightIndent = str2(9)
            .DisableLineHeightGrid = str2(10)
            .WidowControl = str2(11)
            .KeepWithNext = str2(12)
            .KeepTogether = str2(13)
            .PageBreakBefore = str2(14)
            .NoLineNumber = str2(15)
            .Hyphenation = str2(16)
            .FarEastLineBreakControl = str2(17)
            .WordWrap = str2(18)
            .HangingPunctuation = str2(19)
            .HalfWidthPunctuationOnTopOfLine = str2(20)
            .AddSpaceBetweenFarEastAndAlpha = str2(21)
            .AddSpaceBetweenFarEastAndDigit = str2(22)

            ' Field 23 is the baseline label; an unknown label leaves BaseLineAlignment untouched.
            Select Case str2(23)
                Case "自动"
                    .BaseLineAlignment = WdBaselineAlignment.wdBaselineAlignAuto
                Case "顶端对齐"
                    .BaseLineAlignment = WdBaselineAlignment.wdBaselineAlignTop
                Case "居中"
                    .BaseLineAlignment = WdBaselineAlignment.wdBaselineAlignCenter
                Case "基线对齐"
                    .BaseLineAlignment = WdBaselineAlignment.wdBaselineAlignBaseline
                Case "底端对齐"
                    .BaseLineAlignment = WdBaselineAlignment.wdBaselineAlignFarEast50
            End Select

        End With

        Return wpf
    End Function

#End Region

End Class
