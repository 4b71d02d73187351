' Reads one row of enterprise settings from the Com table of an SQLite file and copies each value
' into the shared C_企业化设置 object. Any setting whose column is not found gets a fixed default. The
' single method opens its own connection and checks that Com exists. It then loads the whole table
' into a DataTable and, for each setting, asks get_db3value for a column index and reads row 0 at
' that index. If the table is absent, nothing in C_企业化设置 changes, so callers keep whatever values
' it already held.
Imports System.Data.SQLite
Imports System.IO

Partial Public Class ClsSet


#Region "数据库3企业化设置 Sub DB3读取参数_企业化设置(ByVal dir As String)"

    ''' <summary>
    ''' Settings are assigned one at a time in a fixed order. An exception part way through, such as
    ''' a DBNull or non-numeric cell passed to CBool or CInt, leaves the earlier properties updated
    ''' and the later ones as they were. Only the 用户标志 and 参数名称 lookups have Try blocks of their
    ''' own.
    ''' </summary>
    Sub DB3读取参数_企业化设置(ByVal dir As String)
        ' A missing path produces a new, empty database file. That file has no Com table, so the
        ' check further down ends the call with the settings unchanged, but the file stays on
        ' disk.
        If File.Exists(dir) = False Then
            SQLiteConnection.CreateFile(dir)
        End If

        Dim m_dbConnection As SQLiteConnection
        ' The connection belongs to this call alone and is disposed in the Finally block,
        ' whichever way the method exits.
        m_dbConnection = New SQLiteConnection("Data Source=" & dir) '连接数据库
        ' cmd and sda start as Nothing so that the Finally block can tell which of them was
        ' actually created before an exit or exception.
        Dim cmd As SQLiteCommand = Nothing
        Dim sda As SQLiteDataAdapter = Nothing
        ' The Try begins after the connection object exists, so the Finally can dispose it after a
        ' normal return, the early Exit Sub, or a failure in Open.
        Try

        ' The connection was created just above and is still closed here, so Open always runs, and
        ' the adapter later finds it already open.
        If m_dbConnection.State <> ConnectionState.Open Then
            m_dbConnection.Open()
        End If

        cmd = New SQLiteCommand
        cmd.Connection = m_dbConnection
        ' sqlite_master lists every schema object, so this matches a table, view, index or trigger
        ' named Com. The = comparison uses SQLite's binary collation, so an object stored as "com"
        ' or "COM" is not matched.
        cmd.CommandText = "SELECT name FROM sqlite_master WHERE  name='Com'"
        ' ExecuteScalar returns Nothing when no row matches, and CStr keeps it as Nothing rather
        ' than turning it into text.
        Dim result As String = CStr(cmd.ExecuteScalar())
        ' In Visual Basic, comparing a string with Nothing using = is true for both Nothing and
        ' "". A missing Com object therefore ends the method here, and the Finally block still
        ' disposes cmd and the connection.
        If result = Nothing Then
            Exit Sub
        Else
            cmd.CommandText = "SELECT *" + " " + " FROM    Com" '区分大小写，Insert是用上下两行
            ' The adapter runs its own SELECT and loads every row of Com, but only row 0 is read
            ' below, so a table with several rows contributes only its first.
            sda = New SQLiteDataAdapter("select * from  Com", m_dbConnection)
            Dim ds As New DataSet
            ' Fill creates a table named "Com" inside the DataSet. If the Com object is a table
            ' with no rows, Fill still succeeds, and any later read of Rows(0) throws.
            sda.Fill(ds, "Com")
            Dim tmp As New DataTable
            ' tmp now refers to the table Fill created, and the DataTable built on the line above
            ' is no longer used.
            tmp = ds.Tables("Com")

            Dim ix_db3 As Integer

            ' Every block below follows the same pattern. get_db3value gives an index for the
            ' named column. Only a positive index is read from row 0. Any other result, zero
            ' included, selects the value in the Else branch, so a setting whose index comes back
            ' as 0 always takes its default.
            ix_db3 = get_db3value(tmp, "用户信息") '兼容0.9.9
            If ix_db3 > 0 Then
                ' ToString turns a DBNull cell into "" instead of throwing, so a null 用户信息 becomes
                ' an empty string, not the default text.
                C_企业化设置.用户信息 = tmp.Rows(0).Item(ix_db3).ToString
            Else
                C_企业化设置.用户信息 = "充值请关注微信公众号：示例公众号"
            End If

            ' This Try catches any exception from either read below, for example Rows(0) on a Com
            ' table with no rows, and then assigns the default image name.
            Try
                ix_db3 = get_db3value(tmp, "用户标志") '兼容2.0.1
                If ix_db3 > 0 Then
                    C_企业化设置.用户标志 = tmp.Rows(0).Item(ix_db3).ToString
                Else
                    ' When 用户标志 is not found, the 子公司名称 column is read instead. Its index goes
                    ' straight to Item without the positive-index test, so a failing read here is
                    ' handled only by the Catch.
                    C_企业化设置.用户标志 = tmp.Rows(0).Item(get_db3value(tmp, "子公司名称")).ToString
                End If
            Catch
                C_企业化设置.用户标志 = "示例企业微信.jpg"
            End Try

            ' This read has no Try of its own. If row 0 does not exist, the exception leaves the
            ' method after the Finally runs, and properties set before this point keep their new
            ' values.
            ix_db3 = get_db3value(tmp, "用户名称") '兼容0.9.9
            If ix_db3 > 0 Then
                C_企业化设置.用户名称 = tmp.Rows(0).Item(ix_db3).ToString
            Else
                C_企业化设置.用户名称 = "示例企业"
            End If

            ' Same shape as the 用户标志 block: the primary column is tried first, then 项目名称. An
            ' exception from either read produces the default file name.
            Try
                ix_db3 = get_db3value(tmp, "参数名称") '兼容0.9.9
                If ix_db3 > 0 Then
                    C_企业化设置.参数名称 = tmp.Rows(0).Item(ix_db3).ToString
                Else
                    ' The 项目名称 index is used without the positive-index test, so only the
                    ' surrounding Catch deals with a failed read.
                    C_企业化设置.参数名称 = tmp.Rows(0).Item(get_db3value(tmp, "项目名称")).ToString  '修正于2.0.1
                End If
            Catch
                C_企业化设置.参数名称 = "默认参数_示例单位2016.db3"
            End Try

            ' CBool accepts a Boolean cell, a number (nonzero gives True, zero gives False) or
            ' text such as "True" or "False". A DBNull cell throws InvalidCastException, and with
            ' no Catch here that exception reaches the caller.
            ix_db3 = get_db3value(tmp, "Boolean_是否开启选定区域")
            If ix_db3 > 0 Then
                C_企业化设置.Boolean_是否开启选定区域 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                ' A file without this column leaves the selected-area option off.
                C_企业化设置.Boolean_是否开启选定区域 = False
            End If

            ix_db3 = get_db3value(tmp, "Boolean_是否开启修改格式")
            If ix_db3 > 0 Then
                C_企业化设置.Boolean_是否开启修改格式 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                ' The default here is True, unlike the option above, so a file lacking this column
                ' turns format changes on.
                C_企业化设置.Boolean_是否开启修改格式 = True
            End If

            ix_db3 = get_db3value(tmp, "Boolean_是否开启增值功能")
            If ix_db3 > 0 Then
                C_企业化设置.Boolean_是否开启增值功能 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.Boolean_是否开启增值功能 = True
            End If

            'UserForm1 清除空格
            ix_db3 = get_db3value(tmp, "清除空格_包括制表符") '未改
            ' The five 清除空格 settings share one pattern. Their defaults are True except for
            ' 清除空格_表格, which falls back to False.
            If ix_db3 > 0 Then
                C_企业化设置.清除空格_包括制表符 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.清除空格_包括制表符 = True
            End If

            ix_db3 = get_db3value(tmp, "清除空格_表格") '未改
            If ix_db3 > 0 Then
                C_企业化设置.清除空格_表格 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.清除空格_表格 = False
            End If

            ix_db3 = get_db3value(tmp, "清除空格_包括段落尾部") '未改
            If ix_db3 > 0 Then
                C_企业化设置.清除空格_包括段落尾部 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.清除空格_包括段落尾部 = True
            End If

            ix_db3 = get_db3value(tmp, "清除空格_段首全角数字转化为半角数字") '未改
            If ix_db3 > 0 Then
                C_企业化设置.清除空格_段首全角数字转化为半角数字 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.清除空格_段首全角数字转化为半角数字 = True
            End If

            ix_db3 = get_db3value(tmp, "清除空格_段首特殊符号统一") '未改
            If ix_db3 > 0 Then
                C_企业化设置.清除空格_段首特殊符号统一 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.清除空格_段首特殊符号统一 = True
            End If

            'UserForm1 一键排版
            ix_db3 = get_db3value(tmp, "一键处理_检查隐藏或白色文字") '未改
            If ix_db3 > 0 Then
                ' The three hidden/white-text checks are read independently. Nothing here keeps
                ' the combined flag consistent with the two separate ones; each simply takes its
                ' own cell or its own default.
                C_企业化设置.一键处理_检查隐藏或白色文字 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_检查隐藏或白色文字 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_检查隐藏文字") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_检查隐藏文字 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_检查隐藏文字 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_检查白色文字") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_检查白色文字 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_检查白色文字 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_空段落清除") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_空段落清除 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_空段落清除 = False
            End If

            ix_db3 = get_db3value(tmp, "一键处理_空段落保留数量") '未改
            If ix_db3 > 0 Then
                ' CInt rounds a fractional cell to the nearest even integer, so 2.5 becomes 2 and
                ' 3.5 becomes 4. Text such as "2" converts to 2, while non-numeric text or DBNull
                ' throws.
                C_企业化设置.一键处理_空段落保留数量 = CInt(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_空段落保留数量 = 1
            End If

            ix_db3 = get_db3value(tmp, "一键处理_空段落判断字符") '未改
            If ix_db3 > 0 Then
                ' Read as an integer like the count above. With no column, both values fall back
                ' to 1.
                C_企业化设置.一键处理_空段落判断字符 = CInt(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_空段落判断字符 = 1
            End If

            ix_db3 = get_db3value(tmp, "一键处理_浮动式图形转嵌入式图形") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_浮动式图形转嵌入式图形 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_浮动式图形转嵌入式图形 = False
            End If

            ix_db3 = get_db3value(tmp, "一键处理_清除批注") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_清除批注 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_清除批注 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_接受修订") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_接受修订 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_接受修订 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_域转文本") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_域转文本 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_域转文本 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_域转文本_表格") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_域转文本_表格 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_域转文本_表格 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_域转文本_非表格") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_域转文本_非表格 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_域转文本_非表格 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_域转文本_突出显示颜色") '未改
            If ix_db3 > 0 Then
                ' The highlight colour is stored as an integer and converted with CInt, so the
                ' rounding and DBNull rules noted for 空段落保留数量 apply here too.
                C_企业化设置.一键处理_域转文本_突出显示颜色 = CInt(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_域转文本_突出显示颜色 = 0
            End If

            ix_db3 = get_db3value(tmp, "一键处理_域转文本_wdField类型") '未改
            If ix_db3 > 0 Then
                ' CStr is used here instead of ToString. CStr throws on a DBNull cell, whereas
                ' ToString in the neighbouring blocks yields "".
                C_企业化设置.一键处理_域转文本_wdField类型 = CStr(tmp.Rows(0).Item(ix_db3))
            Else
                ' String.Empty, not Nothing, is the fallback, so later code reading this property
                ' gets an empty string when the column is absent.
                C_企业化设置.一键处理_域转文本_wdField类型 = String.Empty
            End If

            ix_db3 = get_db3value(tmp, "一键处理_取消超级链接") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_取消超级链接 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_取消超级链接 = False
            End If

            ix_db3 = get_db3value(tmp, "一键处理_取消超级链接_表格") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_取消超级链接_表格 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_取消超级链接_表格 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_取消超级链接_非表格") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_取消超级链接_非表格 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_取消超级链接_非表格 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_取消超级链接_突出显示颜色") '未改
            If ix_db3 > 0 Then
                ' Same integer conversion as the field highlight colour, but with a different
                ' fallback value.
                C_企业化设置.一键处理_取消超级链接_突出显示颜色 = CInt(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_取消超级链接_突出显示颜色 = 5
            End If

            ix_db3 = get_db3value(tmp, "一键处理_清除分隔符") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_清除分隔符 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_清除分隔符 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_清除段首尾空格") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_清除段首尾空格 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_清除段首尾空格 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_疑似程序代码时不清除段首空格") '未改
            If ix_db3 > 0 Then
                ' This one defaults to False while the other whitespace settings around it default
                ' to True, so old files without the column keep leading spaces cleared even in
                ' code-like paragraphs.
                C_企业化设置.一键处理_疑似程序代码时不清除段首空格 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_疑似程序代码时不清除段首空格 = False
            End If

            ix_db3 = get_db3value(tmp, "一键处理_自动排版设置模式") '未改 'WdFly_自动排版设置模式
            If ix_db3 > 0 Then
                ' ToString keeps whatever text is stored. Nothing here checks that it names a
                ' member of E_格式_自动排版设置模式.
                C_企业化设置.一键处理_自动排版设置模式 = tmp.Rows(0).Item(ix_db3).ToString()
            Else
                ' Calling ToString on an enum value gives the member name, so the fallback stored
                ' here is the text 默认模式, not a number.
                C_企业化设置.一键处理_自动排版设置模式 = E_格式_自动排版设置模式.默认模式.ToString
            End If

            'UserForm1 一键排版_高级
            ix_db3 = get_db3value(tmp, "一键处理_文首标题设置模式") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_文首标题设置模式 = tmp.Rows(0).Item(ix_db3).ToString()
            Else
                ' As with the layout mode, the default is stored as the enum member name, here
                ' 定制首部标题_无.
                C_企业化设置.一键处理_文首标题设置模式 = E_格式_文首标题设置模式.定制首部标题_无.ToString
            End If

            ix_db3 = get_db3value(tmp, "一键处理_正文部分加速设置") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_正文部分加速设置 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_正文部分加速设置 = False
            End If

            ix_db3 = get_db3value(tmp, "一键处理_自动编号转文本编号") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_自动编号转文本编号 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_自动编号转文本编号 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_自动编号转文本编号_表格") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_自动编号转文本编号_表格 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_自动编号转文本编号_表格 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_自动编号转文本编号_非表格") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_自动编号转文本编号_非表格 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_自动编号转文本编号_非表格 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_修正图文框") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_修正图文框 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_修正图文框 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_全文处理") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_全文处理 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                ' Whole-document processing defaults to off. The 从当前位置开始处理 option below also
                ' defaults to off, so a file missing both leaves neither enabled.
                C_企业化设置.一键处理_全文处理 = False
            End If

            ix_db3 = get_db3value(tmp, "一键处理_编号开始前不做处理") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_编号开始前不做处理 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_编号开始前不做处理 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_从当前位置开始处理") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_从当前位置开始处理 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_从当前位置开始处理 = False
            End If

            ix_db3 = get_db3value(tmp, "一键处理_清除并设置正文格式") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_清除并设置正文格式 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_清除并设置正文格式 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_段落排版") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_段落排版 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_段落排版 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_表格排版") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_表格排版 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_表格排版 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_嵌入式图形及公式排版") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_嵌入式图形及公式排版 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_嵌入式图形及公式排版 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_浮动式图形排版") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_浮动式图形排版 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_浮动式图形排版 = False
            End If

            '20150725 未处理 旧版本没有全文处理的独立选项，故未处理
            ix_db3 = get_db3value(tmp, "一键处理_页面设置") '未改
            If ix_db3 > 0 Then
                ' The four page, footnote, contents and header/footer flags each come from their
                ' own column. Only 设置页眉页脚 defaults to False.
                C_企业化设置.一键处理_页面设置 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_页面设置 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_设置脚注") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_设置脚注 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_设置脚注 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_设置目录") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_设置目录 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_设置目录 = True
            End If

            ix_db3 = get_db3value(tmp, "一键处理_设置页眉页脚") '未改
            If ix_db3 > 0 Then
                C_企业化设置.一键处理_设置页眉页脚 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.一键处理_设置页眉页脚 = False
            End If

            'UseFORM2 分隔符处理
            ix_db3 = get_db3value(tmp, "分隔符处理_分节符") '未改
            If ix_db3 > 0 Then
                ' The separator settings default to True for section and page breaks, and to False
                ' for column breaks, line breaks and tables.
                C_企业化设置.分隔符处理_分节符 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.分隔符处理_分节符 = True
            End If

            ix_db3 = get_db3value(tmp, "分隔符处理_分页符") '未改
            If ix_db3 > 0 Then
                C_企业化设置.分隔符处理_分页符 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.分隔符处理_分页符 = True
            End If

            ix_db3 = get_db3value(tmp, "分隔符处理_分栏符") '未改
            If ix_db3 > 0 Then
                C_企业化设置.分隔符处理_分栏符 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.分隔符处理_分栏符 = False
            End If

            ix_db3 = get_db3value(tmp, "分隔符处理_换行符") '未改
            If ix_db3 > 0 Then
                C_企业化设置.分隔符处理_换行符 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.分隔符处理_换行符 = False
            End If

            ix_db3 = get_db3value(tmp, "分隔符处理_表格") '未改
            If ix_db3 > 0 Then
                C_企业化设置.分隔符处理_表格 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.分隔符处理_表格 = False
            End If

            ix_db3 = get_db3value(tmp, "分隔符处理_不清除标题前合理的分隔符") '未改
            If ix_db3 > 0 Then
                C_企业化设置.分隔符处理_不清除标题前合理的分隔符 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.分隔符处理_不清除标题前合理的分隔符 = True
            End If

            ix_db3 = get_db3value(tmp, "分隔符处理_不清除断开续前节的分隔符") '未改
            If ix_db3 > 0 Then
                C_企业化设置.分隔符处理_不清除断开续前节的分隔符 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.分隔符处理_不清除断开续前节的分隔符 = True
            End If

            'WdFly_插入目录
            ix_db3 = get_db3value(tmp, "插入目录_主目录") '未改
            If ix_db3 > 0 Then
                ' Of the three contents lists, only the main one defaults to on when its column is
                ' missing.
                C_企业化设置.插入目录_主目录 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.插入目录_主目录 = True
            End If

            ix_db3 = get_db3value(tmp, "插入目录_图目录") '未改
            If ix_db3 > 0 Then
                C_企业化设置.插入目录_图目录 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.插入目录_图目录 = False
            End If

            ix_db3 = get_db3value(tmp, "插入目录_表目录") '未改
            If ix_db3 > 0 Then
                C_企业化设置.插入目录_表目录 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.插入目录_表目录 = False
            End If

            ix_db3 = get_db3value(tmp, "插入目录_目录格式随标题") '未改
            If ix_db3 > 0 Then
                ' The column read is 插入目录_目录格式随标题, but the property filled is 插入目录_自定义目录格式. Since
                ' the column is found by the string passed to get_db3value, renaming either side
                ' must keep this pairing.
                C_企业化设置.插入目录_自定义目录格式 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.插入目录_自定义目录格式 = True
            End If

            ix_db3 = get_db3value(tmp, "插入目录_主目录开始于奇数页") '未改
            If ix_db3 > 0 Then
                C_企业化设置.插入目录_主目录开始于奇数页 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.插入目录_主目录开始于奇数页 = False
            End If

            ix_db3 = get_db3value(tmp, "插入目录_目录包含超级链接") '未改
            If ix_db3 > 0 Then
                C_企业化设置.插入目录_目录包含超级链接 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.插入目录_目录包含超级链接 = False
            End If

            ix_db3 = get_db3value(tmp, "插入目录_检测摘要或关键字") '未改
            If ix_db3 > 0 Then
                C_企业化设置.插入目录_检测摘要或关键字 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.插入目录_检测摘要或关键字 = False
            End If

            ix_db3 = get_db3value(tmp, "插入目录_节位置") '未改
            If ix_db3 > 0 Then
                ' Section position is converted with CInt and falls back to 1.
                C_企业化设置.插入目录_节位置 = CInt(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.插入目录_节位置 = 1
            End If

            ix_db3 = get_db3value(tmp, "插入目录_直接在当前位置插入目录") '未改
            If ix_db3 > 0 Then
                C_企业化设置.插入目录_直接在当前位置插入目录 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.插入目录_直接在当前位置插入目录 = False
            End If

            ix_db3 = get_db3value(tmp, "插入目录_进入主目录的大纲级别") '未改
            If ix_db3 > 0 Then
                C_企业化设置.插入目录_进入主目录的大纲级别 = CInt(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.插入目录_进入主目录的大纲级别 = 3 '会议标题的级别大家都不同，这个处理的意义不大，故设置一个次优值，记住，会议标题一般在主目录后，设置会有问题。
            End If

            ix_db3 = get_db3value(tmp, "插入目录_图目录的大纲级别") '未改
            If ix_db3 > 0 Then
                C_企业化设置.插入目录_图目录的大纲级别 = CInt(tmp.Rows(0).Item(ix_db3))
            Else
                ' The outline-level fallbacks are 3 for the main contents, 5 for figures and 6 for
                ' tables. Each is read separately, so nothing enforces any order among them.
                C_企业化设置.插入目录_图目录的大纲级别 = 5
            End If

            ix_db3 = get_db3value(tmp, "插入目录_表目录的大纲级别") '未改
            If ix_db3 > 0 Then
                C_企业化设置.插入目录_表目录的大纲级别 = CInt(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.插入目录_表目录的大纲级别 = 6
            End If

            ix_db3 = get_db3value(tmp, "插入目录_使用目次") '未改
            If ix_db3 > 0 Then
                C_企业化设置.插入目录_使用目次 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.插入目录_使用目次 = False
            End If

            ' 纠错报告
            '关于编号的检查
            ix_db3 = get_db3value(tmp, "纠错报告_标准数字编号检查") '未改
            If ix_db3 > 0 Then
                ' From here the error-report options follow. The standard and general
                ' letter-numbering checks default to False, while the other numbering checks
                ' default to True.
                C_企业化设置.纠错报告_标准数字编号检查 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_标准数字编号检查 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_标准字母编号检查") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_标准字母编号检查 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_标准字母编号检查 = False
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_图表编号检查") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_图表编号检查 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_图表编号检查 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_中文编号检查") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_中文编号检查 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_中文编号检查 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_一般数字编号检查") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_一般数字编号检查 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_一般数字编号检查 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_一般字母编号检查") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_一般字母编号检查 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_一般字母编号检查 = False
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_重复标点") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_重复标点 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_重复标点 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_重复标点内容") '未改
            If ix_db3 > 0 Then
                ' ToString keeps the stored punctuation list exactly as written. An empty or null
                ' cell yields "", which replaces the default list instead of falling back to it.
                C_企业化设置.纠错报告_重复标点内容 = tmp.Rows(0).Item(ix_db3).ToString()
            Else
                ' The fallback list mixes full-width and half-width forms of the same marks in one
                ' string.
                C_企业化设置.纠错报告_重复标点内容 = "：:。．.、，,；;"
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_重复段落") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_重复段落 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_重复段落 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_重复段落包括表格") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_重复段落包括表格 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_重复段落包括表格 = False
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_AA型叠字") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_AA型叠字 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                ' The three reduplication checks (AA, ABAB, AABB) are independent flags, all True
                ' by default.
                C_企业化设置.纠错报告_AA型叠字 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_ABAB型叠字") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_ABAB型叠字 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_ABAB型叠字 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_AABB型叠字") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_AABB型叠字 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_AABB型叠字 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_数字间半角统一") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_数字间半角统一 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_数字间半角统一 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_字母间半角统一") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_字母间半角统一 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_字母间半角统一 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_汉字前后全角统一") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_汉字前后全角统一 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_汉字前后全角统一 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_段落首部全角统一") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_段落首部全角统一 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_段落首部全角统一 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_主要标点符号前后有空格提示") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_主要标点符号前后有空格提示 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_主要标点符号前后有空格提示 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_段落首尾有疑似错误标点提示") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_段落首尾有疑似错误标点提示 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_段落首尾有疑似错误标点提示 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_半角符号前不是英文字符提示") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_半角符号前不是英文字符提示 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_半角符号前不是英文字符提示 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_数字间半角统一符号值") '未改
            If ix_db3 > 0 Then
                ' All of the 符号值 strings below are read with ToString, so a null cell yields ""
                ' rather than the default symbols shown in each Else branch.
                C_企业化设置.纠错报告_数字间半角统一符号值 = tmp.Rows(0).Item(ix_db3).ToString()
            Else
                C_企业化设置.纠错报告_数字间半角统一符号值 = "．"
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_字母间半角统一符号值") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_字母间半角统一符号值 = tmp.Rows(0).Item(ix_db3).ToString()
            Else
                C_企业化设置.纠错报告_字母间半角统一符号值 = "；，："
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_汉字前后全角统一符号值") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_汉字前后全角统一符号值 = tmp.Rows(0).Item(ix_db3).ToString()
            Else
                C_企业化设置.纠错报告_汉字前后全角统一符号值 = ";,:.~"
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_段落首部全角统一符号值") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_段落首部全角统一符号值 = tmp.Rows(0).Item(ix_db3).ToString()
            Else
                C_企业化设置.纠错报告_段落首部全角统一符号值 = "()"
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_主要标点符号前后有空格提示符号值") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_主要标点符号前后有空格提示符号值 = tmp.Rows(0).Item(ix_db3).ToString()
            Else
                ' This fallback extends the duplicate-punctuation list with tilde forms.
                C_企业化设置.纠错报告_主要标点符号前后有空格提示符号值 = "：:。．.、，,；;~～"
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_段落首尾有疑似错误标点提示符号值") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_段落首尾有疑似错误标点提示符号值 = tmp.Rows(0).Item(ix_db3).ToString()
            Else
                C_企业化设置.纠错报告_段落首尾有疑似错误标点提示符号值 = "、.．，,'~～"
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_半角符号前不是英文字符提示符号值") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_半角符号前不是英文字符提示符号值 = tmp.Rows(0).Item(ix_db3).ToString()
            Else
                C_企业化设置.纠错报告_半角符号前不是英文字符提示符号值 = ";,:.~"
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_符号修正包括表格区域") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_符号修正包括表格区域 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                ' The table and non-table scope flags for symbol correction both default to True,
                ' so a file without them corrects both regions.
                C_企业化设置.纠错报告_符号修正包括表格区域 = True
            End If

            ix_db3 = get_db3value(tmp, "纠错报告_符号修正包括非表格区域") '未改
            If ix_db3 > 0 Then
                C_企业化设置.纠错报告_符号修正包括非表格区域 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.纠错报告_符号修正包括非表格区域 = True
            End If

            'WdFly_自动排版设置模式 -- 3个具体版块：主流程、图表公式、高级、清除并设置格式


            'WdFly_清除格式并重新设置方式
            ix_db3 = get_db3value(tmp, "清除设置格式_整体格式设置方式") '未改
            If ix_db3 > 0 Then
                ' CStr here throws on a DBNull cell, unlike the ToString reads used for the symbol
                ' strings above.
                C_企业化设置.清除设置格式_整体格式设置方式 = CStr(tmp.Rows(0).Item(ix_db3))
            Else
                ' The default format-reset mode is stored as the enum member name 安全模式_低风险.
                C_企业化设置.清除设置格式_整体格式设置方式 = E_格式_清除格式并重新设置方式.安全模式_低风险.ToString
            End If

            ix_db3 = get_db3value(tmp, "清除设置格式_文档基准格式统一为正文格式") '未改
            If ix_db3 > 0 Then
                C_企业化设置.清除设置格式_文档基准格式统一为正文格式 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.清除设置格式_文档基准格式统一为正文格式 = True
            End If

            ix_db3 = get_db3value(tmp, "清除设置格式_重置正文样式") '未改
            If ix_db3 > 0 Then
                C_企业化设置.清除设置格式_重置正文样式 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.清除设置格式_重置正文样式 = True
            End If

            ix_db3 = get_db3value(tmp, "清除设置格式_字体_上标") '未改
            If ix_db3 > 0 Then
                C_企业化设置.清除设置格式_字体_上标 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                ' Superscript, subscript and italic clearing default to True, while underline and
                ' bold below default to False.
                C_企业化设置.清除设置格式_字体_上标 = True
            End If

            ix_db3 = get_db3value(tmp, "清除设置格式_字体_下标") '未改
            If ix_db3 > 0 Then
                C_企业化设置.清除设置格式_字体_下标 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.清除设置格式_字体_下标 = True
            End If

            ix_db3 = get_db3value(tmp, "清除设置格式_字体_斜体") '未改
            If ix_db3 > 0 Then
                C_企业化设置.清除设置格式_字体_斜体 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.清除设置格式_字体_斜体 = True
            End If

            ix_db3 = get_db3value(tmp, "清除设置格式_字体_下划线") '未改
            If ix_db3 > 0 Then
                C_企业化设置.清除设置格式_字体_下划线 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.清除设置格式_字体_下划线 = False
            End If

            ix_db3 = get_db3value(tmp, "清除设置格式_字体_加粗") '未改
            If ix_db3 > 0 Then
                C_企业化设置.清除设置格式_字体_加粗 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                C_企业化设置.清除设置格式_字体_加粗 = False
            End If

            ix_db3 = get_db3value(tmp, "清除设置格式_突出显示公式") '未改
            If ix_db3 > 0 Then
                C_企业化设置.清除设置格式_突出显示公式 = CBool(tmp.Rows(0).Item(ix_db3))
            Else
                ' This is the last setting. After it, the If block ends and control passes to the
                ' Finally block.
                C_企业化设置.清除设置格式_突出显示公式 = False
            End If

        End If

        Finally
            ' Disposal lives in the Finally block, so it runs after the early Exit Sub, after a
            ' conversion exception, and after a failed Open. sda and cmd are tested for Nothing
            ' because those paths can leave them unassigned.
            If sda IsNot Nothing Then sda.Dispose()
            If cmd IsNot Nothing Then cmd.Dispose()
            ' Disposing the connection also closes it and releases the database file. It needs no
            ' Nothing test because it is assigned before the Try begins.
            m_dbConnection.Dispose()
        End Try

    End Sub

#End Region

End Class
