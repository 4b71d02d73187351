' Writes the batch-replace and superscript/subscript settings held in Me.C_工具 into a SQLite
' database file as one row of a table named Tools. DB3保存参数_工具 creates the file if needed, drops
' and recreates the table, then inserts a single row whose values come from the C_工具 properties,
' bound in the same order as the INSERT column list. Each save therefore replaces everything
' stored earlier, and a later read sees exactly one row. Exceptions are not caught here: the
' Finally block only releases the transaction, command and connection before the error reaches the
' caller.
Imports System.IO
Imports System.Data.Common
Imports System.Data.SQLite
Imports Word = Microsoft.Office.Interop.Word
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop

Partial Public Class ClsSet

    ''' <summary>
    ''' dir is the full path of the database file, used both for the existence check and as the Data
    ''' Source, so it must name a writable file location rather than a folder.
    ''' </summary>
    Public Sub DB3保存参数_工具(ByVal dir As String)
        ' CreateFile makes an empty database file, and the connection below then opens it; an
        ' existing file is reused, and only its Tools table is replaced.
        If Not File.Exists(dir) Then
            SQLiteConnection.CreateFile(dir)
        End If
        Dim cmdCreate As SQLiteCommand = Nothing
        Dim sqlTrans1 As DbTransaction = Nothing
        ' The connection string holds only the path, so a path containing a semicolon would be
        ' split as an extra connection-string keyword.
        Dim cnn As New SQLiteConnection("Data Source=" & dir)
        Try
        ' A freshly constructed connection starts closed, so in practice Open is always called
        ' here.
        If cnn.State <> ConnectionState.Open Then
            cnn.Open()
        End If
        cmdCreate = New SQLiteCommand
        cmdCreate.Connection = cnn
        ' Dropping the table first discards any earlier row and any column layout from a previous
        ' save, so the CREATE below always produces the current schema.
        cmdCreate.CommandText = "drop table if exists Tools"
        cmdCreate.ExecuteNonQuery()
        ' ID is an INTEGER PRIMARY KEY and is left out of the INSERT, so SQLite assigns it
        ' automatically; the single row written after the drop gets 1. SQLite does not enforce the
        ' VARCHAR lengths, so longer strings are stored in full.
        cmdCreate.CommandText = "CREATE TABLE Tools(ID INTEGER PRIMARY KEY,批量替换_批量列表字符串 VARCHAR(65535),批量替换_快捷配置名称 VARCHAR(1024),批量替换_查找字符串 VARCHAR(1024),批量替换_查找格式 VARCHAR(1024),批量替换_替换字符串 VARCHAR(1024),批量替换_替换格式 VARCHAR(1024),批量替换_选中的TAB序号 int,批量替换_通用选中的项目序号 int,批量替换_定制选中的项目序号 int,批量替换_突出显示颜色 int,批量替换_段落长度限制 int,批量替换_目标位置限制 int,批量替换模式_替换模式 int,批量替换模式_字符串逐个分析 int,批量替换模式_前限制 VARCHAR(1024),批量替换模式_后限制 VARCHAR(1024),批量替换模式_依次处理 int,批量替换模式_使用通配符 int,批量替换模式_整字匹配 int,批量替换模式_区分大小写 int,批量替换模式_区分全半角 int,批量替换_限制长度外有效 int,批量替换_限制位置外有效 int,批量替换_表格区域 int,批量替换_非表格区域 int,上下标设置_统一单位符号处理 int,上下标设置_上标处理 int,上下标设置_整字匹配上标字符 int,上下标设置_区分大小写上标字符 int,上下标设置_区分全半角上标字符 int,上下标设置_下标处理 int,上下标设置_整字匹配下标字符 int,上下标设置_区分大小写下标字符 int,上下标设置_区分全半角下标字符 int,上下标设置_参考文献处理 int,上下标设置_科学计数处理 int,上下标设置_比对文件处理 int,上下标设置_整字匹配比对文件 int,上下标设置_区分大小写比对文件 int,上下标设置_区分全半角比对文件 int,上下标设置_尾注上标处理 int,上下标设置_脚注上标处理 int,上下标设置_表格区域 int,上下标设置_非表格区域 int,上下标设置_统一单位符号字符 VARCHAR(1024),上下标设置_排除前方字符统一单位符号 VARCHAR(1024),上下标设置_排除后方字符统一单位符号 VARCHAR(1024),上下标设置_上标字符 VARCHAR(1024),上下标设置_排除前方字符上标字符 VARCHAR(1024),上下标设置_排除后方字符上标字符 VARCHAR(1024),上下标设置_下标字符 VARCHAR(1024),上下标设置_排除前方字符下标字符 VARCHAR(1024),上下标设置_排除后方字符下标字符 VARCHAR(1024),上下标设置_参考文献字符 VARCHAR(1024),上下标设置_排除前方字符参考文献 VARCHAR(1024),上下标设置_排除后方字符参考文献 VARCHAR(1024),上下标设置_科学计数字符 VARCHAR(1024),上下标设置_排除前方字符科学计数 VARCHAR(1024),上下标设置_排除后方字符科学计数 VARCHAR(1024),上下标设置_比对文件 VARCHAR(1024),上下标设置_排除前方字符比对文件 VARCHAR(1024),上下标设置_排除后方字符比对文件 VARCHAR(1024),上下标设置_突出显示颜色 int)"
        cmdCreate.ExecuteNonQuery()
        ' The values use unnamed ? placeholders, which bind by position. The @ names given to
        ' Parameters.Add do not select a column, so the Nth parameter added fills the Nth listed
        ' column. Adding, removing or reordering a column means changing this list, the
        ' placeholder count and the Add calls together.
        cmdCreate.CommandText = "INSERT INTO  Tools(批量替换_批量列表字符串,批量替换_快捷配置名称,批量替换_查找字符串,批量替换_查找格式,批量替换_替换字符串,批量替换_替换格式,批量替换_选中的TAB序号,批量替换_通用选中的项目序号,批量替换_定制选中的项目序号,批量替换_突出显示颜色,批量替换_段落长度限制,批量替换_目标位置限制,批量替换模式_替换模式,批量替换模式_字符串逐个分析,批量替换模式_前限制,批量替换模式_后限制,批量替换模式_依次处理,批量替换模式_使用通配符,批量替换模式_整字匹配,批量替换模式_区分大小写,批量替换模式_区分全半角,批量替换_限制长度外有效,批量替换_限制位置外有效,批量替换_表格区域,批量替换_非表格区域,上下标设置_统一单位符号处理,上下标设置_上标处理,上下标设置_整字匹配上标字符,上下标设置_区分大小写上标字符,上下标设置_区分全半角上标字符,上下标设置_下标处理,上下标设置_整字匹配下标字符,上下标设置_区分大小写下标字符,上下标设置_区分全半角下标字符,上下标设置_参考文献处理,上下标设置_科学计数处理,上下标设置_比对文件处理,上下标设置_整字匹配比对文件,上下标设置_区分大小写比对文件,上下标设置_区分全半角比对文件,上下标设置_尾注上标处理,上下标设置_脚注上标处理,上下标设置_表格区域,上下标设置_非表格区域,上下标设置_统一单位符号字符,上下标设置_排除前方字符统一单位符号,上下标设置_排除后方字符统一单位符号,上下标设置_上标字符,上下标设置_排除前方字符上标字符,上下标设置_排除后方字符上标字符,上下标设置_下标字符,上下标设置_排除前方字符下标字符,上下标设置_排除后方字符下标字符,上下标设置_参考文献字符,上下标设置_排除前方字符参考文献,上下标设置_排除后方字符参考文献,上下标设置_科学计数字符,上下标设置_排除前方字符科学计数,上下标设置_排除后方字符科学计数,上下标设置_比对文件,上下标设置_排除前方字符比对文件,上下标设置_排除后方字符比对文件,上下标设置_突出显示颜色)values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        ' The transaction starts only after the DROP and CREATE have already run. If the insert
        ' fails, those two steps stay in effect, and the file is left with an empty Tools table.
        sqlTrans1 = cnn.BeginTransaction()
        ' The 63 Add calls from here through the 突出显示颜色 parameter must match the column list one
        ' for one and in order. A missing or extra call shifts every value after it into the wrong
        ' column, or makes the insert fail.
        cmdCreate.Parameters.Add("@批量替换_批量列表字符串", DbType.String).Value = Me.C_工具.批量替换_批量列表字符串
        cmdCreate.Parameters.Add("@批量替换_快捷配置名称", DbType.String).Value = Me.C_工具.批量替换_快捷配置名称
        cmdCreate.Parameters.Add("@批量替换_查找字符串", DbType.String).Value = Me.C_工具.批量替换_查找字符串
        cmdCreate.Parameters.Add("@批量替换_查找格式", DbType.String).Value = Me.C_工具.批量替换_查找格式
        cmdCreate.Parameters.Add("@批量替换_替换字符串", DbType.String).Value = Me.C_工具.批量替换_替换字符串
        cmdCreate.Parameters.Add("@批量替换_替换格式", DbType.String).Value = Me.C_工具.批量替换_替换格式
        ' Integer settings are bound as Int32 and match the int columns; string settings use
        ' DbType.String and match the VARCHAR columns.
        cmdCreate.Parameters.Add("@批量替换_选中的TAB序号", DbType.Int32).Value = Me.C_工具.批量替换_选中的TAB序号
        cmdCreate.Parameters.Add("@批量替换_通用选中的项目序号", DbType.Int32).Value = Me.C_工具.批量替换_通用选中的项目序号
        cmdCreate.Parameters.Add("@批量替换_定制选中的项目序号", DbType.Int32).Value = Me.C_工具.批量替换_定制选中的项目序号
        cmdCreate.Parameters.Add("@批量替换_突出显示颜色", DbType.Int32).Value = Me.C_工具.批量替换_突出显示颜色
        cmdCreate.Parameters.Add("@批量替换_段落长度限制", DbType.Int32).Value = Me.C_工具.批量替换_段落长度限制
        cmdCreate.Parameters.Add("@批量替换_目标位置限制", DbType.Int32).Value = Me.C_工具.批量替换_目标位置限制
        cmdCreate.Parameters.Add("@批量替换模式_替换模式", DbType.Int32).Value = Me.C_工具.批量替换模式_替换模式
        cmdCreate.Parameters.Add("@批量替换模式_字符串逐个分析", DbType.Int32).Value = Me.C_工具.批量替换模式_字符串逐个分析
        cmdCreate.Parameters.Add("@批量替换模式_前限制", DbType.String).Value = Me.C_工具.批量替换模式_前限制
        cmdCreate.Parameters.Add("@批量替换模式_后限制", DbType.String).Value = Me.C_工具.批量替换模式_后限制
        cmdCreate.Parameters.Add("@批量替换模式_依次处理", DbType.Int32).Value = Me.C_工具.批量替换模式_依次处理
        cmdCreate.Parameters.Add("@批量替换模式_使用通配符", DbType.Int32).Value = Me.C_工具.批量替换模式_使用通配符
        cmdCreate.Parameters.Add("@批量替换模式_整字匹配", DbType.Int32).Value = Me.C_工具.批量替换模式_整字匹配
        cmdCreate.Parameters.Add("@批量替换模式_区分大小写", DbType.Int32).Value = Me.C_工具.批量替换模式_区分大小写
        cmdCreate.Parameters.Add("@批量替换模式_区分全半角", DbType.Int32).Value = Me.C_工具.批量替换模式_区分全半角
        cmdCreate.Parameters.Add("@批量替换_限制长度外有效", DbType.Int32).Value = Me.C_工具.批量替换_限制长度外有效
        cmdCreate.Parameters.Add("@批量替换_限制位置外有效", DbType.Int32).Value = Me.C_工具.批量替换_限制位置外有效
        cmdCreate.Parameters.Add("@批量替换_表格区域", DbType.Int32).Value = Me.C_工具.批量替换_表格区域
        cmdCreate.Parameters.Add("@批量替换_非表格区域", DbType.Int32).Value = Me.C_工具.批量替换_非表格区域
        ' This group is the superscript/subscript set, and the int values from here to the 非表格区域
        ' parameter come before the string values. The column list keeps the same split, so the
        ' two stay aligned.
        cmdCreate.Parameters.Add("@上下标设置_统一单位符号处理", DbType.Int32).Value = Me.C_工具.上下标设置_统一单位符号处理
        cmdCreate.Parameters.Add("@上下标设置_上标处理", DbType.Int32).Value = Me.C_工具.上下标设置_上标处理
        cmdCreate.Parameters.Add("@上下标设置_整字匹配上标字符", DbType.Int32).Value = Me.C_工具.上下标设置_整字匹配上标字符
        cmdCreate.Parameters.Add("@上下标设置_区分大小写上标字符", DbType.Int32).Value = Me.C_工具.上下标设置_区分大小写上标字符
        cmdCreate.Parameters.Add("@上下标设置_区分全半角上标字符", DbType.Int32).Value = Me.C_工具.上下标设置_区分全半角上标字符
        cmdCreate.Parameters.Add("@上下标设置_下标处理", DbType.Int32).Value = Me.C_工具.上下标设置_下标处理
        cmdCreate.Parameters.Add("@上下标设置_整字匹配下标字符", DbType.Int32).Value = Me.C_工具.上下标设置_整字匹配下标字符
        cmdCreate.Parameters.Add("@上下标设置_区分大小写下标字符", DbType.Int32).Value = Me.C_工具.上下标设置_区分大小写下标字符
        cmdCreate.Parameters.Add("@上下标设置_区分全半角下标字符", DbType.Int32).Value = Me.C_工具.上下标设置_区分全半角下标字符
        cmdCreate.Parameters.Add("@上下标设置_参考文献处理", DbType.Int32).Value = Me.C_工具.上下标设置_参考文献处理
        cmdCreate.Parameters.Add("@上下标设置_科学计数处理", DbType.Int32).Value = Me.C_工具.上下标设置_科学计数处理
        cmdCreate.Parameters.Add("@上下标设置_比对文件处理", DbType.Int32).Value = Me.C_工具.上下标设置_比对文件处理
        cmdCreate.Parameters.Add("@上下标设置_整字匹配比对文件", DbType.Int32).Value = Me.C_工具.上下标设置_整字匹配比对文件
        cmdCreate.Parameters.Add("@上下标设置_区分大小写比对文件", DbType.Int32).Value = Me.C_工具.上下标设置_区分大小写比对文件
        cmdCreate.Parameters.Add("@上下标设置_区分全半角比对文件", DbType.Int32).Value = Me.C_工具.上下标设置_区分全半角比对文件
        cmdCreate.Parameters.Add("@上下标设置_尾注上标处理", DbType.Int32).Value = Me.C_工具.上下标设置_尾注上标处理
        cmdCreate.Parameters.Add("@上下标设置_脚注上标处理", DbType.Int32).Value = Me.C_工具.上下标设置_脚注上标处理
        cmdCreate.Parameters.Add("@上下标设置_表格区域", DbType.Int32).Value = Me.C_工具.上下标设置_表格区域
        cmdCreate.Parameters.Add("@上下标设置_非表格区域", DbType.Int32).Value = Me.C_工具.上下标设置_非表格区域
        ' From here the strings are character lists plus the matching characters to exclude before
        ' and after, in the same order as the columns.
        cmdCreate.Parameters.Add("@上下标设置_统一单位符号字符", DbType.String).Value = Me.C_工具.上下标设置_统一单位符号字符
        cmdCreate.Parameters.Add("@上下标设置_排除前方字符统一单位符号", DbType.String).Value = Me.C_工具.上下标设置_排除前方字符统一单位符号
        cmdCreate.Parameters.Add("@上下标设置_排除后方字符统一单位符号", DbType.String).Value = Me.C_工具.上下标设置_排除后方字符统一单位符号
        cmdCreate.Parameters.Add("@上下标设置_上标字符", DbType.String).Value = Me.C_工具.上下标设置_上标字符
        cmdCreate.Parameters.Add("@上下标设置_排除前方字符上标字符", DbType.String).Value = Me.C_工具.上下标设置_排除前方字符上标字符
        cmdCreate.Parameters.Add("@上下标设置_排除后方字符上标字符", DbType.String).Value = Me.C_工具.上下标设置_排除后方字符上标字符
        cmdCreate.Parameters.Add("@上下标设置_下标字符", DbType.String).Value = Me.C_工具.上下标设置_下标字符
        cmdCreate.Parameters.Add("@上下标设置_排除前方字符下标字符", DbType.String).Value = Me.C_工具.上下标设置_排除前方字符下标字符
        cmdCreate.Parameters.Add("@上下标设置_排除后方字符下标字符", DbType.String).Value = Me.C_工具.上下标设置_排除后方字符下标字符
        cmdCreate.Parameters.Add("@上下标设置_参考文献字符", DbType.String).Value = Me.C_工具.上下标设置_参考文献字符
        cmdCreate.Parameters.Add("@上下标设置_排除前方字符参考文献", DbType.String).Value = Me.C_工具.上下标设置_排除前方字符参考文献
        cmdCreate.Parameters.Add("@上下标设置_排除后方字符参考文献", DbType.String).Value = Me.C_工具.上下标设置_排除后方字符参考文献
        cmdCreate.Parameters.Add("@上下标设置_科学计数字符", DbType.String).Value = Me.C_工具.上下标设置_科学计数字符
        cmdCreate.Parameters.Add("@上下标设置_排除前方字符科学计数", DbType.String).Value = Me.C_工具.上下标设置_排除前方字符科学计数
        cmdCreate.Parameters.Add("@上下标设置_排除后方字符科学计数", DbType.String).Value = Me.C_工具.上下标设置_排除后方字符科学计数
        cmdCreate.Parameters.Add("@上下标设置_比对文件", DbType.String).Value = Me.C_工具.上下标设置_比对文件
        cmdCreate.Parameters.Add("@上下标设置_排除前方字符比对文件", DbType.String).Value = Me.C_工具.上下标设置_排除前方字符比对文件
        cmdCreate.Parameters.Add("@上下标设置_排除后方字符比对文件", DbType.String).Value = Me.C_工具.上下标设置_排除后方字符比对文件
        cmdCreate.Parameters.Add("@上下标设置_突出显示颜色", DbType.Int32).Value = Me.C_工具.上下标设置_突出显示颜色
        ' A single ExecuteNonQuery inserts the one row; an exception here skips Commit and goes
        ' straight to Finally.
        cmdCreate.ExecuteNonQuery()
        ' Only the INSERT depends on this commit; the table was already recreated before the
        ' transaction began.
        sqlTrans1.Commit()
        Finally
            ' Disposing a transaction that was never committed rolls it back, so a failed insert
            ' leaves no partial row.
            If sqlTrans1 IsNot Nothing Then sqlTrans1.Dispose()
            If cmdCreate IsNot Nothing Then cmdCreate.Dispose()
            ' The connection is disposed last, after the transaction and command that use it, and
            ' this runs on both success and error.
            cnn.Dispose()
        End Try
    End Sub

End Class
