' Keeps a large set of paragraph and character format records in sync and loads them from storage.
' Each record is a field of the class and carries a Style_Index. The sync routine writes the
' shared Public_当前使用的格式 back into whichever field has the same Style_Index. The font builder turns
' a System.Drawing font, a color and a Western font name into a non-bold Word.Font with all
' decorations switched off. The loader first runs 段落样式加载前_统一读取样式名称, then replaces every listed
' field with the result of 提取结构 for a directory, and finally adjusts one caption marker.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports System.Windows
Imports Word = Microsoft.Office.Interop.Word
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D


Partial Public Class ClsSet

    ''' <summary>
    ''' Copies Public_当前使用的格式 into the one field whose Style_Index equals its own. The field is
    ''' found by comparing index values, not by object identity, so changes made to the shared
    ''' working record only reach the stored set when this routine runs. If no field has a matching
    ''' index, every field is left as it was.
    ''' </summary>
    Private Sub 单一结构通过Public_当前使用的格式同步(ByRef 使用格式 As Struct_自定义格式)
        Try
            ' VB evaluates the Case expressions from top to bottom and stops at the first match.
            ' If two fields ever hold the same Style_Index, only the one listed earlier is
            ' updated. For example, if 数字_2Ji and 自定义3 both had index 7, only 数字_2Ji would receive
            ' the copy.
            Select Case Public_当前使用的格式.Style_Index
                ' 正文处理 is tested first, so it wins any index tie with a later field. Moving a Case
                ' line up or down changes which field receives the copy when indexes collide.
                Case 正文处理.Style_Index
                    正文处理 = Public_当前使用的格式
                ' 数字_5Ji is matched here but is not among the fields the loader below fills. Its
                ' value comes only from this copy or from code elsewhere in the class.
                Case 数字_5Ji.Style_Index
                    数字_5Ji = Public_当前使用的格式
                Case 中文_段落.Style_Index
                    中文_段落 = Public_当前使用的格式
                Case 中文_第X篇.Style_Index
                    中文_第X篇 = Public_当前使用的格式
                Case 中文_第X章.Style_Index
                    中文_第X章 = Public_当前使用的格式
                Case 中文_第X节.Style_Index
                    中文_第X节 = Public_当前使用的格式
                Case 数字_2Ji.Style_Index
                    数字_2Ji = Public_当前使用的格式
                Case 数字_3Ji.Style_Index
                    数字_3Ji = Public_当前使用的格式
                Case 数字_4Ji.Style_Index
                    数字_4Ji = Public_当前使用的格式
                Case 数字_2AJi.Style_Index
                    数字_2AJi = Public_当前使用的格式
                Case 数字_3AJi.Style_Index
                    数字_3AJi = Public_当前使用的格式
                Case 数字_4AJi.Style_Index
                    数字_4AJi = Public_当前使用的格式
                Case 中文_一二三.Style_Index
                    中文_一二三 = Public_当前使用的格式
                Case 中文_单圆括号一二三.Style_Index
                    中文_单圆括号一二三 = Public_当前使用的格式
                Case 中文_双圆括号一二三.Style_Index
                    中文_双圆括号一二三 = Public_当前使用的格式
                Case 中文_双方括号一二三.Style_Index
                    中文_双方括号一二三 = Public_当前使用的格式
                Case 数字_123.Style_Index
                    数字_123 = Public_当前使用的格式
                Case 数字_单圆括号123.Style_Index
                    数字_单圆括号123 = Public_当前使用的格式
                Case 数字_双圆括号123.Style_Index
                    数字_双圆括号123 = Public_当前使用的格式
                Case 数字_双方括号123.Style_Index
                    数字_双方括号123 = Public_当前使用的格式
                Case 英文_ABC.Style_Index
                    英文_ABC = Public_当前使用的格式
                Case 英文_单圆括号ABC.Style_Index
                    英文_单圆括号ABC = Public_当前使用的格式
                Case 英文_双圆括号ABC.Style_Index
                    英文_双圆括号ABC = Public_当前使用的格式
                Case 英文_双方括号ABC.Style_Index
                    英文_双方括号ABC = Public_当前使用的格式
                Case 特殊字符_罗马123.Style_Index
                    特殊字符_罗马123 = Public_当前使用的格式
                Case 特殊字符_圈123.Style_Index
                    特殊字符_圈123 = Public_当前使用的格式
                Case 中文_关键字.Style_Index
                    中文_关键字 = Public_当前使用的格式
                Case 英文_KeyWords.Style_Index
                    英文_KeyWords = Public_当前使用的格式
                ' The 英文_Chapter, 英文_References, 英文_Appendix and 中文_附录 cases just below are also
                ' absent from the loader's list. Like 数字_5Ji, these fields are only updated
                ' through this routine or elsewhere.
                Case 中文_前言序言引言.Style_Index
                    中文_前言序言引言 = Public_当前使用的格式
                Case 英文_Chapter.Style_Index
                    英文_Chapter = Public_当前使用的格式
                Case 英文_References.Style_Index
                    英文_References = Public_当前使用的格式
                Case 英文_Appendix.Style_Index
                    英文_Appendix = Public_当前使用的格式
                Case 中文_附录.Style_Index
                    中文_附录 = Public_当前使用的格式
                Case 中文_附件.Style_Index
                    中文_附件 = Public_当前使用的格式
                Case 中文_摘要.Style_Index
                    中文_摘要 = Public_当前使用的格式
                Case 英文_Abstract.Style_Index
                    英文_Abstract = Public_当前使用的格式
                Case 中文_注注释.Style_Index
                    中文_注注释 = Public_当前使用的格式
                Case 中文_例示例.Style_Index
                    中文_例示例 = Public_当前使用的格式
                Case 中文_日期.Style_Index
                    中文_日期 = Public_当前使用的格式
                Case 中文_目录.Style_Index
                    中文_目录 = Public_当前使用的格式
                Case 目录_图表标题.Style_Index
                    目录_图表标题 = Public_当前使用的格式
                Case 英文_Contents.Style_Index
                    英文_Contents = Public_当前使用的格式
                Case 目录_主目录1级.Style_Index
                    目录_主目录1级 = Public_当前使用的格式
                Case 目录_主目录2级.Style_Index
                    目录_主目录2级 = Public_当前使用的格式
                Case 目录_主目录3级.Style_Index
                    目录_主目录3级 = Public_当前使用的格式
                Case 目录_图表目录1级.Style_Index
                    目录_图表目录1级 = Public_当前使用的格式
                Case 目录_英文1级.Style_Index
                    目录_英文1级 = Public_当前使用的格式
                Case 目录_英文2级.Style_Index
                    目录_英文2级 = Public_当前使用的格式
                Case 目录_英文3级.Style_Index
                    目录_英文3级 = Public_当前使用的格式
                Case 中文_图标题.Style_Index
                    中文_图标题 = Public_当前使用的格式
                Case 中文_表标题.Style_Index
                    中文_表标题 = Public_当前使用的格式
                Case 英文_Tab.Style_Index
                    英文_Tab = Public_当前使用的格式
                Case 英文_Fig.Style_Index
                    英文_Fig = Public_当前使用的格式
                Case 中文_公式.Style_Index
                    中文_公式 = Public_当前使用的格式
                Case 中文_无编号中文短段落.Style_Index
                    中文_无编号中文短段落 = Public_当前使用的格式
                Case 中文_参考文献.Style_Index
                    中文_参考文献 = Public_当前使用的格式
                Case 中文_作者.Style_Index
                    中文_作者 = Public_当前使用的格式
                Case 中文_资料数据.Style_Index
                    中文_资料数据 = Public_当前使用的格式
                Case 浮动式图形.Style_Index
                    浮动式图形 = Public_当前使用的格式
                Case 嵌入式图形.Style_Index
                    嵌入式图形 = Public_当前使用的格式
                Case 表格_首行.Style_Index
                    表格_首行 = Public_当前使用的格式
                Case 表格_内容.Style_Index
                    表格_内容 = Public_当前使用的格式
                Case 表格_副标题栏2.Style_Index
                    表格_副标题栏2 = Public_当前使用的格式
                Case 表格_副标题栏1.Style_Index
                    表格_副标题栏1 = Public_当前使用的格式
                Case 表格_单位.Style_Index
                    表格_单位 = Public_当前使用的格式
                Case 表格_制表栏.Style_Index
                    表格_制表栏 = Public_当前使用的格式
                Case 表格_续上表.Style_Index
                    表格_续上表 = Public_当前使用的格式
                Case 中文_页眉.Style_Index
                    中文_页眉 = Public_当前使用的格式
                Case 中文_页脚.Style_Index
                    中文_页脚 = Public_当前使用的格式
                Case 中文_脚注.Style_Index
                    中文_脚注 = Public_当前使用的格式
                Case 中文_尾注.Style_Index
                    中文_尾注 = Public_当前使用的格式
                Case 公文_正文文本.Style_Index
                    公文_正文文本 = Public_当前使用的格式
                Case 公文_密级.Style_Index
                    公文_密级 = Public_当前使用的格式
                Case 公文_发文机关.Style_Index
                    公文_发文机关 = Public_当前使用的格式
                Case 公文_发文号.Style_Index
                    公文_发文号 = Public_当前使用的格式
                Case 公文_文件标题.Style_Index
                    公文_文件标题 = Public_当前使用的格式
                Case 公文_主送单位.Style_Index
                    公文_主送单位 = Public_当前使用的格式
                Case 公文_摘要.Style_Index
                    公文_摘要 = Public_当前使用的格式
                Case 公文_目录.Style_Index
                    公文_目录 = Public_当前使用的格式
                Case 公文_附件目录.Style_Index
                    公文_附件目录 = Public_当前使用的格式
                Case 公文_附件标题.Style_Index
                    公文_附件标题 = Public_当前使用的格式
                Case 公文_附件.Style_Index
                    公文_附件 = Public_当前使用的格式
                Case 公文_发文日期.Style_Index
                    公文_发文日期 = Public_当前使用的格式
                Case 公文_主题词.Style_Index
                    公文_主题词 = Public_当前使用的格式
                Case 公文_抄送及发文机关.Style_Index
                    公文_抄送及发文机关 = Public_当前使用的格式
                Case 公文_中文一二三.Style_Index
                    公文_中文一二三 = Public_当前使用的格式
                Case 公文_中文括号一二三.Style_Index
                    公文_中文括号一二三 = Public_当前使用的格式
                Case 公文_数字123.Style_Index
                    公文_数字123 = Public_当前使用的格式
                Case 公文_数字括号123.Style_Index
                    公文_数字括号123 = Public_当前使用的格式
                Case 公文_表标题.Style_Index
                    公文_表标题 = Public_当前使用的格式
                Case 公文_图标题.Style_Index
                    公文_图标题 = Public_当前使用的格式
                Case 公文_表首行.Style_Index
                    公文_表首行 = Public_当前使用的格式
                Case 公文_表内容.Style_Index
                    公文_表内容 = Public_当前使用的格式
                Case 公文_备注.Style_Index
                    公文_备注 = Public_当前使用的格式
                ' The numbered custom slots (自定义1–15, then 自定义扩展1–30) are each matched by their
                ' own Case. Adding a new slot means adding a Case here as well, or its edits will
                ' never be stored.
                Case 自定义1.Style_Index
                    自定义1 = Public_当前使用的格式
                Case 自定义2.Style_Index
                    自定义2 = Public_当前使用的格式
                Case 自定义3.Style_Index
                    自定义3 = Public_当前使用的格式
                Case 自定义4.Style_Index
                    自定义4 = Public_当前使用的格式
                Case 自定义5.Style_Index
                    自定义5 = Public_当前使用的格式
                Case 自定义6.Style_Index
                    自定义6 = Public_当前使用的格式
                Case 自定义7.Style_Index
                    自定义7 = Public_当前使用的格式
                Case 自定义8.Style_Index
                    自定义8 = Public_当前使用的格式
                Case 自定义9.Style_Index
                    自定义9 = Public_当前使用的格式
                Case 自定义10.Style_Index
                    自定义10 = Public_当前使用的格式
                Case 自定义11.Style_Index
                    自定义11 = Public_当前使用的格式
                Case 自定义12.Style_Index
                    自定义12 = Public_当前使用的格式
                Case 自定义13.Style_Index
                    自定义13 = Public_当前使用的格式
                Case 自定义14.Style_Index
                    自定义14 = Public_当前使用的格式
                Case 自定义15.Style_Index
                    自定义15 = Public_当前使用的格式
                Case 自定义扩展1.Style_Index
                    自定义扩展1 = Public_当前使用的格式
                Case 自定义扩展2.Style_Index
                    自定义扩展2 = Public_当前使用的格式
                Case 自定义扩展3.Style_Index
                    自定义扩展3 = Public_当前使用的格式
                Case 自定义扩展4.Style_Index
                    自定义扩展4 = Public_当前使用的格式
                Case 自定义扩展5.Style_Index
                    自定义扩展5 = Public_当前使用的格式
                Case 自定义扩展6.Style_Index
                    自定义扩展6 = Public_当前使用的格式
                Case 自定义扩展7.Style_Index
                    自定义扩展7 = Public_当前使用的格式
                Case 自定义扩展8.Style_Index
                    自定义扩展8 = Public_当前使用的格式
                Case 自定义扩展9.Style_Index
                    自定义扩展9 = Public_当前使用的格式
                Case 自定义扩展10.Style_Index
                    自定义扩展10 = Public_当前使用的格式
                Case 自定义扩展11.Style_Index
                    自定义扩展11 = Public_当前使用的格式
                Case 自定义扩展12.Style_Index
                    自定义扩展12 = Public_当前使用的格式
                Case 自定义扩展13.Style_Index
                    自定义扩展13 = Public_当前使用的格式
                Case 自定义扩展14.Style_Index
                    自定义扩展14 = Public_当前使用的格式
                Case 自定义扩展15.Style_Index
                    自定义扩展15 = Public_当前使用的格式
                Case 自定义扩展16.Style_Index
                    自定义扩展16 = Public_当前使用的格式
                Case 自定义扩展17.Style_Index
                    自定义扩展17 = Public_当前使用的格式
                Case 自定义扩展18.Style_Index
                    自定义扩展18 = Public_当前使用的格式
                Case 自定义扩展19.Style_Index
                    自定义扩展19 = Public_当前使用的格式
                Case 自定义扩展20.Style_Index
                    自定义扩展20 = Public_当前使用的格式
                Case 自定义扩展21.Style_Index
                    自定义扩展21 = Public_当前使用的格式
                Case 自定义扩展22.Style_Index
                    自定义扩展22 = Public_当前使用的格式
                Case 自定义扩展23.Style_Index
                    自定义扩展23 = Public_当前使用的格式
                Case 自定义扩展24.Style_Index
                    自定义扩展24 = Public_当前使用的格式
                Case 自定义扩展25.Style_Index
                    自定义扩展25 = Public_当前使用的格式
                Case 自定义扩展26.Style_Index
                    自定义扩展26 = Public_当前使用的格式
                Case 自定义扩展27.Style_Index
                    自定义扩展27 = Public_当前使用的格式
                Case 自定义扩展28.Style_Index
                    自定义扩展28 = Public_当前使用的格式
                Case 自定义扩展29.Style_Index
                    自定义扩展29 = Public_当前使用的格式
                Case 自定义扩展30.Style_Index
                    自定义扩展30 = Public_当前使用的格式
                ' The bullet slots 项目符号1–12 follow the same pattern. Each needs both a Case here
                ' and a line in the loader to round-trip.
                Case 项目符号1.Style_Index
                    项目符号1 = Public_当前使用的格式
                Case 项目符号2.Style_Index
                    项目符号2 = Public_当前使用的格式
                Case 项目符号3.Style_Index
                    项目符号3 = Public_当前使用的格式
                Case 项目符号4.Style_Index
                    项目符号4 = Public_当前使用的格式
                Case 项目符号5.Style_Index
                    项目符号5 = Public_当前使用的格式
                Case 项目符号6.Style_Index
                    项目符号6 = Public_当前使用的格式
                Case 项目符号7.Style_Index
                    项目符号7 = Public_当前使用的格式
                Case 项目符号8.Style_Index
                    项目符号8 = Public_当前使用的格式
                Case 项目符号9.Style_Index
                    项目符号9 = Public_当前使用的格式
                Case 项目符号10.Style_Index
                    项目符号10 = Public_当前使用的格式
                Case 项目符号11.Style_Index
                    项目符号11 = Public_当前使用的格式
                Case 项目符号12.Style_Index
                    项目符号12 = Public_当前使用的格式
                ' The 歧义编号 fields close the list. None of them are read by the loader below, so
                ' only this sync or other code gives them values.
                Case 歧义编号数字_123低级别.Style_Index
                    歧义编号数字_123低级别 = Public_当前使用的格式
                Case 歧义编号中文_一二三低级别.Style_Index
                    歧义编号中文_一二三低级别 = Public_当前使用的格式
                Case 歧义编号中文_双圆括号一二三低级别.Style_Index
                    歧义编号中文_双圆括号一二三低级别 = Public_当前使用的格式

                ' The generic low-level slots 4 through 9 come after the three named 歧义编号 fields,
                ' so those three win any index tie with them.
                Case 歧义编号低级别4.Style_Index
                    歧义编号低级别4 = Public_当前使用的格式
                Case 歧义编号低级别5.Style_Index
                    歧义编号低级别5 = Public_当前使用的格式
                Case 歧义编号低级别6.Style_Index
                    歧义编号低级别6 = Public_当前使用的格式
                Case 歧义编号低级别7.Style_Index
                    歧义编号低级别7 = Public_当前使用的格式
                Case 歧义编号低级别8.Style_Index
                    歧义编号低级别8 = Public_当前使用的格式
                Case 歧义编号低级别9.Style_Index
                    歧义编号低级别9 = Public_当前使用的格式
            End Select
        Catch ex As Exception
            ' Any exception is reported in a system-modal box: the exception text, a line feed,
            ' then the fixed message. The exception is not rethrown, so the caller carries on, and
            ' the target field may not have been updated.
            MsgBox(ex.Message & vbLf & "，单一结构通过Public_当前使用的格式同步失败", vbSystemModal, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a Word.Font from a Drawing font, a color and a Western font name. Bold is forced off
    ''' and every effect is reset, which gives a plain, non-bold character format.
    ''' </summary>
    Private Function BAK数字_5Ji不加粗_字体格式(ByVal 中文字体 As System.Drawing.Font, ByVal 字体颜色 As System.Drawing.Color, ByVal 西文字体 As String) As Word.Font
        ' With Resume Next, any property assignment that fails is skipped and the next one still
        ' runs. The returned font can therefore hold only some of the settings, and no error
        ' reaches the caller.
        On Error Resume Next

        Dim Selection_Range_Font As New Word.Font
        With Selection_Range_Font
            ' East Asian text takes the Drawing font's name. ASCII and other scripts take the
            ' separate 西文字体 string, so mixed Chinese and Latin text can use two different
            ' typefaces.
            .Name = 中文字体.Name
            .NameAscii = 西文字体
            .NameOther = 西文字体
            .NameFarEast = 中文字体.Name

            ' The size is copied as a number without any conversion. It only means points when
            ' 中文字体 was created with point units, because System.Drawing.Font reports Size in its
            ' own Unit.
            .Size = 中文字体.Size
            ' Bold is set to 0 whatever 中文字体.Bold says. This is what makes the result non-bold
            ' even when the source font is bold.
            .Bold = 0
            ' VB's RGB packs the values as R + G×256 + B×65536, the blue-green-red layout that
            ' Word's Color expects. Pure red (255,0,0) gives 255, and pure blue (0,0,255) gives
            ' 16711680. The alpha channel of 字体颜色 is dropped.
            .Color = RGB(字体颜色.R(), 字体颜色.G(), 字体颜色.B())
            ' Of the Drawing font's style flags, only Strikeout is carried over here. The
            ' remaining effects below are set to fixed values.
            .StrikeThrough = 中文字体.Strikeout
            .UnderlineColor = Word.WdColor.wdColorAutomatic
            .DoubleStrikeThrough = False
            .Outline = False
            .Emboss = False
            .Shadow = False
            .Hidden = False
            .SmallCaps = False
            .AllCaps = False
            .Engrave = False
            .Superscript = False

            .Subscript = False
            ' Spacing 0, Scaling 100 and Position 0 mean no extra character spacing, normal width,
            ' and no raising or lowering of the text.
            .Spacing = 0
            .Scaling = 100
            .Position = 0
            ' Word's Kerning is the smallest point size at which automatic kerning applies. A
            ' value of 1 therefore turns kerning on for practically every size.
            .Kerning = 1
            .Animation = Word.WdAnimation.wdAnimationNone
            .DisableCharacterSpaceGrid = False
            ' 0 is wdEmphasisMarkNone, so no emphasis dots are drawn over East Asian characters.
            .EmphasisMark = 0
        End With
        ' The font is returned even if some assignments above failed under Resume Next.
        Return Selection_Range_Font

    End Function

    ''' <summary>
    ''' Runs 段落样式加载前_统一读取样式名称 first, then assigns each listed field the value 提取结构 returns when
    ''' given dir and that field's current value. The field's old contents are passed in and then
    ''' replaced, so each call sees only its own record. The list is a subset of the fields the sync
    ''' routine handles. 数字_5Ji, 英文_Chapter, 英文_References, 英文_Appendix, 中文_附录 and the 歧义编号 fields
    ''' are not reloaded here and keep their earlier values.
    ''' </summary>
    Public Sub XML所有字体段落格式加载(ByVal dir As String)
        ' A single outer handler covers the whole sequence. If reading the names or any 提取结构 call
        ' throws, loading stops at that field: fields earlier in the list already hold newly
        ' loaded values, and later ones keep their old values.
        Try
            Try


            Catch

            End Try

            段落样式加载前_统一读取样式名称()

            中文_段落 = 提取结构(dir, 中文_段落)

            正文处理 = 提取结构(dir, 正文处理)

            中文_第X篇 = 提取结构(dir, 中文_第X篇)

            中文_第X章 = 提取结构(dir, 中文_第X章)

            中文_第X节 = 提取结构(dir, 中文_第X节)

            数字_2Ji = 提取结构(dir, 数字_2Ji)

            数字_3Ji = 提取结构(dir, 数字_3Ji)

            数字_4Ji = 提取结构(dir, 数字_4Ji)

            数字_2AJi = 提取结构(dir, 数字_2AJi)

            数字_3AJi = 提取结构(dir, 数字_3AJi)

            数字_4AJi = 提取结构(dir, 数字_4AJi)

            中文_一二三 = 提取结构(dir, 中文_一二三)

            中文_单圆括号一二三 = 提取结构(dir, 中文_单圆括号一二三)

            中文_双圆括号一二三 = 提取结构(dir, 中文_双圆括号一二三)

            中文_双方括号一二三 = 提取结构(dir, 中文_双方括号一二三)

            数字_123 = 提取结构(dir, 数字_123)

            数字_单圆括号123 = 提取结构(dir, 数字_单圆括号123)

            数字_双圆括号123 = 提取结构(dir, 数字_双圆括号123)

            数字_双方括号123 = 提取结构(dir, 数字_双方括号123)

            英文_ABC = 提取结构(dir, 英文_ABC)

            英文_单圆括号ABC = 提取结构(dir, 英文_单圆括号ABC)

            英文_双圆括号ABC = 提取结构(dir, 英文_双圆括号ABC)

            英文_双方括号ABC = 提取结构(dir, 英文_双方括号ABC)

            特殊字符_圈123 = 提取结构(dir, 特殊字符_圈123)

            特殊字符_罗马123 = 提取结构(dir, 特殊字符_罗马123)

            中文_关键字 = 提取结构(dir, 中文_关键字)

            英文_KeyWords = 提取结构(dir, 英文_KeyWords)

            中文_前言序言引言 = 提取结构(dir, 中文_前言序言引言)

            中文_附件 = 提取结构(dir, 中文_附件)

            中文_摘要 = 提取结构(dir, 中文_摘要)

            英文_Abstract = 提取结构(dir, 英文_Abstract)

            中文_目录 = 提取结构(dir, 中文_目录)

            目录_图表标题 = 提取结构(dir, 目录_图表标题)

            英文_Contents = 提取结构(dir, 英文_Contents)

            目录_主目录1级 = 提取结构(dir, 目录_主目录1级)

            目录_主目录2级 = 提取结构(dir, 目录_主目录2级)

            目录_主目录3级 = 提取结构(dir, 目录_主目录3级)

            目录_图表目录1级 = 提取结构(dir, 目录_图表目录1级)

            目录_英文1级 = 提取结构(dir, 目录_英文1级)

            目录_英文2级 = 提取结构(dir, 目录_英文2级)

            目录_英文3级 = 提取结构(dir, 目录_英文3级)

            中文_注注释 = 提取结构(dir, 中文_注注释)

            中文_例示例 = 提取结构(dir, 中文_例示例)

            中文_日期 = 提取结构(dir, 中文_日期)

            中文_图标题 = 提取结构(dir, 中文_图标题)

            中文_表标题 = 提取结构(dir, 中文_表标题)

            英文_Tab = 提取结构(dir, 英文_Tab)

            英文_Fig = 提取结构(dir, 英文_Fig)

            表格_首行 = 提取结构(dir, 表格_首行)

            表格_内容 = 提取结构(dir, 表格_内容)

            浮动式图形 = 提取结构(dir, 浮动式图形)

            嵌入式图形 = 提取结构(dir, 嵌入式图形)

            中文_公式 = 提取结构(dir, 中文_公式)

            中文_参考文献 = 提取结构(dir, 中文_参考文献)

            中文_作者 = 提取结构(dir, 中文_作者)

            中文_资料数据 = 提取结构(dir, 中文_资料数据)

            中文_无编号中文短段落 = 提取结构(dir, 中文_无编号中文短段落)

            中文_页眉 = 提取结构(dir, 中文_页眉)

            中文_页脚 = 提取结构(dir, 中文_页脚)

            中文_脚注 = 提取结构(dir, 中文_脚注)

            中文_尾注 = 提取结构(dir, 中文_尾注)

            自定义1 = 提取结构(dir, 自定义1)

            自定义2 = 提取结构(dir, 自定义2)

            自定义3 = 提取结构(dir, 自定义3)

            自定义4 = 提取结构(dir, 自定义4)

            自定义5 = 提取结构(dir, 自定义5)

            自定义6 = 提取结构(dir, 自定义6)

            自定义7 = 提取结构(dir, 自定义7)

            自定义8 = 提取结构(dir, 自定义8)

            自定义9 = 提取结构(dir, 自定义9)

            自定义10 = 提取结构(dir, 自定义10)

            自定义11 = 提取结构(dir, 自定义11)

            自定义12 = 提取结构(dir, 自定义12)

            自定义13 = 提取结构(dir, 自定义13)

            自定义14 = 提取结构(dir, 自定义14)

            自定义15 = 提取结构(dir, 自定义15)

            表格_副标题栏2 = 提取结构(dir, 表格_副标题栏2)

            表格_副标题栏1 = 提取结构(dir, 表格_副标题栏1)

            表格_单位 = 提取结构(dir, 表格_单位)

            表格_制表栏 = 提取结构(dir, 表格_制表栏)

            表格_续上表 = 提取结构(dir, 表格_续上表)

            项目符号1 = 提取结构(dir, 项目符号1)

            项目符号2 = 提取结构(dir, 项目符号2)

            项目符号3 = 提取结构(dir, 项目符号3)

            项目符号4 = 提取结构(dir, 项目符号4)

            项目符号5 = 提取结构(dir, 项目符号5)

            项目符号6 = 提取结构(dir, 项目符号6)

            项目符号7 = 提取结构(dir, 项目符号7)

            项目符号8 = 提取结构(dir, 项目符号8)

            项目符号9 = 提取结构(dir, 项目符号9)

            项目符号10 = 提取结构(dir, 项目符号10)

            项目符号11 = 提取结构(dir, 项目符号11)

            项目符号12 = 提取结构(dir, 项目符号12)

            公文_正文文本 = 提取结构(dir, 公文_正文文本)

            公文_密级 = 提取结构(dir, 公文_密级)

            公文_发文机关 = 提取结构(dir, 公文_发文机关)

            公文_发文号 = 提取结构(dir, 公文_发文号)

            公文_文件标题 = 提取结构(dir, 公文_文件标题)

            公文_主送单位 = 提取结构(dir, 公文_主送单位)

            公文_摘要 = 提取结构(dir, 公文_摘要)

            公文_目录 = 提取结构(dir, 公文_目录)

            公文_附件目录 = 提取结构(dir, 公文_附件目录)

            公文_附件标题 = 提取结构(dir, 公文_附件标题)

            公文_附件 = 提取结构(dir, 公文_附件)

            公文_发文日期 = 提取结构(dir, 公文_发文日期)

            公文_主题词 = 提取结构(dir, 公文_主题词)

            公文_抄送及发文机关 = 提取结构(dir, 公文_抄送及发文机关)

            公文_中文一二三 = 提取结构(dir, 公文_中文一二三)

            公文_中文括号一二三 = 提取结构(dir, 公文_中文括号一二三)

            公文_数字123 = 提取结构(dir, 公文_数字123)

            公文_数字括号123 = 提取结构(dir, 公文_数字括号123)

            公文_表首行 = 提取结构(dir, 公文_表首行)

            公文_表内容 = 提取结构(dir, 公文_表内容)

            公文_备注 = 提取结构(dir, 公文_备注)

            公文_表标题 = 提取结构(dir, 公文_表标题)

            公文_图标题 = 提取结构(dir, 公文_图标题)
            ' Runs after every field is loaded, so it adjusts whatever was read. When the
            ' table-caption marker string is exactly "表×-×", it is replaced by "表". Any other
            ' value, including one with different symbols, is left untouched.
            If 中文_表标题.Str_特征字符串 = "表×-×" Then 中文_表标题.Str_特征字符串 = "表"
        Catch ex As Exception
            ' A failure anywhere in the load ends up here as a system-modal message showing the
            ' exception text and a fixed prompt. The routine then returns normally with the fields
            ' partly updated.
            MsgBox(ex.Message & vbLf & "XML加载参数失败，请重新打开并锁定文档，然后恢复默认参数！（如果问题持续，请重新安装程序）", vbSystemModal, "提示")
        End Try
    End Sub
End Class
