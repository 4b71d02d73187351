Imports System.Data.SQLite

Partial Public Class ClsSet

    ''' <summary>
    ''' Loads the table and picture settings from the SQLite file at dir into C_表格与图形处理,
    ''' the mirror of DB3保存参数_表格与图形. Only the first row of TandF is read; each column is
    ''' found by name, and a column that is missing leaves its field as it was. When TandF is
    ''' absent nothing is assigned.
    ''' </summary>
    Public Sub DB3读取参数_表格与图形(ByVal dir As String)
        Try
            If System.IO.File.Exists(dir) = False Then
                SQLiteConnection.CreateFile(dir)
            End If

            Dim m_dbConnection As New SQLiteConnection("Data Source=" & dir)
            If m_dbConnection.State <> ConnectionState.Open Then
                m_dbConnection.Open()
            End If
            Dim cmd1 As New SQLiteCommand
            cmd1.Connection = m_dbConnection
            cmd1.CommandText = "SELECT name FROM sqlite_master WHERE  name='TandF'"
            If CStr(cmd1.ExecuteScalar()) <> Nothing Then
                Dim da As New SQLiteDataAdapter("select * from TandF", m_dbConnection)
                Dim ds As New DataSet
                da.Fill(ds, "TandF")
                Dim dt As DataTable = ds.Tables("TandF")
                Dim RowIndex As Integer

                RowIndex = get_db3value(dt, "表格浏览模式")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格浏览模式 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格调整模式")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格调整模式 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "固定宽度")
                If RowIndex > 0 Then
                    C_表格与图形处理.固定宽度 = CSng(dt.Rows(0).Item(RowIndex))
                End If
                RowIndex = get_db3value(dt, "调整比例")
                If RowIndex > 0 Then
                    C_表格与图形处理.调整比例 = CSng(dt.Rows(0).Item(RowIndex))
                End If
                RowIndex = get_db3value(dt, "表格边框处理方式")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格边框处理方式 = dt.Rows(0).Item(RowIndex).ToString
                End If
                RowIndex = get_db3value(dt, "表格外边框粗细")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格外边框粗细 = dt.Rows(0).Item(RowIndex).ToString
                End If
                RowIndex = get_db3value(dt, "表格内边框粗细")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格内边框粗细 = dt.Rows(0).Item(RowIndex).ToString
                End If
                RowIndex = get_db3value(dt, "表格外边框线型")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格外边框线型 = dt.Rows(0).Item(RowIndex).ToString
                End If
                RowIndex = get_db3value(dt, "表格内边框线型")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格内边框线型 = dt.Rows(0).Item(RowIndex).ToString
                End If
                RowIndex = get_db3value(dt, "表格外边框颜色")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格外边框颜色 = Color.FromArgb(CInt(dt.Rows(0).Item(RowIndex)))
                End If
                RowIndex = get_db3value(dt, "表格内边框颜色")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格内边框颜色 = Color.FromArgb(CInt(dt.Rows(0).Item(RowIndex)))
                End If
                RowIndex = get_db3value(dt, "表格首行填充颜色")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格首行填充颜色 = Color.FromArgb(CInt(dt.Rows(0).Item(RowIndex)))
                End If
                RowIndex = get_db3value(dt, "表格首列填充颜色")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格首列填充颜色 = Color.FromArgb(CInt(dt.Rows(0).Item(RowIndex)))
                End If
                RowIndex = get_db3value(dt, "表格内容填充颜色")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格内容填充颜色 = Color.FromArgb(CInt(dt.Rows(0).Item(RowIndex)))
                End If
                RowIndex = get_db3value(dt, "表格允许智能对齐")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格允许智能对齐 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "单元格内字符数超过多少单独对齐")
                If RowIndex > 0 Then
                    C_表格与图形处理.单元格内字符数超过多少单独对齐 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "单元格内字符数超过多少单独对齐数值")
                If RowIndex > 0 Then
                    C_表格与图形处理.单元格内字符数超过多少单独对齐数值 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "单元格内字符数超过多少单独对齐方式")
                If RowIndex > 0 Then
                    C_表格与图形处理.单元格内字符数超过多少单独对齐方式 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "单元格内字符数超过多少单独对齐包括首行")
                If RowIndex > 0 Then
                    C_表格与图形处理.单元格内字符数超过多少单独对齐包括首行 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "单元格内段落数超过多少单独对齐")
                If RowIndex > 0 Then
                    C_表格与图形处理.单元格内段落数超过多少单独对齐 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "单元格内段落数超过多少单独对齐数值")
                If RowIndex > 0 Then
                    C_表格与图形处理.单元格内段落数超过多少单独对齐数值 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "单元格内段落数超过多少单独对齐方式")
                If RowIndex > 0 Then
                    C_表格与图形处理.单元格内段落数超过多少单独对齐方式 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "单元格内段落数超过多少单独对齐包括首行")
                If RowIndex > 0 Then
                    C_表格与图形处理.单元格内段落数超过多少单独对齐包括首行 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格列的第2行为日期或数字时该列单独对齐")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格列的第2行为日期或数字时该列单独对齐 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格列的第2行为日期或数字时该列单独对齐方式")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格列的第2行为日期或数字时该列单独对齐方式 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格列的第2行大于长度时该列单独对齐")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格列的第2行大于长度时该列单独对齐 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格列的第2行大于长度时该列单独对齐数值")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格列的第2行大于长度时该列单独对齐数值 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格列的第2行大于长度时该列单独对齐方式")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格列的第2行大于长度时该列单独对齐方式 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格超过多少列所有单元居中")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格超过多少列所有单元居中 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格超过多少列所有单元居中数值")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格超过多少列所有单元居中数值 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格前插入空行")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格前插入空行 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格后插入空行")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格后插入空行 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格前删除空行")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格前删除空行 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格后删除空行")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格后删除空行 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格处理模式_字体")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格处理模式_字体 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格处理模式_段落")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格处理模式_段落 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格字号小于设置时不处理字号")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格字号小于设置时不处理字号 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格字号小于设置时不处理字号数值")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格字号小于设置时不处理字号数值 = CSng(dt.Rows(0).Item(RowIndex))
                End If
                RowIndex = get_db3value(dt, "表格西文字体强制修复")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格西文字体强制修复 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格跨页数超过设置时不处理段落")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格跨页数超过设置时不处理段落 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格跨页数超过设置时不处理段落数值")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格跨页数超过设置时不处理段落数值 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "处理虚边框表格字体段落和边框")
                If RowIndex > 0 Then
                    C_表格与图形处理.处理虚边框表格字体段落和边框 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "处理虚边框表格单元格边距和间距")
                If RowIndex > 0 Then
                    C_表格与图形处理.处理虚边框表格单元格边距和间距 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "处理虚边框表格智能对齐")
                If RowIndex > 0 Then
                    C_表格与图形处理.处理虚边框表格智能对齐 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "取消虚边框表格文字环绕")
                If RowIndex > 0 Then
                    C_表格与图形处理.取消虚边框表格文字环绕 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "处理虚边框表格")
                If RowIndex > 0 Then
                    C_表格与图形处理.处理虚边框表格 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "处理单列表格")
                If RowIndex > 0 Then
                    C_表格与图形处理.处理单列表格 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "处理单行表格")
                If RowIndex > 0 Then
                    C_表格与图形处理.处理单行表格 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "跨页表格标题行重复")
                If RowIndex > 0 Then
                    C_表格与图形处理.跨页表格标题行重复 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "允许跨页断行")
                If RowIndex > 0 Then
                    C_表格与图形处理.允许跨页断行 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "自动调整尺寸适应内容")
                If RowIndex > 0 Then
                    C_表格与图形处理.自动调整尺寸适应内容 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "自动行高设置")
                If RowIndex > 0 Then
                    C_表格与图形处理.自动行高设置 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "允许调整单元格边距")
                If RowIndex > 0 Then
                    C_表格与图形处理.允许调整单元格边距 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "单元格上边距")
                If RowIndex > 0 Then
                    C_表格与图形处理.单元格上边距 = CSng(dt.Rows(0).Item(RowIndex))
                End If
                RowIndex = get_db3value(dt, "单元格下边距")
                If RowIndex > 0 Then
                    C_表格与图形处理.单元格下边距 = CSng(dt.Rows(0).Item(RowIndex))
                End If
                RowIndex = get_db3value(dt, "单元格左边距")
                If RowIndex > 0 Then
                    C_表格与图形处理.单元格左边距 = CSng(dt.Rows(0).Item(RowIndex))
                End If
                RowIndex = get_db3value(dt, "单元格右边距")
                If RowIndex > 0 Then
                    C_表格与图形处理.单元格右边距 = CSng(dt.Rows(0).Item(RowIndex))
                End If
                RowIndex = get_db3value(dt, "允许调整单元格间距")
                If RowIndex > 0 Then
                    C_表格与图形处理.允许调整单元格间距 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "单元格间距")
                If RowIndex > 0 Then
                    C_表格与图形处理.单元格间距 = CSng(dt.Rows(0).Item(RowIndex))
                End If
                RowIndex = get_db3value(dt, "允许单独调整首行单元格间距")
                If RowIndex > 0 Then
                    C_表格与图形处理.允许单独调整首行单元格间距 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "首行单元格间距")
                If RowIndex > 0 Then
                    C_表格与图形处理.首行单元格间距 = CSng(dt.Rows(0).Item(RowIndex))
                End If
                RowIndex = get_db3value(dt, "主标题以表结尾时强制居中")
                If RowIndex > 0 Then
                    C_表格与图形处理.主标题以表结尾时强制居中 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格主标题支持模糊判断")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格主标题支持模糊判断 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "主标题以图结尾时强制居中")
                If RowIndex > 0 Then
                    C_表格与图形处理.主标题以图结尾时强制居中 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "识别表字结尾的段落")
                If RowIndex > 0 Then
                    C_表格与图形处理.识别表字结尾的段落 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "识别图字结尾的段落")
                If RowIndex > 0 Then
                    C_表格与图形处理.识别图字结尾的段落 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "查找文本框内的段落")
                If RowIndex > 0 Then
                    C_表格与图形处理.查找文本框内的段落 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "查找表格内的段落")
                If RowIndex > 0 Then
                    C_表格与图形处理.查找表格内的段落 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "边框线型不一致时不做处理")
                If RowIndex > 0 Then
                    C_表格与图形处理.边框线型不一致时不做处理 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "显示表格前后段落信息")
                If RowIndex > 0 Then
                    C_表格与图形处理.显示表格前后段落信息 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格主标题对齐方式")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格主标题对齐方式 = dt.Rows(0).Item(RowIndex).ToString
                End If
                RowIndex = get_db3value(dt, "表格副标题2对齐方式")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格副标题2对齐方式 = dt.Rows(0).Item(RowIndex).ToString
                End If
                RowIndex = get_db3value(dt, "表格副标题1对齐方式")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格副标题1对齐方式 = dt.Rows(0).Item(RowIndex).ToString
                End If
                RowIndex = get_db3value(dt, "表格单位对齐方式")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格单位对齐方式 = dt.Rows(0).Item(RowIndex).ToString
                End If
                RowIndex = get_db3value(dt, "表格制表对齐方式")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格制表对齐方式 = dt.Rows(0).Item(RowIndex).ToString
                End If
                RowIndex = get_db3value(dt, "Bol_表格主标题处理")
                If RowIndex > 0 Then
                    C_表格与图形处理.Bol_表格主标题处理 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "Bol_表格副标题2处理")
                If RowIndex > 0 Then
                    C_表格与图形处理.Bol_表格副标题2处理 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "Bol_表格副标题1处理")
                If RowIndex > 0 Then
                    C_表格与图形处理.Bol_表格副标题1处理 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "Bol_表格单位处理")
                If RowIndex > 0 Then
                    C_表格与图形处理.Bol_表格单位处理 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "Bol_表格制表处理")
                If RowIndex > 0 Then
                    C_表格与图形处理.Bol_表格制表处理 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格标题智能识别")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格标题智能识别 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "表格自动分页同步处理")
                If RowIndex > 0 Then
                    C_表格与图形处理.表格自动分页同步处理 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "Bol_表格自动分页标题包含关键字")
                If RowIndex > 0 Then
                    C_表格与图形处理.Bol_表格自动分页标题包含关键字 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "Str_表格自动分页标题关键字内容")
                If RowIndex > 0 Then
                    C_表格与图形处理.Str_表格自动分页标题关键字内容 = dt.Rows(0).Item(RowIndex).ToString
                End If
                RowIndex = get_db3value(dt, "Str_表格后一行关联关键字内容")
                If RowIndex > 0 Then
                    C_表格与图形处理.Str_表格后一行关联关键字内容 = dt.Rows(0).Item(RowIndex).ToString
                End If
                RowIndex = get_db3value(dt, "Int_表格自动分页标题最大段落数")
                If RowIndex > 0 Then
                    C_表格与图形处理.Int_表格自动分页标题最大段落数 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "Int_表格自动分页表格内设置行数")
                If RowIndex > 0 Then
                    C_表格与图形处理.Int_表格自动分页表格内设置行数 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "嵌入式图形_所在段落为固定行距时调整为自动行距")
                If RowIndex > 0 Then
                    C_表格与图形处理.嵌入式图形_所在段落为固定行距时调整为自动行距 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "嵌入式图形_图形标题智能识别")
                If RowIndex > 0 Then
                    C_表格与图形处理.嵌入式图形_图形标题智能识别 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "嵌入式图形_图形后插入空行")
                If RowIndex > 0 Then
                    C_表格与图形处理.嵌入式图形_图形后插入空行 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "嵌入式图形_图形前插入空行")
                If RowIndex > 0 Then
                    C_表格与图形处理.嵌入式图形_图形前插入空行 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "嵌入式图形_图形后删除空行")
                If RowIndex > 0 Then
                    C_表格与图形处理.嵌入式图形_图形后删除空行 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "嵌入式图形_图形前删除空行")
                If RowIndex > 0 Then
                    C_表格与图形处理.嵌入式图形_图形前删除空行 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "嵌入式图形_段落文本对齐方式修正为居中")
                If RowIndex > 0 Then
                    C_表格与图形处理.嵌入式图形_段落文本对齐方式修正为居中 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "嵌入式图形_表格区域")
                If RowIndex > 0 Then
                    C_表格与图形处理.嵌入式图形_表格区域 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "嵌入式图形_非表格区域")
                If RowIndex > 0 Then
                    C_表格与图形处理.嵌入式图形_非表格区域 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "浮动式图形_处理单个浮动式图形")
                If RowIndex > 0 Then
                    C_表格与图形处理.浮动式图形_处理单个浮动式图形 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "浮动式图形_图形版式")
                If RowIndex > 0 Then
                    C_表格与图形处理.浮动式图形_图形版式 = dt.Rows(0).Item(RowIndex).ToString
                End If
                RowIndex = get_db3value(dt, "浮动式图形_处理文本框内文字")
                If RowIndex > 0 Then
                    C_表格与图形处理.浮动式图形_处理文本框内文字 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "公式_对齐方式")
                If RowIndex > 0 Then
                    C_表格与图形处理.公式_对齐方式 = dt.Rows(0).Item(RowIndex).ToString
                End If
                RowIndex = get_db3value(dt, "公式_扩展识别所有段尾带括弧编号的段落")
                If RowIndex > 0 Then
                    C_表格与图形处理.公式_扩展识别所有段尾带括弧编号的段落 = dt.Rows(0).Item(RowIndex)
                End If
                RowIndex = get_db3value(dt, "公式_扩展识别所有段尾带括弧编号的段落查找表达式")
                If RowIndex > 0 Then
                    C_表格与图形处理.公式_扩展识别所有段尾带括弧编号的段落查找表达式 = dt.Rows(0).Item(RowIndex).ToString
                End If
            End If
            m_dbConnection.Close()
        Catch ex As Exception
            MsgBox(ex.Message & vbLf & "读取表格与图形参数出错，请另存参数再启动程序！", MsgBoxStyle.SystemModal, "提示")
        End Try
    End Sub

End Class
