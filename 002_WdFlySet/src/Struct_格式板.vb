' Pairs a format name with Word font, paragraph, style, border and shading objects; copying the
' structure copies references, so copies share those Word objects.
Option Explicit On
Public Structure Struct_格式板
  Dim 格式名称 As String
  Dim 字体格式 As Microsoft.Office.Interop.Word.Font
  Dim 段落格式 As Microsoft.Office.Interop.Word.ParagraphFormat
  Dim 样式 As Microsoft.Office.Interop.Word.Style
  Dim 表格边框 As Microsoft.Office.Interop.Word.Borders
  Dim 表格首行底纹 As Microsoft.Office.Interop.Word.Shading
  Dim 表格内容底纹 As Microsoft.Office.Interop.Word.Shading

End Structure
