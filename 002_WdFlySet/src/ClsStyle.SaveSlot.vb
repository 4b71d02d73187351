Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word

Partial Public Class ClsStyle
    Inherits System.Windows.Forms.Form





    ''' <summary>
    ''' Stores the format being edited back into the one WFS slot whose Name matches it. A slot
    ''' added to ClsSet also needs a Case here, or edits to it are dropped without any message.
    ''' </summary>
    Private Sub 保存单一结构()
        ' All matching and the assignment share this one Try, so an error while reading any Name
        ' abandons the rest of the Select Case at once. Slots listed after the failing one are
        ' never examined, even if one of them would have matched the current format.
        Try
            ' Every Case reads its slot's Name while searching. If WFS, the current format or any
            ' slot listed above the match is Nothing, that read raises an error and the Catch
            ' below reports it instead of saving.
            With WFS
                ' Cases are tried top to bottom, and only the first slot whose Name equals the
                ' current format's Name is assigned. If two slots share a name, only the earlier
                ' one is ever updated. With no Case Else, a name that matches no slot saves
                ' nothing and shows nothing.
                Select Case .Public_当前使用的格式.Name
                    ' The paragraph slot is checked first, so it wins any name tie with every
                    ' other slot.
                    Case .中文_段落.Name : .中文_段落 = .Public_当前使用的格式
                    ' Each Case compares one slot's Name with the test value, which Select Case
                    ' reads only once, before the first Case. On a match that slot is replaced by
                    ' the current format and control jumps to End Select. Example: a name equal to
                    ' 中文_第X章's Name reads the Names of 中文_段落, 中文_第X篇 and 中文_第X章 in turn, then
                    ' assigns only 中文_第X章.
                    Case .中文_第X篇.Name : .中文_第X篇 = .Public_当前使用的格式
                    ' If these Names are strings, Visual Basic's string equality treats Nothing
                    ' and an empty string as equal. A current format whose Name is blank or
                    ' Nothing then goes to the first slot whose Name is also blank or Nothing, and
                    ' the read raises no error.
                    Case .中文_第X章.Name : .中文_第X章 = .Public_当前使用的格式
                    Case .中文_第X节.Name : .中文_第X节 = .Public_当前使用的格式
                    ' 数字_2Ji to 数字_4Ji are tested before 数字_2AJi to 数字_4AJi. If a slot from the
                    ' first group and one from the second share a Name, the first-group slot gets
                    ' the save and the other keeps its old value.
                    Case .数字_2Ji.Name : .数字_2Ji = .Public_当前使用的格式
                    Case .数字_3Ji.Name : .数字_3Ji = .Public_当前使用的格式
                    Case .数字_4Ji.Name : .数字_4Ji = .Public_当前使用的格式
                    Case .数字_2AJi.Name : .数字_2AJi = .Public_当前使用的格式
                    Case .数字_3AJi.Name : .数字_3AJi = .Public_当前使用的格式
                    Case .数字_4AJi.Name : .数字_4AJi = .Public_当前使用的格式
                    Case .正文处理.Name : .正文处理 = .Public_当前使用的格式
                    Case .中文_一二三.Name : .中文_一二三 = .Public_当前使用的格式
                    Case .中文_单圆括号一二三.Name : .中文_单圆括号一二三 = .Public_当前使用的格式
                    Case .中文_双圆括号一二三.Name : .中文_双圆括号一二三 = .Public_当前使用的格式
                    Case .中文_双方括号一二三.Name : .中文_双方括号一二三 = .Public_当前使用的格式
                    Case .数字_123.Name : .数字_123 = .Public_当前使用的格式
                    Case .数字_单圆括号123.Name : .数字_单圆括号123 = .Public_当前使用的格式
                    Case .数字_双圆括号123.Name : .数字_双圆括号123 = .Public_当前使用的格式
                    Case .数字_双方括号123.Name : .数字_双方括号123 = .Public_当前使用的格式
                    Case .英文_ABC.Name : .英文_ABC = .Public_当前使用的格式
                    Case .英文_单圆括号ABC.Name : .英文_单圆括号ABC = .Public_当前使用的格式
                    Case .英文_双圆括号ABC.Name : .英文_双圆括号ABC = .Public_当前使用的格式
                    Case .英文_双方括号ABC.Name : .英文_双方括号ABC = .Public_当前使用的格式
                    Case .特殊字符_罗马123.Name : .特殊字符_罗马123 = .Public_当前使用的格式
                    Case .特殊字符_圈123.Name : .特殊字符_圈123 = .Public_当前使用的格式
                    Case .中文_关键字.Name : .中文_关键字 = .Public_当前使用的格式
                    Case .英文_KeyWords.Name : .英文_KeyWords = .Public_当前使用的格式
                    Case .中文_前言序言引言.Name : .中文_前言序言引言 = .Public_当前使用的格式
                    Case .英文_Chapter.Name : .英文_Chapter = .Public_当前使用的格式
                    Case .英文_References.Name : .英文_References = .Public_当前使用的格式
                    Case .英文_Appendix.Name : .英文_Appendix = .Public_当前使用的格式
                    ' A match stores the current format whole in the slot and replaces whatever
                    ' the slot held before. This method merges no fields and keeps no copy of the
                    ' old value, so nothing here can bring back the slot's earlier contents.
                    Case .中文_附录.Name : .中文_附录 = .Public_当前使用的格式
                    Case .中文_附件.Name : .中文_附件 = .Public_当前使用的格式
                    Case .中文_摘要.Name : .中文_摘要 = .Public_当前使用的格式
                    Case .英文_Abstract.Name : .英文_Abstract = .Public_当前使用的格式
                    Case .中文_注注释.Name : .中文_注注释 = .Public_当前使用的格式
                    Case .中文_例示例.Name : .中文_例示例 = .Public_当前使用的格式
                    Case .中文_日期.Name : .中文_日期 = .Public_当前使用的格式
                    Case .中文_目录.Name : .中文_目录 = .Public_当前使用的格式
                    ' The 目录_ slots are not tested together. 目录_图表标题 comes before 英文_Contents and
                    ' every 目录_主目录 and 目录_英文 level, so it wins a name tie with any of them.
                    Case .目录_图表标题.Name : .目录_图表标题 = .Public_当前使用的格式
                    Case .英文_Contents.Name : .英文_Contents = .Public_当前使用的格式
                    Case .目录_主目录1级.Name : .目录_主目录1级 = .Public_当前使用的格式
                    Case .目录_主目录2级.Name : .目录_主目录2级 = .Public_当前使用的格式
                    Case .目录_主目录3级.Name : .目录_主目录3级 = .Public_当前使用的格式
                    Case .目录_图表目录1级.Name : .目录_图表目录1级 = .Public_当前使用的格式
                    Case .目录_英文1级.Name : .目录_英文1级 = .Public_当前使用的格式
                    Case .目录_英文2级.Name : .目录_英文2级 = .Public_当前使用的格式
                    Case .目录_英文3级.Name : .目录_英文3级 = .Public_当前使用的格式
                    Case .中文_图标题.Name : .中文_图标题 = .Public_当前使用的格式
                    Case .中文_表标题.Name : .中文_表标题 = .Public_当前使用的格式
                    Case .英文_Tab.Name : .英文_Tab = .Public_当前使用的格式
                    Case .英文_Fig.Name : .英文_Fig = .Public_当前使用的格式
                    Case .中文_公式.Name : .中文_公式 = .Public_当前使用的格式
                    Case .中文_无编号中文短段落.Name : .中文_无编号中文短段落 = .Public_当前使用的格式
                    Case .中文_参考文献.Name : .中文_参考文献 = .Public_当前使用的格式
                    Case .中文_作者.Name : .中文_作者 = .Public_当前使用的格式
                    Case .中文_资料数据.Name : .中文_资料数据 = .Public_当前使用的格式
                    ' 表格_首行 and 表格_内容 are tested here, long before the other 表格_ slots near the
                    ' end. They therefore win a tie with 表格_副标题栏1, 表格_副标题栏2, 表格_单位, 表格_制表栏 or
                    ' 表格_续上表.
                    Case .表格_首行.Name : .表格_首行 = .Public_当前使用的格式
                    Case .表格_内容.Name : .表格_内容 = .Public_当前使用的格式
                    Case .浮动式图形.Name : .浮动式图形 = .Public_当前使用的格式
                    Case .嵌入式图形.Name : .嵌入式图形 = .Public_当前使用的格式
                    Case .中文_页眉.Name : .中文_页眉 = .Public_当前使用的格式
                    Case .中文_页脚.Name : .中文_页脚 = .Public_当前使用的格式

                    Case .中文_脚注.Name : .中文_脚注 = .Public_当前使用的格式
                    Case .中文_尾注.Name : .中文_尾注 = .Public_当前使用的格式

                    ' Every 公文_ slot is tested after all the 中文_, 数字_, 英文_ and 目录_ slots above. A
                    ' 公文_ slot whose Name repeats one of theirs never receives a save. For
                    ' example, if 公文_摘要 and 中文_摘要 had the same Name, only 中文_摘要 would be updated.
                    Case .公文_正文文本.Name : .公文_正文文本 = .Public_当前使用的格式
                    Case .公文_密级.Name : .公文_密级 = .Public_当前使用的格式
                    Case .公文_发文机关.Name : .公文_发文机关 = .Public_当前使用的格式
                    Case .公文_发文号.Name : .公文_发文号 = .Public_当前使用的格式
                    Case .公文_文件标题.Name : .公文_文件标题 = .Public_当前使用的格式
                    Case .公文_主送单位.Name : .公文_主送单位 = .Public_当前使用的格式
                    Case .公文_摘要.Name : .公文_摘要 = .Public_当前使用的格式
                    Case .公文_目录.Name : .公文_目录 = .Public_当前使用的格式
                    Case .公文_附件目录.Name : .公文_附件目录 = .Public_当前使用的格式
                    Case .公文_附件标题.Name : .公文_附件标题 = .Public_当前使用的格式
                    Case .公文_附件.Name : .公文_附件 = .Public_当前使用的格式
                    Case .公文_发文日期.Name : .公文_发文日期 = .Public_当前使用的格式
                    Case .公文_主题词.Name : .公文_主题词 = .Public_当前使用的格式
                    Case .公文_抄送及发文机关.Name : .公文_抄送及发文机关 = .Public_当前使用的格式
                    Case .公文_中文一二三.Name : .公文_中文一二三 = .Public_当前使用的格式
                    Case .公文_中文括号一二三.Name : .公文_中文括号一二三 = .Public_当前使用的格式
                    Case .公文_数字123.Name : .公文_数字123 = .Public_当前使用的格式
                    Case .公文_数字括号123.Name : .公文_数字括号123 = .Public_当前使用的格式
                    Case .公文_表标题.Name : .公文_表标题 = .Public_当前使用的格式
                    Case .公文_图标题.Name : .公文_图标题 = .Public_当前使用的格式
                    Case .公文_表首行.Name : .公文_表首行 = .Public_当前使用的格式
                    Case .公文_表内容.Name : .公文_表内容 = .Public_当前使用的格式
                    Case .公文_备注.Name : .公文_备注 = .Public_当前使用的格式

                    ' Custom slots 1 to 15 and extension slots 1 to 30 follow all the built-in
                    ' slots. One that shares a name with a built-in slot would never receive a
                    ' save.
                    Case .自定义1.Name : .自定义1 = .Public_当前使用的格式
                    ' Within each numbered run the lower number is tested first, so 自定义2 loses a
                    ' tie with 自定义1. The same holds for each later number here and in the 自定义扩展
                    ' run that follows.
                    Case .自定义2.Name : .自定义2 = .Public_当前使用的格式
                    Case .自定义3.Name : .自定义3 = .Public_当前使用的格式
                    Case .自定义4.Name : .自定义4 = .Public_当前使用的格式
                    Case .自定义5.Name : .自定义5 = .Public_当前使用的格式
                    Case .自定义6.Name : .自定义6 = .Public_当前使用的格式
                    Case .自定义7.Name : .自定义7 = .Public_当前使用的格式
                    Case .自定义8.Name : .自定义8 = .Public_当前使用的格式
                    Case .自定义9.Name : .自定义9 = .Public_当前使用的格式
                    Case .自定义10.Name : .自定义10 = .Public_当前使用的格式
                    Case .自定义11.Name : .自定义11 = .Public_当前使用的格式
                    Case .自定义12.Name : .自定义12 = .Public_当前使用的格式
                    Case .自定义13.Name : .自定义13 = .Public_当前使用的格式
                    Case .自定义14.Name : .自定义14 = .Public_当前使用的格式
                    Case .自定义15.Name : .自定义15 = .Public_当前使用的格式

                    ' All fifteen 自定义 slots are tested before any 自定义扩展 slot, so an extension slot
                    ' that shares a Name with a 自定义 slot keeps its old value after the edit.
                    Case .自定义扩展1.Name : .自定义扩展1 = .Public_当前使用的格式
                    Case .自定义扩展2.Name : .自定义扩展2 = .Public_当前使用的格式
                    Case .自定义扩展3.Name : .自定义扩展3 = .Public_当前使用的格式
                    Case .自定义扩展4.Name : .自定义扩展4 = .Public_当前使用的格式
                    Case .自定义扩展5.Name : .自定义扩展5 = .Public_当前使用的格式
                    Case .自定义扩展6.Name : .自定义扩展6 = .Public_当前使用的格式
                    Case .自定义扩展7.Name : .自定义扩展7 = .Public_当前使用的格式
                    Case .自定义扩展8.Name : .自定义扩展8 = .Public_当前使用的格式
                    Case .自定义扩展9.Name : .自定义扩展9 = .Public_当前使用的格式
                    Case .自定义扩展10.Name : .自定义扩展10 = .Public_当前使用的格式

                    ' The blank lines in this run only group the source. Cases are still tried
                    ' straight down in line order, so 自定义扩展11 is checked right after 自定义扩展10.
                    Case .自定义扩展11.Name : .自定义扩展11 = .Public_当前使用的格式
                    Case .自定义扩展12.Name : .自定义扩展12 = .Public_当前使用的格式
                    Case .自定义扩展13.Name : .自定义扩展13 = .Public_当前使用的格式
                    Case .自定义扩展14.Name : .自定义扩展14 = .Public_当前使用的格式
                    Case .自定义扩展15.Name : .自定义扩展15 = .Public_当前使用的格式
                    Case .自定义扩展16.Name : .自定义扩展16 = .Public_当前使用的格式
                    Case .自定义扩展17.Name : .自定义扩展17 = .Public_当前使用的格式
                    Case .自定义扩展18.Name : .自定义扩展18 = .Public_当前使用的格式
                    Case .自定义扩展19.Name : .自定义扩展19 = .Public_当前使用的格式
                    Case .自定义扩展20.Name : .自定义扩展20 = .Public_当前使用的格式

                    Case .自定义扩展21.Name : .自定义扩展21 = .Public_当前使用的格式
                    Case .自定义扩展22.Name : .自定义扩展22 = .Public_当前使用的格式
                    Case .自定义扩展23.Name : .自定义扩展23 = .Public_当前使用的格式
                    Case .自定义扩展24.Name : .自定义扩展24 = .Public_当前使用的格式
                    Case .自定义扩展25.Name : .自定义扩展25 = .Public_当前使用的格式
                    Case .自定义扩展26.Name : .自定义扩展26 = .Public_当前使用的格式
                    Case .自定义扩展27.Name : .自定义扩展27 = .Public_当前使用的格式
                    Case .自定义扩展28.Name : .自定义扩展28 = .Public_当前使用的格式
                    Case .自定义扩展29.Name : .自定义扩展29 = .Public_当前使用的格式
                    Case .自定义扩展30.Name : .自定义扩展30 = .Public_当前使用的格式

                    ' 表格_副标题栏2 is tested before 表格_副标题栏1, against their numeric order. If both
                    ' carry the same Name, the save goes to 表格_副标题栏2 and 表格_副标题栏1 keeps its old
                    ' value.
                    Case .表格_副标题栏2.Name : .表格_副标题栏2 = .Public_当前使用的格式
                    Case .表格_副标题栏1.Name : .表格_副标题栏1 = .Public_当前使用的格式
                    Case .表格_单位.Name : .表格_单位 = .Public_当前使用的格式
                    Case .表格_制表栏.Name : .表格_制表栏 = .Public_当前使用的格式
                    Case .表格_续上表.Name : .表格_续上表 = .Public_当前使用的格式

                    ' The twelve 项目符号 slots are tested in numeric order after the 表格_ group, so
                    ' each loses a name tie with any 表格_ slot or any slot above it.
                    Case .项目符号1.Name : .项目符号1 = .Public_当前使用的格式
                    Case .项目符号2.Name : .项目符号2 = .Public_当前使用的格式
                    Case .项目符号3.Name : .项目符号3 = .Public_当前使用的格式
                    Case .项目符号4.Name : .项目符号4 = .Public_当前使用的格式
                    Case .项目符号5.Name : .项目符号5 = .Public_当前使用的格式
                    Case .项目符号6.Name : .项目符号6 = .Public_当前使用的格式
                    Case .项目符号7.Name : .项目符号7 = .Public_当前使用的格式
                    Case .项目符号8.Name : .项目符号8 = .Public_当前使用的格式
                    Case .项目符号9.Name : .项目符号9 = .Public_当前使用的格式
                    Case .项目符号10.Name : .项目符号10 = .Public_当前使用的格式
                    Case .项目符号11.Name : .项目符号11 = .Public_当前使用的格式
                    Case .项目符号12.Name : .项目符号12 = .Public_当前使用的格式
                    ' The low-level ambiguous-numbering slots come last, so they lose any name tie
                    ' with an earlier slot.
                    Case .歧义编号数字_123低级别.Name : .歧义编号数字_123低级别 = .Public_当前使用的格式
                    Case .歧义编号中文_一二三低级别.Name : .歧义编号中文_一二三低级别 = .Public_当前使用的格式
                    Case .歧义编号中文_双圆括号一二三低级别.Name : .歧义编号中文_双圆括号一二三低级别 = .Public_当前使用的格式
                    Case .歧义编号低级别4.Name : .歧义编号低级别4 = .Public_当前使用的格式
                    Case .歧义编号低级别5.Name : .歧义编号低级别5 = .Public_当前使用的格式
                    Case .歧义编号低级别6.Name : .歧义编号低级别6 = .Public_当前使用的格式
                    Case .歧义编号低级别7.Name : .歧义编号低级别7 = .Public_当前使用的格式
                    Case .歧义编号低级别8.Name : .歧义编号低级别8 = .Public_当前使用的格式
                    ' This last Case is reached only after every earlier Name has been compared. A
                    ' format named like 歧义编号低级别9 costs one comparison for each Case above before
                    ' the assignment here, and it needs every one of those slots to be readable.
                    Case .歧义编号低级别9.Name : .歧义编号低级别9 = .Public_当前使用的格式
                End Select
            End With
        Catch ex As Exception
            ' Any error in matching or assigning ends the save at that point. The error is only
            ' shown to the user in a system-modal box and is not rethrown, so the caller cannot
            ' tell that the save failed.
            MsgBox(ex.Message & vbLf & "保存单一结构出错，可能软件已经升级，请联系www.support.example！", vbSystemModal, "提示")
        End Try
    End Sub
End Class
