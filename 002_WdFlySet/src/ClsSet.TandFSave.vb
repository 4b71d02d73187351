' Saves the table, figure and formula settings held in C_表格与图形处理 to a SQLite database file as a
' single row of a table named TandF. DB3保存参数_表格与图形 creates the file if it is missing, opens a
' connection, drops and recreates TandF, then inserts one row whose values come from the members
' of that field. The values are bound to positional ? markers, so the column list, the markers and
' the order of the Parameters.Add calls must stay in step. Colours are stored as ARGB integers,
' sizes as Single values, choices as strings and the remaining settings as Int32 values.
Partial Public Class ClsSet


    ''' <summary>
    ''' Holds the settings that DB3保存参数_表格与图形 writes; the stored row reflects whatever this field
    ''' contains at the moment the method is called.
    ''' </summary>
    Public C_表格与图形处理 As Struct_表格与图形处理


#Region "数据库存储处理"

    ''' <summary>
    ''' 创建+保存
    ''' </summary>
    ''' <param name="dir">数据库</param>
    ''' <remarks></remarks>
    Public Sub DB3保存参数_表格与图形(ByVal dir As String)

        '如果数据库文件不存在，新建一个  
        If Not System.IO.File.Exists(dir) Then

            ' CreateFile makes an empty database file. When the file already exists it is kept as
            ' it is, and only the TandF table is replaced below, so any other tables in the same
            ' file are left alone.
            System.Data.SQLite.SQLiteConnection.CreateFile(dir)

        End If


        Dim cmd As System.Data.SQLite.SQLiteCommand
        Dim connection As New System.Data.SQLite.SQLiteConnection("Data Source=" & dir)
        ' A connection that has just been constructed is closed, so in practice Open always runs
        ' here. An Open failure (bad path, locked file) happens before the Try, so it propagates
        ' without the Finally cleanup.
        If connection.State <> ConnectionState.Open Then

            connection.Open()

        End If
        cmd = New System.Data.SQLite.SQLiteCommand()
        cmd.Connection = connection
        Try


        ' Dropping and recreating the table on every save keeps the schema identical to the column
        ' list in this method, and it means the table never holds more than the one row inserted
        ' below.
        cmd.CommandText = "drop table if exists TandF"


        ' The DROP and CREATE run before BeginTransaction, so they are not undone if the insert
        ' later fails. In that case TandF exists but has no row.
        cmd.ExecuteNonQuery()
        ' ID is INTEGER PRIMARY KEY, which makes it the rowid alias. Because the table is brand
        ' new, the single inserted row gets ID 1. Column types follow SQLite affinity: the
        ' VARCHAR(100) length is not enforced, and the decimal columns store the Single values
        ' bound below.
        cmd.CommandText = "CREATE TABLE TandF(ID INTEGER PRIMARY KEY,表格浏览模式  int,表格调整模式  int,固定宽度  decimal,调整比例  decimal," & _
                        "表格边框处理方式  VARCHAR(100),表格外边框粗细  VARCHAR(100),表格内边框粗细  VARCHAR(100),表格外边框线型  VARCHAR(100),表格内边框线型  VARCHAR(100)," & _
                        "表格外边框颜色  int,表格内边框颜色  int,表格首行填充颜色  int,表格首列填充颜色  int,表格内容填充颜色  int,表格允许智能对齐 int," & _
                        "单元格内字符数超过多少单独对齐 int,单元格内字符数超过多少单独对齐数值 int,单元格内字符数超过多少单独对齐方式 int,单元格内字符数超过多少单独对齐包括首行 int," & _
                        "单元格内段落数超过多少单独对齐 int,单元格内段落数超过多少单独对齐数值 int,单元格内段落数超过多少单独对齐方式 int,单元格内段落数超过多少单独对齐包括首行 int," & _
                        "表格列的第2行为日期或数字时该列单独对齐 int,表格列的第2行为日期或数字时该列单独对齐方式 int,表格列的第2行大于长度时该列单独对齐 int,表格列的第2行大于长度时该列单独对齐数值 int,表格列的第2行大于长度时该列单独对齐方式 int," & _
                        "表格超过多少列所有单元居中 int,表格超过多少列所有单元居中数值 int,表格前插入空行 int,表格后插入空行 int,表格前删除空行 int,表格后删除空行 int," & _
                        "表格处理模式_字体  int,表格处理模式_段落  int,表格字号小于设置时不处理字号 int,表格字号小于设置时不处理字号数值 decimal,表格西文字体强制修复 int,表格跨页数超过设置时不处理段落 int,表格跨页数超过设置时不处理段落数值 int,处理虚边框表格字体段落和边框  int,处理虚边框表格单元格边距和间距 int,处理虚边框表格智能对齐 int,取消虚边框表格文字环绕 int,处理虚边框表格 int,处理单列表格 int,处理单行表格 int," & _
                        "跨页表格标题行重复  int,允许跨页断行  int,自动调整尺寸适应内容  int,自动行高设置  int,允许调整单元格边距  int,单元格上边距 decimal,单元格下边距  decimal,单元格左边距  decimal,单元格右边距  decimal,允许调整单元格间距 int,单元格间距  decimal,允许单独调整首行单元格间距 int," & _
                        "首行单元格间距 decimal,主标题以表结尾时强制居中 int,表格主标题支持模糊判断 int," & _
                        "主标题以图结尾时强制居中 int," & _
                        " 识别表字结尾的段落 int," & _
                        " 识别图字结尾的段落 int," & _
                        " 查找文本框内的段落 int,查找表格内的段落 int,边框线型不一致时不做处理  int,显示表格前后段落信息  int,表格主标题对齐方式  VARCHAR(100),表格副标题2对齐方式  VARCHAR(100),表格副标题1对齐方式  VARCHAR(100),表格单位对齐方式  VARCHAR(100),表格制表对齐方式  VARCHAR(100),Bol_表格主标题处理  int,Bol_表格副标题2处理  int,Bol_表格副标题1处理  int,Bol_表格单位处理  int,Bol_表格制表处理  int,表格标题智能识别  int,表格自动分页同步处理  int,Bol_表格自动分页标题包含关键字  int,Str_表格自动分页标题关键字内容  VARCHAR(100),Str_表格后一行关联关键字内容  VARCHAR(100),Int_表格自动分页标题最大段落数  int,Int_表格自动分页表格内设置行数  int" & _
                        ",嵌入式图形_所在段落为固定行距时调整为自动行距  int,嵌入式图形_图形标题智能识别  int,嵌入式图形_图形后插入空行  int," & _
                        "嵌入式图形_图形前插入空行 int,嵌入式图形_图形后删除空行  int," & _
                        "嵌入式图形_图形前删除空行 int,嵌入式图形_段落文本对齐方式修正为居中 int,嵌入式图形_表格区域 int,嵌入式图形_非表格区域 int,浮动式图形_处理单个浮动式图形 int,浮动式图形_图形版式 VARCHAR(100),浮动式图形_处理文本框内文字 int,公式_对齐方式 VARCHAR(100),公式_扩展识别所有段尾带括弧编号的段落 int,公式_扩展识别所有段尾带括弧编号的段落查找表达式 VARCHAR(100))"
        ' Creates the empty table whose columns the INSERT below fills.
        cmd.ExecuteNonQuery()

        ' The names in this column list pair with the ? markers by position, and the markers pair
        ' with the Parameters.Add calls by the order of those calls, not by the names passed to
        ' Add. To add a setting, you must add a column in CREATE, a name here, a ? marker and an
        ' Add call at the same position, otherwise values land in the wrong columns.
        cmd.CommandText = "INSERT INTO  TandF(表格浏览模式,表格调整模式,固定宽度,调整比例,表格边框处理方式,表格外边框粗细,表格内边框粗细,表格外边框线型,表格内边框线型,表格外边框颜色,表格内边框颜色,表格首行填充颜色,表格首列填充颜色,表格内容填充颜色,表格允许智能对齐,单元格内字符数超过多少单独对齐,单元格内字符数超过多少单独对齐数值,单元格内字符数超过多少单独对齐方式,单元格内字符数超过多少单独对齐包括首行,单元格内段落数超过多少单独对齐,单元格内段落数超过多少单独对齐数值,单元格内段落数超过多少单独对齐方式,单元格内段落数超过多少单独对齐包括首行,表格列的第2行为日期或数字时该列单独对齐,表格列的第2行为日期或数字时该列单独对齐方式,表格列的第2行大于长度时该列单独对齐,表格列的第2行大于长度时该列单独对齐数值,表格列的第2行大于长度时该列单独对齐方式,表格超过多少列所有单元居中,表格超过多少列所有单元居中数值,表格前插入空行,表格后插入空行,表格前删除空行,表格后删除空行,表格处理模式_字体,表格处理模式_段落,表格字号小于设置时不处理字号,表格字号小于设置时不处理字号数值,表格西文字体强制修复,表格跨页数超过设置时不处理段落,表格跨页数超过设置时不处理段落数值,处理虚边框表格字体段落和边框,处理虚边框表格单元格边距和间距,处理虚边框表格智能对齐,取消虚边框表格文字环绕,处理虚边框表格,处理单列表格,处理单行表格,跨页表格标题行重复,允许跨页断行,自动调整尺寸适应内容,自动行高设置,允许调整单元格边距,单元格上边距,单元格下边距,单元格左边距,单元格右边距,允许调整单元格间距,单元格间距,允许单独调整首行单元格间距,首行单元格间距,主标题以表结尾时强制居中,表格主标题支持模糊判断,主标题以图结尾时强制居中, 识别表字结尾的段落, 识别图字结尾的段落, 查找文本框内的段落,查找表格内的段落,边框线型不一致时不做处理,显示表格前后段落信息,表格主标题对齐方式,表格副标题2对齐方式,表格副标题1对齐方式,表格单位对齐方式,表格制表对齐方式,Bol_表格主标题处理,Bol_表格副标题2处理,Bol_表格副标题1处理,Bol_表格单位处理,Bol_表格制表处理,表格标题智能识别,表格自动分页同步处理,Bol_表格自动分页标题包含关键字,Str_表格自动分页标题关键字内容,Str_表格后一行关联关键字内容,Int_表格自动分页标题最大段落数,Int_表格自动分页表格内设置行数,嵌入式图形_所在段落为固定行距时调整为自动行距, 嵌入式图形_图形标题智能识别,嵌入式图形_图形后插入空行, 嵌入式图形_图形前插入空行,嵌入式图形_图形后删除空行, 嵌入式图形_图形前删除空行,嵌入式图形_段落文本对齐方式修正为居中,嵌入式图形_表格区域,嵌入式图形_非表格区域,浮动式图形_处理单个浮动式图形,浮动式图形_图形版式,浮动式图形_处理文本框内文字,公式_对齐方式,公式_扩展识别所有段尾带括弧编号的段落,公式_扩展识别所有段尾带括弧编号的段落查找表达式)" & _
                    "values(?,?,?,?,?,?,?,?,?,?,?," & _
                    "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," & _
                    "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        ' The transaction covers only the INSERT. If anything between here and Commit throws,
        ' Commit is skipped and disposing the connection discards the pending insert.
        Dim tran As System.Data.Common.DbTransaction = connection.BeginTransaction()

        ' Enumerated and flag settings are bound as Int32, so each stored value is the numeric
        ' form of the member's value.
        cmd.Parameters.Add("@表格浏览模式", DbType.Int32).Value = C_表格与图形处理.表格浏览模式
        cmd.Parameters.Add("@表格调整模式", DbType.Int32).Value = C_表格与图形处理.表格调整模式
        ' Width, ratio, margin and spacing values are bound as Single. A value set with more
        ' precision than a Single holds is rounded when saved.
        cmd.Parameters.Add("@固定宽度", DbType.Single).Value = C_表格与图形处理.固定宽度
        cmd.Parameters.Add("@调整比例", DbType.Single).Value = C_表格与图形处理.调整比例
        ' Border handling, thickness and line-style settings are stored as text, and each is
        ' limited by the column declaration only in name.
        cmd.Parameters.Add("@表格边框处理方式", DbType.String).Value = C_表格与图形处理.表格边框处理方式
        cmd.Parameters.Add("@表格外边框粗细", DbType.String).Value = C_表格与图形处理.表格外边框粗细
        cmd.Parameters.Add("@表格内边框粗细", DbType.String).Value = C_表格与图形处理.表格内边框粗细
        cmd.Parameters.Add("@表格外边框线型", DbType.String).Value = C_表格与图形处理.表格外边框线型
        cmd.Parameters.Add("@表格内边框线型", DbType.String).Value = C_表格与图形处理.表格内边框线型
        ' ToArgb packs alpha, red, green and blue into one signed Int32. For example, opaque black
        ' (A=255, R=G=B=0) becomes 0xFF000000, which is stored as -16777216. Any colour with alpha
        ' 128 or more gives a negative number.
        cmd.Parameters.Add("@表格外边框颜色", DbType.Int32).Value = C_表格与图形处理.表格外边框颜色.ToArgb
        cmd.Parameters.Add("@表格内边框颜色", DbType.Int32).Value = C_表格与图形处理.表格内边框颜色.ToArgb
        cmd.Parameters.Add("@表格首行填充颜色", DbType.Int32).Value = C_表格与图形处理.表格首行填充颜色.ToArgb
        cmd.Parameters.Add("@表格首列填充颜色", DbType.Int32).Value = C_表格与图形处理.表格首列填充颜色.ToArgb
        cmd.Parameters.Add("@表格内容填充颜色", DbType.Int32).Value = C_表格与图形处理.表格内容填充颜色.ToArgb
        cmd.Parameters.Add("@表格允许智能对齐", DbType.Int32).Value = C_表格与图形处理.表格允许智能对齐

        ' Each alignment rule below uses a group of columns: an enable flag, a threshold value
        ' (the 数值 column), an alignment choice (方式) and, where present, whether the first row is
        ' included. Together these give the rule's full state in one row.
        cmd.Parameters.Add("@单元格内字符数超过多少单独对齐", DbType.Int32).Value = C_表格与图形处理.单元格内字符数超过多少单独对齐
        cmd.Parameters.Add("@单元格内字符数超过多少单独对齐数值", DbType.Int32).Value = C_表格与图形处理.单元格内字符数超过多少单独对齐数值
        cmd.Parameters.Add("@单元格内字符数超过多少单独对齐方式", DbType.Int32).Value = C_表格与图形处理.单元格内字符数超过多少单独对齐方式
        cmd.Parameters.Add("@单元格内字符数超过多少单独对齐包括首行", DbType.Int32).Value = C_表格与图形处理.单元格内字符数超过多少单独对齐包括首行

        cmd.Parameters.Add("@单元格内段落数超过多少单独对齐", DbType.Int32).Value = C_表格与图形处理.单元格内段落数超过多少单独对齐
        cmd.Parameters.Add("@单元格内段落数超过多少单独对齐数值", DbType.Int32).Value = C_表格与图形处理.单元格内段落数超过多少单独对齐数值
        cmd.Parameters.Add("@单元格内段落数超过多少单独对齐方式", DbType.Int32).Value = C_表格与图形处理.单元格内段落数超过多少单独对齐方式
        cmd.Parameters.Add("@表单元格内段落数超过多少单独对齐包括首行", DbType.Int32).Value = C_表格与图形处理.单元格内段落数超过多少单独对齐包括首行

        ' The second-row rules store a flag and an alignment choice for the date/number test, plus
        ' a length threshold for the length test.
        cmd.Parameters.Add("@表格列的第2行为日期或数字时该列单独对齐", DbType.Int32).Value = C_表格与图形处理.表格列的第2行为日期或数字时该列单独对齐
        cmd.Parameters.Add("@表格列的第2行为日期或数字时该列单独对齐方式", DbType.Int32).Value = C_表格与图形处理.表格列的第2行为日期或数字时该列单独对齐方式
        cmd.Parameters.Add("@表格列的第2行大于长度时该列单独对齐", DbType.Int32).Value = C_表格与图形处理.表格列的第2行大于长度时该列单独对齐
        cmd.Parameters.Add("@表格列的第2行大于长度时该列单独对齐数值", DbType.Int32).Value = C_表格与图形处理.表格列的第2行大于长度时该列单独对齐数值
        cmd.Parameters.Add("@表格列的第2行大于长度时该列单独对齐方式", DbType.Int32).Value = C_表格与图形处理.表格列的第2行大于长度时该列单独对齐方式

        cmd.Parameters.Add("@表格超过多少列所有单元居中", DbType.Int32).Value = C_表格与图形处理.表格超过多少列所有单元居中
        cmd.Parameters.Add("@表格超过多少列所有单元居中数值", DbType.Int32).Value = C_表格与图形处理.表格超过多少列所有单元居中数值

        ' The four blank-line settings before and after a table are saved independently, so
        ' inserting and deleting blank lines can both be enabled at the same time.
        cmd.Parameters.Add("@表格前插入空行", DbType.Int32).Value = C_表格与图形处理.表格前插入空行
        cmd.Parameters.Add("@表格后插入空行", DbType.Int32).Value = C_表格与图形处理.表格后插入空行
        cmd.Parameters.Add("@表格前删除空行", DbType.Int32).Value = C_表格与图形处理.表格前删除空行
        cmd.Parameters.Add("@表格后删除空行", DbType.Int32).Value = C_表格与图形处理.表格后删除空行

        cmd.Parameters.Add("@表格处理模式_字体", DbType.Int32).Value = C_表格与图形处理.表格处理模式_字体
        cmd.Parameters.Add("@表格处理模式_段落", DbType.Int32).Value = C_表格与图形处理.表格处理模式_段落
        ' The font-size threshold is a Single, matching the decimal column, so fractional point
        ' sizes such as 10.5 are kept.
        cmd.Parameters.Add("@表格字号小于设置时不处理字号", DbType.Int32).Value = C_表格与图形处理.表格字号小于设置时不处理字号
        cmd.Parameters.Add("@表格字号小于设置时不处理字号数值", DbType.Single).Value = C_表格与图形处理.表格字号小于设置时不处理字号数值
        cmd.Parameters.Add("@表格西文字体强制修复", DbType.Int32).Value = C_表格与图形处理.表格西文字体强制修复
        cmd.Parameters.Add("@表格跨页数超过设置时不处理段落", DbType.Int32).Value = C_表格与图形处理.表格跨页数超过设置时不处理段落
        cmd.Parameters.Add("@表格跨页数超过设置时不处理段落数值", DbType.Int32).Value = C_表格与图形处理.表格跨页数超过设置时不处理段落数值
        cmd.Parameters.Add("@处理虚边框表格字体段落和边框", DbType.Int32).Value = C_表格与图形处理.处理虚边框表格字体段落和边框
        cmd.Parameters.Add("@处理虚边框表格单元格边距和间距", DbType.Int32).Value = C_表格与图形处理.处理虚边框表格单元格边距和间距
        cmd.Parameters.Add("@处理虚边框表格智能对齐", DbType.Int32).Value = C_表格与图形处理.处理虚边框表格智能对齐
        cmd.Parameters.Add("@取消虚边框表格文字环绕", DbType.Int32).Value = C_表格与图形处理.取消虚边框表格文字环绕
        cmd.Parameters.Add("@处理虚边框表格", DbType.Int32).Value = C_表格与图形处理.处理虚边框表格
        cmd.Parameters.Add("@处理单列表格", DbType.Int32).Value = C_表格与图形处理.处理单列表格
        cmd.Parameters.Add("@处理单行表格", DbType.Int32).Value = C_表格与图形处理.处理单行表格
        cmd.Parameters.Add("@跨页表格标题行重复", DbType.Int32).Value = C_表格与图形处理.跨页表格标题行重复
        cmd.Parameters.Add("@允许跨页断行", DbType.Int32).Value = C_表格与图形处理.允许跨页断行
        cmd.Parameters.Add("@自动调整尺寸适应内容", DbType.Int32).Value = C_表格与图形处理.自动调整尺寸适应内容
        cmd.Parameters.Add("@自动行高设置", DbType.Int32).Value = C_表格与图形处理.自动行高设置
        cmd.Parameters.Add("@允许调整单元格边距", DbType.Int32).Value = C_表格与图形处理.允许调整单元格边距
        ' The four cell margins and the two spacing values are saved even when their enable flags
        ' are off, so turning a flag back on later restores the saved amounts.
        cmd.Parameters.Add("@单元格上边距", DbType.Single).Value = C_表格与图形处理.单元格上边距
        cmd.Parameters.Add("@单元格下边距", DbType.Single).Value = C_表格与图形处理.单元格下边距
        cmd.Parameters.Add("@单元格左边距", DbType.Single).Value = C_表格与图形处理.单元格左边距
        cmd.Parameters.Add("@单元格右边距", DbType.Single).Value = C_表格与图形处理.单元格右边距
        cmd.Parameters.Add("@允许调整单元格间距", DbType.Int32).Value = C_表格与图形处理.允许调整单元格间距
        cmd.Parameters.Add("@单元格间距", DbType.Single).Value = C_表格与图形处理.单元格间距
        cmd.Parameters.Add("@允许单独调整首行单元格间距", DbType.Int32).Value = C_表格与图形处理.允许单独调整首行单元格间距
        cmd.Parameters.Add("@首行单元格间距", DbType.Single).Value = C_表格与图形处理.首行单元格间距
        cmd.Parameters.Add("@主标题以表结尾时强制居中", DbType.Int32).Value = C_表格与图形处理.主标题以表结尾时强制居中
        cmd.Parameters.Add("@表格主标题支持模糊判断", DbType.Int32).Value = C_表格与图形处理.表格主标题支持模糊判断
        cmd.Parameters.Add("@主标题以图结尾时强制居中", DbType.Int32).Value = C_表格与图形处理.主标题以图结尾时强制居中
        cmd.Parameters.Add("@识别表字结尾的段落", DbType.Int32).Value = C_表格与图形处理.识别表字结尾的段落
        cmd.Parameters.Add("@识别图字结尾的段落", DbType.Int32).Value = C_表格与图形处理.识别图字结尾的段落
        cmd.Parameters.Add("@查找文本框内的段落", DbType.Int32).Value = C_表格与图形处理.查找文本框内的段落
        cmd.Parameters.Add("@查找表格内的段落", DbType.Int32).Value = C_表格与图形处理.查找表格内的段落
        cmd.Parameters.Add("@边框线型不一致时不做处理", DbType.Int32).Value = C_表格与图形处理.边框线型不一致时不做处理
        cmd.Parameters.Add("@显示表格前后段落信息", DbType.Int32).Value = C_表格与图形处理.显示表格前后段落信息
        ' The heading, subheading, unit and table-note alignment settings are strings, while their
        ' matching Bol_ enable flags further down are Int32 values.
        cmd.Parameters.Add("@表格主标题对齐方式", DbType.String).Value = C_表格与图形处理.表格主标题对齐方式
        cmd.Parameters.Add("@表格副标题2对齐方式", DbType.String).Value = C_表格与图形处理.表格副标题2对齐方式
        cmd.Parameters.Add("@表格副标题1对齐方式", DbType.String).Value = C_表格与图形处理.表格副标题1对齐方式
        cmd.Parameters.Add("@表格单位对齐方式", DbType.String).Value = C_表格与图形处理.表格单位对齐方式
        cmd.Parameters.Add("@表格制表对齐方式", DbType.String).Value = C_表格与图形处理.表格制表对齐方式
        cmd.Parameters.Add("@Bol_表格主标题处理", DbType.Int32).Value = C_表格与图形处理.Bol_表格主标题处理
        cmd.Parameters.Add("@Bol_表格副标题2处理", DbType.Int32).Value = C_表格与图形处理.Bol_表格副标题2处理
        cmd.Parameters.Add("@Bol_表格副标题1处理", DbType.Int32).Value = C_表格与图形处理.Bol_表格副标题1处理
        cmd.Parameters.Add("@Bol_表格单位处理", DbType.Int32).Value = C_表格与图形处理.Bol_表格单位处理
        cmd.Parameters.Add("@Bol_表格制表处理", DbType.Int32).Value = C_表格与图形处理.Bol_表格制表处理
        cmd.Parameters.Add("@表格标题智能识别", DbType.Int32).Value = C_表格与图形处理.表格标题智能识别
        cmd.Parameters.Add("@表格自动分页同步处理", DbType.Int32).Value = C_表格与图形处理.表格自动分页同步处理
        cmd.Parameters.Add("@Bol_表格自动分页标题包含关键字", DbType.Int32).Value = C_表格与图形处理.Bol_表格自动分页标题包含关键字
        ' The keyword strings are passed as parameters, so quotes or other SQL characters inside
        ' them are stored as literal text and cannot break the statement.
        cmd.Parameters.Add("@Str_表格自动分页标题关键字内容", DbType.String).Value = C_表格与图形处理.Str_表格自动分页标题关键字内容
        cmd.Parameters.Add("@Str_表格后一行关联关键字内容", DbType.String).Value = C_表格与图形处理.Str_表格后一行关联关键字内容
        cmd.Parameters.Add("@Int_表格自动分页标题最大段落数", DbType.Int32).Value = C_表格与图形处理.Int_表格自动分页标题最大段落数
        cmd.Parameters.Add("@Int_表格自动分页表格内设置行数", DbType.Int32).Value = C_表格与图形处理.Int_表格自动分页表格内设置行数

        ' The inline-graphic settings follow the table settings in the same order as their columns
        ' in the CREATE and INSERT text.
        cmd.Parameters.Add("@嵌入式图形_所在段落为固定行距时调整为自动行距", DbType.Int32).Value = C_表格与图形处理.嵌入式图形_所在段落为固定行距时调整为自动行距
        cmd.Parameters.Add("@嵌入式图形_图形标题智能识别", DbType.Int32).Value = C_表格与图形处理.嵌入式图形_图形标题智能识别
        cmd.Parameters.Add("@嵌入式图形_图形后插入空行", DbType.Int32).Value = C_表格与图形处理.嵌入式图形_图形后插入空行
        cmd.Parameters.Add("@嵌入式图形_图形前插入空行", DbType.Int32).Value = C_表格与图形处理.嵌入式图形_图形前插入空行
        cmd.Parameters.Add("@嵌入式图形_图形后删除空行", DbType.Int32).Value = C_表格与图形处理.嵌入式图形_图形后删除空行
        cmd.Parameters.Add("@嵌入式图形_图形前删除空行", DbType.Int32).Value = C_表格与图形处理.嵌入式图形_图形前删除空行
        cmd.Parameters.Add("@嵌入式图形_段落文本对齐方式修正为居中", DbType.Int32).Value = C_表格与图形处理.嵌入式图形_段落文本对齐方式修正为居中
        cmd.Parameters.Add("@嵌入式图形_表格区域", DbType.Int32).Value = C_表格与图形处理.嵌入式图形_表格区域
        cmd.Parameters.Add("@嵌入式图形_非表格区域", DbType.Int32).Value = C_表格与图形处理.嵌入式图形_非表格区域

        ' Floating-graphic settings: the layout choice is text and the other two are Int32 flags.
        cmd.Parameters.Add("@浮动式图形_处理单个浮动式图形", DbType.Int32).Value = C_表格与图形处理.浮动式图形_处理单个浮动式图形
        cmd.Parameters.Add("@浮动式图形_图形版式", DbType.String).Value = C_表格与图形处理.浮动式图形_图形版式
        cmd.Parameters.Add("@浮动式图形_处理文本框内文字", DbType.Int32).Value = C_表格与图形处理.浮动式图形_处理文本框内文字

        cmd.Parameters.Add("@公式_对齐方式", DbType.String).Value = C_表格与图形处理.公式_对齐方式
        cmd.Parameters.Add("@公式_扩展识别所有段尾带括弧编号的段落", DbType.Int32).Value = C_表格与图形处理.公式_扩展识别所有段尾带括弧编号的段落
        ' The search expression is stored as plain text in a VARCHAR column, and nothing here
        ' validates it.
        cmd.Parameters.Add("@公式_扩展识别所有段尾带括弧编号的段落查找表达式", DbType.String).Value = C_表格与图形处理.公式_扩展识别所有段尾带括弧编号的段落查找表达式

        ' A single execution inserts the one row. A type or count mismatch between the parameters
        ' and the markers surfaces here as an exception, which skips Commit.
        cmd.ExecuteNonQuery()
        ' Until this Commit the inserted row is not durable. After it succeeds, the file holds the
        ' new TandF row.
        tran.Commit()
        Finally
            ' Disposing the connection also rolls back a transaction that was not committed.
            cmd.Dispose()
            ' There is no Catch block, so any exception from the statements reaches the caller
            ' after both objects are disposed.
            connection.Dispose()
        End Try

    End Sub

#End Region

End Class
