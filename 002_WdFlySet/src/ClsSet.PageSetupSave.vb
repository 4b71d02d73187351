' Saves the page-layout settings held in C_页面设置 into a SQLite file at the given path, creating the
' file when it is absent. Each call rebuilds the Page table from scratch and writes a single row.
' That row holds sixteen values for each of four layouts: A4 and A3, each in portrait (竖向) and
' landscape (横向). The column list, the positional placeholders and the parameter additions all
' follow one fixed order, and values reach their columns only through that order. Nothing is read
' back here; the table is overwritten with the current in-memory state.
Partial Public Class ClsSet

#Region "参数文件输入输出"

    ''' <summary>
    ''' 将参数写入数据库文件
    ''' </summary>
    Public Sub DB3保存参数_页面设置(dir As String)


        ' dir is a full file path, not a folder. CreateFile only runs when the file is missing, so
        ' an existing database keeps its other tables and only Page is replaced below.
        If Not System.IO.File.Exists(dir) Then
            '如果不存在,创建数据库
            Data.SQLite.SQLiteConnection.CreateFile(dir)
        End If
        ' Using disposes the connection after the transaction block, so the file is closed even
        ' when the insert throws.
        Using conn As New Data.SQLite.SQLiteConnection("Data Source=" & dir)
        If conn.State <> Data.ConnectionState.Open Then conn.Open()
        Dim cmd As New Data.SQLite.SQLiteCommand

        cmd.Connection = conn

#Region "页面设置"
        ' Dropping first means each save leaves exactly one row and picks up any column change in
        ' the CREATE statement below; whatever Page held before is lost.
        cmd.CommandText = "drop table if exists Page"
        cmd.ExecuteNonQuery()
        ' ID is an INTEGER PRIMARY KEY, so SQLite fills it itself. The other 64 columns are 16 per
        ' layout, always in the same sequence: twelve decimal measurements followed by four int
        ' flags (使用…).
        cmd.CommandText = "CREATE TABLE Page(ID INTEGER PRIMARY KEY,A4竖向_纸张高度 decimal,A4竖向_纸张宽度 decimal,A4竖向_页面上边距 decimal,A4竖向_页面下边距 decimal,A4竖向_页面左边距 decimal,A4竖向_页面右边距 decimal,A4竖向_页眉边距 decimal,A4竖向_页脚边距 decimal,A4竖向_文档行网格 decimal,A4竖向_文档字符网格 decimal,A4竖向_装订线边距 decimal,A4竖向_分栏间距 decimal,A4竖向_使用页面设置 int,A4竖向_使用文档行网格 int,A4竖向_使用文档字符网格 int,A4竖向_使用分栏间距 int,A4横向_纸张高度 decimal,A4横向_纸张宽度 decimal,A4横向_页面上边距 decimal,A4横向_页面下边距 decimal,A4横向_页面左边距 decimal,A4横向_页面右边距 decimal,A4横向_页眉边距 decimal,A4横向_页脚边距 decimal,A4横向_文档行网格 decimal,A4横向_文档字符网格 decimal,A4横向_装订线边距 decimal,A4横向_分栏间距 decimal,A4横向_使用页面设置 int,A4横向_使用文档行网格 int,A4横向_使用文档字符网格 int,A4横向_使用分栏间距 int,A3竖向_纸张高度 decimal,A3竖向_纸张宽度 decimal,A3竖向_页面上边距 decimal,A3竖向_页面下边距 decimal,A3竖向_页面左边距 decimal,A3竖向_页面右边距 decimal,A3竖向_页眉边距 decimal,A3竖向_页脚边距 decimal,A3竖向_文档行网格 decimal,A3竖向_文档字符网格 decimal,A3竖向_装订线边距 decimal,A3竖向_分栏间距 decimal,A3竖向_使用页面设置 int,A3竖向_使用文档行网格 int,A3竖向_使用文档字符网格 int,A3竖向_使用分栏间距 int,A3横向_纸张高度 decimal,A3横向_纸张宽度 decimal,A3横向_页面上边距 decimal,A3横向_页面下边距 decimal,A3横向_页面左边距 decimal,A3横向_页面右边距 decimal,A3横向_页眉边距 decimal,A3横向_页脚边距 decimal,A3横向_文档行网格 decimal,A3横向_文档字符网格 decimal,A3横向_装订线边距 decimal,A3横向_分栏间距 decimal,A3横向_使用页面设置 int,A3横向_使用文档行网格 int,A3横向_使用文档字符网格 int,A3横向_使用分栏间距 int)"
        cmd.ExecuteNonQuery()

        ' The 64 '?' placeholders are unnamed, so values are bound by the order of the
        ' Parameters.Add calls, not by their names. Adding, removing or reordering a column here
        ' needs the same change in the Add list, or values land in the wrong columns or the counts
        ' no longer match.
        cmd.CommandText = "INSERT INTO  Page(A4竖向_纸张高度,A4竖向_纸张宽度,A4竖向_页面上边距,A4竖向_页面下边距,A4竖向_页面左边距,A4竖向_页面右边距,A4竖向_页眉边距,A4竖向_页脚边距,A4竖向_文档行网格,A4竖向_文档字符网格,A4竖向_装订线边距,A4竖向_分栏间距,A4竖向_使用页面设置,A4竖向_使用文档行网格,A4竖向_使用文档字符网格,A4竖向_使用分栏间距,A4横向_纸张高度,A4横向_纸张宽度,A4横向_页面上边距,A4横向_页面下边距,A4横向_页面左边距,A4横向_页面右边距,A4横向_页眉边距,A4横向_页脚边距,A4横向_文档行网格,A4横向_文档字符网格,A4横向_装订线边距,A4横向_分栏间距,A4横向_使用页面设置,A4横向_使用文档行网格,A4横向_使用文档字符网格,A4横向_使用分栏间距,A3竖向_纸张高度,A3竖向_纸张宽度,A3竖向_页面上边距,A3竖向_页面下边距,A3竖向_页面左边距,A3竖向_页面右边距,A3竖向_页眉边距,A3竖向_页脚边距,A3竖向_文档行网格,A3竖向_文档字符网格,A3竖向_装订线边距,A3竖向_分栏间距,A3竖向_使用页面设置,A3竖向_使用文档行网格,A3竖向_使用文档字符网格,A3竖向_使用分栏间距,A3横向_纸张高度,A3横向_纸张宽度,A3横向_页面上边距,A3横向_页面下边距,A3横向_页面左边距,A3横向_页面右边距,A3横向_页眉边距,A3横向_页脚边距,A3横向_文档行网格,A3横向_文档字符网格,A3横向_装订线边距,A3横向_分栏间距,A3横向_使用页面设置,A3横向_使用文档行网格,A3横向_使用文档字符网格,A3横向_使用分栏间距 )values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        ' Only the INSERT runs inside this transaction, because the drop and create have already
        ' taken effect. If the insert throws, disposing s1 without Commit rolls back just the row
        ' and leaves an empty Page table.
        Using s1 = conn.BeginTransaction

        ' A4 portrait block: the twelve measurements are bound as DbType.Decimal to match the
        ' decimal columns.
        cmd.Parameters.Add("A4竖向_纸张高度", DbType.Decimal).Value = C_页面设置.A4竖向_纸张高度
        cmd.Parameters.Add("A4竖向_纸张宽度", DbType.Decimal).Value = C_页面设置.A4竖向_纸张宽度
        cmd.Parameters.Add("A4竖向_页面上边距", DbType.Decimal).Value = C_页面设置.A4竖向_页面上边距
        cmd.Parameters.Add("A4竖向_页面下边距", DbType.Decimal).Value = C_页面设置.A4竖向_页面下边距
        cmd.Parameters.Add("A4竖向_页面左边距", DbType.Decimal).Value = C_页面设置.A4竖向_页面左边距
        cmd.Parameters.Add("A4竖向_页面右边距", DbType.Decimal).Value = C_页面设置.A4竖向_页面右边距
        cmd.Parameters.Add("A4竖向_页眉边距", DbType.Decimal).Value = C_页面设置.A4竖向_页眉边距
        cmd.Parameters.Add("A4竖向_页脚边距", DbType.Decimal).Value = C_页面设置.A4竖向_页脚边距
        cmd.Parameters.Add("A4竖向_文档行网格", DbType.Decimal).Value = C_页面设置.A4竖向_文档行网格
        cmd.Parameters.Add("A4竖向_文档字符网格", DbType.Decimal).Value = C_页面设置.A4竖向_文档字符网格
        cmd.Parameters.Add("A4竖向_装订线边距", DbType.Decimal).Value = C_页面设置.A4竖向_装订线边距
        cmd.Parameters.Add("A4竖向_分栏间距", DbType.Decimal).Value = C_页面设置.A4竖向_分栏间距
        ' The four flags are bound as DbType.Int16 against int columns, and SQLite stores both as
        ' integers.
        cmd.Parameters.Add("A4竖向_使用页面设置", DbType.Int16).Value = C_页面设置.A4竖向_使用页面设置
        cmd.Parameters.Add("A4竖向_使用文档行网格", DbType.Int16).Value = C_页面设置.A4竖向_使用文档行网格
        cmd.Parameters.Add("A4竖向_使用文档字符网格", DbType.Int16).Value = C_页面设置.A4竖向_使用文档字符网格
        cmd.Parameters.Add("A4竖向_使用分栏间距", DbType.Int16).Value = C_页面设置.A4竖向_使用分栏间距
        ' A4 landscape block, with the same sixteen fields in the same order as the A4 portrait
        ' block.
        cmd.Parameters.Add("A4横向_纸张高度", DbType.Decimal).Value = C_页面设置.A4横向_纸张高度
        cmd.Parameters.Add("A4横向_纸张宽度", DbType.Decimal).Value = C_页面设置.A4横向_纸张宽度
        cmd.Parameters.Add("A4横向_页面上边距", DbType.Decimal).Value = C_页面设置.A4横向_页面上边距
        cmd.Parameters.Add("A4横向_页面下边距", DbType.Decimal).Value = C_页面设置.A4横向_页面下边距
        cmd.Parameters.Add("A4横向_页面左边距", DbType.Decimal).Value = C_页面设置.A4横向_页面左边距
        cmd.Parameters.Add("A4横向_页面右边距", DbType.Decimal).Value = C_页面设置.A4横向_页面右边距
        cmd.Parameters.Add("A4横向_页眉边距", DbType.Decimal).Value = C_页面设置.A4横向_页眉边距
        cmd.Parameters.Add("A4横向_页脚边距", DbType.Decimal).Value = C_页面设置.A4横向_页脚边距
        cmd.Parameters.Add("A4横向_文档行网格", DbType.Decimal).Value = C_页面设置.A4横向_文档行网格
        cmd.Parameters.Add("A4横向_文档字符网格", DbType.Decimal).Value = C_页面设置.A4横向_文档字符网格
        cmd.Parameters.Add("A4横向_装订线边距", DbType.Decimal).Value = C_页面设置.A4横向_装订线边距
        cmd.Parameters.Add("A4横向_分栏间距", DbType.Decimal).Value = C_页面设置.A4横向_分栏间距
        cmd.Parameters.Add("A4横向_使用页面设置", DbType.Int16).Value = C_页面设置.A4横向_使用页面设置
        cmd.Parameters.Add("A4横向_使用文档行网格", DbType.Int16).Value = C_页面设置.A4横向_使用文档行网格
        cmd.Parameters.Add("A4横向_使用文档字符网格", DbType.Int16).Value = C_页面设置.A4横向_使用文档字符网格
        cmd.Parameters.Add("A4横向_使用分栏间距", DbType.Int16).Value = C_页面设置.A4横向_使用分栏间距
        ' A3 portrait block, with the same field order as the A4 blocks.
        cmd.Parameters.Add("A3竖向_纸张高度", DbType.Decimal).Value = C_页面设置.A3竖向_纸张高度
        cmd.Parameters.Add("A3竖向_纸张宽度", DbType.Decimal).Value = C_页面设置.A3竖向_纸张宽度
        cmd.Parameters.Add("A3竖向_页面上边距", DbType.Decimal).Value = C_页面设置.A3竖向_页面上边距
        cmd.Parameters.Add("A3竖向_页面下边距", DbType.Decimal).Value = C_页面设置.A3竖向_页面下边距
        cmd.Parameters.Add("A3竖向_页面左边距", DbType.Decimal).Value = C_页面设置.A3竖向_页面左边距
        cmd.Parameters.Add("A3竖向_页面右边距", DbType.Decimal).Value = C_页面设置.A3竖向_页面右边距
        cmd.Parameters.Add("A3竖向_页眉边距", DbType.Decimal).Value = C_页面设置.A3竖向_页眉边距
        cmd.Parameters.Add("A3竖向_页脚边距", DbType.Decimal).Value = C_页面设置.A3竖向_页脚边距
        cmd.Parameters.Add("A3竖向_文档行网格", DbType.Decimal).Value = C_页面设置.A3竖向_文档行网格
        cmd.Parameters.Add("A3竖向_文档字符网格", DbType.Decimal).Value = C_页面设置.A3竖向_文档字符网格
        cmd.Parameters.Add("A3竖向_装订线边距", DbType.Decimal).Value = C_页面设置.A3竖向_装订线边距
        cmd.Parameters.Add("A3竖向_分栏间距", DbType.Decimal).Value = C_页面设置.A3竖向_分栏间距
        cmd.Parameters.Add("A3竖向_使用页面设置", DbType.Int16).Value = C_页面设置.A3竖向_使用页面设置
        cmd.Parameters.Add("A3竖向_使用文档行网格", DbType.Int16).Value = C_页面设置.A3竖向_使用文档行网格
        cmd.Parameters.Add("A3竖向_使用文档字符网格", DbType.Int16).Value = C_页面设置.A3竖向_使用文档字符网格
        cmd.Parameters.Add("A3竖向_使用分栏间距", DbType.Int16).Value = C_页面设置.A3竖向_使用分栏间距
        ' A3 landscape block, the last sixteen placeholders; its order must match the tail of the
        ' column list.
        cmd.Parameters.Add("A3横向_纸张高度", DbType.Decimal).Value = C_页面设置.A3横向_纸张高度
        cmd.Parameters.Add("A3横向_纸张宽度", DbType.Decimal).Value = C_页面设置.A3横向_纸张宽度
        cmd.Parameters.Add("A3横向_页面上边距", DbType.Decimal).Value = C_页面设置.A3横向_页面上边距
        cmd.Parameters.Add("A3横向_页面下边距", DbType.Decimal).Value = C_页面设置.A3横向_页面下边距
        cmd.Parameters.Add("A3横向_页面左边距", DbType.Decimal).Value = C_页面设置.A3横向_页面左边距
        cmd.Parameters.Add("A3横向_页面右边距", DbType.Decimal).Value = C_页面设置.A3横向_页面右边距
        cmd.Parameters.Add("A3横向_页眉边距", DbType.Decimal).Value = C_页面设置.A3横向_页眉边距
        cmd.Parameters.Add("A3横向_页脚边距", DbType.Decimal).Value = C_页面设置.A3横向_页脚边距
        cmd.Parameters.Add("A3横向_文档行网格", DbType.Decimal).Value = C_页面设置.A3横向_文档行网格
        cmd.Parameters.Add("A3横向_文档字符网格", DbType.Decimal).Value = C_页面设置.A3横向_文档字符网格
        cmd.Parameters.Add("A3横向_装订线边距", DbType.Decimal).Value = C_页面设置.A3横向_装订线边距
        cmd.Parameters.Add("A3横向_分栏间距", DbType.Decimal).Value = C_页面设置.A3横向_分栏间距
        cmd.Parameters.Add("A3横向_使用页面设置", DbType.Int16).Value = C_页面设置.A3横向_使用页面设置
        cmd.Parameters.Add("A3横向_使用文档行网格", DbType.Int16).Value = C_页面设置.A3横向_使用文档行网格
        cmd.Parameters.Add("A3横向_使用文档字符网格", DbType.Int16).Value = C_页面设置.A3横向_使用文档字符网格
        cmd.Parameters.Add("A3横向_使用分栏间距", DbType.Int16).Value = C_页面设置.A3横向_使用分栏间距


        ' One execution inserts the whole row. Because the table was just recreated, the row gets
        ' ID 1.
        cmd.ExecuteNonQuery()
        ' Commit makes the row permanent; leaving the Using block without it discards the insert.
        s1.Commit()
        End Using

#End Region
        End Using


    End Sub

#End Region

End Class
