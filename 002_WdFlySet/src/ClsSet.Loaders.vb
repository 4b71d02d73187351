Imports System.IO
Imports System.Data.SQLite

Partial Public Class ClsSet

    ''' <summary>
    ''' Loads every preset from the Style table at dir, the mirror of DB3所有字体段落格式保存: one
    ''' row per preset, found by 名称. 数字_5Ji comes first, since a preset without a row is made
    ''' from it. A table from an older version that lacks columns is read by
    ''' 加快DB3单个字体段落样式读取, which has a default for each missing column. When the Style
    ''' table is absent no preset changes; else 段落样式加载后_统一修正处理特征 ends the load. mController must be set: the readers report to it.
    ''' </summary>
    Public Sub 最快DB3所有字体段落格式加载(ByVal dir As String)
        Try
            If File.Exists(dir) = False Then
                SQLiteConnection.CreateFile(dir)
            End If
            Dim conn As New SQLiteConnection("Data Source=" & dir)
            conn.Open()
            Dim cmd As New SQLiteCommand("SELECT name FROM sqlite_master WHERE  name='Style'", conn)
            If CStr(cmd.ExecuteScalar()) <> Nothing Then
                Dim mytable As New DataTable
                Dim da As New SQLiteDataAdapter("select * from Style", conn)
                da.Fill(mytable)
                mytable.PrimaryKey = New DataColumn() {mytable.Columns("名称")}
                ReDim Style_字段索引(79)
                Dim 缺少字段 As Boolean = get_style索引(mytable)
                Dim 读取 As Func(Of Struct_自定义格式, Struct_自定义格式)
                If 缺少字段 Then
                    读取 = Function(格式) 加快DB3单个字体段落样式读取(mytable, 格式)
                Else
                    读取 = Function(格式) 最快DB3单个字体段落样式读取(mytable, 格式)
                End If
                Pri_BiLi = 0
                段落样式加载前_统一读取样式名称()

                数字_5Ji = 读取(数字_5Ji)
                中文_段落 = 读取(中文_段落)
                正文处理 = 读取(正文处理)
                中文_第X篇 = 读取(中文_第X篇)
                中文_第X章 = 读取(中文_第X章)
                中文_第X节 = 读取(中文_第X节)
                数字_2Ji = 读取(数字_2Ji)
                数字_3Ji = 读取(数字_3Ji)
                数字_4Ji = 读取(数字_4Ji)
                数字_2AJi = 读取(数字_2AJi)
                数字_3AJi = 读取(数字_3AJi)
                数字_4AJi = 读取(数字_4AJi)
                中文_一二三 = 读取(中文_一二三)
                中文_单圆括号一二三 = 读取(中文_单圆括号一二三)
                中文_双圆括号一二三 = 读取(中文_双圆括号一二三)
                中文_双方括号一二三 = 读取(中文_双方括号一二三)
                数字_123 = 读取(数字_123)
                数字_单圆括号123 = 读取(数字_单圆括号123)
                数字_双圆括号123 = 读取(数字_双圆括号123)
                数字_双方括号123 = 读取(数字_双方括号123)
                英文_ABC = 读取(英文_ABC)
                英文_单圆括号ABC = 读取(英文_单圆括号ABC)
                英文_双圆括号ABC = 读取(英文_双圆括号ABC)
                英文_双方括号ABC = 读取(英文_双方括号ABC)
                特殊字符_圈123 = 读取(特殊字符_圈123)
                特殊字符_罗马123 = 读取(特殊字符_罗马123)
                中文_关键字 = 读取(中文_关键字)
                英文_KeyWords = 读取(英文_KeyWords)
                中文_前言序言引言 = 读取(中文_前言序言引言)
                中文_附件 = 读取(中文_附件)
                英文_Chapter = 读取(英文_Chapter)
                英文_References = 读取(英文_References)
                英文_Appendix = 读取(英文_Appendix)
                中文_附录 = 读取(中文_附录)
                中文_摘要 = 读取(中文_摘要)
                英文_Abstract = 读取(英文_Abstract)
                中文_目录 = 读取(中文_目录)
                目录_图表标题 = 读取(目录_图表标题)
                英文_Contents = 读取(英文_Contents)
                目录_主目录1级 = 读取(目录_主目录1级)
                目录_主目录2级 = 读取(目录_主目录2级)
                目录_主目录3级 = 读取(目录_主目录3级)
                目录_图表目录1级 = 读取(目录_图表目录1级)
                目录_英文1级 = 读取(目录_英文1级)
                目录_英文2级 = 读取(目录_英文2级)
                目录_英文3级 = 读取(目录_英文3级)
                中文_注注释 = 读取(中文_注注释)
                中文_例示例 = 读取(中文_例示例)
                中文_日期 = 读取(中文_日期)
                中文_图标题 = 读取(中文_图标题)
                中文_表标题 = 读取(中文_表标题)
                英文_Tab = 读取(英文_Tab)
                英文_Fig = 读取(英文_Fig)
                浮动式图形 = 读取(浮动式图形)
                嵌入式图形 = 读取(嵌入式图形)
                表格_首行 = 读取(表格_首行)
                表格_内容 = 读取(表格_内容)
                表格_副标题栏2 = 读取(表格_副标题栏2)
                表格_副标题栏1 = 读取(表格_副标题栏1)
                表格_单位 = 读取(表格_单位)
                表格_制表栏 = 读取(表格_制表栏)
                表格_续上表 = 读取(表格_续上表)
                中文_公式 = 读取(中文_公式)
                中文_参考文献 = 读取(中文_参考文献)
                中文_作者 = 读取(中文_作者)
                中文_资料数据 = 读取(中文_资料数据)
                中文_无编号中文短段落 = 读取(中文_无编号中文短段落)
                中文_页眉 = 读取(中文_页眉)
                中文_页脚 = 读取(中文_页脚)
                中文_脚注 = 读取(中文_脚注)
                中文_尾注 = 读取(中文_尾注)
                自定义1 = 读取(自定义1)
                自定义2 = 读取(自定义2)
                自定义3 = 读取(自定义3)
                自定义4 = 读取(自定义4)
                自定义5 = 读取(自定义5)
                自定义6 = 读取(自定义6)
                自定义7 = 读取(自定义7)
                自定义8 = 读取(自定义8)
                自定义9 = 读取(自定义9)
                自定义10 = 读取(自定义10)
                自定义11 = 读取(自定义11)
                自定义12 = 读取(自定义12)
                自定义13 = 读取(自定义13)
                自定义14 = 读取(自定义14)
                自定义15 = 读取(自定义15)
                自定义扩展1 = 读取(自定义扩展1)
                自定义扩展2 = 读取(自定义扩展2)
                自定义扩展3 = 读取(自定义扩展3)
                自定义扩展4 = 读取(自定义扩展4)
                自定义扩展5 = 读取(自定义扩展5)
                自定义扩展6 = 读取(自定义扩展6)
                自定义扩展7 = 读取(自定义扩展7)
                自定义扩展8 = 读取(自定义扩展8)
                自定义扩展9 = 读取(自定义扩展9)
                自定义扩展10 = 读取(自定义扩展10)
                自定义扩展11 = 读取(自定义扩展11)
                自定义扩展12 = 读取(自定义扩展12)
                自定义扩展13 = 读取(自定义扩展13)
                自定义扩展14 = 读取(自定义扩展14)
                自定义扩展15 = 读取(自定义扩展15)
                自定义扩展16 = 读取(自定义扩展16)
                自定义扩展17 = 读取(自定义扩展17)
                自定义扩展18 = 读取(自定义扩展18)
                自定义扩展19 = 读取(自定义扩展19)
                自定义扩展20 = 读取(自定义扩展20)
                自定义扩展21 = 读取(自定义扩展21)
                自定义扩展22 = 读取(自定义扩展22)
                自定义扩展23 = 读取(自定义扩展23)
                自定义扩展24 = 读取(自定义扩展24)
                自定义扩展25 = 读取(自定义扩展25)
                自定义扩展26 = 读取(自定义扩展26)
                自定义扩展27 = 读取(自定义扩展27)
                自定义扩展28 = 读取(自定义扩展28)
                自定义扩展29 = 读取(自定义扩展29)
                自定义扩展30 = 读取(自定义扩展30)
                项目符号1 = 读取(项目符号1)
                项目符号2 = 读取(项目符号2)
                项目符号3 = 读取(项目符号3)
                项目符号4 = 读取(项目符号4)
                项目符号5 = 读取(项目符号5)
                项目符号6 = 读取(项目符号6)
                项目符号7 = 读取(项目符号7)
                项目符号8 = 读取(项目符号8)
                项目符号9 = 读取(项目符号9)
                项目符号10 = 读取(项目符号10)
                项目符号11 = 读取(项目符号11)
                项目符号12 = 读取(项目符号12)
                歧义编号数字_123低级别 = 读取(歧义编号数字_123低级别)
                歧义编号中文_一二三低级别 = 读取(歧义编号中文_一二三低级别)
                歧义编号中文_双圆括号一二三低级别 = 读取(歧义编号中文_双圆括号一二三低级别)
                歧义编号低级别4 = 读取(歧义编号低级别4)
                歧义编号低级别5 = 读取(歧义编号低级别5)
                歧义编号低级别6 = 读取(歧义编号低级别6)
                歧义编号低级别7 = 读取(歧义编号低级别7)
                歧义编号低级别8 = 读取(歧义编号低级别8)
                歧义编号低级别9 = 读取(歧义编号低级别9)
                公文_正文文本 = 读取(公文_正文文本)
                公文_密级 = 读取(公文_密级)
                公文_发文机关 = 读取(公文_发文机关)
                公文_发文号 = 读取(公文_发文号)
                公文_文件标题 = 读取(公文_文件标题)
                公文_主送单位 = 读取(公文_主送单位)
                公文_摘要 = 读取(公文_摘要)
                公文_目录 = 读取(公文_目录)
                公文_附件目录 = 读取(公文_附件目录)
                公文_附件标题 = 读取(公文_附件标题)
                公文_附件 = 读取(公文_附件)
                公文_发文日期 = 读取(公文_发文日期)
                公文_主题词 = 读取(公文_主题词)
                公文_抄送及发文机关 = 读取(公文_抄送及发文机关)
                公文_中文一二三 = 读取(公文_中文一二三)
                公文_中文括号一二三 = 读取(公文_中文括号一二三)
                公文_数字123 = 读取(公文_数字123)
                公文_数字括号123 = 读取(公文_数字括号123)
                公文_表首行 = 读取(公文_表首行)
                公文_表内容 = 读取(公文_表内容)
                公文_备注 = 读取(公文_备注)
                公文_表标题 = 读取(公文_表标题)
                公文_图标题 = 读取(公文_图标题)
                段落样式加载后_统一修正处理特征()
            End If
            conn.Close()
        Catch ex As Exception
            MsgBox("DB3所有字体段落格式加载失败，" & vbCrLf & ex.Message, MsgBoxStyle.SystemModal, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' Makes the config file at dir when it is absent: each group's table with one row that holds
    ''' only its ID and a Style row per preset name, read back so that every reader fills its
    ''' defaults, then written in full by the groups' own DB3 save methods. An existing file is
    ''' left as it is.
    ''' </summary>
    Public Sub DB3创建默认配置(ByVal dir As String)
        If File.Exists(dir) Then Return
        SQLiteConnection.CreateFile(dir)
        段落样式加载前_统一读取样式名称()
        Using conn As New SQLiteConnection("Data Source=" & dir)
            conn.Open()
            Using cmd As New SQLiteCommand(conn)
                For Each 表名 In {"Com", "Section", "Page", "TandF"}
                    cmd.CommandText = "CREATE TABLE " & 表名 & "(ID INTEGER PRIMARY KEY)"
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = "INSERT INTO " & 表名 & "(ID) VALUES (1)"
                    cmd.ExecuteNonQuery()
                Next
                cmd.CommandText = "CREATE TABLE Style(ID INTEGER PRIMARY KEY, 名称 VARCHAR(100))"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "INSERT INTO Style(名称) VALUES (@名称)"
                For Each 字段 In GetType(ClsSet).GetFields().Where(Function(f) f.FieldType Is GetType(Struct_自定义格式) AndAlso f.Name <> "Public_当前使用的格式")
                    Dim 名称 As String = DirectCast(字段.GetValue(Me), Struct_自定义格式).Name
                    If String.IsNullOrEmpty(名称) Then Continue For
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@名称", 名称)
                    cmd.ExecuteNonQuery()
                Next
            End Using
        End Using
        DB3读取全部参数(dir)
        DB3保存全部参数(dir)
    End Sub

    ''' <summary>Reads every settings group and every preset from the config file at dir.</summary>
    Public Sub DB3读取全部参数(ByVal dir As String)
        DB3读取参数_企业化设置(dir)
        DB3读取参数_章与节(dir, Me)
        DB3读取参数_工具(dir)
        DB3读取参数_页面设置(dir)
        DB3读取参数_表格与图形(dir)
        最快DB3所有字体段落格式加载(dir)
    End Sub

    ''' <summary>Writes every settings group and every preset into the config file at dir.</summary>
    Public Sub DB3保存全部参数(ByVal dir As String)
        DB3保存参数_企业化设置(dir)
        DB3保存参数_章与节(dir)
        DB3保存参数_工具(dir)
        DB3保存参数_页面设置(dir)
        DB3保存参数_表格与图形(dir)
        DB3所有字体段落格式保存(dir)
    End Sub

End Class
