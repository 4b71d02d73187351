' Holds one Struct_自定义格式 field for each paragraph format ClsSet offers, plus a private routine
' that gives every one of them its identity. The routine makes two passes over the fields. The
' first writes each field's Style_Index from the E_StyleIndex member spelled like the field. The
' second writes each field's Name as a string literal that repeats the field's own identifier. A
' renamed field does not update that literal or the enum member, so adding, renaming or removing a
' format means changing three places together: the field here, the E_StyleIndex member, and its
' line in each pass.
Imports Microsoft.VisualBasic

Partial Public Class ClsSet
    ''' <summary>
    ''' Public+_当前使用的格式
    ''' </summary>
    Public Public_当前使用的格式 As Struct_自定义格式
    ''' <summary>
    ''' 中文_段落
    ''' </summary>
    Public 中文_段落 As Struct_自定义格式
    ''' <summary>
    ''' 正文处理
    ''' </summary>
    Public 正文处理 As Struct_自定义格式
    ''' <summary>
    ''' 数字_2Ji
    ''' </summary>
    Public 数字_2Ji As Struct_自定义格式
    ''' <summary>
    ''' 数字_3Ji
    ''' </summary>
    Public 数字_3Ji As Struct_自定义格式
    ''' <summary>
    ''' 数字_4Ji
    ''' </summary>
    Public 数字_4Ji As Struct_自定义格式
    ''' <summary>
    ''' 数字_2AJi
    ''' </summary>
    Public 数字_2AJi As Struct_自定义格式
    ''' <summary>
    ''' 数字_3AJi
    ''' </summary>
    Public 数字_3AJi As Struct_自定义格式
    ''' <summary>
    ''' 数字_4AJi
    ''' </summary>
    Public 数字_4AJi As Struct_自定义格式
    ''' <summary>
    ''' 中文_一二三
    ''' </summary>
    Public 中文_一二三 As Struct_自定义格式
    ''' <summary>
    ''' 中文_单圆括号一二三
    ''' </summary>
    Public 中文_单圆括号一二三 As Struct_自定义格式
    ''' <summary>
    ''' 中文_双圆括号一二三
    ''' </summary>
    Public 中文_双圆括号一二三 As Struct_自定义格式
    ''' <summary>
    ''' 中文_双方括号一二三
    ''' </summary>
    Public 中文_双方括号一二三 As Struct_自定义格式
    ''' <summary>
    ''' 数字_123
    ''' </summary>
    Public 数字_123 As Struct_自定义格式
    ''' <summary>
    ''' 数字_单圆括号123
    ''' </summary>
    Public 数字_单圆括号123 As Struct_自定义格式
    ''' <summary>
    ''' 数字_双圆括号123
    ''' </summary>
    Public 数字_双圆括号123 As Struct_自定义格式
    ''' <summary>
    ''' 数字_双方括号123
    ''' </summary>
    Public 数字_双方括号123 As Struct_自定义格式
    ''' <summary>
    ''' 英文_ABC
    ''' </summary>
    Public 英文_ABC As Struct_自定义格式
    ''' <summary>
    ''' 英文_单圆括号ABC
    ''' </summary>
    Public 英文_单圆括号ABC As Struct_自定义格式
    ''' <summary>
    ''' 英文_双圆括号ABC
    ''' </summary>
    Public 英文_双圆括号ABC As Struct_自定义格式
    ''' <summary>
    ''' 英文_双方括号ABC
    ''' </summary>
    Public 英文_双方括号ABC As Struct_自定义格式
    ''' <summary>
    ''' 特殊字符_圈123
    ''' </summary>
    Public 特殊字符_圈123 As Struct_自定义格式
    ''' <summary>
    ''' 特殊字符_罗马123
    ''' </summary>
    Public 特殊字符_罗马123 As Struct_自定义格式
    ''' <summary>
    ''' 中文_前言序言引言
    ''' </summary>
    Public 中文_前言序言引言 As Struct_自定义格式
    ''' <summary>
    ''' 中文_摘要
    ''' </summary>
    Public 中文_摘要 As Struct_自定义格式
    ''' <summary>
    ''' 英文_Abstract
    ''' </summary>
    Public 英文_Abstract As Struct_自定义格式
    ''' <summary>
    ''' 中文_关键字
    ''' </summary>
    Public 中文_关键字 As Struct_自定义格式
    ''' <summary>
    ''' 英文_KeyWords
    ''' </summary>
    Public 英文_KeyWords As Struct_自定义格式
    ''' <summary>
    ''' 英文_Chapter
    ''' </summary>
    Public 英文_Chapter As Struct_自定义格式
    ''' <summary>
    ''' 中文_参考文献
    ''' </summary>
    Public 中文_参考文献 As Struct_自定义格式
    ''' <summary>
    ''' 英文_References
    ''' </summary>
    Public 英文_References As Struct_自定义格式
    ''' <summary>
    ''' 中文_附录
    ''' </summary>
    Public 中文_附录 As Struct_自定义格式
    ''' <summary>
    ''' 中文_附件
    ''' </summary>
    Public 中文_附件 As Struct_自定义格式
    ''' <summary>
    ''' 英文_Appendix
    ''' </summary>
    Public 英文_Appendix As Struct_自定义格式
    ''' <summary>
    ''' 中文_注注释
    ''' </summary>
    Public 中文_注注释 As Struct_自定义格式
    ''' <summary>
    ''' 中文_例示例
    ''' </summary>
    Public 中文_例示例 As Struct_自定义格式
    ''' <summary>
    ''' 中文_日期
    ''' </summary>
    Public 中文_日期 As Struct_自定义格式
    ''' <summary>
    ''' 中文_资料数据
    ''' </summary>
    Public 中文_资料数据 As Struct_自定义格式
    ''' <summary>
    ''' 中文_作者
    ''' </summary>
    Public 中文_作者 As Struct_自定义格式
    ''' <summary>
    ''' 中文_无编号中文短段落
    ''' </summary>
    Public 中文_无编号中文短段落 As Struct_自定义格式
    ''' <summary>
    ''' 浮动式图形
    ''' </summary>
    Public 浮动式图形 As Struct_自定义格式
    ''' <summary>
    ''' 嵌入式图形
    ''' </summary>
    Public 嵌入式图形 As Struct_自定义格式
    ''' <summary>
    ''' 中文_公式
    ''' </summary>
    Public 中文_公式 As Struct_自定义格式
    ''' <summary>
    ''' 中文_图标题
    ''' </summary>
    Public 中文_图标题 As Struct_自定义格式
    ''' <summary>
    ''' 英文_Fig
    ''' </summary>
    Public 英文_Fig As Struct_自定义格式
    ''' <summary>
    ''' 中文_表标题
    ''' </summary>
    Public 中文_表标题 As Struct_自定义格式
    ''' <summary>
    ''' 英文_Tab
    ''' </summary>
    Public 英文_Tab As Struct_自定义格式
    ''' <summary>
    ''' 表格_首行
    ''' </summary>
    Public 表格_首行 As Struct_自定义格式
    ''' <summary>
    ''' 表格_内容
    ''' </summary>
    Public 表格_内容 As Struct_自定义格式
    ''' <summary>
    ''' 表格_副标题栏2
    ''' </summary>
    Public 表格_副标题栏2 As Struct_自定义格式
    ''' <summary>
    ''' 表格_副标题栏1
    ''' </summary>
    Public 表格_副标题栏1 As Struct_自定义格式
    ''' <summary>
    ''' 表格_单位
    ''' </summary>
    Public 表格_单位 As Struct_自定义格式
    ''' <summary>
    ''' 表格_制表栏
    ''' </summary>
    Public 表格_制表栏 As Struct_自定义格式
    ''' <summary>
    ''' 表格_续上表
    ''' </summary>
    Public 表格_续上表 As Struct_自定义格式
    ''' <summary>
    ''' 中文_页眉
    ''' </summary>
    Public 中文_页眉 As Struct_自定义格式
    ''' <summary>
    ''' 中文_页脚
    ''' </summary>
    Public 中文_页脚 As Struct_自定义格式
    ''' <summary>
    ''' 中文_脚注
    ''' </summary>
    Public 中文_脚注 As Struct_自定义格式
    ''' <summary>
    ''' 中文_尾注
    ''' </summary>
    Public 中文_尾注 As Struct_自定义格式
    ''' <summary>
    ''' 中文_目录
    ''' </summary>
    Public 中文_目录 As Struct_自定义格式
    ''' <summary>
    ''' 英文_Contents
    ''' </summary>
    Public 英文_Contents As Struct_自定义格式
    ''' <summary>
    ''' 目录_图表标题
    ''' </summary>
    Public 目录_图表标题 As Struct_自定义格式
    ''' <summary>
    ''' 目录_主目录1级
    ''' </summary>
    Public 目录_主目录1级 As Struct_自定义格式
    ''' <summary>
    ''' 目录_主目录2级
    ''' </summary>
    Public 目录_主目录2级 As Struct_自定义格式
    ''' <summary>
    ''' 目录_主目录3级
    ''' </summary>
    Public 目录_主目录3级 As Struct_自定义格式
    ''' <summary>
    ''' 目录_图表目录1级
    ''' </summary>
    Public 目录_图表目录1级 As Struct_自定义格式
    ''' <summary>
    ''' 目录_英文1级
    ''' </summary>
    Public 目录_英文1级 As Struct_自定义格式
    ''' <summary>
    ''' 目录_英文2级
    ''' </summary>
    Public 目录_英文2级 As Struct_自定义格式
    ''' <summary>
    ''' 目录_英文3级
    ''' </summary>
    Public 目录_英文3级 As Struct_自定义格式
    ''' <summary>
    ''' 自定义1
    ''' </summary>
    Public 自定义1 As Struct_自定义格式
    ''' <summary>
    ''' 自定义2
    ''' </summary>
    Public 自定义2 As Struct_自定义格式
    ''' <summary>
    ''' 自定义3
    ''' </summary>
    Public 自定义3 As Struct_自定义格式
    ''' <summary>
    ''' 自定义4
    ''' </summary>
    Public 自定义4 As Struct_自定义格式
    ''' <summary>
    ''' 自定义5
    ''' </summary>
    Public 自定义5 As Struct_自定义格式
    ''' <summary>
    ''' 自定义6
    ''' </summary>
    Public 自定义6 As Struct_自定义格式
    ''' <summary>
    ''' 自定义7
    ''' </summary>
    Public 自定义7 As Struct_自定义格式
    ''' <summary>
    ''' 自定义8
    ''' </summary>
    Public 自定义8 As Struct_自定义格式
    ''' <summary>
    ''' 自定义9
    ''' </summary>
    Public 自定义9 As Struct_自定义格式
    ''' <summary>
    ''' 自定义10
    ''' </summary>
    Public 自定义10 As Struct_自定义格式
    ''' <summary>
    ''' 自定义11
    ''' </summary>
    Public 自定义11 As Struct_自定义格式
    ''' <summary>
    ''' 自定义12
    ''' </summary>
    Public 自定义12 As Struct_自定义格式
    ''' <summary>
    ''' 自定义13
    ''' </summary>
    Public 自定义13 As Struct_自定义格式
    ''' <summary>
    ''' 自定义14
    ''' </summary>
    Public 自定义14 As Struct_自定义格式
    ''' <summary>
    ''' 自定义15
    ''' </summary>
    Public 自定义15 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展1
    ''' </summary>
    Public 自定义扩展1 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展2
    ''' </summary>
    Public 自定义扩展2 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展3
    ''' </summary>
    Public 自定义扩展3 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展4
    ''' </summary>
    Public 自定义扩展4 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展5
    ''' </summary>
    Public 自定义扩展5 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展6
    ''' </summary>
    Public 自定义扩展6 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展7
    ''' </summary>
    Public 自定义扩展7 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展8
    ''' </summary>
    Public 自定义扩展8 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展9
    ''' </summary>
    Public 自定义扩展9 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展10
    ''' </summary>
    Public 自定义扩展10 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展11
    ''' </summary>
    Public 自定义扩展11 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展12
    ''' </summary>
    Public 自定义扩展12 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展13
    ''' </summary>
    Public 自定义扩展13 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展14
    ''' </summary>
    Public 自定义扩展14 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展15
    ''' </summary>
    Public 自定义扩展15 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展16
    ''' </summary>
    Public 自定义扩展16 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展17
    ''' </summary>
    Public 自定义扩展17 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展18
    ''' </summary>
    Public 自定义扩展18 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展19
    ''' </summary>
    Public 自定义扩展19 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展20
    ''' </summary>
    Public 自定义扩展20 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展21
    ''' </summary>
    Public 自定义扩展21 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展22
    ''' </summary>
    Public 自定义扩展22 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展23
    ''' </summary>
    Public 自定义扩展23 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展24
    ''' </summary>
    Public 自定义扩展24 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展25
    ''' </summary>
    Public 自定义扩展25 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展26
    ''' </summary>
    Public 自定义扩展26 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展27
    ''' </summary>
    Public 自定义扩展27 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展28
    ''' </summary>
    Public 自定义扩展28 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展29
    ''' </summary>
    Public 自定义扩展29 As Struct_自定义格式
    ''' <summary>
    ''' 自定义扩展30
    ''' </summary>
    Public 自定义扩展30 As Struct_自定义格式
    ''' <summary>
    ''' 项目符号7
    ''' </summary>
    Public 项目符号7 As Struct_自定义格式
    ''' <summary>
    ''' 项目符号8
    ''' </summary>
    Public 项目符号8 As Struct_自定义格式
    ''' <summary>
    ''' 项目符号9
    ''' </summary>
    Public 项目符号9 As Struct_自定义格式
    ''' <summary>
    ''' 项目符号10
    ''' </summary>
    Public 项目符号10 As Struct_自定义格式
    ''' <summary>
    ''' 项目符号11
    ''' </summary>
    Public 项目符号11 As Struct_自定义格式
    ''' <summary>
    ''' 项目符号12
    ''' </summary>
    Public 项目符号12 As Struct_自定义格式
    ''' <summary>
    ''' 歧义编号数字_123低级别
    ''' </summary>
    Public 歧义编号数字_123低级别 As Struct_自定义格式
    ''' <summary>
    ''' 歧义编号中文_一二三低级别
    ''' </summary>
    Public 歧义编号中文_一二三低级别 As Struct_自定义格式
    ''' <summary>
    ''' 歧义编号中文_双圆括号一二三低级别
    ''' </summary>
    Public 歧义编号中文_双圆括号一二三低级别 As Struct_自定义格式
    ''' <summary>
    ''' 歧义编号低级别4
    ''' </summary>
    Public 歧义编号低级别4 As Struct_自定义格式
    ''' <summary>
    ''' 歧义编号低级别5
    ''' </summary>
    Public 歧义编号低级别5 As Struct_自定义格式
    ''' <summary>
    ''' 歧义编号低级别6
    ''' </summary>
    Public 歧义编号低级别6 As Struct_自定义格式
    ''' <summary>
    ''' 歧义编号低级别7
    ''' </summary>
    Public 歧义编号低级别7 As Struct_自定义格式
    ''' <summary>
    ''' 歧义编号低级别8
    ''' </summary>
    Public 歧义编号低级别8 As Struct_自定义格式
    ''' <summary>
    ''' 歧义编号低级别9
    ''' </summary>
    Public 歧义编号低级别9 As Struct_自定义格式
    ''' <summary>
    ''' 英文_小写abc
    ''' </summary>
    Public 英文_小写abc As Struct_自定义格式
    ''' <summary>
    ''' 英文_小写单圆括号abc
    ''' </summary>
    Public 英文_小写单圆括号abc As Struct_自定义格式
    ''' <summary>
    ''' 英文_小写双圆括号abc
    ''' </summary>
    Public 英文_小写双圆括号abc As Struct_自定义格式
    ''' <summary>
    ''' 英文_小写双方括号abc
    ''' </summary>
    Public 英文_小写双方括号abc As Struct_自定义格式
    ''' <summary>
    ''' 公文_正文文本 through 公文_数字括号123 form one block. The routine below sets their Style_Index and then
    ''' their Name in exactly the order they are declared here, so the three lists can be checked
    ''' against each other line by line.
    ''' </summary>
    Public 公文_正文文本 As Struct_自定义格式
    ''' <summary>
    ''' 公文_密级 follows 公文_正文文本 in both passes. After setup its Style_Index is E_StyleIndex.公文_密级 and
    ''' its Name is the text 公文_密级.
    ''' </summary>
    Public 公文_密级 As Struct_自定义格式
    Public 公文_发文机关 As Struct_自定义格式
    Public 公文_发文号 As Struct_自定义格式
    ''' <summary>
    ''' 公文_文件标题 keeps the same place between 公文_发文号 and 公文_主送单位 in both passes. A field added to
    ''' this block lines up more easily if it goes in the same place in all three lists.
    ''' </summary>
    Public 公文_文件标题 As Struct_自定义格式
    Public 公文_主送单位 As Struct_自定义格式
    Public 公文_摘要 As Struct_自定义格式
    Public 公文_目录 As Struct_自定义格式
    Public 公文_附件目录 As Struct_自定义格式
    Public 公文_附件标题 As Struct_自定义格式
    ''' <summary>
    ''' 公文_附件 is a separate field from 中文_附件. Each gets its own E_StyleIndex member and its own
    ''' Name, so changing one format's settings leaves the other as it was.
    ''' </summary>
    Public 公文_附件 As Struct_自定义格式
    Public 公文_发文日期 As Struct_自定义格式
    Public 公文_主题词 As Struct_自定义格式
    Public 公文_抄送及发文机关 As Struct_自定义格式
    ''' <summary>
    ''' 公文_中文一二三, 公文_中文括号一二三, 公文_数字123 and 公文_数字括号123 close the first 公文 block in both passes. They
    ''' are separate fields from the plain 中文_一二三 and 数字_123 formats, which the routine sets earlier
    ''' and independently.
    ''' </summary>
    Public 公文_中文一二三 As Struct_自定义格式
    Public 公文_中文括号一二三 As Struct_自定义格式
    Public 公文_数字123 As Struct_自定义格式
    Public 公文_数字括号123 As Struct_自定义格式
    '================
    Public 公文_表标题 As Struct_自定义格式
    ''' <summary>
    ''' 公文_表标题 and 公文_图标题 are set before 公文_表首行 in the index pass but named last, after a separator,
    ''' in the Name pass. The order has no effect on the result, because each assignment writes to a
    ''' different field.
    ''' </summary>
    Public 公文_图标题 As Struct_自定义格式
    Public 公文_表首行 As Struct_自定义格式
    Public 公文_表内容 As Struct_自定义格式
    ''' <summary>
    ''' 公文_备注 is the last 公文 format to get its Style_Index. In the Name pass it comes before the
    ''' separator that leads to 公文_表标题 and 公文_图标题.
    ''' </summary>
    Public 公文_备注 As Struct_自定义格式

    ''' <summary>
    ''' Runs two passes: the first writes every format's Style_Index from its same-named
    ''' E_StyleIndex member, and the second writes every Name as the field's identifier in a string.
    ''' The two passes group the fields differently, so line positions do not match between them.
    ''' For example, 中文_关键字 gets its index after 中文_摘要 and 英文_Abstract, but is named before both.
    ''' When editing, look a format up by name in each pass rather than by position. The routine is
    ''' Private, so only code inside ClsSet can call it.
    ''' </summary>
    Private Sub 段落样式加载前_统一读取样式名称()
        数字_5Ji.Style_Index = E_StyleIndex.正文处理
        中文_段落.Style_Index = E_StyleIndex.中文_段落
        正文处理.Style_Index = E_StyleIndex.正文处理
        ' Public_当前使用的格式 gets a Style_Index here, but the Name pass below sets no Name for it, so
        ' this call leaves its Name as it was.
        Public_当前使用的格式.Style_Index = E_StyleIndex.Public_当前使用的格式
        中文_第X篇.Style_Index = E_StyleIndex.中文_第X篇
        中文_第X章.Style_Index = E_StyleIndex.中文_第X章
        中文_第X节.Style_Index = E_StyleIndex.中文_第X节
        数字_2Ji.Style_Index = E_StyleIndex.数字_2Ji
        数字_3Ji.Style_Index = E_StyleIndex.数字_3Ji
        数字_4Ji.Style_Index = E_StyleIndex.数字_4Ji
        中文_一二三.Style_Index = E_StyleIndex.中文_一二三
        中文_单圆括号一二三.Style_Index = E_StyleIndex.中文_单圆括号一二三
        中文_双圆括号一二三.Style_Index = E_StyleIndex.中文_双圆括号一二三
        中文_双方括号一二三.Style_Index = E_StyleIndex.中文_双方括号一二三
        数字_123.Style_Index = E_StyleIndex.数字_123
        数字_单圆括号123.Style_Index = E_StyleIndex.数字_单圆括号123
        数字_双圆括号123.Style_Index = E_StyleIndex.数字_双圆括号123
        数字_双方括号123.Style_Index = E_StyleIndex.数字_双方括号123
        数字_2AJi.Style_Index = E_StyleIndex.数字_2AJi
        数字_3AJi.Style_Index = E_StyleIndex.数字_3AJi
        数字_4AJi.Style_Index = E_StyleIndex.数字_4AJi
        英文_ABC.Style_Index = E_StyleIndex.英文_ABC
        英文_单圆括号ABC.Style_Index = E_StyleIndex.英文_单圆括号ABC
        英文_双圆括号ABC.Style_Index = E_StyleIndex.英文_双圆括号ABC
        英文_双方括号ABC.Style_Index = E_StyleIndex.英文_双方括号ABC
        英文_小写abc.Style_Index = E_StyleIndex.英文_小写abc
        英文_小写单圆括号abc.Style_Index = E_StyleIndex.英文_小写单圆括号abc
        英文_小写双圆括号abc.Style_Index = E_StyleIndex.英文_小写双圆括号abc
        英文_小写双方括号abc.Style_Index = E_StyleIndex.英文_小写双方括号abc
        特殊字符_圈123.Style_Index = E_StyleIndex.特殊字符_圈123
        特殊字符_罗马123.Style_Index = E_StyleIndex.特殊字符_罗马123
        '===
        中文_前言序言引言.Style_Index = E_StyleIndex.中文_前言序言引言
        中文_摘要.Style_Index = E_StyleIndex.中文_摘要
        英文_Abstract.Style_Index = E_StyleIndex.英文_Abstract
        中文_关键字.Style_Index = E_StyleIndex.中文_关键字
        英文_KeyWords.Style_Index = E_StyleIndex.英文_KeyWords
        英文_Chapter.Style_Index = E_StyleIndex.英文_Chapter
        中文_参考文献.Style_Index = E_StyleIndex.中文_参考文献
        英文_References.Style_Index = E_StyleIndex.英文_References
        中文_附录.Style_Index = E_StyleIndex.中文_附录
        中文_附件.Style_Index = E_StyleIndex.中文_附件
        英文_Appendix.Style_Index = E_StyleIndex.英文_Appendix
        中文_注注释.Style_Index = E_StyleIndex.中文_注注释
        中文_例示例.Style_Index = E_StyleIndex.中文_例示例
        中文_日期.Style_Index = E_StyleIndex.中文_日期
        中文_资料数据.Style_Index = E_StyleIndex.中文_资料数据
        中文_作者.Style_Index = E_StyleIndex.中文_作者
        中文_无编号中文短段落.Style_Index = E_StyleIndex.中文_无编号中文短段落
        浮动式图形.Style_Index = E_StyleIndex.浮动式图形
        嵌入式图形.Style_Index = E_StyleIndex.嵌入式图形
        中文_公式.Style_Index = E_StyleIndex.中文_公式
        中文_图标题.Style_Index = E_StyleIndex.中文_图标题
        英文_Fig.Style_Index = E_StyleIndex.英文_Fig
        中文_表标题.Style_Index = E_StyleIndex.中文_表标题
        英文_Tab.Style_Index = E_StyleIndex.英文_Tab
        表格_首行.Style_Index = E_StyleIndex.表格_首行
        表格_内容.Style_Index = E_StyleIndex.表格_内容
        表格_副标题栏2.Style_Index = E_StyleIndex.表格_副标题栏2
        表格_副标题栏1.Style_Index = E_StyleIndex.表格_副标题栏1
        表格_单位.Style_Index = E_StyleIndex.表格_单位
        表格_制表栏.Style_Index = E_StyleIndex.表格_制表栏
        表格_续上表.Style_Index = E_StyleIndex.表格_续上表
        '===
        中文_页眉.Style_Index = E_StyleIndex.中文_页眉
        中文_页脚.Style_Index = E_StyleIndex.中文_页脚
        中文_脚注.Style_Index = E_StyleIndex.中文_脚注
        中文_尾注.Style_Index = E_StyleIndex.中文_尾注
        中文_目录.Style_Index = E_StyleIndex.中文_目录
        英文_Contents.Style_Index = E_StyleIndex.英文_Contents
        目录_图表标题.Style_Index = E_StyleIndex.目录_图表标题
        目录_主目录1级.Style_Index = E_StyleIndex.目录_主目录1级
        目录_主目录2级.Style_Index = E_StyleIndex.目录_主目录2级
        目录_主目录3级.Style_Index = E_StyleIndex.目录_主目录3级
        目录_图表目录1级.Style_Index = E_StyleIndex.目录_图表目录1级
        目录_英文1级.Style_Index = E_StyleIndex.目录_英文1级
        目录_英文2级.Style_Index = E_StyleIndex.目录_英文2级
        目录_英文3级.Style_Index = E_StyleIndex.目录_英文3级
        '===
        自定义1.Style_Index = E_StyleIndex.自定义1
        自定义2.Style_Index = E_StyleIndex.自定义2
        自定义3.Style_Index = E_StyleIndex.自定义3
        自定义4.Style_Index = E_StyleIndex.自定义4
        自定义5.Style_Index = E_StyleIndex.自定义5
        自定义6.Style_Index = E_StyleIndex.自定义6
        自定义7.Style_Index = E_StyleIndex.自定义7
        自定义8.Style_Index = E_StyleIndex.自定义8
        自定义9.Style_Index = E_StyleIndex.自定义9
        自定义10.Style_Index = E_StyleIndex.自定义10
        自定义11.Style_Index = E_StyleIndex.自定义11
        自定义12.Style_Index = E_StyleIndex.自定义12
        自定义13.Style_Index = E_StyleIndex.自定义13
        自定义14.Style_Index = E_StyleIndex.自定义14
        自定义15.Style_Index = E_StyleIndex.自定义15
        自定义扩展1.Style_Index = E_StyleIndex.自定义扩展1
        自定义扩展2.Style_Index = E_StyleIndex.自定义扩展2
        自定义扩展3.Style_Index = E_StyleIndex.自定义扩展3
        自定义扩展4.Style_Index = E_StyleIndex.自定义扩展4
        自定义扩展5.Style_Index = E_StyleIndex.自定义扩展5
        自定义扩展6.Style_Index = E_StyleIndex.自定义扩展6
        自定义扩展7.Style_Index = E_StyleIndex.自定义扩展7
        自定义扩展8.Style_Index = E_StyleIndex.自定义扩展8
        自定义扩展9.Style_Index = E_StyleIndex.自定义扩展9
        自定义扩展10.Style_Index = E_StyleIndex.自定义扩展10
        自定义扩展11.Style_Index = E_StyleIndex.自定义扩展11
        自定义扩展12.Style_Index = E_StyleIndex.自定义扩展12
        自定义扩展13.Style_Index = E_StyleIndex.自定义扩展13
        自定义扩展14.Style_Index = E_StyleIndex.自定义扩展14
        自定义扩展15.Style_Index = E_StyleIndex.自定义扩展15
        自定义扩展16.Style_Index = E_StyleIndex.自定义扩展16
        自定义扩展17.Style_Index = E_StyleIndex.自定义扩展17
        自定义扩展18.Style_Index = E_StyleIndex.自定义扩展18
        自定义扩展19.Style_Index = E_StyleIndex.自定义扩展19
        自定义扩展20.Style_Index = E_StyleIndex.自定义扩展20
        自定义扩展21.Style_Index = E_StyleIndex.自定义扩展21
        自定义扩展22.Style_Index = E_StyleIndex.自定义扩展22
        自定义扩展23.Style_Index = E_StyleIndex.自定义扩展23
        自定义扩展24.Style_Index = E_StyleIndex.自定义扩展24
        自定义扩展25.Style_Index = E_StyleIndex.自定义扩展25
        自定义扩展26.Style_Index = E_StyleIndex.自定义扩展26
        自定义扩展27.Style_Index = E_StyleIndex.自定义扩展27
        自定义扩展28.Style_Index = E_StyleIndex.自定义扩展28
        自定义扩展29.Style_Index = E_StyleIndex.自定义扩展29
        自定义扩展30.Style_Index = E_StyleIndex.自定义扩展30
        项目符号1.Style_Index = E_StyleIndex.项目符号1
        项目符号2.Style_Index = E_StyleIndex.项目符号2
        项目符号3.Style_Index = E_StyleIndex.项目符号3
        项目符号4.Style_Index = E_StyleIndex.项目符号4
        项目符号5.Style_Index = E_StyleIndex.项目符号5
        项目符号6.Style_Index = E_StyleIndex.项目符号6
        项目符号7.Style_Index = E_StyleIndex.项目符号7
        项目符号8.Style_Index = E_StyleIndex.项目符号8
        项目符号9.Style_Index = E_StyleIndex.项目符号9
        项目符号10.Style_Index = E_StyleIndex.项目符号10
        项目符号11.Style_Index = E_StyleIndex.项目符号11
        项目符号12.Style_Index = E_StyleIndex.项目符号12
        '===
        歧义编号数字_123低级别.Style_Index = E_StyleIndex.歧义编号数字_123低级别
        歧义编号中文_一二三低级别.Style_Index = E_StyleIndex.歧义编号中文_一二三低级别
        歧义编号中文_双圆括号一二三低级别.Style_Index = E_StyleIndex.歧义编号中文_双圆括号一二三低级别
        歧义编号低级别4.Style_Index = E_StyleIndex.歧义编号低级别4
        歧义编号低级别5.Style_Index = E_StyleIndex.歧义编号低级别5
        歧义编号低级别6.Style_Index = E_StyleIndex.歧义编号低级别6
        歧义编号低级别7.Style_Index = E_StyleIndex.歧义编号低级别7
        歧义编号低级别8.Style_Index = E_StyleIndex.歧义编号低级别8
        歧义编号低级别9.Style_Index = E_StyleIndex.歧义编号低级别9
        '==
        公文_正文文本.Style_Index = E_StyleIndex.公文_正文文本
        公文_密级.Style_Index = E_StyleIndex.公文_密级
        公文_发文机关.Style_Index = E_StyleIndex.公文_发文机关
        公文_发文号.Style_Index = E_StyleIndex.公文_发文号
        公文_文件标题.Style_Index = E_StyleIndex.公文_文件标题
        公文_主送单位.Style_Index = E_StyleIndex.公文_主送单位
        公文_摘要.Style_Index = E_StyleIndex.公文_摘要
        公文_目录.Style_Index = E_StyleIndex.公文_目录
        公文_附件目录.Style_Index = E_StyleIndex.公文_附件目录
        公文_附件标题.Style_Index = E_StyleIndex.公文_附件标题
        公文_附件.Style_Index = E_StyleIndex.公文_附件
        公文_发文日期.Style_Index = E_StyleIndex.公文_发文日期
        公文_主题词.Style_Index = E_StyleIndex.公文_主题词
        公文_抄送及发文机关.Style_Index = E_StyleIndex.公文_抄送及发文机关
        公文_中文一二三.Style_Index = E_StyleIndex.公文_中文一二三
        公文_中文括号一二三.Style_Index = E_StyleIndex.公文_中文括号一二三
        公文_数字123.Style_Index = E_StyleIndex.公文_数字123
        公文_数字括号123.Style_Index = E_StyleIndex.公文_数字括号123

        公文_表标题.Style_Index = E_StyleIndex.公文_表标题
        公文_图标题.Style_Index = E_StyleIndex.公文_图标题
        公文_表首行.Style_Index = E_StyleIndex.公文_表首行
        公文_表内容.Style_Index = E_StyleIndex.公文_表内容
        公文_备注.Style_Index = E_StyleIndex.公文_备注
        '===

        数字_5Ji.Name = "数字_5Ji"
        中文_段落.Name = "中文_段落"
        正文处理.Name = "正文处理"
        中文_第X篇.Name = "中文_第X篇"
        中文_第X章.Name = "中文_第X章"
        中文_第X节.Name = "中文_第X节"
        数字_2Ji.Name = "数字_2Ji"
        数字_3Ji.Name = "数字_3Ji"
        数字_4Ji.Name = "数字_4Ji"
        数字_2AJi.Name = "数字_2AJi"
        数字_3AJi.Name = "数字_3AJi"
        数字_4AJi.Name = "数字_4AJi"
        中文_一二三.Name = "中文_一二三"
        中文_单圆括号一二三.Name = "中文_单圆括号一二三"
        中文_双圆括号一二三.Name = "中文_双圆括号一二三"
        中文_双方括号一二三.Name = "中文_双方括号一二三"

        数字_123.Name = "数字_123"
        数字_单圆括号123.Name = "数字_单圆括号123"
        数字_双圆括号123.Name = "数字_双圆括号123"
        数字_双方括号123.Name = "数字_双方括号123"

        英文_ABC.Name = "英文_ABC"
        英文_单圆括号ABC.Name = "英文_单圆括号ABC"
        英文_双圆括号ABC.Name = "英文_双圆括号ABC"
        英文_双方括号ABC.Name = "英文_双方括号ABC"
        英文_小写abc.Name = "英文_小写abc"
        英文_小写单圆括号abc.Name = "英文_小写单圆括号abc"
        英文_小写双圆括号abc.Name = "英文_小写双圆括号abc"
        英文_小写双方括号abc.Name = "英文_小写双方括号abc"

        特殊字符_圈123.Name = "特殊字符_圈123"
        特殊字符_罗马123.Name = "特殊字符_罗马123"
        '===
        中文_关键字.Name = "中文_关键字"
        英文_KeyWords.Name = "英文_KeyWords"
        '==
        中文_前言序言引言.Name = "中文_前言序言引言"
        英文_Chapter.Name = "英文_Chapter"
        '==
        英文_References.Name = "英文_References"
        英文_Appendix.Name = "英文_Appendix"
        中文_附录.Name = "中文_附录"
        中文_附件.Name = "中文_附件"
        '===
        中文_注注释.Name = "中文_注注释"
        中文_例示例.Name = "中文_例示例"
        中文_日期.Name = "中文_日期"
        '===
        中文_摘要.Name = "中文_摘要"
        英文_Abstract.Name = "英文_Abstract"
        '==
        中文_目录.Name = "中文_目录"
        目录_图表标题.Name = "目录_图表标题"
        英文_Contents.Name = "英文_Contents"
        目录_主目录1级.Name = "目录_主目录1级"
        目录_主目录2级.Name = "目录_主目录2级"
        目录_主目录3级.Name = "目录_主目录3级"
        目录_图表目录1级.Name = "目录_图表目录1级"
        目录_英文1级.Name = "目录_英文1级"
        目录_英文2级.Name = "目录_英文2级"
        目录_英文3级.Name = "目录_英文3级"
        '===
        中文_图标题.Name = "中文_图标题"
        中文_表标题.Name = "中文_表标题"
        '==
        英文_Tab.Name = "英文_Tab"
        英文_Fig.Name = "英文_Fig"
        '===
        浮动式图形.Name = "浮动式图形"
        嵌入式图形.Name = "嵌入式图形"
        '==
        表格_首行.Name = "表格_首行"
        表格_内容.Name = "表格_内容"
        表格_副标题栏2.Name = "表格_副标题栏2"
        表格_副标题栏1.Name = "表格_副标题栏1"
        表格_单位.Name = "表格_单位"
        表格_制表栏.Name = "表格_制表栏"
        表格_续上表.Name = "表格_续上表"
        '===
        中文_公式.Name = "中文_公式"
        '===
        中文_无编号中文短段落.Name = "中文_无编号中文短段落"
        中文_参考文献.Name = "中文_参考文献"
        中文_作者.Name = "中文_作者"
        中文_资料数据.Name = "中文_资料数据"
        '===
        自定义1.Name = "自定义1"
        自定义2.Name = "自定义2"
        自定义3.Name = "自定义3"
        自定义4.Name = "自定义4"
        自定义5.Name = "自定义5"
        自定义6.Name = "自定义6"
        自定义7.Name = "自定义7"
        自定义8.Name = "自定义8"
        自定义9.Name = "自定义9"
        自定义10.Name = "自定义10"
        自定义11.Name = "自定义11"
        自定义12.Name = "自定义12"
        自定义13.Name = "自定义13"
        自定义14.Name = "自定义14"
        自定义15.Name = "自定义15"
        自定义扩展1.Name = "自定义扩展1"
        自定义扩展2.Name = "自定义扩展2"
        自定义扩展3.Name = "自定义扩展3"
        自定义扩展4.Name = "自定义扩展4"
        自定义扩展5.Name = "自定义扩展5"
        自定义扩展6.Name = "自定义扩展6"
        自定义扩展7.Name = "自定义扩展7"
        自定义扩展8.Name = "自定义扩展8"
        自定义扩展9.Name = "自定义扩展9"
        自定义扩展10.Name = "自定义扩展10"
        自定义扩展11.Name = "自定义扩展11"
        自定义扩展12.Name = "自定义扩展12"
        自定义扩展13.Name = "自定义扩展13"
        自定义扩展14.Name = "自定义扩展14"
        自定义扩展15.Name = "自定义扩展15"
        自定义扩展16.Name = "自定义扩展16"
        自定义扩展17.Name = "自定义扩展17"
        自定义扩展18.Name = "自定义扩展18"
        自定义扩展19.Name = "自定义扩展19"
        自定义扩展20.Name = "自定义扩展20"
        自定义扩展21.Name = "自定义扩展21"
        自定义扩展22.Name = "自定义扩展22"
        自定义扩展23.Name = "自定义扩展23"
        自定义扩展24.Name = "自定义扩展24"
        自定义扩展25.Name = "自定义扩展25"
        自定义扩展26.Name = "自定义扩展26"
        自定义扩展27.Name = "自定义扩展27"
        自定义扩展28.Name = "自定义扩展28"
        自定义扩展29.Name = "自定义扩展29"
        自定义扩展30.Name = "自定义扩展30"
        '===
        项目符号1.Name = "项目符号1"
        项目符号2.Name = "项目符号2"
        项目符号3.Name = "项目符号3"
        项目符号4.Name = "项目符号4"
        项目符号5.Name = "项目符号5"
        项目符号6.Name = "项目符号6"
        项目符号7.Name = "项目符号7"
        项目符号8.Name = "项目符号8"
        项目符号9.Name = "项目符号9"
        项目符号10.Name = "项目符号10"
        项目符号11.Name = "项目符号11"
        项目符号12.Name = "项目符号12"
        '===
        歧义编号数字_123低级别.Name = "歧义编号数字_123低级别"
        歧义编号中文_一二三低级别.Name = "歧义编号中文_一二三低级别"
        歧义编号中文_双圆括号一二三低级别.Name = "歧义编号中文_双圆括号一二三低级别"
        歧义编号低级别4.Name = "歧义编号低级别4"
        歧义编号低级别5.Name = "歧义编号低级别5"
        歧义编号低级别6.Name = "歧义编号低级别6"
        歧义编号低级别7.Name = "歧义编号低级别7"
        歧义编号低级别8.Name = "歧义编号低级别8"
        歧义编号低级别9.Name = "歧义编号低级别9"
        '===
        中文_页眉.Name = "中文_页眉"
        中文_页脚.Name = "中文_页脚"
        中文_脚注.Name = "中文_脚注"
        中文_尾注.Name = "中文_尾注"
        '===
        公文_正文文本.Name = "公文_正文文本"
        公文_密级.Name = "公文_密级"
        公文_发文机关.Name = "公文_发文机关"
        公文_发文号.Name = "公文_发文号"
        公文_文件标题.Name = "公文_文件标题"
        公文_主送单位.Name = "公文_主送单位"
        公文_摘要.Name = "公文_摘要"
        公文_目录.Name = "公文_目录"
        公文_附件目录.Name = "公文_附件目录"
        公文_附件标题.Name = "公文_附件标题"
        公文_附件.Name = "公文_附件"
        公文_发文日期.Name = "公文_发文日期"
        公文_主题词.Name = "公文_主题词"
        公文_抄送及发文机关.Name = "公文_抄送及发文机关"
        公文_中文一二三.Name = "公文_中文一二三"
        公文_中文括号一二三.Name = "公文_中文括号一二三"
        公文_数字123.Name = "公文_数字123"
        公文_数字括号123.Name = "公文_数字括号123"
        公文_表首行.Name = "公文_表首行"
        公文_表内容.Name = "公文_表内容"
        公文_备注.Name = "公文_备注"
        '===
        公文_表标题.Name = "公文_表标题"
        公文_图标题.Name = "公文_图标题"
    End Sub
End Class
