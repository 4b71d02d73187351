Option Explicit On
''' <summary>
''' One Boolean per recognisable paragraph kind. A new instance selects none.
''' </summary>
Public Structure Struct_选择编号
  ''' <summary>
  ''' Being a Structure, an instance is copied on assignment, so changing a flag on a copy leaves
  ''' the source as it was. Nothing here makes the flags exclusive, so several may be True at once.
  ''' </summary>
  Dim 忽略处理 As Boolean
  Dim 不特定_中文关键字 As Boolean
  Dim 不特定_英文关键字 As Boolean
  Dim 不特定_自定义 As Boolean
  Dim 不特定_项目符号 As Boolean
  ''' <summary>
  ''' 正文处理 and 正文处理不加粗 are separate flags. Nothing in the structure ties one to the other, so each
  ''' is set on its own.
  ''' </summary>
  Dim 正文处理 As Boolean
  Dim 正文处理不加粗 As Boolean
  ''' <summary>
  ''' Despite the Public_ prefix, this is a Boolean field like the others.
  ''' </summary>
  Dim Public_当前使用的格式 As Boolean
  ''' <summary>
  ''' The prefixes 中文_, 数字_, 英文_ and 特殊字符_ group the flags by name only. Every field is a plain
  ''' Boolean with the same default.
  ''' </summary>
  Dim 中文_段落 As Boolean
  Dim 中文_第X篇 As Boolean
  Dim 中文_第X章 As Boolean
  Dim 中文_第X节 As Boolean
  Dim 数字_2Ji As Boolean
  Dim 数字_3Ji As Boolean
  Dim 数字_4Ji As Boolean
  Dim 数字_2AJi As Boolean
  Dim 数字_3AJi As Boolean
  Dim 数字_4AJi As Boolean
  Dim 中文_一二三 As Boolean
  ''' <summary>
  ''' Each bracketed variant has its own field, so turning on 中文_一二三 does not turn on 中文_单圆括号一二三.
  ''' The same holds for the 数字_ and 英文_ families.
  ''' </summary>
  Dim 中文_单圆括号一二三 As Boolean
  Dim 中文_双圆括号一二三 As Boolean
  Dim 中文_双方括号一二三 As Boolean
  Dim 数字_123 As Boolean
  Dim 数字_单圆括号123 As Boolean
  Dim 数字_双圆括号123 As Boolean
  Dim 数字_双方括号123 As Boolean
  Dim 英文_ABC As Boolean
  Dim 英文_单圆括号ABC As Boolean
  Dim 英文_双圆括号ABC As Boolean
  Dim 英文_双方括号ABC As Boolean
  Dim 英文_小写abc As Boolean
  Dim 英文_小写单圆括号abc As Boolean
  Dim 英文_小写双圆括号abc As Boolean
  Dim 英文_小写双方括号abc As Boolean
  Dim 特殊字符_圈123 As Boolean
  Dim 特殊字符_罗马123 As Boolean
  Dim 中文_前言序言引言 As Boolean
  Dim 中文_摘要 As Boolean
  Dim 英文_Abstract As Boolean
  Dim 中文_关键字 As Boolean
  Dim 英文_KeyWords As Boolean
  Dim 英文_Chapter As Boolean
  Dim 中文_参考文献 As Boolean
  Dim 英文_References As Boolean
  Dim 中文_附录 As Boolean
  Dim 中文_附件 As Boolean
  Dim 英文_Appendix As Boolean
  Dim 中文_注注释 As Boolean
  Dim 中文_例示例 As Boolean
  Dim 中文_日期 As Boolean
  Dim 中文_资料数据 As Boolean
  Dim 中文_作者 As Boolean
  Dim 中文_无编号中文短段落 As Boolean
  Dim 浮动式图形 As Boolean
  Dim 嵌入式图形 As Boolean
  Dim 中文_公式 As Boolean
  Dim 中文_图标题 As Boolean
  Dim 英文_Fig As Boolean
  Dim 中文_表标题 As Boolean
  Dim 英文_Tab As Boolean
  ''' <summary>
  ''' The 表格_ flags name table parts one by one. 表格_副标题栏2 is declared before 表格_副标题栏1.
  ''' </summary>
  Dim 表格_首行 As Boolean
  Dim 表格_内容 As Boolean
  Dim 表格_副标题栏2 As Boolean
  Dim 表格_副标题栏1 As Boolean
  Dim 表格_单位 As Boolean
  Dim 表格_制表栏 As Boolean
  Dim 表格_续上表 As Boolean
  Dim 中文_页眉 As Boolean
  Dim 中文_页脚 As Boolean
  Dim 中文_脚注 As Boolean
  Dim 中文_尾注 As Boolean
  Dim 中文_目录 As Boolean
  Dim 英文_Contents As Boolean
  Dim 目录_图表标题 As Boolean
  ''' <summary>
  ''' Table-of-contents flags stop at level 3 for both the main and the English entries, and the
  ''' chart contents have only 目录_图表目录1级. A deeper level needs a new field.
  ''' </summary>
  Dim 目录_主目录1级 As Boolean
  Dim 目录_主目录2级 As Boolean
  Dim 目录_主目录3级 As Boolean
  Dim 目录_图表目录1级 As Boolean
  Dim 目录_英文1级 As Boolean
  Dim 目录_英文2级 As Boolean
  Dim 目录_英文3级 As Boolean
  ''' <summary>
  ''' 项目符号1 to 6 and 自定义1 to 15 are fixed numbered slots. A new slot means a new field, because the
  ''' structure holds no array.
  ''' </summary>
  Dim 项目符号1 As Boolean
  Dim 项目符号2 As Boolean
  Dim 项目符号3 As Boolean
  Dim 项目符号4 As Boolean
  Dim 项目符号5 As Boolean
  Dim 项目符号6 As Boolean
  Dim 自定义1 As Boolean
  Dim 自定义2 As Boolean
  Dim 自定义3 As Boolean
  Dim 自定义4 As Boolean
  Dim 自定义5 As Boolean
  Dim 自定义6 As Boolean
  Dim 自定义7 As Boolean
  Dim 自定义8 As Boolean
  Dim 自定义9 As Boolean
  Dim 自定义10 As Boolean
  Dim 自定义11 As Boolean
  Dim 自定义12 As Boolean
  Dim 自定义13 As Boolean
  Dim 自定义14 As Boolean
  Dim 自定义15 As Boolean

End Structure
