' Holds six String arrays, one per numbering style; each is Nothing until assigned.
Option Explicit On
Public Structure Struct_编号检查
  Dim 编号检查_数字_123() As String
  Dim 编号检查_中文_一二三() As String
  Dim 编号检查_英文_大写ABC() As String
  Dim 编号检查_英文_小写abc() As String
  Dim 编号检查_特殊字符_圈123() As String
  Dim 编号检查_特殊字符_罗马123() As String
End Structure
