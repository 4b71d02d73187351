' Loads the batch-replace and superscript/subscript tool settings from a SQLite file into the C_工具
' structure held by ClsSet. DB3读取参数_工具 opens the file at the given path, creating it first if
' needed, and checks that a table named Tools exists. It copies that table into a DataTable and
' maps named columns of the first row onto the fields of C_工具. A field gets a hard-coded default
' when get_db3value does not report a column position above zero. Any exception sends control to a
' Catch block that reloads every field with the same defaults, and the Finally block disposes the
' connection on every path.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Data.SQLite
Partial Public Class ClsSet

#Region "参数精灵各参数设置值结构体及初始化"


    ''' <summary>
    ''' Public settings structure filled in by DB3读取参数_工具. After a normal run, each field holds
    ''' either a value from row 0 of the Tools table or its default. A failure part way through
    ''' replaces even the values already read with defaults.
    ''' </summary>
    Public C_工具 As Struct_工具

#End Region

#Region "从软件目录下的DB3文档读取参数"
    ''' <summary>
    ''' dir is the full path of the .db3 file, not a folder, because it goes straight to
    ''' File.Exists, CreateFile and the Data Source of the connection string. The method returns
    ''' nothing; its result is the state it leaves in C_工具.
    ''' </summary>
    Sub DB3读取参数_工具(ByVal dir As String)
        ' Declared outside Try so the Finally block can dispose it. It stays Nothing if the
        ' failure happens before the connection object is built, which is why Finally checks for
        ' Nothing.
        Dim sqlconn As SQLiteConnection = Nothing
        Try

            ' A missing file is created empty so the connection can open. An empty database has no
            ' Tools table, so the read below cannot find one and the run ends with every field at
            ' its default.
            If Not File.Exists(dir) Then
                SQLiteConnection.CreateFile(dir)
            End If

            sqlconn = New SQLiteConnection("Data Source=" + dir)

            ' A freshly constructed connection is closed, so this check always leads to Open at
            ' this point.
            If sqlconn.State <> ConnectionState.Open Then
                sqlconn.Open()
            End If

            Dim cmd As New SQLiteCommand

            cmd.Connection = sqlconn

            ' Looks up the Tools table by name in the SQLite schema catalogue. When the table
            ' exists, the query returns its name as a single scalar value.
            cmd.CommandText = "SELECT name FROM sqlite_master WHERE  name='Tools'"

            ' With no Tools table, ExecuteScalar yields Nothing, and calling ToString on it raises
            ' an exception. Control then passes to the Catch block and all defaults are applied.
            Dim ss As String = cmd.ExecuteScalar.ToString

            ' In VB a String compared with Nothing is also equal when it is empty. Leaving here
            ' skips both the table reads and the Catch defaults, so C_工具 keeps whatever it held
            ' before; Finally still disposes the connection.
            If ss = Nothing Then
                Exit Sub
            End If

            cmd.CommandText = "SELECT *  FROM   Tools"

            Dim Rout As Integer

            Dim Sqlstr As String

            Sqlstr = "select * from Tools"

            ' The adapter runs the SELECT, and Fill copies every row and column of Tools into a
            ' DataTable named Tools inside Myds. Only row 0 is read afterward, so any extra rows
            ' are ignored.
            Dim SQLcom As New System.Data.SQLite.SQLiteDataAdapter(Sqlstr, sqlconn)
            Dim Myds As New DataSet()
            Dim DBtable As New DataTable
            SQLcom.Fill(Myds, "Tools")
            DBtable = Myds.Tables("Tools")

            '10 批量替换
            Rout = get_db3value(DBtable, "批量替换_批量列表字符串")
            ' get_db3value gives a column position for the named setting. Only a result above zero
            ' counts as found, so a column at position 0 is treated the same as a missing one and
            ' gets the default. Every setting below repeats this found-or-default pattern.
            If Rout > 0 Then
                ' Values always come from the first row. If Tools has columns but no rows, Rows(0)
                ' raises an exception, and the Catch block resets every field, including ones
                ' already copied.
                C_工具.批量替换_批量列表字符串 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.批量替换_批量列表字符串 = ""
            End If

            ' Default used when the column is absent. The same literal appears again in the Catch
            ' block, so a changed default must be edited in both places to keep the two paths
            ' consistent.
            Rout = get_db3value(DBtable, "批量替换_快捷配置名称")
            If Rout > 0 Then
                C_工具.批量替换_快捷配置名称 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.批量替换_快捷配置名称 = "常用半角或全角符号统一(全文)"
            End If

            Rout = get_db3value(DBtable, "批量替换_查找字符串")
            If Rout > 0 Then
                C_工具.批量替换_查找字符串 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.批量替换_查找字符串 = ";,:()~％—"
            End If

            Rout = get_db3value(DBtable, "批量替换_查找格式")
            If Rout > 0 Then
                C_工具.批量替换_查找格式 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.批量替换_查找格式 = ""
            End If

            Rout = get_db3value(DBtable, "批量替换_替换字符串")
            If Rout > 0 Then
                C_工具.批量替换_替换字符串 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.批量替换_替换字符串 = "；，：（）～%－"
            End If

            Rout = get_db3value(DBtable, "批量替换_替换格式")
            If Rout > 0 Then
                C_工具.批量替换_替换格式 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.批量替换_替换格式 = ""
            End If

            ' CInt converts the stored value. A NULL cell or non-numeric text cannot be converted
            ' and raises an exception, which abandons the remaining reads and sends every field to
            ' its default. Example: a stored 1 sets the field to 1, and a missing column gives 0.
            Rout = get_db3value(DBtable, "批量替换_选中的TAB序号")
            If Rout > 0 Then
                C_工具.批量替换_选中的TAB序号 = CInt(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换_选中的TAB序号 = 0
            End If

            Rout = get_db3value(DBtable, "批量替换_通用选中的项目序号")
            If Rout > 0 Then
                C_工具.批量替换_通用选中的项目序号 = CInt(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换_通用选中的项目序号 = 2
            End If

            Rout = get_db3value(DBtable, "批量替换_定制选中的项目序号")
            If Rout > 0 Then
                C_工具.批量替换_定制选中的项目序号 = CInt(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换_定制选中的项目序号 = 1
            End If

            ' Example: if row 0 holds 5 in this column, the highlight colour value becomes 5;
            ' without the column it is 3.
            Rout = get_db3value(DBtable, "批量替换_突出显示颜色")
            If Rout > 0 Then
                C_工具.批量替换_突出显示颜色 = CInt(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换_突出显示颜色 = 3
            End If

            Rout = get_db3value(DBtable, "批量替换_段落长度限制")
            If Rout > 0 Then
                C_工具.批量替换_段落长度限制 = CInt(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换_段落长度限制 = 0
            End If

            Rout = get_db3value(DBtable, "批量替换_目标位置限制")
            If Rout > 0 Then
                C_工具.批量替换_目标位置限制 = CInt(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换_目标位置限制 = 0
            End If

            ' CBool accepts stored numbers, where zero is False and any other number is True, and
            ' the text True or False. Other text raises an exception and falls through to the
            ' Catch defaults.
            Rout = get_db3value(DBtable, "批量替换模式_替换模式")
            If Rout > 0 Then
                C_工具.批量替换模式_替换模式 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换模式_替换模式 = True
            End If

            Rout = get_db3value(DBtable, "批量替换模式_字符串逐个分析")
            If Rout > 0 Then
                C_工具.批量替换模式_字符串逐个分析 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换模式_字符串逐个分析 = True
            End If

            Rout = get_db3value(DBtable, "批量替换模式_前限制")
            If Rout > 0 Then
                C_工具.批量替换模式_前限制 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.批量替换模式_前限制 = ""
            End If

            Rout = get_db3value(DBtable, "批量替换模式_后限制")
            If Rout > 0 Then
                C_工具.批量替换模式_后限制 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.批量替换模式_后限制 = ""
            End If

            Rout = get_db3value(DBtable, "批量替换模式_依次处理")
            If Rout > 0 Then
                C_工具.批量替换模式_依次处理 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换模式_依次处理 = True
            End If

            Rout = get_db3value(DBtable, "批量替换模式_使用通配符")
            If Rout > 0 Then
                C_工具.批量替换模式_使用通配符 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换模式_使用通配符 = True
            End If

            Rout = get_db3value(DBtable, "批量替换模式_整字匹配")
            If Rout > 0 Then
                C_工具.批量替换模式_整字匹配 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换模式_整字匹配 = False
            End If

            Rout = get_db3value(DBtable, "批量替换模式_区分大小写")
            If Rout > 0 Then
                C_工具.批量替换模式_区分大小写 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换模式_区分大小写 = False
            End If

            Rout = get_db3value(DBtable, "批量替换模式_区分全半角")
            If Rout > 0 Then
                C_工具.批量替换模式_区分全半角 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换模式_区分全半角 = False
            End If


            Rout = get_db3value(DBtable, "批量替换_限制长度外有效")
            If Rout > 0 Then
                C_工具.批量替换_限制长度外有效 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换_限制长度外有效 = False
            End If

            Rout = get_db3value(DBtable, "批量替换_限制位置外有效")
            If Rout > 0 Then
                C_工具.批量替换_限制位置外有效 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换_限制位置外有效 = False
            End If

            ' Both area flags, 表格区域 and 非表格区域, default to True in this group and again in the
            ' 上下标设置 group below.
            Rout = get_db3value(DBtable, "批量替换_表格区域")
            If Rout > 0 Then
                C_工具.批量替换_表格区域 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换_表格区域 = True
            End If

            Rout = get_db3value(DBtable, "批量替换_非表格区域")
            If Rout > 0 Then
                C_工具.批量替换_非表格区域 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.批量替换_非表格区域 = True
            End If

            ' From here on, the fields belong to the 上下标设置 group. The read pattern, the
            ' position-above-zero test and the matching Catch defaults work the same as in the
            ' 批量替换 group above.
            Rout = get_db3value(DBtable, "上下标设置_统一单位符号处理")
            If Rout > 0 Then
                C_工具.上下标设置_统一单位符号处理 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_统一单位符号处理 = True
            End If

            Rout = get_db3value(DBtable, "上下标设置_上标处理")
            If Rout > 0 Then
                C_工具.上下标设置_上标处理 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_上标处理 = True
            End If

            Rout = get_db3value(DBtable, "上下标设置_整字匹配上标字符")
            If Rout > 0 Then
                C_工具.上下标设置_整字匹配上标字符 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_整字匹配上标字符 = False
            End If

            Rout = get_db3value(DBtable, "上下标设置_区分大小写上标字符")
            If Rout > 0 Then
                C_工具.上下标设置_区分大小写上标字符 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_区分大小写上标字符 = False
            End If

            Rout = get_db3value(DBtable, "上下标设置_区分全半角上标字符")
            If Rout > 0 Then
                C_工具.上下标设置_区分全半角上标字符 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_区分全半角上标字符 = False
            End If

            Rout = get_db3value(DBtable, "上下标设置_下标处理")
            If Rout > 0 Then
                C_工具.上下标设置_下标处理 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_下标处理 = True
            End If

            Rout = get_db3value(DBtable, "上下标设置_整字匹配下标字符")
            If Rout > 0 Then
                C_工具.上下标设置_整字匹配下标字符 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_整字匹配下标字符 = False
            End If

            Rout = get_db3value(DBtable, "上下标设置_区分大小写下标字符")
            If Rout > 0 Then
                C_工具.上下标设置_区分大小写下标字符 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_区分大小写下标字符 = False
            End If

            Rout = get_db3value(DBtable, "上下标设置_区分全半角下标字符")
            If Rout > 0 Then
                C_工具.上下标设置_区分全半角下标字符 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_区分全半角下标字符 = False
            End If

            Rout = get_db3value(DBtable, "上下标设置_参考文献处理")
            If Rout > 0 Then
                C_工具.上下标设置_参考文献处理 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_参考文献处理 = True
            End If

            Rout = get_db3value(DBtable, "上下标设置_科学计数处理")
            If Rout > 0 Then
                C_工具.上下标设置_科学计数处理 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_科学计数处理 = False
            End If

            Rout = get_db3value(DBtable, "上下标设置_比对文件处理")
            If Rout > 0 Then
                C_工具.上下标设置_比对文件处理 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_比对文件处理 = False
            End If

            Rout = get_db3value(DBtable, "上下标设置_整字匹配比对文件")
            If Rout > 0 Then
                C_工具.上下标设置_整字匹配比对文件 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_整字匹配比对文件 = False
            End If

            Rout = get_db3value(DBtable, "上下标设置_区分大小写比对文件")
            If Rout > 0 Then
                C_工具.上下标设置_区分大小写比对文件 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_区分大小写比对文件 = False
            End If

            Rout = get_db3value(DBtable, "上下标设置_区分全半角比对文件")
            If Rout > 0 Then
                C_工具.上下标设置_区分全半角比对文件 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_区分全半角比对文件 = False
            End If

            Rout = get_db3value(DBtable, "上下标设置_尾注上标处理")
            If Rout > 0 Then
                C_工具.上下标设置_尾注上标处理 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_尾注上标处理 = False
            End If

            Rout = get_db3value(DBtable, "上下标设置_脚注上标处理")
            If Rout > 0 Then
                C_工具.上下标设置_脚注上标处理 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_脚注上标处理 = False
            End If

            Rout = get_db3value(DBtable, "上下标设置_表格区域")
            If Rout > 0 Then
                C_工具.上下标设置_表格区域 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_表格区域 = True
            End If

            Rout = get_db3value(DBtable, "上下标设置_非表格区域")
            If Rout > 0 Then
                C_工具.上下标设置_非表格区域 = CBool(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_非表格区域 = True
            End If

            ' The default is a comma-separated list of unit symbols kept as one string. Nothing
            ' here splits or checks it, and a stored value replaces it whole.
            Rout = get_db3value(DBtable, "上下标设置_统一单位符号字符")
            If Rout > 0 Then
                C_工具.上下标设置_统一单位符号字符 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.上下标设置_统一单位符号字符 = "kg,km,Pa,kPa,MPa,hPa,kW,kWh,kW·h,kV,kN,Hz,var,dB,m/s"
            End If

            Rout = get_db3value(DBtable, "上下标设置_排除前方字符统一单位符号")
            If Rout > 0 Then
                C_工具.上下标设置_排除前方字符统一单位符号 = DBtable.Rows(0)(Rout).ToString
            Else
                ' The default for both exclusion fields around unit symbols is the 26 lowercase
                ' and 26 uppercase Latin letters in a single string.
                C_工具.上下标设置_排除前方字符统一单位符号 = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ"
            End If

            Rout = get_db3value(DBtable, "上下标设置_排除后方字符统一单位符号")
            If Rout > 0 Then
                C_工具.上下标设置_排除后方字符统一单位符号 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.上下标设置_排除后方字符统一单位符号 = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ"
            End If

            Rout = get_db3value(DBtable, "上下标设置_上标字符")
            If Rout > 0 Then
                C_工具.上下标设置_上标字符 = DBtable.Rows(0)(Rout).ToString
            Else
                ' Like 统一单位符号字符, the superscript and subscript defaults are comma-separated lists
                ' held as one string each.
                C_工具.上下标设置_上标字符 = "m2,m3"
            End If

            Rout = get_db3value(DBtable, "上下标设置_排除前方字符上标字符")
            If Rout > 0 Then
                C_工具.上下标设置_排除前方字符上标字符 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.上下标设置_排除前方字符上标字符 = ""
            End If

            Rout = get_db3value(DBtable, "上下标设置_排除后方字符上标字符")
            If Rout > 0 Then
                C_工具.上下标设置_排除后方字符上标字符 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.上下标设置_排除后方字符上标字符 = ""
            End If

            Rout = get_db3value(DBtable, "上下标设置_下标字符")
            If Rout > 0 Then
                C_工具.上下标设置_下标字符 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.上下标设置_下标字符 = "H2,O2,SF6"
            End If

            Rout = get_db3value(DBtable, "上下标设置_排除前方字符下标字符")
            If Rout > 0 Then
                C_工具.上下标设置_排除前方字符下标字符 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.上下标设置_排除前方字符下标字符 = ""
            End If

            Rout = get_db3value(DBtable, "上下标设置_排除后方字符下标字符")
            If Rout > 0 Then
                C_工具.上下标设置_排除后方字符下标字符 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.上下标设置_排除后方字符下标字符 = ""
            End If

            Rout = get_db3value(DBtable, "上下标设置_参考文献字符")
            If Rout > 0 Then
                C_工具.上下标设置_参考文献字符 = DBtable.Rows(0)(Rout).ToString
            Else
                ' The default pattern is built by concatenation, with ChrW(12288) inserted inside
                ' a bracketed character set. It is stored unchanged, and the same expression is
                ' repeated in the Catch block, so both copies must stay identical.
                C_工具.上下标设置_参考文献字符 = "([!^13^l^m^n])([\[［][0-9\-－～~,，;；:：︰ " + ChrW(12288) + ".．]@[\]］])"
            End If

            Rout = get_db3value(DBtable, "上下标设置_排除前方字符参考文献")
            If Rout > 0 Then
                C_工具.上下标设置_排除前方字符参考文献 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.上下标设置_排除前方字符参考文献 = ""
            End If

            Rout = get_db3value(DBtable, "上下标设置_排除后方字符参考文献")
            If Rout > 0 Then
                C_工具.上下标设置_排除后方字符参考文献 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.上下标设置_排除后方字符参考文献 = ""
            End If

            Rout = get_db3value(DBtable, "上下标设置_科学计数字符")
            If Rout > 0 Then
                C_工具.上下标设置_科学计数字符 = DBtable.Rows(0)(Rout).ToString
            Else
                ' The default wildcard-style pattern is kept as plain text. This method does not
                ' check patterns read from the table; a stored pattern is copied exactly as it is.
                C_工具.上下标设置_科学计数字符 = "[0-9][×Xx*]10[0-9]@[A-Za-z（\(]"
            End If

            Rout = get_db3value(DBtable, "上下标设置_排除前方字符科学计数")
            If Rout > 0 Then
                C_工具.上下标设置_排除前方字符科学计数 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.上下标设置_排除前方字符科学计数 = ""
            End If

            Rout = get_db3value(DBtable, "上下标设置_排除后方字符科学计数")
            If Rout > 0 Then
                C_工具.上下标设置_排除后方字符科学计数 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.上下标设置_排除后方字符科学计数 = ""
            End If

            Rout = get_db3value(DBtable, "上下标设置_比对文件")
            If Rout > 0 Then
                C_工具.上下标设置_比对文件 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.上下标设置_比对文件 = ""
            End If

            Rout = get_db3value(DBtable, "上下标设置_排除前方字符比对文件")
            If Rout > 0 Then
                C_工具.上下标设置_排除前方字符比对文件 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.上下标设置_排除前方字符比对文件 = ""
            End If

            Rout = get_db3value(DBtable, "上下标设置_排除后方字符比对文件")
            If Rout > 0 Then
                C_工具.上下标设置_排除后方字符比对文件 = DBtable.Rows(0)(Rout).ToString
            Else
                C_工具.上下标设置_排除后方字符比对文件 = ""
            End If

            ' This is the last setting read. If the Try block ends without an exception, every
            ' field has been either copied from row 0 or defaulted on its own.
            Rout = get_db3value(DBtable, "上下标设置_突出显示颜色")
            If Rout > 0 Then
                C_工具.上下标设置_突出显示颜色 = CInt(DBtable.Rows(0)(Rout))
            Else
                C_工具.上下标设置_突出显示颜色 = 3
            End If


        Catch ex As Exception
            '10 批量替换
            C_工具.批量替换_批量列表字符串 = ""
            ' Reached after any exception in the Try block, such as a missing Tools table, a table
            ' with no rows or a failed CInt or CBool conversion. It overwrites every field, so
            ' values read successfully before the failure are discarded. These literals must match
            ' the per-field defaults above.
            C_工具.批量替换_快捷配置名称 = "常用半角或全角符号统一(全文)"
            C_工具.批量替换_查找字符串 = ";,:()~％—"
            C_工具.批量替换_查找格式 = ""
            C_工具.批量替换_替换字符串 = "；，：（）～%－"
            C_工具.批量替换_替换格式 = ""
            C_工具.批量替换_选中的TAB序号 = 0
            C_工具.批量替换_通用选中的项目序号 = 2
            C_工具.批量替换_定制选中的项目序号 = 1
            C_工具.批量替换_突出显示颜色 = 3
            C_工具.批量替换_段落长度限制 = 0
            C_工具.批量替换_目标位置限制 = 0
            C_工具.批量替换模式_替换模式 = True
            C_工具.批量替换模式_字符串逐个分析 = True
            C_工具.批量替换模式_前限制 = ""
            C_工具.批量替换模式_后限制 = ""
            C_工具.批量替换模式_依次处理 = True
            C_工具.批量替换模式_使用通配符 = True
            C_工具.批量替换模式_整字匹配 = False
            C_工具.批量替换模式_区分大小写 = False
            C_工具.批量替换模式_区分全半角 = False
            C_工具.批量替换_限制长度外有效 = False
            C_工具.批量替换_限制位置外有效 = False
            C_工具.批量替换_表格区域 = True
            C_工具.批量替换_非表格区域 = True
            '上下标
            C_工具.上下标设置_统一单位符号处理 = True
            C_工具.上下标设置_上标处理 = True
            C_工具.上下标设置_整字匹配上标字符 = False
            C_工具.上下标设置_区分大小写上标字符 = False
            C_工具.上下标设置_区分全半角上标字符 = False

            C_工具.上下标设置_下标处理 = True
            C_工具.上下标设置_整字匹配下标字符 = False
            C_工具.上下标设置_区分大小写下标字符 = False
            C_工具.上下标设置_区分全半角下标字符 = False

            C_工具.上下标设置_参考文献处理 = True
            C_工具.上下标设置_科学计数处理 = False
            C_工具.上下标设置_比对文件处理 = False
            C_工具.上下标设置_整字匹配比对文件 = False
            C_工具.上下标设置_区分大小写比对文件 = False
            C_工具.上下标设置_区分全半角比对文件 = False
            C_工具.上下标设置_尾注上标处理 = False
            C_工具.上下标设置_脚注上标处理 = False
            C_工具.上下标设置_表格区域 = True
            C_工具.上下标设置_非表格区域 = True

            C_工具.上下标设置_统一单位符号字符 = "kg,km,Pa,kPa,MPa,hPa,kW,kWh,kW·h,kV,kN,Hz,var,dB,m/s"
            C_工具.上下标设置_排除前方字符统一单位符号 = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ"
            C_工具.上下标设置_排除后方字符统一单位符号 = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ"
            C_工具.上下标设置_上标字符 = "m2,m3"
            C_工具.上下标设置_排除前方字符上标字符 = ""
            C_工具.上下标设置_排除后方字符上标字符 = ""
            C_工具.上下标设置_下标字符 = "H2,O2,SF6"
            C_工具.上下标设置_排除前方字符下标字符 = ""
            C_工具.上下标设置_排除后方字符下标字符 = ""
            C_工具.上下标设置_参考文献字符 = "([!^13^l^m^n])([\[［][0-9\-－～~,，;；:：︰ " + ChrW(12288) + ".．]@[\]］])"
            C_工具.上下标设置_排除前方字符参考文献 = ""
            C_工具.上下标设置_排除后方字符参考文献 = ""
            C_工具.上下标设置_科学计数字符 = "[0-9][×Xx*]10[0-9]@[A-Za-z（\(]"
            C_工具.上下标设置_排除前方字符科学计数 = ""
            C_工具.上下标设置_排除后方字符科学计数 = ""
            C_工具.上下标设置_比对文件 = ""
            C_工具.上下标设置_排除前方字符比对文件 = ""
            C_工具.上下标设置_排除后方字符比对文件 = ""
            C_工具.上下标设置_突出显示颜色 = 3
        Finally
            ' Runs after success, after the early Exit Sub and after an exception. Dispose closes
            ' the connection so the SQLite file is not left held open by this method.
            If sqlconn IsNot Nothing Then sqlconn.Dispose()
        End Try

    End Sub
#End Region

End Class
