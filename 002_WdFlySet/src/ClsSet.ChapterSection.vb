' Loads and saves the chapter and section recognition settings of ClsSet in a SQLite file, keeping
' them in two public structures, C_章与节 and C_歧义编号. The reader fills each field from the first row
' of table Section and falls back to a fixed default when that field's column is not found. It
' then derives helper values from the loaded ones. The writer drops and rebuilds the table, then
' inserts one row from the current structures, recomputing the same derived values. A new setting
' must be added to the schema, the INSERT column list, the parameter list and the reader, in
' matching order.
Imports Word = Microsoft.Office.Interop.Word
Imports System.IO

Partial Public Class ClsSet

#Region "1,字与色1"
    ''' <summary>
    ''' The reader takes its fallback quantifier list from the KeyWords of the ClsSet passed to it,
    ''' which need not be this instance.
    ''' </summary>
    Public KeyWords As Struct_关键字符串
    ''' <summary>
    ''' Only Str_特征字符串 is set in this file: the first recognition character, a × placeholder, then
    ''' the second recognition characters. With the defaults this gives 第×章 for chapters and 第×节 for
    ''' sections.
    ''' </summary>
    Public 中文_第X章 As Struct_自定义格式
    Public 中文_第X节 As Struct_自定义格式
#End Region
#Region "3,章与节"
    ''' <summary>
    ''' Filled by the reader and written by the writer. ASC_分隔符1, ASC_分隔符2 and the 分隔符间隔长度_2j/3j/4j
    ''' fields are not stored, and both methods recompute them.
    ''' </summary>
    Public C_章与节 As Struct_章与节
    ''' <summary>
    ''' Fifteen ambiguous-numbering flags, stored in int columns and defaulting to False when their
    ''' column is not found.
    ''' </summary>
    Public C_歧义编号 As Struct_歧义编号
    ''' <summary>
    ''' Only the KeyWords of WFS1 is read. Every failure is caught here and shown to the user
    ''' instead of being thrown.
    ''' </summary>
    Sub DB3读取参数_章与节(ByVal dir As String, ByVal WFS1 As ClsSet)
        Dim mycon As System.Data.SQLite.SQLiteConnection = Nothing
        Dim mycom As System.Data.SQLite.SQLiteCommand = Nothing
        Try
            ' A missing path produces a new empty database, so the table check below finds nothing
            ' and no setting is loaded.
            If Not File.Exists(dir) Then
                System.Data.SQLite.SQLiteConnection.CreateFile(dir)
            End If
            mycon = New System.Data.SQLite.SQLiteConnection("Data Source=" & dir)
            If mycon.State <> ConnectionState.Open Then
                mycon.Open()
            End If
            mycom = New System.Data.SQLite.SQLiteCommand()
            mycom.Connection = mycon
            ' When no table of this name exists, the structures keep whatever values they already
            ' had, and the derived fields are not recomputed either.
            mycom.CommandText = "SELECT name FROM sqlite_master WHERE  name='Section'"
            Dim str As String = Convert.ToString(mycom.ExecuteScalar)
            If str = Nothing Then '说明表不存在
            Else

                mycom.CommandText = "SELECT *  FROM   Section"
                Dim dataadapter1 As New System.Data.SQLite.SQLiteDataAdapter("select * from Section", mycon)
                Dim myds1 = New DataSet
                ' The whole table is loaded, but only row 0 is read below, because the writer
                ' always leaves exactly one row.
                dataadapter1.Fill(myds1, "Section")
                Dim mydt = New DataTable
                mydt = myds1.Tables("Section")
                Dim int1 As Integer
                ' get_db3value yields the column index for a name. Only a positive index is read,
                ' so index 0 (the ID column in the writer's schema) never supplies a setting. If
                ' the table has no rows, Rows(0) throws and control goes to the Catch, with the
                ' fields assigned so far already changed.
                int1 = get_db3value(mydt, "篇识别首字")
                If int1 > 0 Then C_章与节.篇识别首字 = mydt.Rows(0)(int1).ToString Else C_章与节.篇识别首字 = "第"
                int1 = get_db3value(mydt, "篇识别次字")
                If int1 > 0 Then C_章与节.篇识别次字 = mydt.Rows(0)(int1).ToString Else C_章与节.篇识别次字 = "篇卷"
                int1 = get_db3value(mydt, "章识别首字")
                If int1 > 0 Then C_章与节.章识别首字 = mydt.Rows(0)(int1).ToString Else C_章与节.章识别首字 = "第"
                int1 = get_db3value(mydt, "章识别次字")
                If int1 > 0 Then C_章与节.章识别次字 = mydt.Rows(0)(int1).ToString Else C_章与节.章识别次字 = "章"
                int1 = get_db3value(mydt, "节识别首字")
                If int1 > 0 Then C_章与节.节识别首字 = mydt.Rows(0)(int1).ToString Else C_章与节.节识别首字 = "第"
                int1 = get_db3value(mydt, "节识别次字")
                If int1 > 0 Then C_章与节.节识别次字 = mydt.Rows(0)(int1).ToString Else C_章与节.节识别次字 = "节"
                int1 = get_db3value(mydt, "中文编号长度")
                ' Numeric and Boolean settings are converted implicitly from the cell object. A
                ' DBNull cell cannot convert and sends control to the Catch, while the string
                ' settings use ToString and do not throw on DBNull.
                If int1 > 0 Then C_章与节.中文编号长度 = mydt.Rows(0)(int1) Else C_章与节.中文编号长度 = 8
                int1 = get_db3value(mydt, "分隔符1")
                If int1 > 0 Then C_章与节.分隔符1 = mydt.Rows(0)(int1) Else C_章与节.分隔符1 = "."c
                int1 = get_db3value(mydt, "分隔符2")
                If int1 > 0 Then C_章与节.分隔符2 = mydt.Rows(0)(int1) Else C_章与节.分隔符2 = "．"c
                int1 = get_db3value(mydt, "分隔符间隔长度")
                If int1 > 0 Then C_章与节.分隔符间隔长度 = mydt.Rows(0)(int1) Else C_章与节.分隔符间隔长度 = 2
                int1 = get_db3value(mydt, "该级别前大纲段落强制处理")
                If int1 > 0 Then C_章与节.该级别前大纲段落强制处理 = mydt.Rows(0)(int1) Else C_章与节.该级别前大纲段落强制处理 = 3
                int1 = get_db3value(mydt, "标点_序号检查")
                If int1 > 0 Then C_章与节.标点_序号检查 = mydt.Rows(0)(int1).ToString Else C_章与节.标点_序号检查 = "：:。．.、，,；;"
                int1 = get_db3value(mydt, "颜色_特殊标识")
                ' The colour is kept as a single ARGB integer, the same value the writer produces
                ' with ToArgb, so it round-trips exactly.
                If int1 > 0 Then C_章与节.颜色_特殊标识 = Color.FromArgb(mydt.Rows(0)(int1)) Else C_章与节.颜色_特殊标识 = Color.FromArgb(&HFFFF00FF)
                int1 = get_db3value(mydt, "中文_一二三编号需要排除的词组")
                If int1 > 0 Then C_章与节.中文_一二三编号需要排除的词组 = mydt.Rows(0)(int1).ToString Else C_章与节.中文_一二三编号需要排除的词组 = "达龙号线章节标段车列趟峡川个面百千万亿台套条片辆块场份副股边大楼倍次级成点方般体相些氧聚视是时期贯行类路串册"
                int1 = get_db3value(mydt, "数字_123编号需要排除的词组")
                If int1 > 0 Then C_章与节.数字_123编号需要排除的词组 = mydt.Rows(0)(int1).ToString Else C_章与节.数字_123编号需要排除的词组 = "倍号线章节标段车列个面百千万亿台套条片辆块场份副股边楼倍次级点方相氧视是时期行类路"
                int1 = get_db3value(mydt, "数字_1点1编号需要排除的词组")
                If int1 > 0 Then C_章与节.数字_1点1编号需要排除的词组 = mydt.Rows(0)(int1).ToString Else C_章与节.数字_1点1编号需要排除的词组 = "倍号线章节标段车列个面百千万亿台套条片辆块场份副股边楼倍次级点方相氧视是时期行类路"
                int1 = get_db3value(mydt, "中文_一二三编号检测量词")
                If int1 > 0 Then C_章与节.中文_一二三编号检测量词 = mydt.Rows(0)(int1) Else C_章与节.中文_一二三编号检测量词 = True
                int1 = get_db3value(mydt, "数字_123编号检测量词")
                If int1 > 0 Then C_章与节.数字_123编号检测量词 = mydt.Rows(0)(int1) Else C_章与节.数字_123编号检测量词 = True
                int1 = get_db3value(mydt, "数字_1点1编号检测量词")
                If int1 > 0 Then C_章与节.数字_1点1编号检测量词 = mydt.Rows(0)(int1) Else C_章与节.数字_1点1编号检测量词 = False
                int1 = get_db3value(mydt, "中文_需要排除的全部量词")
                If int1 > 0 Then C_章与节.中文_需要排除的全部量词 = mydt.Rows(0)(int1).ToString Else C_章与节.中文_需要排除的全部量词 = WFS1.KeyWords.Str_全部中文量词
                ' A stored list shorter than 12 characters is replaced by the full list from
                ' WFS1.KeyWords, just as a missing column is.
                If C_章与节.中文_需要排除的全部量词.Length < 12 Then C_章与节.中文_需要排除的全部量词 = WFS1.KeyWords.Str_全部中文量词
                ' Character codes of the separators are cached here so that later code can compare
                ' codes instead of characters.
                C_章与节.ASC_分隔符1 = Asc(C_章与节.分隔符1)
                C_章与节.ASC_分隔符2 = Asc(C_章与节.分隔符2)
                ' The spans for 2, 3 and 4 levels are (分隔符间隔长度 + 1) times the level count. With
                ' the default 2 they are 6, 9 and 12.
                C_章与节.分隔符间隔长度_2j = (C_章与节.分隔符间隔长度 + 1) * 2
                C_章与节.分隔符间隔长度_3j = (C_章与节.分隔符间隔长度 + 1) * 3
                C_章与节.分隔符间隔长度_4j = (C_章与节.分隔符间隔长度 + 1) * 4
                中文_第X篇.Str_特征字符串 = C_章与节.篇识别首字 & "×" & C_章与节.篇识别次字
                中文_第X章.Str_特征字符串 = C_章与节.章识别首字 & "×" & C_章与节.章识别次字
                中文_第X节.Str_特征字符串 = C_章与节.节识别首字 & "×" & C_章与节.节识别次字
                ' The flags below go to C_歧义编号, not C_章与节, even though they live in the same table
                ' row.
                int1 = get_db3value(mydt, "数字_123高级别判断条件1")
                If int1 > 0 Then C_歧义编号.数字_123高级别判断条件1 = mydt.Rows(0)(int1) Else C_歧义编号.数字_123高级别判断条件1 = False
                int1 = get_db3value(mydt, "数字_123高级别判断条件2")
                If int1 > 0 Then C_歧义编号.数字_123高级别判断条件2 = mydt.Rows(0)(int1) Else C_歧义编号.数字_123高级别判断条件2 = False
                int1 = get_db3value(mydt, "数字_123高级别判断条件3")
                If int1 > 0 Then C_歧义编号.数字_123高级别判断条件3 = mydt.Rows(0)(int1) Else C_歧义编号.数字_123高级别判断条件3 = False
                int1 = get_db3value(mydt, "数字_123高级别判断条件4")
                If int1 > 0 Then C_歧义编号.数字_123高级别判断条件4 = mydt.Rows(0)(int1) Else C_歧义编号.数字_123高级别判断条件4 = False
                int1 = get_db3value(mydt, "数字_123高级别模糊判断")
                If int1 > 0 Then C_歧义编号.数字_123高级别模糊判断 = mydt.Rows(0)(int1) Else C_歧义编号.数字_123高级别模糊判断 = False
                int1 = get_db3value(mydt, "中文_一二三高级别判断条件1")
                If int1 > 0 Then C_歧义编号.中文_一二三高级别判断条件1 = mydt.Rows(0)(int1) Else C_歧义编号.中文_一二三高级别判断条件1 = False
                int1 = get_db3value(mydt, "中文_一二三高级别判断条件2")
                If int1 > 0 Then C_歧义编号.中文_一二三高级别判断条件2 = mydt.Rows(0)(int1) Else C_歧义编号.中文_一二三高级别判断条件2 = False
                int1 = get_db3value(mydt, "中文_一二三高级别判断条件3")
                If int1 > 0 Then C_歧义编号.中文_一二三高级别判断条件3 = mydt.Rows(0)(int1) Else C_歧义编号.中文_一二三高级别判断条件3 = False
                int1 = get_db3value(mydt, "中文_一二三高级别判断条件4")
                If int1 > 0 Then C_歧义编号.中文_一二三高级别判断条件4 = mydt.Rows(0)(int1) Else C_歧义编号.中文_一二三高级别判断条件4 = False
                int1 = get_db3value(mydt, "中文_一二三高级别模糊判断")
                If int1 > 0 Then C_歧义编号.中文_一二三高级别模糊判断 = mydt.Rows(0)(int1) Else C_歧义编号.中文_一二三高级别模糊判断 = False
                int1 = get_db3value(mydt, "中文_双圆括号一二三高级别判断条件1")
                If int1 > 0 Then C_歧义编号.中文_双圆括号一二三高级别判断条件1 = mydt.Rows(0)(int1) Else C_歧义编号.中文_双圆括号一二三高级别判断条件1 = False
                int1 = get_db3value(mydt, "中文_双圆括号一二三高级别判断条件2")
                If int1 > 0 Then C_歧义编号.中文_双圆括号一二三高级别判断条件2 = mydt.Rows(0)(int1) Else C_歧义编号.中文_双圆括号一二三高级别判断条件2 = False
                int1 = get_db3value(mydt, "中文_双圆括号一二三高级别判断条件3")
                If int1 > 0 Then C_歧义编号.中文_双圆括号一二三高级别判断条件3 = mydt.Rows(0)(int1) Else C_歧义编号.中文_双圆括号一二三高级别判断条件3 = False
                int1 = get_db3value(mydt, "中文_双圆括号一二三高级别判断条件4")
                If int1 > 0 Then C_歧义编号.中文_双圆括号一二三高级别判断条件4 = mydt.Rows(0)(int1) Else C_歧义编号.中文_双圆括号一二三高级别判断条件4 = False
                int1 = get_db3value(mydt, "中文_双圆括号一二三高级别模糊判断")
                If int1 > 0 Then C_歧义编号.中文_双圆括号一二三高级别模糊判断 = mydt.Rows(0)(int1) Else C_歧义编号.中文_双圆括号一二三高级别模糊判断 = False
            End If

        Catch ex As Exception
            ' Any failure (unreadable file, empty table, a cell that cannot convert) is only
            ' reported in a system-modal box. The caller continues with partly loaded settings.
            MsgBox(ex.Message & vbLf & "读取章节参数出错，软件已经升级，请另存参数再启动程序，www.docsetup.example！", MsgBoxStyle.SystemModal, "提示")
        Finally
            ' Both objects are disposed whether or not loading succeeded. The Nothing checks cover
            ' a failure before they were created.
            If mycom IsNot Nothing Then mycom.Dispose()
            If mycon IsNot Nothing Then mycon.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the reader, this method has no Catch, so any exception reaches the caller after the
    ''' Finally cleanup.
    ''' </summary>
    Sub DB3保存参数_章与节(ByVal dir As String)
        Dim mycon As System.Data.SQLite.SQLiteConnection
        Dim mycom As System.Data.SQLite.SQLiteCommand = Nothing
        Dim mytrans As Data.Common.DbTransaction = Nothing
        ' File creation happens before the Try, so a failure here is thrown before any connection
        ' exists.
        If Not File.Exists(dir) Then
            System.Data.SQLite.SQLiteConnection.CreateFile(dir)
        End If
        mycon = New System.Data.SQLite.SQLiteConnection("Data Source=" & dir)
        Try
        If mycon.State <> ConnectionState.Open Then
            mycon.Open()
        End If
        mycom = New System.Data.SQLite.SQLiteCommand()
        mycom.Connection = mycon
        ' Dropping and recreating the table means each save holds exactly one row and picks up any
        ' new columns, which is what lets the reader use row 0.
        mycom.CommandText = "drop table if exists Section"
        mycom.ExecuteNonQuery()
        mycom.CommandText = "CREATE TABLE Section(ID INTEGER PRIMARY KEY,篇识别首字 VARCHAR(10),篇识别次字 VARCHAR(100),章识别首字 VARCHAR(10),章识别次字 VARCHAR(100),节识别首字 VARCHAR(10),节识别次字 VARCHAR(100),中文编号长度 int,分隔符1 VARCHAR(2),分隔符2 VARCHAR(2),分隔符间隔长度 int,该级别前大纲段落强制处理 int,标点_序号检查 VARCHAR(100),颜色_特殊标识 int "
        mycom.CommandText = mycom.CommandText & ",中文_一二三编号需要排除的词组  VARCHAR(1000),数字_123编号需要排除的词组 VARCHAR(1000) ,数字_1点1编号需要排除的词组 VARCHAR(1000) ,中文_一二三编号检测量词 int ,数字_123编号检测量词 int ,数字_1点1编号检测量词 int,中文_需要排除的全部量词  VARCHAR(1000)"
        mycom.CommandText = mycom.CommandText & ",数字_123高级别判断条件1 int,数字_123高级别判断条件2 int,数字_123高级别判断条件3 int,数字_123高级别判断条件4 int,数字_123高级别模糊判断 int"
        mycom.CommandText = mycom.CommandText & ",中文_一二三高级别判断条件1 int,中文_一二三高级别判断条件2 int,中文_一二三高级别判断条件3 int,中文_一二三高级别判断条件4 int,中文_一二三高级别模糊判断 int"
        mycom.CommandText = mycom.CommandText & ",中文_双圆括号一二三高级别判断条件1 int,中文_双圆括号一二三高级别判断条件2 int,中文_双圆括号一二三高级别判断条件3 int,中文_双圆括号一二三高级别判断条件4 int,中文_双圆括号一二三高级别模糊判断 int)"
        mycom.ExecuteNonQuery()
        mycom.CommandText = "INSERT INTO  Section(篇识别首字,篇识别次字,章识别首字,章识别次字,节识别首字,节识别次字,中文编号长度,分隔符1,分隔符2,分隔符间隔长度,该级别前大纲段落强制处理,标点_序号检查,颜色_特殊标识"
        mycom.CommandText = mycom.CommandText & ",中文_一二三编号需要排除的词组,数字_123编号需要排除的词组,数字_1点1编号需要排除的词组,中文_一二三编号检测量词,数字_123编号检测量词,数字_1点1编号检测量词,中文_需要排除的全部量词"
        mycom.CommandText = mycom.CommandText & ",数字_123高级别判断条件1,数字_123高级别判断条件2,数字_123高级别判断条件3,数字_123高级别判断条件4,数字_123高级别模糊判断"
        mycom.CommandText = mycom.CommandText & ",中文_一二三高级别判断条件1,中文_一二三高级别判断条件2,中文_一二三高级别判断条件3,中文_一二三高级别判断条件4,中文_一二三高级别模糊判断"
        mycom.CommandText = mycom.CommandText & ",中文_双圆括号一二三高级别判断条件1,中文_双圆括号一二三高级别判断条件2,中文_双圆括号一二三高级别判断条件3,中文_双圆括号一二三高级别判断条件4,中文_双圆括号一二三高级别模糊判断"
        ' The ? placeholders are filled in the order the parameters are added, so the Add calls
        ' below must follow this column list exactly.
        mycom.CommandText = mycom.CommandText & ")values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        ' The schema changes above run before this point. Only the insert comes after it.
        mytrans = mycon.BeginTransaction
        '顺序不能错
        mycom.Parameters.Add("@篇识别首字", DbType.String).Value = C_章与节.篇识别首字
        mycom.Parameters.Add("@篇识别次字", DbType.String).Value = C_章与节.篇识别次字
        mycom.Parameters.Add("@章识别首字", DbType.String).Value = C_章与节.章识别首字
        mycom.Parameters.Add("@章识别次字", DbType.String).Value = C_章与节.章识别次字
        mycom.Parameters.Add("@节识别首字", DbType.String).Value = C_章与节.节识别首字
        mycom.Parameters.Add("@节识别次字", DbType.String).Value = C_章与节.节识别次字
        mycom.Parameters.Add("@中文编号长度", DbType.Int16).Value = C_章与节.中文编号长度
        mycom.Parameters.Add("@分隔符1", DbType.String).Value = C_章与节.分隔符1
        mycom.Parameters.Add("@分隔符2", DbType.String).Value = C_章与节.分隔符2
        mycom.Parameters.Add("@分隔符间隔长度", DbType.Int16).Value = C_章与节.分隔符间隔长度
        mycom.Parameters.Add("@该级别前大纲段落强制处理", DbType.Int16).Value = C_章与节.该级别前大纲段落强制处理
        mycom.Parameters.Add("@标点_序号检查", DbType.String).Value = C_章与节.标点_序号检查
        ' Stored through ToArgb so that the reader's Color.FromArgb rebuilds the same colour.
        mycom.Parameters.Add("@颜色_特殊标识", DbType.Int32).Value = C_章与节.颜色_特殊标识.ToArgb
        mycom.Parameters.Add("@中文_一二三编号需要排除的词组", DbType.String).Value = C_章与节.中文_一二三编号需要排除的词组
        mycom.Parameters.Add("@数字_123编号需要排除的词组", DbType.String).Value = C_章与节.数字_123编号需要排除的词组
        mycom.Parameters.Add("@数字_1点1编号需要排除的词组", DbType.String).Value = C_章与节.数字_1点1编号需要排除的词组
        ' Boolean settings are written to int columns and turned back into Boolean by the reader's
        ' implicit conversion.
        mycom.Parameters.Add("@中文_一二三编号检测量词", DbType.Int32).Value = C_章与节.中文_一二三编号检测量词
        mycom.Parameters.Add("@数字_123编号检测量词", DbType.Int32).Value = C_章与节.数字_123编号检测量词
        mycom.Parameters.Add("@数字_1点1编号检测量词", DbType.Int32).Value = C_章与节.数字_1点1编号检测量词
        mycom.Parameters.Add("@中文_需要排除的全部量词", DbType.String).Value = C_章与节.中文_需要排除的全部量词
        ' The derived fields are refreshed here as well, so the in-memory settings match what was
        ' just saved without reloading. These lines add no parameters and do not affect the
        ' placeholder order.
        C_章与节.分隔符间隔长度_2j = (C_章与节.分隔符间隔长度 + 1) * 2
        C_章与节.分隔符间隔长度_3j = (C_章与节.分隔符间隔长度 + 1) * 3
        C_章与节.分隔符间隔长度_4j = (C_章与节.分隔符间隔长度 + 1) * 4
        C_章与节.ASC_分隔符1 = Asc(C_章与节.分隔符1)
        C_章与节.ASC_分隔符2 = Asc(C_章与节.分隔符2)
        中文_第X篇.Str_特征字符串 = C_章与节.篇识别首字 & "×" & C_章与节.篇识别次字
        中文_第X章.Str_特征字符串 = C_章与节.章识别首字 & "×" & C_章与节.章识别次字
        中文_第X节.Str_特征字符串 = C_章与节.节识别首字 & "×" & C_章与节.节识别次字
        ' The C_歧义编号 flags are the last fifteen placeholders, in the same order as the last three
        ' lines of the column list.
        mycom.Parameters.Add("@数字_123高级别判断条件1", DbType.Int32).Value = C_歧义编号.数字_123高级别判断条件1
        mycom.Parameters.Add("@数字_123高级别判断条件2", DbType.Int32).Value = C_歧义编号.数字_123高级别判断条件2
        mycom.Parameters.Add("@数字_123高级别判断条件3", DbType.Int32).Value = C_歧义编号.数字_123高级别判断条件3
        mycom.Parameters.Add("@数字_123高级别判断条件4", DbType.Int32).Value = C_歧义编号.数字_123高级别判断条件4
        mycom.Parameters.Add("@数字_123高级别模糊判断", DbType.Int32).Value = C_歧义编号.数字_123高级别模糊判断
        mycom.Parameters.Add("@中文_一二三高级别判断条件1", DbType.Int32).Value = C_歧义编号.中文_一二三高级别判断条件1
        mycom.Parameters.Add("@中文_一二三高级别判断条件2", DbType.Int32).Value = C_歧义编号.中文_一二三高级别判断条件2
        mycom.Parameters.Add("@中文_一二三高级别判断条件3", DbType.Int32).Value = C_歧义编号.中文_一二三高级别判断条件3
        mycom.Parameters.Add("@中文_一二三高级别判断条件4", DbType.Int32).Value = C_歧义编号.中文_一二三高级别判断条件4
        mycom.Parameters.Add("@中文_一二三高级别模糊判断", DbType.Int32).Value = C_歧义编号.中文_一二三高级别模糊判断
        mycom.Parameters.Add("@中文_双圆括号一二三高级别判断条件1", DbType.Int32).Value = C_歧义编号.中文_双圆括号一二三高级别判断条件1
        mycom.Parameters.Add("@中文_双圆括号一二三高级别判断条件2", DbType.Int32).Value = C_歧义编号.中文_双圆括号一二三高级别判断条件2
        mycom.Parameters.Add("@中文_双圆括号一二三高级别判断条件3", DbType.Int32).Value = C_歧义编号.中文_双圆括号一二三高级别判断条件3
        mycom.Parameters.Add("@中文_双圆括号一二三高级别判断条件4", DbType.Int32).Value = C_歧义编号.中文_双圆括号一二三高级别判断条件4
        mycom.Parameters.Add("@中文_双圆括号一二三高级别模糊判断", DbType.Int32).Value = C_歧义编号.中文_双圆括号一二三高级别模糊判断
        ' One execution inserts the single settings row with every parameter added above.
        mycom.ExecuteNonQuery()
        mytrans.Commit()
        Finally
            ' Cleanup runs on success and on failure. mycon is never Nothing here because it was
            ' created before the Try.
            If mytrans IsNot Nothing Then mytrans.Dispose()
            If mycom IsNot Nothing Then mycom.Dispose()
            mycon.Dispose()
        End Try
    End Sub
#End Region
End Class
