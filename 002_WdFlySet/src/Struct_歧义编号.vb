' Holds Boolean switches for three numbering families (Arabic digits, Chinese numerals, and
' Chinese numerals in round brackets), each with four numbered conditions and a fuzzy-judgement
' flag; all start False.
Option Explicit On
Public Structure Struct_歧义编号
  Dim 数字_123高级别判断条件1 As Boolean
  Dim 数字_123高级别判断条件2 As Boolean
  Dim 数字_123高级别判断条件3 As Boolean
  Dim 数字_123高级别判断条件4 As Boolean
  Dim 数字_123高级别模糊判断 As Boolean

  Dim 中文_一二三高级别判断条件1 As Boolean
  Dim 中文_一二三高级别判断条件2 As Boolean
  Dim 中文_一二三高级别判断条件3 As Boolean
  Dim 中文_一二三高级别判断条件4 As Boolean
  Dim 中文_一二三高级别模糊判断 As Boolean

  Dim 中文_双圆括号一二三高级别判断条件1 As Boolean
  Dim 中文_双圆括号一二三高级别判断条件2 As Boolean
  Dim 中文_双圆括号一二三高级别判断条件3 As Boolean
  Dim 中文_双圆括号一二三高级别判断条件4 As Boolean
  Dim 中文_双圆括号一二三高级别模糊判断 As Boolean

End Structure
