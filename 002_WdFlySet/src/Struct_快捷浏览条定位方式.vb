' Holds one Integer highlight colour and Boolean switches for locating fields, lists, highlights,
' section starts, table parts and graphics; a freshly declared value has every switch False and
' colour 0.
Option Explicit On
Public Structure Struct_快捷浏览条定位方式
  Dim 突出显示颜色 As Integer
  Dim 域范围 As Boolean
  Dim 域段落 As Boolean
  Dim 域突出显示 As Boolean
  Dim 列表范围 As Boolean
  Dim 列表段落 As Boolean
  Dim 列表突出显示 As Boolean
  Dim 突显范围 As Boolean
  Dim 突显段落 As Boolean
  Dim 替换为新突出显示 As Boolean
  Dim 节首 As Boolean
  Dim 节首段落 As Boolean
  Dim 全表 As Boolean
  Dim 表首行 As Boolean
  Dim 表首列 As Boolean
  Dim 表非首行 As Boolean
  Dim 表最后1行 As Boolean
  Dim 表最后1列 As Boolean
  Dim 表前1行 As Boolean
  Dim 表后1行 As Boolean
  Dim 表选中部位加突出显示 As Boolean
  Dim 浮动式图形 As Boolean
  Dim 浮动式图形最近段落 As Boolean
  Dim 嵌入式图形 As Boolean
  Dim 嵌入式图形所在段落 As Boolean
  Dim 图前1行 As Boolean
  Dim 图后1行 As Boolean
End Structure
