' Describes one paragraph number: its E_StyleIndex type, length, integer value and characters.
Option Explicit On
Public Structure Struct_段落编号
  Dim 编号类型 As E_StyleIndex
  Dim 编号长度 As Integer
  Dim 编号值 As Integer
  Dim 编号字符 As String
End Structure
