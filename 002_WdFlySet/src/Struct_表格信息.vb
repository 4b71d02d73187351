' Records one table's width, hint, page and title texts, border and shape flags, and colour,
' sharing most field names with Struct_嵌入图形.
Option Explicit On
Public Structure Struct_表格信息 '用于处理标题识别值中使用的结构变量的单独名为的struct表格的index值
  '表格宽度单位磅，可以作为横向表格判断的参考
  Dim 表格宽度 As Integer
  Dim 提示图标 As Integer
  Dim ye_start As Integer
  Dim ye_end As Integer
  Dim 标题内容 As String
  Dim 注释内容 As String
  Dim 首行内容 As String
  Dim 页数信息 As String
  Dim 提示类型 As String
  Dim 提示信息 As String
  Dim 实边框表格 As Boolean
  Dim 虚边框表格 As Boolean
  Dim 含虚边框表格 As Boolean
  Dim 横向表格 As Boolean
  Dim 跨页表格 As Boolean
  Dim 单列表格 As Boolean
  Dim 单行表格 As Boolean
  Dim 提示颜色 As Drawing.Color
End Structure
