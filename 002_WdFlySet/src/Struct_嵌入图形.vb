' Per-graphic record sharing most field names with Struct_表格信息, but with size text and a single
' in-table flag in place of that type's first-row text and table-shape flags.
Option Explicit On
Public Structure Struct_嵌入图形
  Dim 提示图标 As Integer
  Dim ye_start As Integer
  Dim ye_end As Integer
  Dim 标题内容 As String
  Dim 注释内容 As String
  Dim 尺寸信息 As String
  Dim 页数信息 As String
  Dim 提示类型 As String
  Dim 提示信息 As String
  Dim 表格内 As Boolean
  Dim 提示颜色 As System.Drawing.Color
End Structure
