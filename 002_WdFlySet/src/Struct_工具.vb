' Holds tool settings in two prefixed groups: the 批量替换 fields carry find and replace text and
' formats, the 前限制 and 后限制 strings, tab and item indexes, highlight colour, length and position
' limits, match switches and table or non-table scope, while the 上下标设置 fields carry per-category
' switches, match options and character strings. As a structure it is copied on assignment, and
' unset fields read as Nothing, 0 or False.
Option Explicit On
Public Structure Struct_工具
  ' 状态字符存储片段名称
  Dim 批量替换_批量列表字符串 As String
  Dim 批量替换_快捷配置名称 As String
  Dim 批量替换_查找字符串 As String
  Dim 批量替换_查找格式 As String
  Dim 批量替换_替换字符串 As String
  Dim 批量替换_替换格式 As String
  Dim 批量替换模式_前限制 As String
  Dim 批量替换模式_后限制 As String
  Dim 批量替换_选中的TAB序号 As Integer
  Dim 批量替换_通用选中的项目序号 As Integer
  Dim 批量替换_定制选中的项目序号 As Integer
  Dim 批量替换_突出显示颜色 As Integer
  Dim 批量替换_段落长度限制 As Integer
  Dim 批量替换_目标位置限制 As Integer
  Dim 批量替换模式_替换模式 As Boolean
  Dim 批量替换模式_字符串逐个分析 As Boolean
  Dim 批量替换模式_依次处理 As Boolean
  Dim 批量替换模式_使用通配符 As Boolean
  Dim 批量替换模式_整字匹配 As Boolean
  Dim 批量替换模式_区分大小写 As Boolean
  Dim 批量替换模式_区分全半角 As Boolean
  Dim 批量替换_限制长度外有效 As Boolean
  Dim 批量替换_限制位置外有效 As Boolean
  Dim 批量替换_表格区域 As Boolean
  Dim 批量替换_非表格区域 As Boolean

  ''' <summary>
  ''' Each of the six 上下标设置 categories has a Boolean switch here and, in the String block below, its
  ''' target text plus strings excluded before and after it; superscript, subscript and comparison
  ''' file also take whole-word, case and width options, while the endnote and footnote switches
  ''' have no strings.
  ''' </summary>
  Dim 上下标设置_统一单位符号处理 As Boolean
  Dim 上下标设置_上标处理 As Boolean
  Dim 上下标设置_整字匹配上标字符 As Boolean
  Dim 上下标设置_区分大小写上标字符 As Boolean
  Dim 上下标设置_区分全半角上标字符 As Boolean
  Dim 上下标设置_下标处理 As Boolean
  Dim 上下标设置_整字匹配下标字符 As Boolean
  Dim 上下标设置_区分大小写下标字符 As Boolean
  Dim 上下标设置_区分全半角下标字符 As Boolean
  Dim 上下标设置_参考文献处理 As Boolean
  Dim 上下标设置_科学计数处理 As Boolean
  Dim 上下标设置_比对文件处理 As Boolean
  Dim 上下标设置_整字匹配比对文件 As Boolean
  Dim 上下标设置_区分大小写比对文件 As Boolean
  Dim 上下标设置_区分全半角比对文件 As Boolean
  Dim 上下标设置_尾注上标处理 As Boolean
  Dim 上下标设置_脚注上标处理 As Boolean

  Dim 上下标设置_表格区域 As Boolean
  Dim 上下标设置_非表格区域 As Boolean

  Dim 上下标设置_统一单位符号字符 As String
  Dim 上下标设置_排除前方字符统一单位符号 As String
  Dim 上下标设置_排除后方字符统一单位符号 As String
  Dim 上下标设置_上标字符 As String
  Dim 上下标设置_排除前方字符上标字符 As String
  Dim 上下标设置_排除后方字符上标字符 As String
  Dim 上下标设置_下标字符 As String
  Dim 上下标设置_排除前方字符下标字符 As String
  Dim 上下标设置_排除后方字符下标字符 As String
  Dim 上下标设置_参考文献字符 As String
  Dim 上下标设置_排除前方字符参考文献 As String
  Dim 上下标设置_排除后方字符参考文献 As String
  Dim 上下标设置_科学计数字符 As String
  Dim 上下标设置_排除前方字符科学计数 As String
  Dim 上下标设置_排除后方字符科学计数 As String
  Dim 上下标设置_比对文件 As String
  Dim 上下标设置_排除前方字符比对文件 As String
  Dim 上下标设置_排除后方字符比对文件 As String
  Dim 上下标设置_突出显示颜色 As Integer
End Structure
