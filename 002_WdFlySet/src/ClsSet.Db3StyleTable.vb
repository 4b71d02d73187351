' Writes the program's paragraph and font presets into a SQLite file as a table named Style, and
' maps that table's column names onto the shared Style_字段索引 array. DB3所有字体段落格式保存 opens or creates
' the file and rebuilds the table inside one transaction. It then prepares a positional INSERT and
' hands that command to 所有结构保存, which passes it to DB3单个字体段落样式保存 once per preset field in a fixed
' order. get_style索引 looks up the same 80 column names through get_db3value and stores the results
' in slots 0 to 79, in the order of the CREATE TABLE list. That name list, the CREATE TABLE text
' and the INSERT text therefore have to be changed together when a column is added, removed or
' renamed.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Imports System
Imports System.IO

Imports System.Data.SQLite
Partial Public Class ClsSet
    ''' <summary>
    ''' Fills Style_字段索引 slots 0 to 79 from get_db3value, one column name per slot, and returns True
    ''' when any result falls below its threshold, so True means failure rather than success. All
    ''' lookups run even after a failure, so the whole array is overwritten and may hold rejected
    ''' values; a caller should check the result before using the slots. Style_字段索引 needs at least
    ''' 80 elements, otherwise the store into slot 79 throws.
    ''' </summary>
    Private Function get_style索引(ByVal mytable As DataTable) As Boolean
        ' Starts False and is only ever set to True, so one bad column is enough to make the whole
        ' call report failure.
        Dim bln失败 As Boolean = False
        ' Slot order follows the column order of the CREATE TABLE statement below, skipping ID:
        ' slot 0 is 名称, slot 1 is 对齐方式, and so on up to slot 79 for the last column.
        Style_字段索引(0) = get_db3value(mytable, "名称")
        ' 名称 alone gets the looser test, where a result of 1 passes. Example: results of 1 for
        ' both 名称 and 对齐方式 give 1 < 1, False, here but 1 <= 1, True, below, so only the second
        ' flags failure.
        If Style_字段索引(0) < 1 Then
            bln失败 = True
        End If

        Style_字段索引(1) = get_db3value(mytable, "对齐方式")
        ' From this slot on, every result must be at least 2; 0, 1 or any negative value sets the
        ' failure flag.
        If Style_字段索引(1) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(2) = get_db3value(mytable, "大纲级别")
        If Style_字段索引(2) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(3) = get_db3value(mytable, "文本对齐方式")
        If Style_字段索引(3) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(4) = get_db3value(mytable, "左缩进磅")
        If Style_字段索引(4) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(5) = get_db3value(mytable, "右缩进磅")
        If Style_字段索引(5) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(6) = get_db3value(mytable, "字符左缩进")
        If Style_字段索引(6) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(7) = get_db3value(mytable, "字符右缩进")
        If Style_字段索引(7) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(8) = get_db3value(mytable, "首行缩进磅")
        If Style_字段索引(8) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(9) = get_db3value(mytable, "字符首行缩进")
        If Style_字段索引(9) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(10) = get_db3value(mytable, "段前间距磅")
        If Style_字段索引(10) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(11) = get_db3value(mytable, "段后间距磅")
        If Style_字段索引(11) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(12) = get_db3value(mytable, "段前间距")
        If Style_字段索引(12) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(13) = get_db3value(mytable, "段后间距")
        If Style_字段索引(13) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(14) = get_db3value(mytable, "行距规则")
        If Style_字段索引(14) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(15) = get_db3value(mytable, "行距")
        If Style_字段索引(15) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(16) = get_db3value(mytable, "自动调整右缩进")
        If Style_字段索引(16) <= 1 Then
            bln失败 = True
        End If

        Style_字段索引(17) = get_db3value(mytable, "不对齐文档网格")
        If Style_字段索引(17) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(18) = get_db3value(mytable, "孤行控制")
        If Style_字段索引(18) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(19) = get_db3value(mytable, "与下段同页")
        If Style_字段索引(19) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(20) = get_db3value(mytable, "段中不分页")
        If Style_字段索引(20) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(21) = get_db3value(mytable, "段前分页")
        If Style_字段索引(21) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(22) = get_db3value(mytable, "取消行号")
        If Style_字段索引(22) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(23) = get_db3value(mytable, "取消断字")
        If Style_字段索引(23) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(24) = get_db3value(mytable, "按中文习惯控制首尾字符")
        If Style_字段索引(24) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(25) = get_db3value(mytable, "允许西文在单词中间换行")
        If Style_字段索引(25) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(26) = get_db3value(mytable, "允许标点将溢出边界")
        If Style_字段索引(26) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(27) = get_db3value(mytable, "允许行首标点压缩")
        If Style_字段索引(27) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(28) = get_db3value(mytable, "自动调整中文与西文的间距")
        If Style_字段索引(28) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(29) = get_db3value(mytable, "自动调整中文与数字的间距")
        If Style_字段索引(29) <= 1 Then
            bln失败 = True
        End If
        ' The prefixed names from here on, such as Color_, Str_, Font_, Boolean_, Len_, Sng_ and
        ' Style_, are the same strings used as column names in the CREATE TABLE and INSERT texts
        ' below.
        Style_字段索引(30) = get_db3value(mytable, "Color_颜色")
        If Style_字段索引(30) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(31) = get_db3value(mytable, "Str_Font_西文字体")
        If Style_字段索引(31) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(32) = get_db3value(mytable, "Str_Font_序号西文字体")
        If Style_字段索引(32) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(33) = get_db3value(mytable, "Font_中文字体")
        If Style_字段索引(33) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(34) = get_db3value(mytable, "Font_序号中文字体")
        If Style_字段索引(34) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(35) = get_db3value(mytable, "Boolean_是否显示")
        If Style_字段索引(35) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(36) = get_db3value(mytable, "Boolean_是否处理")
        If Style_字段索引(36) <= 1 Then
            bln失败 = True
        End If

        Style_字段索引(37) = get_db3value(mytable, "Boolean_忽略处理")
        If Style_字段索引(37) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(38) = get_db3value(mytable, "Boolean_模糊处理")
        If Style_字段索引(38) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(39) = get_db3value(mytable, "Boolean_序号单独处理")
        If Style_字段索引(39) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(40) = get_db3value(mytable, "Len_判断长度")
        If Style_字段索引(40) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(41) = get_db3value(mytable, "Boolean_是否分节")
        If Style_字段索引(41) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(42) = get_db3value(mytable, "Boolean_段落包含域时处理格式")
        If Style_字段索引(42) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(43) = get_db3value(mytable, "Boolean_与样式关联")
        If Style_字段索引(43) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(44) = get_db3value(mytable, "Str_特征字符串")
        If Style_字段索引(44) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(45) = get_db3value(mytable, "Boolean_自动修正序号后空格")
        If Style_字段索引(45) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(46) = get_db3value(mytable, "Str_序号后空格")
        If Style_字段索引(46) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(47) = get_db3value(mytable, "Boolean_修正序号要求分隔符")
        If Style_字段索引(47) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(48) = get_db3value(mytable, "Boolean_序号连续出现时处理格式")
        If Style_字段索引(48) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(49) = get_db3value(mytable, "Boolean_段尾有标点时处理格式")
        If Style_字段索引(49) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(50) = get_db3value(mytable, "Str_段尾标点")
        If Style_字段索引(50) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(51) = get_db3value(mytable, "Boolean_保留上标")
        If Style_字段索引(51) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(52) = get_db3value(mytable, "Boolean_保留下标")
        If Style_字段索引(52) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(53) = get_db3value(mytable, "Boolean_保留斜体")
        If Style_字段索引(53) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(54) = get_db3value(mytable, "Boolean_保留下划线")
        If Style_字段索引(54) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(55) = get_db3value(mytable, "Boolean_保留加粗")
        If Style_字段索引(55) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(56) = get_db3value(mytable, "Boolean_保留删除线")
        If Style_字段索引(56) <= 1 Then
            bln失败 = True
        End If

        Style_字段索引(57) = get_db3value(mytable, "Boolean_首个编号分节")
        If Style_字段索引(57) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(58) = get_db3value(mytable, "Boolean_颜色不同")
        If Style_字段索引(58) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(59) = get_db3value(mytable, "Boolean_字号不同")
        If Style_字段索引(59) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(60) = get_db3value(mytable, "Boolean_中文不同")
        If Style_字段索引(60) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(61) = get_db3value(mytable, "Boolean_段落右对齐不处理")
        If Style_字段索引(61) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(62) = get_db3value(mytable, "Boolean_段落居中对齐不处理")
        If Style_字段索引(62) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(63) = get_db3value(mytable, "Boolean_段落小于等于设定字号不处理")
        If Style_字段索引(63) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(64) = get_db3value(mytable, "Boolean_段落大于等于设定字号不处理")
        If Style_字段索引(64) <= 1 Then
            bln失败 = True
        End If
        ' Slots 65 and 66 name the two float columns near the end of the table; the test is still
        ' made on the integer that get_db3value returns, not on the column's type.
        Style_字段索引(65) = get_db3value(mytable, "Sng_段落小于等于设定字号值")
        If Style_字段索引(65) <= 1 Then
            bln失败 = True
        End If

        Style_字段索引(66) = get_db3value(mytable, "Sng_段落大于等于设定字号值")
        If Style_字段索引(66) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(67) = get_db3value(mytable, "Boolean_段落包含1至2级大纲不处理")
        If Style_字段索引(67) <= 1 Then
            bln失败 = True
        End If
        ' Slots 68 to 71 are int columns separate from the similarly named Boolean_ flags at slots
        ' 42, 48 and 49; each has its own slot and its own check.
        Style_字段索引(68) = get_db3value(mytable, "Style_段落超过长度时处理格式")
        If Style_字段索引(68) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(69) = get_db3value(mytable, "Style_段尾有标点时处理格式")
        If Style_字段索引(69) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(70) = get_db3value(mytable, "Style_序号连续出现时处理格式")
        If Style_字段索引(70) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(71) = get_db3value(mytable, "Style_段落包含域时处理格式")
        If Style_字段索引(71) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(72) = get_db3value(mytable, "Str_段落制表位位置")
        If Style_字段索引(72) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(73) = get_db3value(mytable, "Str_段落制表位对齐")
        If Style_字段索引(73) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(74) = get_db3value(mytable, "Boolean_段落添加制表位")
        If Style_字段索引(74) <= 1 Then
            bln失败 = True
        End If

        Style_字段索引(75) = get_db3value(mytable, "Boolean_段落为选择题类型")
        If Style_字段索引(75) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(76) = get_db3value(mytable, "Boolean_序号前修正制表位")
        If Style_字段索引(76) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(77) = get_db3value(mytable, "Boolean_选择题按长度自动排列")
        If Style_字段索引(77) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(78) = get_db3value(mytable, "Boolean_选择题强制为一行排列")
        If Style_字段索引(78) <= 1 Then
            bln失败 = True
        End If
        Style_字段索引(79) = get_db3value(mytable, "Boolean_选择题强制为一列排列")
        If Style_字段索引(79) <= 1 Then
            bln失败 = True
        End If
        ' True here means at least one of the 80 checks failed. The array keeps every value looked
        ' up, including the rejected ones.
        Return bln失败
    End Function

    '参数恢复、保存
    Public Sub DB3所有字体段落格式保存(ByVal dir As String)
        ' Any exception from file creation, opening, the SQL statements or the preset writes ends
        ' in the Catch below, so this Sub reports errors by message box and does not throw to its
        ' caller.
        Try
            ' dir is used as the full path of the database file, not a folder. An existing file is
            ' reused, and only its Style table is replaced below.
            If System.IO.File.Exists(dir) = False Then
                ' Creates an empty file, which SQLite opens as a new empty database; this throws,
                ' and reaches the Catch, when the folder in the path does not exist.
                System.Data.SQLite.SQLiteConnection.CreateFile(dir)
            End If

            ' Using disposes the connection even when an exception jumps to the Catch, so the file
            ' is not left open after a failed save.
            Using conn As New SQLiteConnection("Data Source=" & dir)
            ' A newly built connection starts closed, so Open runs here on every call.
            If conn.State <> ConnectionState.Open Then
                conn.Open()
            End If

            Using cmd As New SQLiteCommand()
            ' One command object is reused for the drop, the create and the inserts; the INSERT
            ' text set last is what 所有结构保存 receives.
            cmd.Connection = conn
            ' One transaction around the drop, create and all inserts lets the rows reach the file
            ' together at Commit instead of one write per row, and keeps the old rows if saving fails.
            Using tx As System.Data.Common.DbTransaction = conn.BeginTransaction()
            ' Dropping and recreating the table means the file holds only the presets written by
            ' this call; rows from an earlier save are replaced, not merged.
            cmd.CommandText = "drop table if exists Style"
            cmd.ExecuteNonQuery()
            ' ID INTEGER PRIMARY KEY is SQLite's rowid alias and the INSERT leaves it out, so each
            ' inserted row gets the next ID, starting at 1 in this freshly created table. The
            ' columns after ID are in the same order as the names in get_style索引.
            cmd.CommandText = "CREATE TABLE Style(ID INTEGER PRIMARY KEY,名称 VARCHAR(100),对齐方式 int,大纲级别 int, 文本对齐方式 int,  左缩进磅 float, 右缩进磅 float,字符左缩进 float,字符右缩进 float,首行缩进磅 float,字符首行缩进 float,段前间距磅 float,段后间距磅 float,段前间距 float,段后间距 float,行距规则 int, 行距 float,自动调整右缩进 int,不对齐文档网格 int,孤行控制 int,与下段同页 int,段中不分页 int,段前分页 int,  取消行号 int,取消断字 int, 按中文习惯控制首尾字符 int, 允许西文在单词中间换行 int, 允许标点将溢出边界 int, 允许行首标点压缩 int, 自动调整中文与西文的间距 int, 自动调整中文与数字的间距 int ,Color_颜色 int,Str_Font_西文字体 VARCHAR(1000),Str_Font_序号西文字体 VARCHAR(1000),Font_中文字体 VARCHAR(1000), Font_序号中文字体 VARCHAR(1000), Boolean_是否显示 int,Boolean_是否处理 int,Boolean_忽略处理 int,Boolean_模糊处理 int,Boolean_序号单独处理 int,Len_判断长度 int,Boolean_是否分节 int,Boolean_段落包含域时处理格式 int, Boolean_与样式关联 int,Str_特征字符串 VARCHAR(1000), Boolean_自动修正序号后空格 int,Str_序号后空格 VARCHAR(1000), Boolean_修正序号要求分隔符 int,Boolean_序号连续出现时处理格式 int,Boolean_段尾有标点时处理格式 int, Str_段尾标点 VARCHAR(1000),Boolean_保留上标 int, Boolean_保留下标 int,Boolean_保留斜体 int,Boolean_保留下划线 int, Boolean_保留加粗 int,Boolean_保留删除线 int,Boolean_首个编号分节 int,Boolean_颜色不同 int,Boolean_字号不同 int,Boolean_中文不同 int,Boolean_段落右对齐不处理 int,Boolean_段落居中对齐不处理 int,Boolean_段落小于等于设定字号不处理 int,Boolean_段落大于等于设定字号不处理 int,Sng_段落小于等于设定字号值 float, Sng_段落大于等于设定字号值 float, Boolean_段落包含1至2级大纲不处理 int,Style_段落超过长度时处理格式 int,Style_段尾有标点时处理格式 int,Style_序号连续出现时处理格式 int,Style_段落包含域时处理格式 int,Str_段落制表位位置 VARCHAR(100),Str_段落制表位对齐 VARCHAR(100),Boolean_段落添加制表位 int,Boolean_段落为选择题类型 int,Boolean_序号前修正制表位 int,Boolean_选择题按长度自动排列 int,Boolean_选择题强制为一行排列 int,Boolean_选择题强制为一列排列 int)"
            cmd.ExecuteNonQuery()
            ' The column list repeats the table's columns except ID, in the same order, and the ?
            ' markers are positional, so whatever fills them must supply values in exactly this
            ' column order.
            cmd.CommandText = "INSERT INTO  Style(名称,对齐方式,大纲级别,文本对齐方式,左缩进磅,右缩进磅,字符左缩进,字符右缩进,首行缩进磅,字符首行缩进,段前间距磅,段后间距磅,段前间距,段后间距,行距规则, 行距,自动调整右缩进,不对齐文档网格,孤行控制,与下段同页,段中不分页,段前分页,取消行号,取消断字, 按中文习惯控制首尾字符, 允许西文在单词中间换行, 允许标点将溢出边界,允许行首标点压缩,自动调整中文与西文的间距,自动调整中文与数字的间距,Color_颜色,Str_Font_西文字体,Str_Font_序号西文字体,Font_中文字体,Font_序号中文字体,Boolean_是否显示,Boolean_是否处理,Boolean_忽略处理,Boolean_模糊处理,Boolean_序号单独处理,Len_判断长度,Boolean_是否分节,Boolean_段落包含域时处理格式, Boolean_与样式关联,Str_特征字符串,Boolean_自动修正序号后空格,Str_序号后空格, Boolean_修正序号要求分隔符,Boolean_序号连续出现时处理格式,Boolean_段尾有标点时处理格式, Str_段尾标点,Boolean_保留上标, Boolean_保留下标,Boolean_保留斜体,Boolean_保留下划线, Boolean_保留加粗,Boolean_保留删除线,Boolean_首个编号分节,Boolean_颜色不同,Boolean_字号不同,Boolean_中文不同,Boolean_段落右对齐不处理,Boolean_段落居中对齐不处理,Boolean_段落小于等于设定字号不处理,Boolean_段落大于等于设定字号不处理,Sng_段落小于等于设定字号值,Sng_段落大于等于设定字号值,Boolean_段落包含1至2级大纲不处理,Style_段落超过长度时处理格式,Style_段尾有标点时处理格式,Style_序号连续出现时处理格式,Style_段落包含域时处理格式,Str_段落制表位位置,Str_段落制表位对齐,Boolean_段落添加制表位,Boolean_段落为选择题类型,Boolean_序号前修正制表位,Boolean_选择题按长度自动排列,Boolean_选择题强制为一行排列,Boolean_选择题强制为一列排列)values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"

            所有结构保存(cmd)
            ' 所有结构保存 rethrows its errors, so Commit only runs when every preset was written.
            tx.Commit()
            End Using
            cmd.Dispose()
            End Using
            ' Reached only after Commit succeeded; on an exception the Using blocks dispose the
            ' transaction, command and connection instead, and the uncommitted transaction does
            ' not keep the drop.
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            End Using
        Catch ex As Exception

            ' When the error came from 所有结构保存, the user sees two boxes: that method's own message
            ' first, then this one with the same exception text. SystemModal keeps the box above
            ' other windows.
            MsgBox("DB3所有字体段落格式保存失败，" & vbCrLf & ex.Message, MsgBoxStyle.SystemModal, "提示")
        End Try
    End Sub


    ''' <summary>
    ''' Hands each preset to DB3单个字体段落样式保存 together with the shared INSERT command, in a fixed
    ''' order. Rows inserted through that command get ascending IDs in call order. Adding a preset
    ''' in the middle of this list therefore moves the ID of every preset inserted after it, while
    ''' appending at the end leaves earlier IDs unchanged.
    ''' </summary>
    Private Sub 所有结构保存(ByVal cmd As System.Data.SQLite.SQLiteCommand)
        Try
            ' 数字_5Ji is passed first, ahead of 中文_段落 and the other number levels, so any row it
            ' produces is the first in the table.
            DB3单个字体段落样式保存(cmd, 数字_5Ji)
            DB3单个字体段落样式保存(cmd, 中文_段落)
            DB3单个字体段落样式保存(cmd, 正文处理)
            DB3单个字体段落样式保存(cmd, 中文_第X篇)
            DB3单个字体段落样式保存(cmd, 中文_第X章)
            DB3单个字体段落样式保存(cmd, 中文_第X节)
            DB3单个字体段落样式保存(cmd, 数字_2Ji)
            DB3单个字体段落样式保存(cmd, 数字_3Ji)
            DB3单个字体段落样式保存(cmd, 数字_4Ji)
            DB3单个字体段落样式保存(cmd, 数字_2AJi)
            DB3单个字体段落样式保存(cmd, 数字_3AJi)
            DB3单个字体段落样式保存(cmd, 数字_4AJi)
            DB3单个字体段落样式保存(cmd, 中文_一二三)
            DB3单个字体段落样式保存(cmd, 中文_单圆括号一二三)
            DB3单个字体段落样式保存(cmd, 中文_双圆括号一二三)
            DB3单个字体段落样式保存(cmd, 中文_双方括号一二三)
            DB3单个字体段落样式保存(cmd, 数字_123)
            DB3单个字体段落样式保存(cmd, 数字_单圆括号123)
            DB3单个字体段落样式保存(cmd, 数字_双圆括号123)
            DB3单个字体段落样式保存(cmd, 数字_双方括号123)
            DB3单个字体段落样式保存(cmd, 英文_ABC)
            DB3单个字体段落样式保存(cmd, 英文_单圆括号ABC)
            DB3单个字体段落样式保存(cmd, 英文_双圆括号ABC)
            DB3单个字体段落样式保存(cmd, 英文_双方括号ABC)
            DB3单个字体段落样式保存(cmd, 特殊字符_圈123)
            DB3单个字体段落样式保存(cmd, 特殊字符_罗马123)
            DB3单个字体段落样式保存(cmd, 中文_关键字)
            DB3单个字体段落样式保存(cmd, 英文_KeyWords)
            DB3单个字体段落样式保存(cmd, 中文_前言序言引言)
            DB3单个字体段落样式保存(cmd, 中文_附件)
            DB3单个字体段落样式保存(cmd, 英文_Chapter)
            DB3单个字体段落样式保存(cmd, 英文_References)
            DB3单个字体段落样式保存(cmd, 英文_Appendix)
            DB3单个字体段落样式保存(cmd, 中文_附录)
            DB3单个字体段落样式保存(cmd, 中文_摘要)
            DB3单个字体段落样式保存(cmd, 英文_Abstract)
            DB3单个字体段落样式保存(cmd, 中文_目录)
            DB3单个字体段落样式保存(cmd, 目录_图表标题)
            DB3单个字体段落样式保存(cmd, 英文_Contents)
            DB3单个字体段落样式保存(cmd, 目录_主目录1级)
            DB3单个字体段落样式保存(cmd, 目录_主目录2级)
            DB3单个字体段落样式保存(cmd, 目录_主目录3级)
            DB3单个字体段落样式保存(cmd, 目录_图表目录1级)
            DB3单个字体段落样式保存(cmd, 目录_英文1级)
            DB3单个字体段落样式保存(cmd, 目录_英文2级)

            DB3单个字体段落样式保存(cmd, 目录_英文3级)
            DB3单个字体段落样式保存(cmd, 中文_注注释)
            DB3单个字体段落样式保存(cmd, 中文_例示例)
            DB3单个字体段落样式保存(cmd, 中文_日期)
            DB3单个字体段落样式保存(cmd, 中文_图标题)
            DB3单个字体段落样式保存(cmd, 中文_表标题)
            DB3单个字体段落样式保存(cmd, 英文_Tab)
            DB3单个字体段落样式保存(cmd, 英文_Fig)
            DB3单个字体段落样式保存(cmd, 浮动式图形)
            DB3单个字体段落样式保存(cmd, 嵌入式图形)
            DB3单个字体段落样式保存(cmd, 表格_首行)
            DB3单个字体段落样式保存(cmd, 表格_内容)
            DB3单个字体段落样式保存(cmd, 表格_副标题栏2)
            DB3单个字体段落样式保存(cmd, 表格_副标题栏1)
            DB3单个字体段落样式保存(cmd, 表格_单位)
            DB3单个字体段落样式保存(cmd, 表格_制表栏)
            DB3单个字体段落样式保存(cmd, 表格_续上表)
            DB3单个字体段落样式保存(cmd, 中文_公式)
            DB3单个字体段落样式保存(cmd, 中文_参考文献)


            DB3单个字体段落样式保存(cmd, 中文_作者)

            DB3单个字体段落样式保存(cmd, 中文_资料数据)
            DB3单个字体段落样式保存(cmd, 中文_无编号中文短段落)
            DB3单个字体段落样式保存(cmd, 中文_页眉)
            DB3单个字体段落样式保存(cmd, 中文_页脚)
            DB3单个字体段落样式保存(cmd, 中文_脚注)
            DB3单个字体段落样式保存(cmd, 中文_尾注)
            ' The 自定义 presets follow in ascending number, so their relative row order matches
            ' their numbering; the same holds for the 自定义扩展 group below.
            DB3单个字体段落样式保存(cmd, 自定义1)
            DB3单个字体段落样式保存(cmd, 自定义2)
            DB3单个字体段落样式保存(cmd, 自定义3)
            DB3单个字体段落样式保存(cmd, 自定义4)
            DB3单个字体段落样式保存(cmd, 自定义5)
            DB3单个字体段落样式保存(cmd, 自定义6)
            DB3单个字体段落样式保存(cmd, 自定义7)
            DB3单个字体段落样式保存(cmd, 自定义8)
            DB3单个字体段落样式保存(cmd, 自定义9)
            DB3单个字体段落样式保存(cmd, 自定义10)
            DB3单个字体段落样式保存(cmd, 自定义11)
            DB3单个字体段落样式保存(cmd, 自定义12)
            DB3单个字体段落样式保存(cmd, 自定义13)
            DB3单个字体段落样式保存(cmd, 自定义14)
            DB3单个字体段落样式保存(cmd, 自定义15)

            DB3单个字体段落样式保存(cmd, 自定义扩展1)
            DB3单个字体段落样式保存(cmd, 自定义扩展2)
            DB3单个字体段落样式保存(cmd, 自定义扩展3)
            DB3单个字体段落样式保存(cmd, 自定义扩展4)
            DB3单个字体段落样式保存(cmd, 自定义扩展5)
            DB3单个字体段落样式保存(cmd, 自定义扩展6)
            DB3单个字体段落样式保存(cmd, 自定义扩展7)
            DB3单个字体段落样式保存(cmd, 自定义扩展8)
            DB3单个字体段落样式保存(cmd, 自定义扩展9)
            DB3单个字体段落样式保存(cmd, 自定义扩展10)
            DB3单个字体段落样式保存(cmd, 自定义扩展11)
            DB3单个字体段落样式保存(cmd, 自定义扩展12)
            DB3单个字体段落样式保存(cmd, 自定义扩展13)
            DB3单个字体段落样式保存(cmd, 自定义扩展14)
            DB3单个字体段落样式保存(cmd, 自定义扩展15)
            DB3单个字体段落样式保存(cmd, 自定义扩展16)
            DB3单个字体段落样式保存(cmd, 自定义扩展17)
            DB3单个字体段落样式保存(cmd, 自定义扩展18)
            DB3单个字体段落样式保存(cmd, 自定义扩展19)
            DB3单个字体段落样式保存(cmd, 自定义扩展20)
            DB3单个字体段落样式保存(cmd, 自定义扩展21)
            DB3单个字体段落样式保存(cmd, 自定义扩展22)
            DB3单个字体段落样式保存(cmd, 自定义扩展23)
            DB3单个字体段落样式保存(cmd, 自定义扩展24)
            DB3单个字体段落样式保存(cmd, 自定义扩展25)
            DB3单个字体段落样式保存(cmd, 自定义扩展26)
            DB3单个字体段落样式保存(cmd, 自定义扩展27)
            DB3单个字体段落样式保存(cmd, 自定义扩展28)
            DB3单个字体段落样式保存(cmd, 自定义扩展29)
            DB3单个字体段落样式保存(cmd, 自定义扩展30)

            ' The 项目符号 presets are passed from 1 to 12 in order, after all custom presets.
            DB3单个字体段落样式保存(cmd, 项目符号1)
            DB3单个字体段落样式保存(cmd, 项目符号2)
            DB3单个字体段落样式保存(cmd, 项目符号3)
            DB3单个字体段落样式保存(cmd, 项目符号4)
            DB3单个字体段落样式保存(cmd, 项目符号5)
            DB3单个字体段落样式保存(cmd, 项目符号6)
            DB3单个字体段落样式保存(cmd, 项目符号7)
            DB3单个字体段落样式保存(cmd, 项目符号8)
            DB3单个字体段落样式保存(cmd, 项目符号9)
            DB3单个字体段落样式保存(cmd, 项目符号10)
            DB3单个字体段落样式保存(cmd, 项目符号11)
            DB3单个字体段落样式保存(cmd, 项目符号12)

            ' The 歧义编号 presets come before the 公文 group; moving either group changes the IDs of
            ' the rows that follow it.
            DB3单个字体段落样式保存(cmd, 歧义编号数字_123低级别)
            DB3单个字体段落样式保存(cmd, 歧义编号中文_一二三低级别)
            DB3单个字体段落样式保存(cmd, 歧义编号中文_双圆括号一二三低级别)
            DB3单个字体段落样式保存(cmd, 歧义编号低级别4)
            DB3单个字体段落样式保存(cmd, 歧义编号低级别5)
            DB3单个字体段落样式保存(cmd, 歧义编号低级别6)
            DB3单个字体段落样式保存(cmd, 歧义编号低级别7)
            DB3单个字体段落样式保存(cmd, 歧义编号低级别8)
            DB3单个字体段落样式保存(cmd, 歧义编号低级别9)


            ' The 公文 presets are written last, so appending a new preset after 公文_图标题 is the
            ' change that leaves every existing ID as it was.
            DB3单个字体段落样式保存(cmd, 公文_正文文本)
            DB3单个字体段落样式保存(cmd, 公文_密级)
            DB3单个字体段落样式保存(cmd, 公文_发文机关)
            DB3单个字体段落样式保存(cmd, 公文_发文号)
            DB3单个字体段落样式保存(cmd, 公文_文件标题)
            DB3单个字体段落样式保存(cmd, 公文_主送单位)
            DB3单个字体段落样式保存(cmd, 公文_摘要)
            DB3单个字体段落样式保存(cmd, 公文_目录)
            DB3单个字体段落样式保存(cmd, 公文_附件目录)
            DB3单个字体段落样式保存(cmd, 公文_附件标题)
            DB3单个字体段落样式保存(cmd, 公文_附件)
            DB3单个字体段落样式保存(cmd, 公文_发文日期)
            DB3单个字体段落样式保存(cmd, 公文_主题词)
            DB3单个字体段落样式保存(cmd, 公文_抄送及发文机关)

            DB3单个字体段落样式保存(cmd, 公文_中文一二三)
            DB3单个字体段落样式保存(cmd, 公文_中文括号一二三)
            DB3单个字体段落样式保存(cmd, 公文_数字123)
            DB3单个字体段落样式保存(cmd, 公文_数字括号123)
            DB3单个字体段落样式保存(cmd, 公文_表首行)
            DB3单个字体段落样式保存(cmd, 公文_表内容)
            DB3单个字体段落样式保存(cmd, 公文_备注)
            DB3单个字体段落样式保存(cmd, 公文_表标题)
            DB3单个字体段落样式保存(cmd, 公文_图标题)

        Catch ex As Exception
            ' The first preset that throws stops all later ones. The error is passed on so the
            ' caller does not commit a partial table.
            MsgBox(ex.Message & vbLf & "所有结构保存出错，软件已经升级，请另存参数再启动程序，www.docformat.example！", MsgBoxStyle.SystemModal, "提示")
            ' A bare Throw passes the same exception on with its original stack trace, so the
            ' outer Catch shows the same message and the Commit after this call is skipped.
            Throw
        End Try
    End Sub
End Class
