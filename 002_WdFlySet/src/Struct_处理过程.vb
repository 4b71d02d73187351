' Groups fourteen String fields, one named after each processing step; as a structure it is copied
' field by field on assignment, and each field starts as Nothing.
Option Explicit On
Public Structure Struct_处理过程
  Dim Str_登录 As String
  Dim Str_一键处理 As String
  Dim Str_正文处理 As String
  Dim Str_预处理 As String
  Dim Str_清除格式并重新设置 As String
  Dim Str_段落或标题排版 As String
  Dim Str_大纲修复 As String
  Dim Str_任意序号处理 As String
  Dim Str_表格处理 As String
  Dim Str_嵌入式图形处理 As String
  Dim Str_浮动式图形处理 As String
  Dim Str_页面设置 As String
  Dim Str_检查编号 As String
  Dim Str_检查重复标点等次数 As String

End Structure
