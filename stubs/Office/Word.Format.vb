' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word): formatting values. A Font or ParagraphFormat either holds
' its own values (New Font, Find.Font, a style's font) or reads and writes the characters (Font) or the paragraph marks
' (ParagraphFormat) of a range. Shading, Borders and TabStops are views on the values of the object they belong to.
Imports System.Text

Namespace Microsoft.Office.Interop.Word

    ''' <summary>Formatting values by name: its own dictionary, or the characters of a bound range.</summary>
    Public MustInherit Class FormatBag
        Friend ReadOnly Own As New Dictionary(Of String, Object)
        Friend Target As Range

        ''' <summary>The value a key has when nothing set it.</summary>
        Friend MustOverride Function DefaultOf(key As String) As Object
        ''' <summary>The characters (Font) or paragraph marks (ParagraphFormat) the bound range stores values in.</summary>
        Friend Overridable Function Slots() As List(Of CharInfo)
            Return New List(Of CharInfo)
        End Function
        Friend Overridable Function SlotValues(c As CharInfo) As Dictionary(Of String, Object)
            Return c.Font
        End Function
        Friend Overridable Sub SetSlotValues(c As CharInfo, d As Dictionary(Of String, Object))
            c.Font = d
        End Sub

        ''' <summary>The value of key: the own value, or the common value of the range (wdUndefined / "" when they differ).</summary>
        Friend Function Value(key As String) As Object
            Dim v As Object = Nothing
            If Target Is Nothing Then
                If Own.TryGetValue(key, v) Then Return v
                Return DefaultOf(key)
            End If
            Dim first As Boolean = True, result As Object = DefaultOf(key)
            For Each c In Slots()
                Dim d = SlotValues(c)
                If d Is Nothing OrElse Not d.TryGetValue(key, v) Then v = DefaultOf(key)
                If first Then
                    result = v : first = False
                ElseIf Not Object.Equals(result, v) Then
                    Return If(TypeOf result Is String, CObj(""), CObj(WdConstants.wdUndefined))
                End If
            Next
            Return result
        End Function

        Friend Sub Assign(key As String, v As Object)
            If Target Is Nothing Then
                Own(key) = v
                Return
            End If
            Dim done As New Dictionary(Of Dictionary(Of String, Object), Dictionary(Of String, Object))
            Dim empty As New Dictionary(Of String, Object)
            For Each c In Slots()
                Dim d = If(SlotValues(c), empty), n As Dictionary(Of String, Object) = Nothing
                If Not done.TryGetValue(d, n) Then
                    n = New Dictionary(Of String, Object)(d)
                    n(key) = v
                    done(d) = n
                End If
                SetSlotValues(c, n)
            Next
            Target.Document?.Touch()
        End Sub

        ''' <summary>The keys set on this bag (own values) or the keys of the first slot (bound); the highlight is the range's
        ''' own (Range.HighlightColorIndex), as in Word, and no Font value: a Font read, duplicated or assigned carries none.</summary>
        Friend Function SetValues() As Dictionary(Of String, Object)
            If Target Is Nothing Then Return New Dictionary(Of String, Object)(Own)
            Dim s = Slots()
            If s.Count = 0 OrElse SlotValues(s(0)) Is Nothing Then Return New Dictionary(Of String, Object)
            Dim result As New Dictionary(Of String, Object)
            For Each k In SlotValues(s(0)).Keys.Where(Function(x) x <> "HighlightColorIndex").ToList()
                result(k) = Value(k)
            Next
            Return result
        End Function

        ''' <summary>The application of the bound range, or for own values the running Word (started when none runs).</summary>
        Public ReadOnly Property Application As Application
            Get
                If Target IsNot Nothing Then Return Target.Application
                Return Application.Current()
            End Get
        End Property

        ''' <summary>Takes the own values of another bag (a copy of a table or cell) and returns itself.</summary>
        Friend Function OwnFrom(source As FormatBag) As FormatBag
            For Each kv In source.Own : Own(kv.Key) = kv.Value : Next
            Return Me
        End Function

        Friend Sub CopyFrom(source As FormatBag)
            For Each kv In source.SetValues()
                Assign(kv.Key, kv.Value)
            Next
        End Sub
    End Class

    ''' <summary>Character formatting. Bold and the other flags are Integers (True = -1) as in Word.</summary>
    Partial Public Class Font
        Inherits FormatBag

        Friend Shared ReadOnly Defaults As New Dictionary(Of String, Object) From {
            {"NameAscii", "Times New Roman"}, {"NameOther", "Times New Roman"}, {"NameFarEast", "宋体"}, {"NameBi", "Times New Roman"},
            {"Size", 10.5F}, {"Underline", WdUnderline.wdUnderlineNone}, {"UnderlineColor", WdColor.wdColorAutomatic},
            {"Color", WdColor.wdColorAutomatic}, {"ColorIndex", WdColorIndex.wdAuto}, {"Spacing", 0.0F}, {"Scaling", 100},
            {"Kerning", 0.0F}, {"Animation", WdAnimation.wdAnimationNone}, {"DisableCharacterSpaceGrid", False},
            {"EmphasisMark", WdEmphasisMark.wdEmphasisMarkNone}, {"HighlightColorIndex", WdColorIndex.wdNoHighlight}}

        Public Sub New()
        End Sub

        Friend Sub New(target As Range)
            Me.Target = target
        End Sub

        Friend Overrides Function DefaultOf(key As String) As Object
            Dim v As Object = Nothing
            If Defaults.TryGetValue(key, v) Then Return v
            If key.StartsWith("Shading.") OrElse key.StartsWith("Border") Then Return Shading.DefaultOf(key)
            Return 0
        End Function

        Friend Overrides Function Slots() As List(Of CharInfo)
            Return Target.CharSlots()
        End Function

        ''' <summary>Setting Name sets the western names, and the Far East name too when the name is not plain ASCII.</summary>
        Public Property Name As String
            Get
                Return Value("NameAscii")
            End Get
            Set(v As String)
                Assign("NameAscii", v)
                Assign("NameOther", v)
                If v IsNot Nothing AndAlso v.Any(Function(ch) AscW(ch) > 127) Then Assign("NameFarEast", v)
            End Set
        End Property

        Public ReadOnly Property Shading As Shading
            Get
                Return New Shading(Me, "Shading.")
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Me, "Border")
            End Get
        End Property

        Public Function Duplicate() As Font
            Dim f As New Font
            For Each kv In SetValues()
                f.Own(kv.Key) = kv.Value
            Next
            Return f
        End Function

        Public Sub Reset()
            If Target Is Nothing Then
                Own.Clear()
            Else
                For Each c In Slots()
                    c.Font = CharInfo.NoValues
                Next
            End If
        End Sub

        Public Property NameAscii As String
            Get
                Return Value("NameAscii")
            End Get
            Set(v As String)
                Assign("NameAscii", v)
            End Set
        End Property
        Public Property NameOther As String
            Get
                Return Value("NameOther")
            End Get
            Set(v As String)
                Assign("NameOther", v)
            End Set
        End Property
        Public Property NameFarEast As String
            Get
                Return Value("NameFarEast")
            End Get
            Set(v As String)
                Assign("NameFarEast", v)
            End Set
        End Property
        Public Property NameBi As String
            Get
                Return Value("NameBi")
            End Get
            Set(v As String)
                Assign("NameBi", v)
            End Set
        End Property
        Public Property Size As Single
            Get
                Return Value("Size")
            End Get
            Set(v As Single)
                Assign("Size", v)
            End Set
        End Property
        Public Property Bold As Integer
            Get
                Return Value("Bold")
            End Get
            Set(v As Integer)
                Assign("Bold", v)
            End Set
        End Property
        Public Property Italic As Integer
            Get
                Return Value("Italic")
            End Get
            Set(v As Integer)
                Assign("Italic", v)
            End Set
        End Property
        Public Property Underline As WdUnderline
            Get
                Return Value("Underline")
            End Get
            Set(v As WdUnderline)
                Assign("Underline", v)
            End Set
        End Property
        Public Property UnderlineColor As WdColor
            Get
                Return Value("UnderlineColor")
            End Get
            Set(v As WdColor)
                Assign("UnderlineColor", v)
            End Set
        End Property
        Public Property StrikeThrough As Integer
            Get
                Return Value("StrikeThrough")
            End Get
            Set(v As Integer)
                Assign("StrikeThrough", v)
            End Set
        End Property
        Public Property DoubleStrikeThrough As Integer
            Get
                Return Value("DoubleStrikeThrough")
            End Get
            Set(v As Integer)
                Assign("DoubleStrikeThrough", v)
            End Set
        End Property
        Public Property Superscript As Integer
            Get
                Return Value("Superscript")
            End Get
            Set(v As Integer)
                Assign("Superscript", v)
            End Set
        End Property
        Public Property Subscript As Integer
            Get
                Return Value("Subscript")
            End Get
            Set(v As Integer)
                Assign("Subscript", v)
            End Set
        End Property
        Public Property Color As WdColor
            Get
                Return Value("Color")
            End Get
            Set(v As WdColor)
                Assign("Color", v)
            End Set
        End Property
        Public Property ColorIndex As WdColorIndex
            Get
                Return Value("ColorIndex")
            End Get
            Set(v As WdColorIndex)
                Assign("ColorIndex", v)
            End Set
        End Property
        Public Property Spacing As Single
            Get
                Return Value("Spacing")
            End Get
            Set(v As Single)
                Assign("Spacing", v)
            End Set
        End Property
        Public Property Scaling As Integer
            Get
                Return Value("Scaling")
            End Get
            Set(v As Integer)
                Assign("Scaling", v)
            End Set
        End Property
        Public Property Position As Integer
            Get
                Return Value("Position")
            End Get
            Set(v As Integer)
                Assign("Position", v)
            End Set
        End Property
        Public Property Kerning As Single
            Get
                Return Value("Kerning")
            End Get
            Set(v As Single)
                Assign("Kerning", v)
            End Set
        End Property
        Public Property Outline As Integer
            Get
                Return Value("Outline")
            End Get
            Set(v As Integer)
                Assign("Outline", v)
            End Set
        End Property
        Public Property Emboss As Integer
            Get
                Return Value("Emboss")
            End Get
            Set(v As Integer)
                Assign("Emboss", v)
            End Set
        End Property
        Public Property Shadow As Integer
            Get
                Return Value("Shadow")
            End Get
            Set(v As Integer)
                Assign("Shadow", v)
            End Set
        End Property
        Public Property Hidden As Integer
            Get
                Return Value("Hidden")
            End Get
            Set(v As Integer)
                Assign("Hidden", v)
            End Set
        End Property
        Public Property SmallCaps As Integer
            Get
                Return Value("SmallCaps")
            End Get
            Set(v As Integer)
                Assign("SmallCaps", v)
            End Set
        End Property
        Public Property AllCaps As Integer
            Get
                Return Value("AllCaps")
            End Get
            Set(v As Integer)
                Assign("AllCaps", v)
            End Set
        End Property
        Public Property Engrave As Integer
            Get
                Return Value("Engrave")
            End Get
            Set(v As Integer)
                Assign("Engrave", v)
            End Set
        End Property
        Public Property Animation As WdAnimation
            Get
                Return Value("Animation")
            End Get
            Set(v As WdAnimation)
                Assign("Animation", v)
            End Set
        End Property
        Public Property DisableCharacterSpaceGrid As Boolean
            Get
                Return Value("DisableCharacterSpaceGrid")
            End Get
            Set(v As Boolean)
                Assign("DisableCharacterSpaceGrid", v)
            End Set
        End Property
        Public Property EmphasisMark As WdEmphasisMark
            Get
                Return Value("EmphasisMark")
            End Get
            Set(v As WdEmphasisMark)
                Assign("EmphasisMark", v)
            End Set
        End Property
        Public Property HighlightColorIndex As WdColorIndex
            Get
                Return Value("HighlightColorIndex")
            End Get
            Set(v As WdColorIndex)
                Assign("HighlightColorIndex", v)
            End Set
        End Property
    End Class

    ''' <summary>Paragraph formatting, stored on each paragraph's mark.</summary>
    Partial Public Class ParagraphFormat
        Inherits FormatBag

        Friend Shared ReadOnly Defaults As New Dictionary(Of String, Object) From {
            {"Alignment", WdParagraphAlignment.wdAlignParagraphJustify}, {"OutlineLevel", WdOutlineLevel.wdOutlineLevelBodyText},
            {"BaseLineAlignment", WdBaselineAlignment.wdBaselineAlignAuto}, {"LeftIndent", 0.0F}, {"RightIndent", 0.0F},
            {"FirstLineIndent", 0.0F}, {"CharacterUnitLeftIndent", 0.0F}, {"CharacterUnitRightIndent", 0.0F},
            {"CharacterUnitFirstLineIndent", 0.0F}, {"SpaceBefore", 0.0F}, {"SpaceAfter", 0.0F}, {"LineUnitBefore", 0.0F},
            {"LineUnitAfter", 0.0F}, {"LineSpacingRule", WdLineSpacing.wdLineSpaceSingle}, {"LineSpacing", 12.0F},
            {"AutoAdjustRightIndent", -1}, {"WidowControl", -1}, {"FarEastLineBreakControl", -1}, {"WordWrap", -1},
            {"HangingPunctuation", -1}, {"AddSpaceBetweenFarEastAndAlpha", -1}, {"AddSpaceBetweenFarEastAndDigit", -1},
            {"Hyphenation", -1}, {"Style", "正文"}}

        Public Sub New()
        End Sub

        Friend Sub New(target As Range)
            Me.Target = target
        End Sub

        Friend Overrides Function DefaultOf(key As String) As Object
            Dim v As Object = Nothing
            If Defaults.TryGetValue(key, v) Then Return v
            If key = "TabStops" Then Return ""
            If key = "ListString" Then Return ""
            If key.StartsWith("Shading.") OrElse key.StartsWith("Border") Then Return Shading.DefaultOf(key)
            Return 0
        End Function

        Friend Overrides Function Slots() As List(Of CharInfo)
            Return Target.MarkSlots()
        End Function
        Friend Overrides Function SlotValues(c As CharInfo) As Dictionary(Of String, Object)
            Return c.Para
        End Function
        Friend Overrides Sub SetSlotValues(c As CharInfo, d As Dictionary(Of String, Object))
            c.Para = d
        End Sub

        Public ReadOnly Property TabStops As TabStops
            Get
                Return New TabStops(Me)
            End Get
        End Property

        Public ReadOnly Property Shading As Shading
            Get
                Return New Shading(Me, "Shading.")
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Me, "Border")
            End Get
        End Property

        ''' <summary>The style name of the paragraphs (a Style object's name may be assigned too).</summary>
        Public Property Style As Object
            Get
                Return Value("Style")
            End Get
            Set(v As Object)
                Assign("Style", If(TypeOf v Is Style, DirectCast(v, Style).NameLocal, CStr(v)))
            End Set
        End Property

        Public Function Duplicate() As ParagraphFormat
            Dim f As New ParagraphFormat
            For Each kv In SetValues()
                f.Own(kv.Key) = kv.Value
            Next
            Return f
        End Function

        Public Sub Reset()
            If Target Is Nothing Then
                Own.Clear()
            Else
                For Each c In Slots()
                    c.Para = CharInfo.NoValues
                Next
            End If
        End Sub

        Public Property Alignment As WdParagraphAlignment
            Get
                Return Value("Alignment")
            End Get
            Set(v As WdParagraphAlignment)
                Assign("Alignment", v)
            End Set
        End Property
        Public Property OutlineLevel As WdOutlineLevel
            Get
                Return Value("OutlineLevel")
            End Get
            Set(v As WdOutlineLevel)
                Assign("OutlineLevel", v)
            End Set
        End Property
        Public Property BaseLineAlignment As WdBaselineAlignment
            Get
                Return Value("BaseLineAlignment")
            End Get
            Set(v As WdBaselineAlignment)
                Assign("BaseLineAlignment", v)
            End Set
        End Property
        Public Property LeftIndent As Single
            Get
                Return Value("LeftIndent")
            End Get
            Set(v As Single)
                Assign("LeftIndent", v)
            End Set
        End Property
        Public Property RightIndent As Single
            Get
                Return Value("RightIndent")
            End Get
            Set(v As Single)
                Assign("RightIndent", v)
            End Set
        End Property
        Public Property FirstLineIndent As Single
            Get
                Return Value("FirstLineIndent")
            End Get
            Set(v As Single)
                Assign("FirstLineIndent", v)
            End Set
        End Property
        Public Property CharacterUnitLeftIndent As Single
            Get
                Return Value("CharacterUnitLeftIndent")
            End Get
            Set(v As Single)
                Assign("CharacterUnitLeftIndent", v)
            End Set
        End Property
        Public Property CharacterUnitRightIndent As Single
            Get
                Return Value("CharacterUnitRightIndent")
            End Get
            Set(v As Single)
                Assign("CharacterUnitRightIndent", v)
            End Set
        End Property
        Public Property CharacterUnitFirstLineIndent As Single
            Get
                Return Value("CharacterUnitFirstLineIndent")
            End Get
            Set(v As Single)
                Assign("CharacterUnitFirstLineIndent", v)
            End Set
        End Property
        Public Property SpaceBefore As Single
            Get
                Return Value("SpaceBefore")
            End Get
            Set(v As Single)
                Assign("SpaceBefore", v)
            End Set
        End Property
        Public Property SpaceAfter As Single
            Get
                Return Value("SpaceAfter")
            End Get
            Set(v As Single)
                Assign("SpaceAfter", v)
            End Set
        End Property
        Public Property SpaceBeforeAuto As Integer
            Get
                Return Value("SpaceBeforeAuto")
            End Get
            Set(v As Integer)
                Assign("SpaceBeforeAuto", v)
            End Set
        End Property
        Public Property SpaceAfterAuto As Integer
            Get
                Return Value("SpaceAfterAuto")
            End Get
            Set(v As Integer)
                Assign("SpaceAfterAuto", v)
            End Set
        End Property
        Public Property LineUnitBefore As Single
            Get
                Return Value("LineUnitBefore")
            End Get
            Set(v As Single)
                Assign("LineUnitBefore", v)
            End Set
        End Property
        Public Property LineUnitAfter As Single
            Get
                Return Value("LineUnitAfter")
            End Get
            Set(v As Single)
                Assign("LineUnitAfter", v)
            End Set
        End Property
        Public Property LineSpacingRule As WdLineSpacing
            Get
                Return Value("LineSpacingRule")
            End Get
            Set(v As WdLineSpacing)
                Assign("LineSpacingRule", v)
            End Set
        End Property
        Public Property LineSpacing As Single
            Get
                Return Value("LineSpacing")
            End Get
            Set(v As Single)
                Assign("LineSpacing", v)
            End Set
        End Property
        Public Property AutoAdjustRightIndent As Integer
            Get
                Return Value("AutoAdjustRightIndent")
            End Get
            Set(v As Integer)
                Assign("AutoAdjustRightIndent", v)
            End Set
        End Property
        Public Property DisableLineHeightGrid As Integer
            Get
                Return Value("DisableLineHeightGrid")
            End Get
            Set(v As Integer)
                Assign("DisableLineHeightGrid", v)
            End Set
        End Property
        Public Property WidowControl As Integer
            Get
                Return Value("WidowControl")
            End Get
            Set(v As Integer)
                Assign("WidowControl", v)
            End Set
        End Property
        Public Property KeepWithNext As Integer
            Get
                Return Value("KeepWithNext")
            End Get
            Set(v As Integer)
                Assign("KeepWithNext", v)
            End Set
        End Property
        Public Property KeepTogether As Integer
            Get
                Return Value("KeepTogether")
            End Get
            Set(v As Integer)
                Assign("KeepTogether", v)
            End Set
        End Property
        Public Property PageBreakBefore As Integer
            Get
                Return Value("PageBreakBefore")
            End Get
            Set(v As Integer)
                Assign("PageBreakBefore", v)
            End Set
        End Property
        Public Property NoLineNumber As Integer
            Get
                Return Value("NoLineNumber")
            End Get
            Set(v As Integer)
                Assign("NoLineNumber", v)
            End Set
        End Property
        Public Property Hyphenation As Integer
            Get
                Return Value("Hyphenation")
            End Get
            Set(v As Integer)
                Assign("Hyphenation", v)
            End Set
        End Property
        Public Property FarEastLineBreakControl As Integer
            Get
                Return Value("FarEastLineBreakControl")
            End Get
            Set(v As Integer)
                Assign("FarEastLineBreakControl", v)
            End Set
        End Property
        Public Property WordWrap As Integer
            Get
                Return Value("WordWrap")
            End Get
            Set(v As Integer)
                Assign("WordWrap", v)
            End Set
        End Property
        Public Property HangingPunctuation As Integer
            Get
                Return Value("HangingPunctuation")
            End Get
            Set(v As Integer)
                Assign("HangingPunctuation", v)
            End Set
        End Property
        Public Property HalfWidthPunctuationOnTopOfLine As Integer
            Get
                Return Value("HalfWidthPunctuationOnTopOfLine")
            End Get
            Set(v As Integer)
                Assign("HalfWidthPunctuationOnTopOfLine", v)
            End Set
        End Property
        Public Property AddSpaceBetweenFarEastAndAlpha As Integer
            Get
                Return Value("AddSpaceBetweenFarEastAndAlpha")
            End Get
            Set(v As Integer)
                Assign("AddSpaceBetweenFarEastAndAlpha", v)
            End Set
        End Property
        Public Property AddSpaceBetweenFarEastAndDigit As Integer
            Get
                Return Value("AddSpaceBetweenFarEastAndDigit")
            End Get
            Set(v As Integer)
                Assign("AddSpaceBetweenFarEastAndDigit", v)
            End Set
        End Property
    End Class

    ''' <summary>Shading of the text, paragraph, cell or table it belongs to.</summary>
    Partial Public Class Shading
        Private ReadOnly Owner As FormatBag, Prefix As String

        Friend Sub New(owner As FormatBag, prefix As String)
            Me.Owner = owner : Me.Prefix = prefix
        End Sub

        Friend Shared Function DefaultOf(key As String) As Object
            If key.EndsWith("Color") Then Return WdColor.wdColorAutomatic
            If key.EndsWith("LineWidth") Then Return WdLineWidth.wdLineWidth050pt
            Return 0
        End Function

        Public Property Texture As WdTextureIndex
            Get
                Return Owner.Value(Prefix & "Texture")
            End Get
            Set(v As WdTextureIndex)
                Owner.Assign(Prefix & "Texture", v)
            End Set
        End Property
        Public Property ForegroundPatternColor As WdColor
            Get
                Return Owner.Value(Prefix & "ForegroundPatternColor")
            End Get
            Set(v As WdColor)
                Owner.Assign(Prefix & "ForegroundPatternColor", v)
            End Set
        End Property
        Public Property BackgroundPatternColor As WdColor
            Get
                Return Owner.Value(Prefix & "BackgroundPatternColor")
            End Get
            Set(v As WdColor)
                Owner.Assign(Prefix & "BackgroundPatternColor", v)
            End Set
        End Property
        Public Property ForegroundPatternColorIndex As WdColorIndex
            Get
                Return Owner.Value(Prefix & "ForegroundPatternColorIndex")
            End Get
            Set(v As WdColorIndex)
                Owner.Assign(Prefix & "ForegroundPatternColorIndex", v)
            End Set
        End Property
        Public Property BackgroundPatternColorIndex As WdColorIndex
            Get
                Return Owner.Value(Prefix & "BackgroundPatternColorIndex")
            End Get
            Set(v As WdColorIndex)
                Owner.Assign(Prefix & "BackgroundPatternColorIndex", v)
            End Set
        End Property
    End Class

    ''' <summary>One border line (top, left, bottom, right, inside horizontal or vertical).</summary>
    Partial Public Class Border
        Private ReadOnly Owner As FormatBag, Prefix As String

        Friend Sub New(owner As FormatBag, prefix As String)
            Me.Owner = owner : Me.Prefix = prefix
        End Sub

        Public Property LineStyle As WdLineStyle
            Get
                Return Owner.Value(Prefix & "LineStyle")
            End Get
            Set(v As WdLineStyle)
                Owner.Assign(Prefix & "LineStyle", v)
            End Set
        End Property
        Public Property LineWidth As WdLineWidth
            Get
                Return Owner.Value(Prefix & "LineWidth")
            End Get
            Set(v As WdLineWidth)
                Owner.Assign(Prefix & "LineWidth", v)
            End Set
        End Property
        Public Property Color As WdColor
            Get
                Return Owner.Value(Prefix & "Color")
            End Get
            Set(v As WdColor)
                Owner.Assign(Prefix & "Color", v)
            End Set
        End Property
        Public Property ColorIndex As WdColorIndex
            Get
                Return Owner.Value(Prefix & "ColorIndex")
            End Get
            Set(v As WdColorIndex)
                Owner.Assign(Prefix & "ColorIndex", v)
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return LineStyle <> WdLineStyle.wdLineStyleNone
            End Get
            Set(v As Boolean)
                LineStyle = If(v, WdLineStyle.wdLineStyleSingle, WdLineStyle.wdLineStyleNone)
            End Set
        End Property
    End Class

    ''' <summary>The borders of a text run, paragraph, cell or table: Item(WdBorderType) and the outside/inside shortcuts.</summary>
    Partial Public Class Borders
        Implements IEnumerable
        Private ReadOnly Owner As FormatBag, Prefix As String
        Private Shared ReadOnly Outside As WdBorderType() = {WdBorderType.wdBorderTop, WdBorderType.wdBorderLeft, WdBorderType.wdBorderBottom, WdBorderType.wdBorderRight}
        Private Shared ReadOnly Inside As WdBorderType() = {WdBorderType.wdBorderHorizontal, WdBorderType.wdBorderVertical}

        Friend Sub New(owner As FormatBag, prefix As String)
            Me.Owner = owner : Me.Prefix = prefix
        End Sub

        Default Public ReadOnly Property Item(Index As WdBorderType) As Border
            Get
                Return New Border(Owner, Prefix & CInt(Index) & ".")
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return 6
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Outside.Concat(Inside).Select(Function(b) Item(b)).GetEnumerator()
        End Function

        ''' <summary>-1 when every outside border has a line; setting it draws or removes all of them (inside ones too).</summary>
        Public Property Enable As Integer
            Get
                Return If(Outside.All(Function(b) Item(b).LineStyle <> WdLineStyle.wdLineStyleNone), -1, 0)
            End Get
            Set(v As Integer)
                Dim style = If(v <> 0, WdLineStyle.wdLineStyleSingle, WdLineStyle.wdLineStyleNone)
                For Each b In Outside.Concat(Inside)
                    Item(b).LineStyle = style
                Next
            End Set
        End Property

        Public Property OutsideLineStyle As WdLineStyle
            Get
                Return Item(WdBorderType.wdBorderTop).LineStyle
            End Get
            Set(v As WdLineStyle)
                For Each b In Outside : Item(b).LineStyle = v : Next
            End Set
        End Property
        Public Property InsideLineStyle As WdLineStyle
            Get
                Return Item(WdBorderType.wdBorderHorizontal).LineStyle
            End Get
            Set(v As WdLineStyle)
                For Each b In Inside : Item(b).LineStyle = v : Next
            End Set
        End Property
        Public Property OutsideLineWidth As WdLineWidth
            Get
                Return Item(WdBorderType.wdBorderTop).LineWidth
            End Get
            Set(v As WdLineWidth)
                For Each b In Outside : Item(b).LineWidth = v : Next
            End Set
        End Property
        Public Property InsideLineWidth As WdLineWidth
            Get
                Return Item(WdBorderType.wdBorderHorizontal).LineWidth
            End Get
            Set(v As WdLineWidth)
                For Each b In Inside : Item(b).LineWidth = v : Next
            End Set
        End Property
        Public Property OutsideColor As WdColor
            Get
                Return Item(WdBorderType.wdBorderTop).Color
            End Get
            Set(v As WdColor)
                For Each b In Outside : Item(b).Color = v : Next
            End Set
        End Property
        Public Property InsideColor As WdColor
            Get
                Return Item(WdBorderType.wdBorderHorizontal).Color
            End Get
            Set(v As WdColor)
                For Each b In Inside : Item(b).Color = v : Next
            End Set
        End Property
    End Class

    ''' <summary>The tab stops of paragraphs, kept as one value "position|alignment|leader;..." sorted by position.</summary>
    Partial Public Class TabStops
        Implements IEnumerable
        Private ReadOnly Owner As FormatBag

        Friend Sub New(owner As FormatBag)
            Me.Owner = owner
        End Sub

        Friend Function List() As List(Of TabStop)
            Dim result As New List(Of TabStop)
            For Each part In CStr(If(Owner.Value("TabStops"), "")).Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim f = part.Split("|"c)
                result.Add(New TabStop(Me, Single.Parse(f(0), Globalization.CultureInfo.InvariantCulture), CInt(f(1)), CInt(f(2))))
            Next
            Return result
        End Function

        Friend Sub Store(stops As IEnumerable(Of TabStop))
            Owner.Assign("TabStops", String.Join(";", stops.OrderBy(Function(t) t.Position).Select(
                Function(t) t.Position.ToString(Globalization.CultureInfo.InvariantCulture) & "|" & CInt(t.Alignment) & "|" & CInt(t.Leader))))
        End Sub

        Public ReadOnly Property Application As Application
            Get
                Return Owner.Application
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List().Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As TabStop
            Get
                Return List()(CInt(Index) - 1)
            End Get
        End Property

        Public Function Add(Position As Single, Optional Alignment As WdTabAlignment = WdTabAlignment.wdAlignTabLeft, Optional Leader As WdTabLeader = WdTabLeader.wdTabLeaderSpaces) As TabStop
            Dim stops = List().Where(Function(t) Math.Abs(t.Position - Position) > 0.01).ToList()
            Dim stop1 As New TabStop(Me, Position, Alignment, Leader)
            stops.Add(stop1)
            Store(stops)
            Return stop1
        End Function

        Public Sub ClearAll()
            Owner.Assign("TabStops", "")
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List().GetEnumerator()
        End Function
    End Class

    Partial Public Class TabStop
        Private ReadOnly Owner As TabStops
        Public ReadOnly Property Position As Single
        Public ReadOnly Property Alignment As WdTabAlignment
        Public ReadOnly Property Leader As WdTabLeader

        Friend Sub New(owner As TabStops, position As Single, alignment As WdTabAlignment, leader As WdTabLeader)
            Me.Owner = owner : Me.Position = position : Me.Alignment = alignment : Me.Leader = leader
        End Sub

        Public Sub Clear()
            Owner.Store(Owner.List().Where(Function(t) Math.Abs(t.Position - Position) > 0.01))
        End Sub
    End Class

End Namespace

Namespace Microsoft.Office.Interop.Word

    ''' <summary>The creatable class of ParagraphFormat, as the interop names it.</summary>
    Partial Public Class ParagraphFormatClass
        Inherits ParagraphFormat
    End Class

    ''' <summary>The creatable class of Font, as the interop names it.</summary>
    Partial Public Class FontClass
        Inherits Font
    End Class

End Namespace
