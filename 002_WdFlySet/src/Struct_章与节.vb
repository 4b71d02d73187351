' Holds the recognition settings for part, chapter and section headings: identifying characters,
' separators with their character codes, spacing lengths, exclusion word lists, quantifier-check
' switches and a marker colour.
Option Explicit On
Public Structure Struct_章与节
  Dim 篇识别首字 As String      '识别的篇的标识字母，不含排除的字符，该变量配合类型8时需要
  Dim 篇识别次字 As String      '识别的篇的标识字母，可以包含排除的字符
  Dim 章识别首字 As String      '识别的章的标识字母，不含排除的字符，该变量配合类型0使用时需要
  Dim 章识别次字 As String      '识别的章的标识字母，可以包含排除的字符
  Dim 节识别首字 As String      '识别的节的标识字母，不含排除的字符，该变量配合类型2使用时需要
  Dim 节识别次字 As String      '识别的节的标识字母，可以包含排除的字符
  ''' <summary>
  ''' Both separators are single Char values, so a separator longer than one character cannot be
  ''' stored in these fields.
  ''' </summary>
  Dim 分隔符1 As Char           '序号第一级分隔符，一般是第一个小数点
  Dim 分隔符2 As Char           '序号第二级分隔符，一般是第二个小数点
  Dim 分隔符间隔长度 As Integer '该变量主要用于处理罗马数字
  Dim 中文编号长度 As Integer   '用于标识不同长度的中文编号多少位
  Dim 该级别前大纲段落强制处理 As Integer
  Dim 标点_序号检查 As String
  Dim 中文_一二三编号需要排除的词组 As String
  Dim 数字_123编号需要排除的词组 As String
  Dim 数字_1点1编号需要排除的词组 As String
  Dim 中文_一二三编号检测量词 As Boolean
  Dim 数字_123编号检测量词 As Boolean
  Dim 数字_1点1编号检测量词 As Boolean
  Dim 中文_需要排除的全部量词 As String
  Dim 颜色_特殊标识 As System.Drawing.Color
  Dim ASC_分隔符1 As Integer        '存放分隔符一的ASC码，用于避免小数点在不同路径的设置不同造成的影响
  Dim ASC_分隔符2 As Integer        '存放分隔符二的ASC码，用于避免小数点在不同路径的设置不同造成的影响
  Dim 分隔符间隔长度_2j As Integer
  Dim 分隔符间隔长度_3j As Integer
  Dim 分隔符间隔长度_4j As Integer
End Structure
