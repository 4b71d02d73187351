' Cleans up paragraph-style settings after they are loaded, and writes the current format back to
' an SQLite file. The clean-up rewrites two legacy marker texts, pins the table-caption marker and
' turns processing on for a fixed list of style entries. It also builds Str_全部自定义特征字符串首字 from the
' first character of each of the 42 custom markers, filling any blank marker so that every marker
' adds one character. The save replaces the Style row named after Public_当前使用的格式, then syncs that
' format into the caller's structure. Both routines show any exception in a modal message box and
' do not rethrow it.
Imports System.IO
Partial Class ClsSet
    '定义"当前设置格式"是因为存放多个格式导致一些共用过程代码量太大，统一为使用当前格式通过同步过程来反映到各实际格式

    Public Str_全部自定义特征字符串首字 As String


    ''' <summary>
    ''' Private, so it is called from elsewhere in the partial class. Anything that indexes
    ''' Str_全部自定义特征字符串首字 needs this routine to have run first, because this is where that field is
    ''' built.
    ''' </summary>
    Private Sub 段落样式加载后_统一修正处理特征()
        ' Values set before a failing step stay set; the Catch below does not roll them back.
        Try

            中文_表标题.Str_特征字符串 = "表"

            ' Only the exact legacy text is rewritten; any other marker text, even one with
            ' different spacing, is left alone. The replacement text has two spaces between its
            ' characters.
            If 中文_目录.Str_特征字符串 = "（附/图、表）目录" Then
                中文_目录.Str_特征字符串 = "目  录"
            End If

            If 中文_附件.Str_特征字符串 = "附件附录" Then
                中文_附件.Str_特征字符串 = "附  件"
            End If

            中文_段落.Boolean_是否处理 = True
            正文处理.Boolean_是否处理 = True

            目录_主目录1级.Boolean_是否处理 = True
            目录_主目录2级.Boolean_是否处理 = True
            目录_主目录3级.Boolean_是否处理 = True
            目录_图表目录1级.Boolean_是否处理 = True
            目录_英文1级.Boolean_是否处理 = True
            目录_英文2级.Boolean_是否处理 = True
            目录_英文3级.Boolean_是否处理 = True

            浮动式图形.Boolean_是否处理 = True
            嵌入式图形.Boolean_是否处理 = True

            中文_页眉.Boolean_是否处理 = True
            中文_页脚.Boolean_是否处理 = True

            中文_脚注.Boolean_是否处理 = True
            中文_尾注.Boolean_是否处理 = True

            ' One character per marker: custom 1–12 then extended 1–30, 42 in all. An empty or
            ' Nothing marker gives no character here, so the string comes out shorter.
            Str_全部自定义特征字符串首字 = Left(自定义1.Str_特征字符串, 1) & Left(自定义2.Str_特征字符串, 1) & Left(自定义3.Str_特征字符串, 1) _
            & Left(自定义4.Str_特征字符串, 1) & Left(自定义5.Str_特征字符串, 1) & Left(自定义6.Str_特征字符串, 1) _
             & Left(自定义7.Str_特征字符串, 1) & Left(自定义8.Str_特征字符串, 1) & Left(自定义9.Str_特征字符串, 1) _
              & Left(自定义10.Str_特征字符串, 1) & Left(自定义11.Str_特征字符串, 1) & Left(自定义12.Str_特征字符串, 1) _
               & Left(自定义扩展1.Str_特征字符串, 1) & Left(自定义扩展2.Str_特征字符串, 1) & Left(自定义扩展3.Str_特征字符串, 1) _
                & Left(自定义扩展4.Str_特征字符串, 1) & Left(自定义扩展5.Str_特征字符串, 1) & Left(自定义扩展6.Str_特征字符串, 1) _
                 & Left(自定义扩展7.Str_特征字符串, 1) & Left(自定义扩展8.Str_特征字符串, 1) & Left(自定义扩展9.Str_特征字符串, 1) _
                  & Left(自定义扩展10.Str_特征字符串, 1) & Left(自定义扩展11.Str_特征字符串, 1) & Left(自定义扩展12.Str_特征字符串, 1) _
                   & Left(自定义扩展13.Str_特征字符串, 1) & Left(自定义扩展14.Str_特征字符串, 1) & Left(自定义扩展15.Str_特征字符串, 1) _
                    & Left(自定义扩展16.Str_特征字符串, 1) & Left(自定义扩展17.Str_特征字符串, 1) & Left(自定义扩展18.Str_特征字符串, 1) _
                     & Left(自定义扩展19.Str_特征字符串, 1) & Left(自定义扩展20.Str_特征字符串, 1) & Left(自定义扩展21.Str_特征字符串, 1) _
                      & Left(自定义扩展22.Str_特征字符串, 1) & Left(自定义扩展23.Str_特征字符串, 1) & Left(自定义扩展24.Str_特征字符串, 1) _
                       & Left(自定义扩展25.Str_特征字符串, 1) & Left(自定义扩展26.Str_特征字符串, 1) & Left(自定义扩展27.Str_特征字符串, 1) _
                        & Left(自定义扩展28.Str_特征字符串, 1) & Left(自定义扩展29.Str_特征字符串, 1) & Left(自定义扩展30.Str_特征字符串, 1)


            ' A length under 42 means at least one marker was empty or Nothing. For example, if
            ' only 自定义3 is empty, the first build gives 41 characters and every later character
            ' sits one place early, so a character's position no longer matches its marker number.
            If Len(Str_全部自定义特征字符串首字) < 42 Then
                ' Each blank marker gets the placeholder 无; markers that already have text keep
                ' it.
                If Left(自定义1.Str_特征字符串, 1) = "" Then 自定义1.Str_特征字符串 = "无"
                If Left(自定义2.Str_特征字符串, 1) = "" Then 自定义2.Str_特征字符串 = "无"
                If Left(自定义3.Str_特征字符串, 1) = "" Then 自定义3.Str_特征字符串 = "无"
                If Left(自定义4.Str_特征字符串, 1) = "" Then 自定义4.Str_特征字符串 = "无"
                If Left(自定义5.Str_特征字符串, 1) = "" Then 自定义5.Str_特征字符串 = "无"
                If Left(自定义6.Str_特征字符串, 1) = "" Then 自定义6.Str_特征字符串 = "无"
                If Left(自定义7.Str_特征字符串, 1) = "" Then 自定义7.Str_特征字符串 = "无"
                If Left(自定义8.Str_特征字符串, 1) = "" Then 自定义8.Str_特征字符串 = "无"
                If Left(自定义9.Str_特征字符串, 1) = "" Then 自定义9.Str_特征字符串 = "无"
                If Left(自定义10.Str_特征字符串, 1) = "" Then 自定义10.Str_特征字符串 = "无"
                If Left(自定义11.Str_特征字符串, 1) = "" Then 自定义11.Str_特征字符串 = "无"
                If Left(自定义12.Str_特征字符串, 1) = "" Then 自定义12.Str_特征字符串 = "无"

                If Left(自定义扩展1.Str_特征字符串, 1) = "" Then 自定义扩展1.Str_特征字符串 = "无"
                If Left(自定义扩展2.Str_特征字符串, 1) = "" Then 自定义扩展2.Str_特征字符串 = "无"
                If Left(自定义扩展3.Str_特征字符串, 1) = "" Then 自定义扩展3.Str_特征字符串 = "无"
                If Left(自定义扩展4.Str_特征字符串, 1) = "" Then 自定义扩展4.Str_特征字符串 = "无"
                If Left(自定义扩展5.Str_特征字符串, 1) = "" Then 自定义扩展5.Str_特征字符串 = "无"
                If Left(自定义扩展6.Str_特征字符串, 1) = "" Then 自定义扩展6.Str_特征字符串 = "无"
                If Left(自定义扩展7.Str_特征字符串, 1) = "" Then 自定义扩展7.Str_特征字符串 = "无"
                If Left(自定义扩展8.Str_特征字符串, 1) = "" Then 自定义扩展8.Str_特征字符串 = "无"
                If Left(自定义扩展9.Str_特征字符串, 1) = "" Then 自定义扩展9.Str_特征字符串 = "无"
                If Left(自定义扩展10.Str_特征字符串, 1) = "" Then 自定义扩展10.Str_特征字符串 = "无"
                If Left(自定义扩展11.Str_特征字符串, 1) = "" Then 自定义扩展11.Str_特征字符串 = "无"
                If Left(自定义扩展12.Str_特征字符串, 1) = "" Then 自定义扩展12.Str_特征字符串 = "无"
                If Left(自定义扩展13.Str_特征字符串, 1) = "" Then 自定义扩展13.Str_特征字符串 = "无"
                If Left(自定义扩展14.Str_特征字符串, 1) = "" Then 自定义扩展14.Str_特征字符串 = "无"
                If Left(自定义扩展15.Str_特征字符串, 1) = "" Then 自定义扩展15.Str_特征字符串 = "无"
                If Left(自定义扩展16.Str_特征字符串, 1) = "" Then 自定义扩展16.Str_特征字符串 = "无"
                If Left(自定义扩展17.Str_特征字符串, 1) = "" Then 自定义扩展17.Str_特征字符串 = "无"
                If Left(自定义扩展18.Str_特征字符串, 1) = "" Then 自定义扩展18.Str_特征字符串 = "无"
                If Left(自定义扩展19.Str_特征字符串, 1) = "" Then 自定义扩展19.Str_特征字符串 = "无"
                If Left(自定义扩展20.Str_特征字符串, 1) = "" Then 自定义扩展20.Str_特征字符串 = "无"
                If Left(自定义扩展21.Str_特征字符串, 1) = "" Then 自定义扩展21.Str_特征字符串 = "无"
                If Left(自定义扩展22.Str_特征字符串, 1) = "" Then 自定义扩展22.Str_特征字符串 = "无"
                If Left(自定义扩展23.Str_特征字符串, 1) = "" Then 自定义扩展23.Str_特征字符串 = "无"
                If Left(自定义扩展24.Str_特征字符串, 1) = "" Then 自定义扩展24.Str_特征字符串 = "无"
                If Left(自定义扩展25.Str_特征字符串, 1) = "" Then 自定义扩展25.Str_特征字符串 = "无"
                If Left(自定义扩展26.Str_特征字符串, 1) = "" Then 自定义扩展26.Str_特征字符串 = "无"
                If Left(自定义扩展27.Str_特征字符串, 1) = "" Then 自定义扩展27.Str_特征字符串 = "无"
                If Left(自定义扩展28.Str_特征字符串, 1) = "" Then 自定义扩展28.Str_特征字符串 = "无"
                If Left(自定义扩展29.Str_特征字符串, 1) = "" Then 自定义扩展29.Str_特征字符串 = "无"
                If Left(自定义扩展30.Str_特征字符串, 1) = "" Then 自定义扩展30.Str_特征字符串 = "无"

                ' Rebuilt after the filling, so each marker now adds exactly one character. In the
                ' example above, 自定义3 adds 无 and the result is 42 long, with the k-th character
                ' belonging to the k-th marker (custom 1–12, then extended 1–30).
                Str_全部自定义特征字符串首字 = Left(自定义1.Str_特征字符串, 1) & Left(自定义2.Str_特征字符串, 1) & Left(自定义3.Str_特征字符串, 1) _
                & Left(自定义4.Str_特征字符串, 1) & Left(自定义5.Str_特征字符串, 1) & Left(自定义6.Str_特征字符串, 1) _
                 & Left(自定义7.Str_特征字符串, 1) & Left(自定义8.Str_特征字符串, 1) & Left(自定义9.Str_特征字符串, 1) _
                  & Left(自定义10.Str_特征字符串, 1) & Left(自定义11.Str_特征字符串, 1) & Left(自定义12.Str_特征字符串, 1) _
                   & Left(自定义扩展1.Str_特征字符串, 1) & Left(自定义扩展2.Str_特征字符串, 1) & Left(自定义扩展3.Str_特征字符串, 1) _
                    & Left(自定义扩展4.Str_特征字符串, 1) & Left(自定义扩展5.Str_特征字符串, 1) & Left(自定义扩展6.Str_特征字符串, 1) _
                     & Left(自定义扩展7.Str_特征字符串, 1) & Left(自定义扩展8.Str_特征字符串, 1) & Left(自定义扩展9.Str_特征字符串, 1) _
                      & Left(自定义扩展10.Str_特征字符串, 1) & Left(自定义扩展11.Str_特征字符串, 1) & Left(自定义扩展12.Str_特征字符串, 1) _
                     & Left(自定义扩展13.Str_特征字符串, 1) & Left(自定义扩展14.Str_特征字符串, 1) & Left(自定义扩展15.Str_特征字符串, 1) _
                      & Left(自定义扩展16.Str_特征字符串, 1) & Left(自定义扩展17.Str_特征字符串, 1) & Left(自定义扩展18.Str_特征字符串, 1) _
                       & Left(自定义扩展19.Str_特征字符串, 1) & Left(自定义扩展20.Str_特征字符串, 1) & Left(自定义扩展21.Str_特征字符串, 1) _
                      & Left(自定义扩展22.Str_特征字符串, 1) & Left(自定义扩展23.Str_特征字符串, 1) & Left(自定义扩展24.Str_特征字符串, 1) _
                       & Left(自定义扩展25.Str_特征字符串, 1) & Left(自定义扩展26.Str_特征字符串, 1) & Left(自定义扩展27.Str_特征字符串, 1) _
                        & Left(自定义扩展28.Str_特征字符串, 1) & Left(自定义扩展29.Str_特征字符串, 1) & Left(自定义扩展30.Str_特征字符串, 1)
            End If

        Catch ex As Exception
            ' The box is system-modal with only an OK button. The routine then returns normally,
            ' so callers cannot tell that the clean-up stopped part way.
            MsgBox(ex.Message & vbLf & "读取格式参数统一修正处理特征出错，软件已经升级，请另存参数再启动程序，WWW.DocSample.example！", MsgBoxStyle.SystemModal + MsgBoxStyle.OkOnly, "提示")
        End Try
    End Sub

    ''' <summary>
    ''' Writes Public_当前使用的格式, not the 使用格式 argument, as the Style row for its name, then syncs 使用格式
    ''' from it. dir is the path of the database file.
    ''' </summary>
    Public Sub DB3通过Public_当前使用的格式保存(dir As String, ByRef 使用格式 As Struct_自定义格式)
        Try
            ' A freshly created file gets its Style table, with every preset, from the full save.
            If File.Exists(dir) = False Then
                '创建数据库
                SQLite.SQLiteConnection.CreateFile(dir)
                ' Runs before this routine opens its own connection, so the full save has finished
                ' by the time the table check below runs.
                DB3所有字体段落格式保存(dir)
            End If
            Dim SqliteCom1 As SQLite.SQLiteCommand
            Dim connection As SQLite.SQLiteConnection
            connection = New SQLite.SQLiteConnection("Data Source=" & dir)
            ' A connection that has just been built is closed, so Open always runs here.
            If connection.State <> ConnectionState.Open Then
                connection.Open()
            End If

            SqliteCom1 = New SQLite.SQLiteCommand
            SqliteCom1.Connection = connection
            SqliteCom1.CommandText = "SELECT name FROM sqlite_master WHERE  name='Style'"
            ' ExecuteScalar returns the first column of the first row, so the result equals Style
            ' only when sqlite_master holds an object with that name. The query does not filter by
            ' object type.
            Dim Str表是否存在 As String = SqliteCom1.ExecuteScalar.ToString
            ' The table must already exist in a file that was there before the call.
            If Str表是否存在 = "Style" Then '表存在时
                ' Deleting every row with this name before inserting turns the save into a
                ' replace: after a successful insert, one row carries the name even if duplicates
                ' existed.
                SqliteCom1.CommandText = "delete from Style where 名称=@名称"
                SqliteCom1.Parameters.AddWithValue("@名称", Public_当前使用的格式.Name)
                SqliteCom1.ExecuteNonQuery() '先删除，后增加
                ' Clearing removes the named @名称 parameter, so only the values added for the
                ' INSERT are bound to its placeholders.
                SqliteCom1.Parameters.Clear()
                ' The 80 columns are matched to the positional placeholders in the order the
                ' parameters are added. Any column that is added, removed or reordered here must
                ' change in DB3单个字体段落样式保存 in the same order.
                SqliteCom1.CommandText = "INSERT INTO  Style(名称,对齐方式,大纲级别,文本对齐方式,左缩进磅,右缩进磅,字符左缩进,字符右缩进,首行缩进磅,字符首行缩进,段前间距磅,段后间距磅,段前间距,段后间距,行距规则,行距,自动调整右缩进,不对齐文档网格,孤行控制,与下段同页,段中不分页,段前分页,取消行号,取消断字,按中文习惯控制首尾字符, 允许西文在单词中间换行, 允许标点将溢出边界,允许行首标点压缩,自动调整中文与西文的间距, 自动调整中文与数字的间距,Color_颜色,Str_Font_西文字体,Str_Font_序号西文字体,Font_中文字体,Font_序号中文字体,Boolean_是否显示,Boolean_是否处理,Boolean_忽略处理,Boolean_模糊处理,Boolean_序号单独处理,Len_判断长度,Boolean_是否分节,Boolean_段落包含域时处理格式, Boolean_与样式关联,Str_特征字符串,Boolean_自动修正序号后空格,Str_序号后空格, Boolean_修正序号要求分隔符,Boolean_序号连续出现时处理格式,Boolean_段尾有标点时处理格式, Str_段尾标点,Boolean_保留上标, Boolean_保留下标,Boolean_保留斜体,Boolean_保留下划线, Boolean_保留加粗,Boolean_保留删除线,Boolean_首个编号分节,Boolean_颜色不同,Boolean_字号不同,Boolean_中文不同,Boolean_段落右对齐不处理,Boolean_段落居中对齐不处理,Boolean_段落小于等于设定字号不处理,Boolean_段落大于等于设定字号不处理,Sng_段落小于等于设定字号值,Sng_段落大于等于设定字号值,Boolean_段落包含1至2级大纲不处理,Style_段落超过长度时处理格式,Style_段尾有标点时处理格式,Style_序号连续出现时处理格式,Style_段落包含域时处理格式,Str_段落制表位位置,Str_段落制表位对齐,Boolean_段落添加制表位,Boolean_段落为选择题类型,Boolean_序号前修正制表位,Boolean_选择题按长度自动排列,Boolean_选择题强制为一行排列,Boolean_选择题强制为一列排列)values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                ' Receives the prepared command and the current format. The sync on the next line
                ' runs only if this call returns without an exception.
                DB3单个字体段落样式保存(SqliteCom1, Public_当前使用的格式)
                单一结构通过Public_当前使用的格式同步(使用格式)
                SqliteCom1.Dispose()
                '关闭连接
                If connection.State = ConnectionState.Open Then
                    connection.Close()
                End If
            End If

        Catch ex As Exception
            ' Failures from creating the file, opening the connection, the queries or the sync all
            ' end up here; the message is shown and the method returns without rethrowing.
            MsgBox(ex.Message & vbLf & "，DB3通过Public_当前使用的格式保存失败", MsgBoxStyle.SystemModal + MsgBoxStyle.OkOnly, "提示")
        End Try
    End Sub

End Class
