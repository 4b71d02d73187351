' Captures one selection for processing: Word ranges for the selection, the part before it and its
' two ends, numeric end positions, scope and paragraph-position flags, descriptors of the first,
' separator and feature characters, page numbers, and for twelve Word collections a count before
' the selection, a count inside it and the collection itself. Range and collection fields hold COM
' references, so copying the structure shares those objects.
Option Explicit On
Public Structure Struct_选择区域
  Dim Rng_选择范围 As Microsoft.Office.Interop.Word.Range
  Dim Rng_前部范围 As Microsoft.Office.Interop.Word.Range
  Dim Rng_开始点 As Microsoft.Office.Interop.Word.Range
  Dim Rng_结束点 As Microsoft.Office.Interop.Word.Range
  ''' <summary>
  ''' These two positions are Long while the counts below are Integer, so storing one into an
  ''' Integer field narrows it and overflows past Integer.MaxValue.
  ''' </summary>
  Dim Int_开始点 As Long
  Dim Int_结束点 As Long
  '选择文本的区域，对于有的处理选择限于表格之类的
  Dim Bol_限于表格 As Boolean '20200302
  Dim Bol_包括表格 As Boolean
  Dim Bol_限于正文 As Boolean '20200302
  Dim Bol_包括正文 As Boolean
  Dim Bol_限于文本框 As Boolean
  Dim Bol_包括文本框 As Boolean
  '是否处理段落首尾字符
  Dim Bol_限于段首 As Boolean
  Dim Bol_限于段尾 As Boolean
  '是否处理段落中任意部分
  Dim Bol_段落中任何位置 As Boolean
  Dim Bol_段尾不包括标点 As Boolean
  Dim Bol_自动删除段首空格 As Boolean
  Dim Int_限于段首字符数 As Integer
  Dim Int_序号长度 As Integer

  ''' <summary>
  ''' Each character descriptor is kept three ways across these blocks: a length, the String, and an
  ''' Integer character code.
  ''' </summary>
  Dim len_首字符 As Integer
  Dim len_分隔符 As Integer
  Dim len_特征字符 As Integer

  Dim str_首字符 As String
  Dim str_分隔符 As String
  Dim str_特征字符 As String

  Dim asc_首字符 As Integer
  Dim asc_分隔符 As Integer
  Dim asc_特征字符 As Integer

  Dim page_开始点 As Integer
  Dim page_结束点 As Integer
  Dim page_页数 As Integer

  Dim Count_Tables_前部 As Integer
  Dim Count_Tables_范围 As Integer
  Dim Obj_Tables As Microsoft.Office.Interop.Word.Tables
  Dim Count_InlineShapes_前部 As Integer
  Dim Count_InlineShapes_范围 As Integer
  Dim Obj_InlineShapes As Microsoft.Office.Interop.Word.InlineShapes
  Dim Count_Shapes_前部 As Integer
  Dim Count_Shapes_范围 As Integer
  ''' <summary>
  ''' Shapes are held as a ShapeRange, unlike the other collection fields.
  ''' </summary>
  Dim Obj_Shapes As Microsoft.Office.Interop.Word.ShapeRange
  Dim Count_Fields_前部 As Integer
  Dim Count_Fields_范围 As Integer
  Dim Obj_Fields As Microsoft.Office.Interop.Word.Fields
  Dim Count_Hyperlinks_前部 As Integer
  Dim Count_Hyperlinks_范围 As Integer
  Dim Obj_Hyperlinks As Microsoft.Office.Interop.Word.Hyperlinks
  Dim Count_Frames_前部 As Integer
  Dim Count_Frames_范围 As Integer
  Dim Obj_Frames As Microsoft.Office.Interop.Word.Frames
  Dim Count_Endnotes_前部 As Integer
  Dim Count_Endnotes_范围 As Integer
  Dim Obj_Endnotes As Microsoft.Office.Interop.Word.Endnotes
  Dim Count_Footnotes_前部 As Integer
  Dim Count_Footnotes_范围 As Integer
  Dim Obj_Footnotes As Microsoft.Office.Interop.Word.Footnotes
  Dim Count_Sections_前部 As Integer
  Dim Count_Sections_范围 As Integer
  Dim Obj_Sections As Microsoft.Office.Interop.Word.Sections
  Dim Count_ListParagraphs_前部 As Integer
  Dim Count_ListParagraphs_范围 As Integer
  Dim Obj_ListParagraphs As Microsoft.Office.Interop.Word.ListParagraphs
  Dim Count_Comments_前部 As Integer
  Dim Count_Comments_范围 As Integer
  Dim Obj_Comments As Microsoft.Office.Interop.Word.Comments
  Dim Count_Revisions_前部 As Integer
  Dim Count_Revisions_范围 As Integer
  Dim Obj_Revisions As Microsoft.Office.Interop.Word.Revisions
End Structure
