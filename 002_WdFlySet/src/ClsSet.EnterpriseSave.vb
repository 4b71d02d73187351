' Writes the current enterprise settings from C_企业化设置 into a SQLite database file as one row of a
' table named Com. The single save method creates the file when it is missing and opens a
' connection. It then drops and recreates Com with an ID key plus 110 setting columns. Next it
' inserts one row inside a transaction, binding each value from a member of C_企业化设置 in the same
' order as the INSERT column list. The field is the only input, so whatever it holds at the moment
' of the call is what gets written. The command and the connection are disposed in Finally whether
' the insert succeeds or throws.
Imports System.Data.SqlClient
Imports System.Data.Common

Imports System.IO
Imports WdFlySet.Background
Imports Microsoft.Office.Interop


Imports System.Data.SQLite


Partial Public Class ClsSet

    ''' <summary>
    ''' Shared settings state for the enterprise-settings save below. DB3保存参数_企业化设置 reads every
    ''' column value from this field's members at the moment it runs, so callers must fill the field
    ''' before saving. Members bound with DbType.Int32 go to int columns; members bound with
    ''' DbType.String go to VARCHAR columns.
    ''' </summary>
    Public C_企业化设置 As Struct_企业化设置


#Region "企业化设置"


    '''<summary> 保存参数到SQLite3文件</summary>
    Public Sub DB3保存参数_企业化设置(ByVal dir As String)

        '检测文件是否存在，
        If File.Exists(dir) = False Then SQLiteConnection.CreateFile(dir)

        ' One connection serves every statement in the save: the drop, the create, the insert and
        ' the transaction.
        Dim CB As SQLiteConnection '数据库连接
        ' dir is used as the full path of the database file, both here and in the File.Exists
        ' check above. A zero-byte file from SQLiteConnection.CreateFile is treated by SQLite as a
        ' new, empty database.
        CB = New SQLiteConnection("Data Source=" & dir)
        ' A freshly constructed connection is Closed, so this test always opens it here. The open
        ' happens before the Try block, so a failure to open throws before the Finally cleanup is
        ' set up.
        If CB.State <> ConnectionState.Open Then CB.Open()

        ' A single command object is reused for all three statements, with CommandText swapped
        ' each time. Parameters are only added after the CREATE has run, so the DDL statements
        ' execute with an empty parameter collection.
        Dim C As New SQLiteCommand '数据库命令
        C.Connection = CB
        ' No Catch clause follows, so any SQLite error from the drop, create or insert propagates
        ' to the caller after Finally disposes the command and connection.
        Try

        ' Dropping first lets repeated saves to the same file succeed instead of failing on an
        ' existing table. It also discards any earlier row and any earlier column layout, so the
        ' file always ends up with the column set defined below. Other tables in the file are not
        ' touched.
        C.CommandText = "drop table if exists Com" : C.ExecuteNonQuery()


        ' ID INTEGER PRIMARY KEY makes ID an alias for SQLite's rowid, so it fills itself when the
        ' INSERT omits it. SQLite does not enforce VARCHAR(n) lengths; these columns take text
        ' affinity, and the int columns take integer affinity. Column order here need not match
        ' the INSERT: the INSERT names its columns. For example, 清除空格_段首特殊符号统一 comes first in its
        ' group here but last in the INSERT list. Every INSERT column must exist in this table, or
        ' the insert fails.
        C.CommandText = "CREATE TABLE Com(ID INTEGER PRIMARY KEY," _
                                        & "用户信息  VARCHAR(100)," _
                                        & "用户标志  VARCHAR(100)," _
                                        & "用户名称  VARCHAR(100)," _
                                        & "参数名称  VARCHAR(100)," _
                                        & "Boolean_是否开启选定区域  int," _
                                        & "Boolean_是否开启修改格式  int," _
                                        & "Boolean_是否开启增值功能  int," _
                                        & "清除空格_段首特殊符号统一 int," _
                                        & "清除空格_包括制表符 int," _
                                        & "清除空格_表格  int," _
                                        & "清除空格_包括段落尾部  int," _
                                        & "清除空格_段首全角数字转化为半角数字  int," _
                                        & "一键处理_检查隐藏或白色文字 int," _
                                        & "一键处理_检查隐藏文字 int," _
                                        & "一键处理_检查白色文字 int," _
                                        & "一键处理_空段落清除 int," _
                                        & "一键处理_空段落保留数量 int," _
                                        & "一键处理_空段落判断字符 int," _
                                        & "一键处理_浮动式图形转嵌入式图形 int," _
                                        & "一键处理_清除批注  int," _
                                        & "一键处理_接受修订  int," _
                                        & "一键处理_域转文本 int," _
                                        & "一键处理_域转文本_表格 int," _
                                        & "一键处理_域转文本_非表格 int," _
                                        & "一键处理_域转文本_突出显示颜色 int," _
                                        & "一键处理_域转文本_wdField类型 VARCHAR(2000)," _
                                        & "一键处理_取消超级链接 int," _
                                        & "一键处理_取消超级链接_表格 int," _
                                        & "一键处理_取消超级链接_非表格 int," _
                                        & "一键处理_取消超级链接_突出显示颜色 int," _
                                        & "一键处理_清除分隔符 int," _
                                        & "一键处理_清除段首尾空格 int," _
                                        & "一键处理_疑似程序代码时不清除段首空格 int," _
                                        & "一键处理_自动排版设置模式 VARCHAR(100)," _
                                        & "一键处理_文首标题设置模式 VARCHAR(100)," _
                                        & "一键处理_正文部分加速设置 int," _
                                        & "一键处理_自动编号转文本编号 int," _
                                        & "一键处理_自动编号转文本编号_表格 int," _
                                        & "一键处理_自动编号转文本编号_非表格 int," _
                                        & "一键处理_修正图文框  int," _
                                        & "一键处理_全文处理 int," _
                                        & "一键处理_编号开始前不做处理  int," _
                                        & "一键处理_从当前位置开始处理 int," _
                                        & "一键处理_清除并设置正文格式  int," _
                                        & "一键处理_段落排版  int," _
                                        & "一键处理_表格排版  int," _
                                        & "一键处理_嵌入式图形及公式排版  int," _
                                        & "一键处理_浮动式图形排版  int," _
                                        & "一键处理_页面设置  int," _
                                        & "一键处理_设置脚注  int," _
                                        & "一键处理_设置目录  int," _
                                        & "一键处理_设置页眉页脚  int," _
                                        & "分隔符处理_分节符 int," _
                                        & "分隔符处理_分页符 int," _
                                        & "分隔符处理_分栏符 int," _
                                        & "分隔符处理_换行符 int," _
                                        & "分隔符处理_表格 int," _
                                        & "分隔符处理_不清除标题前合理的分隔符 int," _
                                        & "分隔符处理_不清除断开续前节的分隔符 int," _
                                        & "插入目录_主目录  int," _
                                        & "插入目录_图目录  int," _
                                        & "插入目录_表目录  int," _
                                        & "插入目录_目录格式随标题  int," _
                                        & "插入目录_主目录开始于奇数页  int," _
                                        & "插入目录_目录包含超级链接  int," _
                                        & "插入目录_检测摘要或关键字  int," _
                                        & "插入目录_节位置  int," _
                                        & "插入目录_直接在当前位置插入目录 int," _
                                        & "插入目录_进入主目录的大纲级别 int," _
                                        & "插入目录_图目录的大纲级别 int," _
                                        & "插入目录_表目录的大纲级别 int," _
                                        & "插入目录_使用目次 int," _
                                        & "纠错报告_标准数字编号检查  int," _
                                        & "纠错报告_标准字母编号检查  int," _
                                        & "纠错报告_图表编号检查  int," _
                                        & "纠错报告_中文编号检查  int," _
                                        & "纠错报告_一般数字编号检查  int," _
                                        & "纠错报告_一般字母编号检查  int," _
                                        & "纠错报告_重复标点  int," _
                                        & "纠错报告_重复标点内容 VARCHAR(1000)," _
                                        & "纠错报告_重复段落  int," _
                                        & "纠错报告_重复段落包括表格  int," _
                                        & "纠错报告_AA型叠字 int," _
                                        & "纠错报告_ABAB型叠字 int," _
                                        & "纠错报告_AABB型叠字 int," _
                                        & "纠错报告_数字间半角统一 int," _
                                        & "纠错报告_字母间半角统一 int," _
                                        & "纠错报告_汉字前后全角统一 int," _
                                        & "纠错报告_段落首部全角统一 int," _
                                        & "纠错报告_主要标点符号前后有空格提示 int," _
                                        & "纠错报告_段落首尾有疑似错误标点提示 int," _
                                        & "纠错报告_半角符号前不是英文字符提示 int," _
                                        & "纠错报告_数字间半角统一符号值 VARCHAR(1000)," _
                                        & "纠错报告_字母间半角统一符号值 VARCHAR(1000)," _
                                        & "纠错报告_汉字前后全角统一符号值 VARCHAR(1000)," _
                                        & "纠错报告_段落首部全角统一符号值 VARCHAR(1000)," _
                                        & "纠错报告_主要标点符号前后有空格提示符号值 VARCHAR(1000)," _
                                        & "纠错报告_段落首尾有疑似错误标点提示符号值 VARCHAR(1000)," _
                                        & "纠错报告_半角符号前不是英文字符提示符号值 VARCHAR(1000)," _
                                        & "纠错报告_符号修正包括表格区域 int," _
                                        & "纠错报告_符号修正包括非表格区域 int," _
                                        & "清除设置格式_整体格式设置方式  VARCHAR(100)," _
                                        & "清除设置格式_文档基准格式统一为正文格式 int," _
                                        & "清除设置格式_重置正文样式 int," _
                                        & "清除设置格式_字体_上标 int," _
                                        & "清除设置格式_字体_下标 int," _
                                        & "清除设置格式_字体_斜体 int," _
                                        & "清除设置格式_字体_下划线 int," _
                                        & "清除设置格式_字体_加粗 int," _
                                        & "清除设置格式_突出显示公式 int" _
                                        & ")"
        ' The drop and create run in autocommit mode, before any transaction is begun, so each one
        ' is committed on its own. If the insert below then fails, the file keeps a freshly
        ' created but empty Com table rather than the previous row.
        C.ExecuteNonQuery()

        '插入数据
        C.CommandText = "INSERT INTO " _
                        & " Com(" _
                        & "用户信息," _
                        & "用户标志," _
                        & "用户名称," _
                        & "参数名称," _
                        & "Boolean_是否开启选定区域," _
                        & "Boolean_是否开启修改格式," _
                        & "Boolean_是否开启增值功能," _
                        & "清除空格_包括制表符," _
                        & "清除空格_表格, " _
                        & "清除空格_包括段落尾部, " _
                        & "清除空格_段首全角数字转化为半角数字, " _
                        & "清除空格_段首特殊符号统一," _
                        & "一键处理_检查隐藏或白色文字," _
                        & "一键处理_检查隐藏文字," _
                        & "一键处理_检查白色文字," _
                        & "一键处理_空段落清除," _
                        & "一键处理_空段落保留数量," _
                        & "一键处理_空段落判断字符," _
                        & "一键处理_浮动式图形转嵌入式图形," _
                        & "一键处理_清除批注," _
                        & "一键处理_接受修订," _
                        & "一键处理_域转文本," _
                        & "一键处理_域转文本_表格," _
                        & "一键处理_域转文本_非表格," _
                        & "一键处理_域转文本_突出显示颜色," _
                        & "一键处理_域转文本_wdField类型," _
                        & "一键处理_取消超级链接," _
                        & "一键处理_取消超级链接_表格," _
                        & "一键处理_取消超级链接_非表格," _
                        & "一键处理_取消超级链接_突出显示颜色," _
                        & "一键处理_清除分隔符," _
                        & "一键处理_清除段首尾空格," _
                        & "一键处理_疑似程序代码时不清除段首空格," _
                        & "一键处理_自动排版设置模式," _
                        & "一键处理_文首标题设置模式," _
                        & "一键处理_正文部分加速设置," _
                        & "一键处理_自动编号转文本编号," _
                        & "一键处理_自动编号转文本编号_表格," _
                        & "一键处理_自动编号转文本编号_非表格," _
                        & "一键处理_修正图文框," _
                        & "一键处理_全文处理," _
                        & "一键处理_编号开始前不做处理," _
                        & "一键处理_从当前位置开始处理," _
                        & "一键处理_清除并设置正文格式," _
                        & "一键处理_段落排版," _
                        & "一键处理_表格排版," _
                        & "一键处理_嵌入式图形及公式排版," _
                        & "一键处理_浮动式图形排版," _
                        & "一键处理_页面设置," _
                        & "一键处理_设置脚注," _
                        & "一键处理_设置目录," _
                        & "一键处理_设置页眉页脚," _
                        & "分隔符处理_分节符," _
                        & "分隔符处理_分页符," _
                        & "分隔符处理_分栏符," _
                        & "分隔符处理_换行符," _
                        & "分隔符处理_表格," _
                        & "分隔符处理_不清除标题前合理的分隔符," _
                        & "分隔符处理_不清除断开续前节的分隔符," _
                        & "插入目录_主目录," _
                        & "插入目录_图目录," _
                        & "插入目录_表目录," _
                        & "插入目录_目录格式随标题," _
                        & "插入目录_主目录开始于奇数页," _
                        & "插入目录_目录包含超级链接," _
                        & "插入目录_检测摘要或关键字," _
                        & "插入目录_节位置," _
                        & "插入目录_直接在当前位置插入目录," _
                        & "插入目录_进入主目录的大纲级别," _
                        & "插入目录_图目录的大纲级别," _
                        & "插入目录_表目录的大纲级别," _
                        & "插入目录_使用目次," _
                        & "纠错报告_标准数字编号检查," _
                        & "纠错报告_标准字母编号检查," _
                        & "纠错报告_图表编号检查," _
                        & "纠错报告_中文编号检查," _
                        & "纠错报告_一般数字编号检查," _
                        & "纠错报告_一般字母编号检查," _
                        & "纠错报告_重复标点," _
                        & "纠错报告_重复标点内容," _
                        & "纠错报告_重复段落," _
                        & "纠错报告_重复段落包括表格," _
                        & "纠错报告_AA型叠字," _
                        & "纠错报告_ABAB型叠字," _
                        & "纠错报告_AABB型叠字," _
                        & "纠错报告_数字间半角统一," _
                        & "纠错报告_字母间半角统一," _
                        & "纠错报告_汉字前后全角统一," _
                        & "纠错报告_段落首部全角统一," _
                        & "纠错报告_主要标点符号前后有空格提示," _
                        & "纠错报告_段落首尾有疑似错误标点提示," _
                        & "纠错报告_半角符号前不是英文字符提示," _
                        & "纠错报告_数字间半角统一符号值," _
                        & "纠错报告_字母间半角统一符号值," _
                        & "纠错报告_汉字前后全角统一符号值," _
                        & "纠错报告_段落首部全角统一符号值," _
                        & "纠错报告_主要标点符号前后有空格提示符号值," _
                        & "纠错报告_段落首尾有疑似错误标点提示符号值," _
                        & "纠错报告_半角符号前不是英文字符提示符号值," _
                        & "纠错报告_符号修正包括表格区域," _
                        & "纠错报告_符号修正包括非表格区域," _
                        & "清除设置格式_整体格式设置方式," _
                        & "清除设置格式_文档基准格式统一为正文格式," _
                        & "清除设置格式_重置正文样式," _
                        & "清除设置格式_字体_上标," _
                        & "清除设置格式_字体_下标," _
                        & "清除设置格式_字体_斜体," _
                        & "清除设置格式_字体_下划线," _
                        & "清除设置格式_字体_加粗," _
                        & "清除设置格式_突出显示公式" _
                        & ")" _
                        & "values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," _
                        & "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," _
                        & "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?," _
                        & "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" _
                        & ")"
        ' The transaction is begun after the DDL and only wraps the single insert. The command
        ' text was assigned above, but only the parameter values still need to be supplied. The
        ' placeholders number 20 + 3 × 30 = 110, one for each named column.
        Dim sqlTran As DbTransaction = CB.BeginTransaction() '设置事务处理
        ' Values are added in the same order as the INSERT column list, group by group. The groups
        ' hold 7 + 5 + 40 + 7 + 13 + 29 + 9 = 110 values, matching the 110 placeholders. Inserting
        ' or moving a column means making the same change at the same position in the column list,
        ' the placeholder list and this sequence of Add calls.
        C.Parameters.Add("@用户信息", DbType.String).Value = Me.C_企业化设置.用户信息
        C.Parameters.Add("@用户标志", DbType.String).Value = Me.C_企业化设置.用户标志
        C.Parameters.Add("@用户名称", DbType.String).Value = Me.C_企业化设置.用户名称
        C.Parameters.Add("@参数名称", DbType.String).Value = Me.C_企业化设置.参数名称
        ' The three Boolean_ members are bound as DbType.Int32 and land in int columns. Any reader
        ' must therefore treat them as integers, not as SQLite booleans.
        C.Parameters.Add("@Boolean_是否开启选定区域", DbType.Int32).Value = Me.C_企业化设置.Boolean_是否开启选定区域
        C.Parameters.Add("@Boolean_是否开启修改格式", DbType.Int32).Value = Me.C_企业化设置.Boolean_是否开启修改格式
        C.Parameters.Add("@Boolean_是否开启增值功能", DbType.Int32).Value = Me.C_企业化设置.Boolean_是否开启增值功能

        ' The five 清除空格 values follow the INSERT order, where 段首特殊符号统一 comes last, not the CREATE
        ' order, where it comes first.
        C.Parameters.Add("@清除空格_包括制表符", DbType.Int32).Value = Me.C_企业化设置.清除空格_包括制表符
        C.Parameters.Add("@清除空格_表格", DbType.Int32).Value = Me.C_企业化设置.清除空格_表格
        C.Parameters.Add("@清除空格_包括段落尾部", DbType.Int32).Value = Me.C_企业化设置.清除空格_包括段落尾部
        C.Parameters.Add("@清除空格_段首全角数字转化为半角数字", DbType.Int32).Value = Me.C_企业化设置.清除空格_段首全角数字转化为半角数字
        C.Parameters.Add("@清除空格_段首特殊符号统一", DbType.Int32).Value = Me.C_企业化设置.清除空格_段首特殊符号统一

        ' The forty 一键处理 values run from 检查隐藏或白色文字 to 设置页眉页脚 in exactly the INSERT order. Most are
        ' on/off flags, but a few carry counts, codes or text, as noted below.
        C.Parameters.Add("@一键处理_检查隐藏或白色文字", DbType.Int32).Value = Me.C_企业化设置.一键处理_检查隐藏或白色文字
        C.Parameters.Add("@一键处理_检查隐藏文字", DbType.Int32).Value = Me.C_企业化设置.一键处理_检查隐藏文字
        C.Parameters.Add("@一键处理_检查白色文字", DbType.Int32).Value = Me.C_企业化设置.一键处理_检查白色文字
        C.Parameters.Add("@一键处理_空段落清除", DbType.Int32).Value = Me.C_企业化设置.一键处理_空段落清除
        ' 空段落保留数量 is a quantity rather than a flag, yet it uses the same int column and Int32
        ' binding as the flags around it.
        C.Parameters.Add("@一键处理_空段落保留数量", DbType.Int32).Value = Me.C_企业化设置.一键处理_空段落保留数量
        C.Parameters.Add("@一键处理_空段落判断字符", DbType.Int32).Value = Me.C_企业化设置.一键处理_空段落判断字符
        C.Parameters.Add("@一键处理_浮动式图形转嵌入式图形", DbType.Int32).Value = Me.C_企业化设置.一键处理_浮动式图形转嵌入式图形
        C.Parameters.Add("@一键处理_清除批注", DbType.Int32).Value = Me.C_企业化设置.一键处理_清除批注
        C.Parameters.Add("@一键处理_接受修订", DbType.Int32).Value = Me.C_企业化设置.一键处理_接受修订
        C.Parameters.Add("@一键处理_域转文本", DbType.Int32).Value = Me.C_企业化设置.一键处理_域转文本
        C.Parameters.Add("@一键处理_域转文本_表格", DbType.Int32).Value = Me.C_企业化设置.一键处理_域转文本_表格
        C.Parameters.Add("@一键处理_域转文本_非表格", DbType.Int32).Value = Me.C_企业化设置.一键处理_域转文本_非表格
        C.Parameters.Add("@一键处理_域转文本_突出显示颜色", DbType.Int32).Value = Me.C_企业化设置.一键处理_域转文本_突出显示颜色
        ' One of only four string values in this group, stored in the VARCHAR(2000) column. The
        ' declared length is not enforced by SQLite, so longer text is kept as is.
        C.Parameters.Add("@一键处理_域转文本_wdField类型", DbType.String).Value = Me.C_企业化设置.一键处理_域转文本_wdField类型
        C.Parameters.Add("@一键处理_取消超级链接", DbType.Int32).Value = Me.C_企业化设置.一键处理_取消超级链接
        C.Parameters.Add("@一键处理_取消超级链接_表格", DbType.Int32).Value = Me.C_企业化设置.一键处理_取消超级链接_表格
        C.Parameters.Add("@一键处理_取消超级链接_非表格", DbType.Int32).Value = Me.C_企业化设置.一键处理_取消超级链接_非表格
        C.Parameters.Add("@一键处理_取消超级链接_突出显示颜色", DbType.Int32).Value = Me.C_企业化设置.一键处理_取消超级链接_突出显示颜色
        C.Parameters.Add("@一键处理_清除分隔符", DbType.Int32).Value = Me.C_企业化设置.一键处理_清除分隔符
        C.Parameters.Add("@一键处理_清除段首尾空格", DbType.Int32).Value = Me.C_企业化设置.一键处理_清除段首尾空格
        C.Parameters.Add("@一键处理_疑似程序代码时不清除段首空格", DbType.Int32).Value = Me.C_企业化设置.一键处理_疑似程序代码时不清除段首空格
        ' The two 设置模式 members are bound as strings, so the mode is saved as text in its
        ' VARCHAR(100) column rather than as a number.
        C.Parameters.Add("@一键处理_自动排版设置模式", DbType.String).Value = Me.C_企业化设置.一键处理_自动排版设置模式
        C.Parameters.Add("@一键处理_文首标题设置模式", DbType.String).Value = Me.C_企业化设置.一键处理_文首标题设置模式
        C.Parameters.Add("@一键处理_正文部分加速设置", DbType.Int32).Value = Me.C_企业化设置.一键处理_正文部分加速设置
        C.Parameters.Add("@一键处理_自动编号转文本编号", DbType.Int32).Value = Me.C_企业化设置.一键处理_自动编号转文本编号
        C.Parameters.Add("@一键处理_自动编号转文本编号_表格", DbType.Int32).Value = Me.C_企业化设置.一键处理_自动编号转文本编号_表格
        C.Parameters.Add("@一键处理_自动编号转文本编号_非表格", DbType.Int32).Value = Me.C_企业化设置.一键处理_自动编号转文本编号_非表格
        C.Parameters.Add("@一键处理_修正图文框", DbType.Int32).Value = Me.C_企业化设置.一键处理_修正图文框
        C.Parameters.Add("@一键处理_全文处理", DbType.Int32).Value = Me.C_企业化设置.一键处理_全文处理
        C.Parameters.Add("@一键处理_编号开始前不做处理", DbType.Int32).Value = Me.C_企业化设置.一键处理_编号开始前不做处理
        C.Parameters.Add("@一键处理_从当前位置开始处理", DbType.Int32).Value = Me.C_企业化设置.一键处理_从当前位置开始处理
        C.Parameters.Add("@一键处理_清除并设置正文格式", DbType.Int32).Value = Me.C_企业化设置.一键处理_清除并设置正文格式
        C.Parameters.Add("@一键处理_段落排版", DbType.Int32).Value = Me.C_企业化设置.一键处理_段落排版
        C.Parameters.Add("@一键处理_表格排版", DbType.Int32).Value = Me.C_企业化设置.一键处理_表格排版
        C.Parameters.Add("@一键处理_嵌入式图形及公式排版", DbType.Int32).Value = Me.C_企业化设置.一键处理_嵌入式图形及公式排版
        C.Parameters.Add("@一键处理_浮动式图形排版", DbType.Int32).Value = Me.C_企业化设置.一键处理_浮动式图形排版
        C.Parameters.Add("@一键处理_页面设置", DbType.Int32).Value = Me.C_企业化设置.一键处理_页面设置
        C.Parameters.Add("@一键处理_设置脚注", DbType.Int32).Value = Me.C_企业化设置.一键处理_设置脚注
        C.Parameters.Add("@一键处理_设置目录", DbType.Int32).Value = Me.C_企业化设置.一键处理_设置目录
        C.Parameters.Add("@一键处理_设置页眉页脚", DbType.Int32).Value = Me.C_企业化设置.一键处理_设置页眉页脚

        ' The seven 分隔符处理 values come in the same order as their INSERT columns, from 分节符 through
        ' 不清除断开续前节的分隔符.
        C.Parameters.Add("@分隔符处理_分节符", DbType.Int32).Value = Me.C_企业化设置.分隔符处理_分节符
        C.Parameters.Add("@分隔符处理_分页符", DbType.Int32).Value = Me.C_企业化设置.分隔符处理_分页符
        C.Parameters.Add("@分隔符处理_分栏符", DbType.Int32).Value = Me.C_企业化设置.分隔符处理_分栏符
        C.Parameters.Add("@分隔符处理_换行符", DbType.Int32).Value = Me.C_企业化设置.分隔符处理_换行符
        C.Parameters.Add("@分隔符处理_表格", DbType.Int32).Value = Me.C_企业化设置.分隔符处理_表格
        C.Parameters.Add("@分隔符处理_不清除标题前合理的分隔符", DbType.Int32).Value = Me.C_企业化设置.分隔符处理_不清除标题前合理的分隔符
        C.Parameters.Add("@分隔符处理_不清除断开续前节的分隔符", DbType.Int32).Value = Me.C_企业化设置.分隔符处理_不清除断开续前节的分隔符

        ' The thirteen 插入目录 values include position and outline-level numbers as well as flags.
        ' All are bound as Int32.
        C.Parameters.Add("@插入目录_主目录", DbType.Int32).Value = Me.C_企业化设置.插入目录_主目录
        C.Parameters.Add("@插入目录_图目录", DbType.Int32).Value = Me.C_企业化设置.插入目录_图目录
        C.Parameters.Add("@插入目录_表目录", DbType.Int32).Value = Me.C_企业化设置.插入目录_表目录
        ' This is the fourth value in the 插入目录 group. In the INSERT column list, that position is
        ' the 插入目录_目录格式随标题 column.
        C.Parameters.Add("@插入目录_自定义目录格式", DbType.Int32).Value = Me.C_企业化设置.插入目录_自定义目录格式
        C.Parameters.Add("@插入目录_主目录开始于奇数页", DbType.Int32).Value = Me.C_企业化设置.插入目录_主目录开始于奇数页
        C.Parameters.Add("@插入目录_目录包含超级链接", DbType.Int32).Value = Me.C_企业化设置.插入目录_目录包含超级链接
        C.Parameters.Add("@插入目录_检测摘要或关键字", DbType.Int32).Value = Me.C_企业化设置.插入目录_检测摘要或关键字
        ' 节位置 and the three 大纲级别 values below are numeric settings rather than flags, and they are
        ' stored as plain integers.
        C.Parameters.Add("@插入目录_节位置", DbType.Int32).Value = Me.C_企业化设置.插入目录_节位置
        C.Parameters.Add("@插入目录_直接在当前位置插入目录", DbType.Int32).Value = Me.C_企业化设置.插入目录_直接在当前位置插入目录
        C.Parameters.Add("@插入目录_进入主目录的大纲级别", DbType.Int32).Value = Me.C_企业化设置.插入目录_进入主目录的大纲级别
        C.Parameters.Add("@插入目录_图目录的大纲级别", DbType.Int32).Value = Me.C_企业化设置.插入目录_图目录的大纲级别
        C.Parameters.Add("@插入目录_表目录的大纲级别", DbType.Int32).Value = Me.C_企业化设置.插入目录_表目录的大纲级别
        C.Parameters.Add("@插入目录_使用目次", DbType.Int32).Value = Me.C_企业化设置.插入目录_使用目次

        ' The twenty-nine 纠错报告 values follow the INSERT order. There are six numbering checks
        ' first, then the repeated-punctuation pair, the repeated-paragraph pair, three
        ' character-repetition checks, and seven check flags. The seven matching string values and
        ' two scope flags close the group.
        C.Parameters.Add("@纠错报告_标准数字编号检查", DbType.Int32).Value = Me.C_企业化设置.纠错报告_标准数字编号检查
        C.Parameters.Add("@纠错报告_标准字母编号检查", DbType.Int32).Value = Me.C_企业化设置.纠错报告_标准字母编号检查
        C.Parameters.Add("@纠错报告_图表编号检查", DbType.Int32).Value = Me.C_企业化设置.纠错报告_图表编号检查
        C.Parameters.Add("@纠错报告_中文编号检查", DbType.Int32).Value = Me.C_企业化设置.纠错报告_中文编号检查
        C.Parameters.Add("@纠错报告_一般数字编号检查", DbType.Int32).Value = Me.C_企业化设置.纠错报告_一般数字编号检查
        C.Parameters.Add("@纠错报告_一般字母编号检查", DbType.Int32).Value = Me.C_企业化设置.纠错报告_一般字母编号检查
        C.Parameters.Add("@纠错报告_重复标点", DbType.Int32).Value = Me.C_企业化设置.纠错报告_重复标点
        ' The 重复标点内容 text is saved next to its flag and goes into a VARCHAR(1000) column.
        C.Parameters.Add("@纠错报告_重复标点内容", DbType.String).Value = Me.C_企业化设置.纠错报告_重复标点内容
        C.Parameters.Add("@纠错报告_重复段落", DbType.Int32).Value = Me.C_企业化设置.纠错报告_重复段落
        C.Parameters.Add("@纠错报告_重复段落包括表格", DbType.Int32).Value = Me.C_企业化设置.纠错报告_重复段落包括表格
        C.Parameters.Add("@纠错报告_AA型叠字", DbType.Int32).Value = Me.C_企业化设置.纠错报告_AA型叠字
        C.Parameters.Add("@纠错报告_ABAB型叠字", DbType.Int32).Value = Me.C_企业化设置.纠错报告_ABAB型叠字
        C.Parameters.Add("@纠错报告_AABB型叠字", DbType.Int32).Value = Me.C_企业化设置.纠错报告_AABB型叠字
        C.Parameters.Add("@纠错报告_数字间半角统一", DbType.Int32).Value = Me.C_企业化设置.纠错报告_数字间半角统一
        C.Parameters.Add("@纠错报告_字母间半角统一", DbType.Int32).Value = Me.C_企业化设置.纠错报告_字母间半角统一
        C.Parameters.Add("@纠错报告_汉字前后全角统一", DbType.Int32).Value = Me.C_企业化设置.纠错报告_汉字前后全角统一
        C.Parameters.Add("@纠错报告_段落首部全角统一", DbType.Int32).Value = Me.C_企业化设置.纠错报告_段落首部全角统一
        C.Parameters.Add("@纠错报告_主要标点符号前后有空格提示", DbType.Int32).Value = Me.C_企业化设置.纠错报告_主要标点符号前后有空格提示
        C.Parameters.Add("@纠错报告_段落首尾有疑似错误标点提示", DbType.Int32).Value = Me.C_企业化设置.纠错报告_段落首尾有疑似错误标点提示
        C.Parameters.Add("@纠错报告_半角符号前不是英文字符提示", DbType.Int32).Value = Me.C_企业化设置.纠错报告_半角符号前不是英文字符提示
        ' The seven 符号值 strings pair one-to-one, in the same order, with the seven check flags
        ' bound just above: 数字间半角统一 through 半角符号前不是英文字符提示.
        C.Parameters.Add("@纠错报告_数字间半角统一符号值", DbType.String).Value = Me.C_企业化设置.纠错报告_数字间半角统一符号值
        C.Parameters.Add("@纠错报告_字母间半角统一符号值", DbType.String).Value = Me.C_企业化设置.纠错报告_字母间半角统一符号值
        C.Parameters.Add("@纠错报告_汉字前后全角统一符号值", DbType.String).Value = Me.C_企业化设置.纠错报告_汉字前后全角统一符号值
        C.Parameters.Add("@纠错报告_段落首部全角统一符号值", DbType.String).Value = Me.C_企业化设置.纠错报告_段落首部全角统一符号值
        C.Parameters.Add("@纠错报告_主要标点符号前后有空格提示符号值", DbType.String).Value = Me.C_企业化设置.纠错报告_主要标点符号前后有空格提示符号值
        C.Parameters.Add("@纠错报告_段落首尾有疑似错误标点提示符号值", DbType.String).Value = Me.C_企业化设置.纠错报告_段落首尾有疑似错误标点提示符号值
        C.Parameters.Add("@纠错报告_半角符号前不是英文字符提示符号值", DbType.String).Value = Me.C_企业化设置.纠错报告_半角符号前不是英文字符提示符号值
        ' The last two 纠错报告 values are the table and non-table scope flags for symbol correction,
        ' kept as separate int columns.
        C.Parameters.Add("@纠错报告_符号修正包括表格区域", DbType.Int32).Value = Me.C_企业化设置.纠错报告_符号修正包括表格区域
        C.Parameters.Add("@纠错报告_符号修正包括非表格区域", DbType.Int32).Value = Me.C_企业化设置.纠错报告_符号修正包括非表格区域

        ' The nine 清除设置格式 values start with the one string in the group, 整体格式设置方式. They end the
        ' parameter list in the same order as the last nine INSERT columns.
        C.Parameters.Add("@清除设置格式_整体格式设置方式", DbType.String).Value = Me.C_企业化设置.清除设置格式_整体格式设置方式
        C.Parameters.Add("@清除设置格式_文档基准格式统一为正文格式", DbType.Int32).Value = Me.C_企业化设置.清除设置格式_文档基准格式统一为正文格式
        C.Parameters.Add("@清除设置格式_重置正文样式", DbType.Int32).Value = Me.C_企业化设置.清除设置格式_重置正文样式
        C.Parameters.Add("@清除设置格式_字体_上标", DbType.Int32).Value = Me.C_企业化设置.清除设置格式_字体_上标
        C.Parameters.Add("@清除设置格式_字体_下标", DbType.Int32).Value = Me.C_企业化设置.清除设置格式_字体_下标
        C.Parameters.Add("@清除设置格式_字体_斜体", DbType.Int32).Value = Me.C_企业化设置.清除设置格式_字体_斜体
        C.Parameters.Add("@清除设置格式_字体_下划线", DbType.Int32).Value = Me.C_企业化设置.清除设置格式_字体_下划线
        C.Parameters.Add("@清除设置格式_字体_加粗", DbType.Int32).Value = Me.C_企业化设置.清除设置格式_字体_加粗
        C.Parameters.Add("@清除设置格式_突出显示公式", DbType.Int32).Value = Me.C_企业化设置.清除设置格式_突出显示公式

        ' Inserts exactly one row. Since ID is left out of the column list and the table was just
        ' recreated empty, SQLite gives this row ID 1.
        C.ExecuteNonQuery()
        ' Commit is reached only if the insert did not throw. On any earlier exception, control
        ' goes straight to Finally without committing.
        sqlTran.Commit()
        Finally
            ' Disposing the connection also rolls back a transaction that was not committed.
            C.Dispose()
            ' The command is disposed before the connection it was bound to.
            CB.Dispose()
        End Try

    End Sub


#End Region

End Class
