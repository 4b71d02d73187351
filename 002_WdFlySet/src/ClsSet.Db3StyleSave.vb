' Saves one custom format record to SQLite by binding each of its fields as a named parameter on a
' command the caller has already prepared, then running that command once. The caller's SQL text
' must use the same parameter names added here. Word paragraph settings are read from the record's
' paragraph object, with auto spacing and line-spacing rules turned into stored numbers first.
' Fonts and colour become text and integers, and flags and thresholds are bound as small integers.
' Before running the command, the method also writes a derived safe-mode flag back into the ByRef
' record for the caller.
Option Explicit On
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop.PowerPoint
Imports System.Data.OleDb
Imports System.Data
Imports System.Data.SQLite
Imports System.Security.Cryptography
Partial Public Class ClsSet

    '保存单个字体调用函数
    Public Sub DB3单个字体段落样式保存(ByVal cmd As SQLiteCommand, ByRef 格式 As Struct_自定义格式)

        '保存字体格式名称
        cmd.Parameters.Add("@名称", DbType.String).Value = 格式.Name

        '需要保存的段落格式
        With 格式.Word_Paragraphs
            '对齐方式
            cmd.Parameters.Add("@对齐方式", DbType.Int64).Value = .Alignment '对齐方式
            '大纲级别
            cmd.Parameters.Add("@大纲级别", DbType.Int64).Value = .OutlineLevel '大纲级别
            '文本对齐方式
            cmd.Parameters.Add("@文本对齐方式", DbType.Int64).Value = .BaseLineAlignment '文本对齐方式

            '左缩进
            cmd.Parameters.Add("@左缩进磅", DbType.[Single]).Value = .LeftIndent '左缩进磅
            '右缩进
            cmd.Parameters.Add("@右缩进磅", DbType.[Single]).Value = .RightIndent '右缩进磅
            '字符左缩进
            cmd.Parameters.Add("@字符左缩进", DbType.[Single]).Value = .CharacterUnitLeftIndent '字符左缩进
            '字符右缩进
            cmd.Parameters.Add("@字符右缩进", DbType.[Single]).Value = .CharacterUnitRightIndent '字符右缩进
            '首行缩进
            cmd.Parameters.Add("@首行缩进磅", DbType.[Single]).Value = .FirstLineIndent '首行缩进磅
            '字符首行缩进
            cmd.Parameters.Add("@字符首行缩进", DbType.[Single]).Value = .CharacterUnitFirstLineIndent '字符首行缩进


            '段前间距磅（若为自动，则记为9999998）
            If .SpaceBeforeAuto = -1 Then
                ' Word reports auto spacing as -1, its True value. In that case the points column
                ' receives the integer 9999998 instead of a Single, so any reader must check for
                ' this value before treating the column as a point size.
                cmd.Parameters.Add("@段前间距磅", DbType.Int64).Value = 9999998
            Else
                ' With auto off, the actual points value is stored as a Single, so this column
                ' holds a float in this case and an integer in the auto case.
                cmd.Parameters.Add("@段前间距磅", DbType.[Single]).Value = .SpaceBefore '段前间距
            End If

            '段后间距
            If .SpaceAfterAuto = -1 Then
                ' This follows the same rule as space-before: when the after-spacing is automatic,
                ' the points column gets the 9999998 integer rather than a measurement.
                cmd.Parameters.Add("@段后间距磅", DbType.Int64).Value = 9999998
            Else
                ' With auto off, the real after-spacing in points is stored.
                cmd.Parameters.Add("@段后间距磅", DbType.[Single]).Value = .SpaceAfter '段后间距
            End If

            '段前间距（若为自动，则记为0）
            If .SpaceBeforeAuto = -1 Then
                ' The line-unit column checks the same auto flag as the points column. An
                ' automatic paragraph is therefore stored as 9999998 points and 0 line units.
                cmd.Parameters.Add("@段前间距", DbType.[Single]).Value = 0
            Else
                ' Without auto spacing, the line-unit value is saved next to the points value, so
                ' both of Word's representations are kept.
                cmd.Parameters.Add("@段前间距", DbType.[Single]).Value = .LineUnitBefore '段前间距
            End If

            '段后间距（若为自动，则记为0）
            If .SpaceAfterAuto = -1 Then
                ' Automatic after-spacing stores 0 line units, matching the space-before handling.
                cmd.Parameters.Add("@段后间距", DbType.[Single]).Value = 0
            Else
                ' Without auto, the after-spacing in line units is saved.
                cmd.Parameters.Add("@段后间距", DbType.[Single]).Value = .LineUnitAfter '段后间距
            End If

            '行距规则
            cmd.Parameters.Add("@行距规则", DbType.Int64).Value = .LineSpacingRule '行距规则

            '行距
            If .LineSpacingRule = Microsoft.Office.Interop.Word.WdLineSpacing.wdLineSpaceExactly Or .LineSpacingRule = Microsoft.Office.Interop.Word.WdLineSpacing.wdLineSpaceAtLeast Then
                ' Exactly and at-least rules keep LineSpacing unchanged, as the Style readers take them.
                cmd.Parameters.Add("@行距", DbType.[Single]).Value = .LineSpacing '行距
            Else
                ' For single, 1.5-line, double and multiple rules, Word gives LineSpacing in
                ' points at 12 points per line, so dividing by 12 stores a line count. For
                ' example, 24 becomes 2 and 18 becomes 1.5. Exact and at-least rules store raw
                ' points, so 20 stays 20.
                cmd.Parameters.Add("@行距", DbType.[Single]).Value = .LineSpacing / 12 '行距
            End If

            '自动调整右缩进
            cmd.Parameters.Add("@自动调整右缩进", DbType.Int16).Value = .AutoAdjustRightIndent '自动调整右缩进
            '不对齐文档网格
            cmd.Parameters.Add("@不对齐文档网格", DbType.Int16).Value = .DisableLineHeightGrid '不对齐文档网格

            '孤行控制
            cmd.Parameters.Add("@孤行控制", DbType.Int16).Value = .WidowControl '孤行控制
            '与下段同页
            cmd.Parameters.Add("@与下段同页", DbType.Int16).Value = .KeepWithNext '与下段同页
            '段中不分页
            cmd.Parameters.Add("@段中不分页", DbType.Int16).Value = .KeepTogether '段中不分页
            '段前分页
            cmd.Parameters.Add("@段前分页", DbType.Int16).Value = .PageBreakBefore '段前分页
            '取消行号
            cmd.Parameters.Add("@取消行号", DbType.Int16).Value = .NoLineNumber '取消行号
            '取消断字
            cmd.Parameters.Add("@取消断字", DbType.Int16).Value = .Hyphenation '取消断字
            '按中文习惯控制首尾字符
            cmd.Parameters.Add("@按中文习惯控制首尾字符", DbType.Int16).Value = .FarEastLineBreakControl '按中文习惯控制首尾字符
            '允许西文在单词中间换行
            cmd.Parameters.Add("@允许西文在单词中间换行", DbType.Int16).Value = .WordWrap '允许西文在单词中间换行
            '允许标点将溢出边界
            cmd.Parameters.Add("@允许标点将溢出边界", DbType.Int16).Value = .HangingPunctuation '允许标点将溢出边界
            '允许行首标点压缩
            cmd.Parameters.Add("@允许行首标点压缩", DbType.Int16).Value = .HalfWidthPunctuationOnTopOfLine '允许行首标点压缩
            '自动调整中文与西文的间距
            cmd.Parameters.Add("@自动调整中文与西文的间距", DbType.Int16).Value = .AddSpaceBetweenFarEastAndAlpha '自动调整中文与西文的间距
            '自动调整中文与数字的间距
            cmd.Parameters.Add("@自动调整中文与数字的间距", DbType.Int16).Value = .AddSpaceBetweenFarEastAndDigit '自动调整中文与数字的间距

        End With


        ' A Font type converter turns the two Chinese font objects into invariant-culture text,
        ' such as family name plus size. Using invariant culture means the stored string does not
        ' depend on the machine's regional settings.
        Dim Converted As System.ComponentModel.TypeConverter
        ' The colour is not converted here; it is stored as a signed ARGB integer through ToArgb.
        Converted = System.ComponentModel.TypeDescriptor.GetConverter(GetType(System.Drawing.Font))
        '颜色
        cmd.Parameters.Add("@Color_颜色", DbType.Int64).Value = 格式.Color_颜色.ToArgb() '颜色
        '西文字体
        cmd.Parameters.Add("@Str_Font_西文字体", DbType.String).Value = 格式.Str_Font_西文字体 '西文字体
        '序号西文字体
        cmd.Parameters.Add("@Str_Font_序号西文字体", DbType.String).Value = 格式.Str_Font_序号西文字体 '序号西文字体
        '中文字体
        cmd.Parameters.Add("@Font_中文字体", DbType.String).Value = Converted.ConvertToInvariantString(格式.Font_中文字体) '中文字体
        '序号中文字体
        cmd.Parameters.Add("@Font_序号中文字体", DbType.String).Value = Converted.ConvertToInvariantString(格式.Font_序号中文字体) '序号中文字体

        ' Processing switches are bound with an Int16 database type, the same as the Word
        ' paragraph flags above.
        cmd.Parameters.Add("@Boolean_是否显示", DbType.Int16).Value = 格式.Boolean_是否显示 '是否显示
        cmd.Parameters.Add("@Boolean_是否处理", DbType.Int16).Value = 格式.Boolean_是否处理 '是否处理
        cmd.Parameters.Add("@Boolean_忽略处理", DbType.Int16).Value = 格式.Boolean_忽略处理 '忽略处理
        cmd.Parameters.Add("@Boolean_模糊处理", DbType.Int16).Value = 格式.Boolean_模糊处理 '模糊处理
        cmd.Parameters.Add("@Boolean_序号单独处理", DbType.Int16).Value = 格式.Boolean_序号单独处理 '序号单独处理
        ' The judging length is the only processing threshold in this block that is stored as
        ' Int64.
        cmd.Parameters.Add("@Len_判断长度", DbType.Int64).Value = 格式.Len_判断长度 '判断长度
        cmd.Parameters.Add("@Boolean_是否分节", DbType.Int16).Value = 格式.Boolean_是否分节 '是否分节
        cmd.Parameters.Add("@Boolean_段落包含域时处理格式", DbType.Int16).Value = 格式.Boolean_段落包含域时处理格式 '段落包含域时处理格式

        ' The feature string, the post-number spacing text and the end-of-paragraph punctuation
        ' set are stored as plain text, unchanged.
        cmd.Parameters.Add("@Boolean_与样式关联", DbType.Int16).Value = 格式.Boolean_与样式关联
        cmd.Parameters.Add("@Str_特征字符串", DbType.String).Value = 格式.Str_特征字符串
        cmd.Parameters.Add("@Boolean_自动修正序号后空格", DbType.Int16).Value = 格式.Boolean_自动修正序号后空格
        cmd.Parameters.Add("@Str_序号后空格", DbType.String).Value = 格式.Str_序号后空格
        cmd.Parameters.Add("@Boolean_修正序号要求分隔符", DbType.Int16).Value = 格式.Boolean_修正序号要求分隔符
        cmd.Parameters.Add("@Boolean_序号连续出现时处理格式", DbType.Int16).Value = 格式.Boolean_序号连续出现时处理格式
        cmd.Parameters.Add("@Boolean_段尾有标点时处理格式", DbType.Int16).Value = 格式.Boolean_段尾有标点时处理格式
        cmd.Parameters.Add("@Str_段尾标点", DbType.String).Value = 格式.Str_段尾标点
        cmd.Parameters.Add("@Boolean_保留上标", DbType.Int16).Value = 格式.Boolean_保留上标
        cmd.Parameters.Add("@Boolean_保留下标", DbType.Int16).Value = 格式.Boolean_保留下标
        cmd.Parameters.Add("@Boolean_保留斜体", DbType.Int16).Value = 格式.Boolean_保留斜体
        cmd.Parameters.Add("@Boolean_保留下划线", DbType.Int16).Value = 格式.Boolean_保留下划线
        cmd.Parameters.Add("@Boolean_保留加粗", DbType.Int16).Value = 格式.Boolean_保留加粗
        cmd.Parameters.Add("@Boolean_保留删除线", DbType.Int16).Value = 格式.Boolean_保留删除线
        cmd.Parameters.Add("@Boolean_首个编号分节", DbType.Int16).Value = 格式.Boolean_首个编号分节
        cmd.Parameters.Add("@Boolean_颜色不同", DbType.Int16).Value = 格式.Boolean_颜色不同
        cmd.Parameters.Add("@Boolean_字号不同", DbType.Int16).Value = 格式.Boolean_字号不同
        cmd.Parameters.Add("@Boolean_中文不同", DbType.Int16).Value = 格式.Boolean_中文不同
        cmd.Parameters.Add("@Boolean_段落右对齐不处理", DbType.Int16).Value = 格式.Boolean_段落右对齐不处理
        cmd.Parameters.Add("@Boolean_段落居中对齐不处理", DbType.Int16).Value = 格式.Boolean_段落居中对齐不处理
        ' Each font-size exclusion flag is stored next to its own Single threshold value on the
        ' lines that follow.
        cmd.Parameters.Add("@Boolean_段落小于等于设定字号不处理", DbType.Int16).Value = 格式.Boolean_段落小于等于设定字号不处理
        cmd.Parameters.Add("@Boolean_段落大于等于设定字号不处理", DbType.Int16).Value = 格式.Boolean_段落大于等于设定字号不处理
        cmd.Parameters.Add("@Sng_段落小于等于设定字号值", DbType.Single).Value = 格式.Sng_段落小于等于设定字号值
        cmd.Parameters.Add("@Sng_段落大于等于设定字号值", DbType.Single).Value = 格式.Sng_段落大于等于设定字号值

        cmd.Parameters.Add("@Boolean_段落包含1至2级大纲不处理", DbType.Int16).Value = 格式.Boolean_段落包含1至2级大纲不处理
        ' These four handling options are bound as Int16, just like the flags.
        cmd.Parameters.Add("@Style_段落超过长度时处理格式", DbType.Int16).Value = 格式.Style_段落超过长度时处理格式
        cmd.Parameters.Add("@Style_段尾有标点时处理格式", DbType.Int16).Value = 格式.Style_段尾有标点时处理格式
        cmd.Parameters.Add("@Style_序号连续出现时处理格式", DbType.Int16).Value = 格式.Style_序号连续出现时处理格式
        cmd.Parameters.Add("@Style_段落包含域时处理格式", DbType.Int16).Value = 格式.Style_段落包含域时处理格式


        '制表位
        cmd.Parameters.Add("@Str_段落制表位位置", DbType.String).Value = 格式.Str_段落制表位位置
        ' Tab stop positions and alignments are kept as two separate strings and are not parsed or
        ' checked here.
        cmd.Parameters.Add("@Str_段落制表位对齐", DbType.String).Value = 格式.Str_段落制表位对齐
        cmd.Parameters.Add("@Boolean_段落添加制表位", DbType.Int16).Value = 格式.Boolean_段落添加制表位

        ' Multiple-choice layout options are saved as independent Int16 values, with no check
        ' between the one-row and one-column settings.
        cmd.Parameters.Add("@Boolean_段落为选择题类型", DbType.Int16).Value = 格式.Boolean_段落为选择题类型
        cmd.Parameters.Add("@Boolean_序号前修正制表位", DbType.Int16).Value = 格式.Boolean_序号前修正制表位
        cmd.Parameters.Add("@Boolean_选择题按长度自动排列", DbType.Int16).Value = 格式.Boolean_选择题按长度自动排列
        cmd.Parameters.Add("@Boolean_选择题强制为一行排列", DbType.Int16).Value = 格式.Boolean_选择题强制为一行排列
        cmd.Parameters.Add("@Boolean_选择题强制为一列排列", DbType.Int16).Value = 格式.Boolean_选择题强制为一列排列

        ' This flag is set to True if any of six keep-or-differs flags is set, or if Alignment
        ' holds 9999999. Because VB's Or is not short-circuit, every condition is evaluated. For
        ' example, if only keep-italic is True and Alignment is 0, the result is False, because
        ' italic, superscript and subscript are not part of this test. The flag is not bound to
        ' the command, so this statement does not save it; it only reaches the caller through the
        ' ByRef record.
        If 格式.Boolean_保留下划线 Or 格式.Boolean_保留加粗 Or 格式.Boolean_保留删除线 Or 格式.Boolean_颜色不同 Or 格式.Boolean_字号不同 Or 格式.Boolean_中文不同 Or 格式.Word_Paragraphs.Alignment = 9999999 Then
            '只要这其中有一个成立，就启用安全模式（不恢复）
            格式.Boolean_触发安全模式 = True
        Else
            格式.Boolean_触发安全模式 = False
        End If

        ' The command runs once, after all parameters are bound and the safe-mode flag is set. Its
        ' affected-row count is discarded, and any SQLite error goes to the caller, because there
        ' is no handler or transaction here.
        cmd.ExecuteNonQuery() '执行SQL语句

    End Sub

End Class
