' Names a header and footer scheme with a keyword, three Boolean switches for header, footer and
' page number, and eight Struct_HeaderFooter fields covering primary, first, odd and even pages
' for both header and footer.
Option Explicit On
Public Structure Struct_页眉页脚
  Dim 名称 As String
  Dim 关键字 As String
  Dim 页眉设置 As Boolean
  Dim 页脚设置 As Boolean
  Dim 页码设置 As Boolean
  Dim 页眉结构_主页 As Struct_HeaderFooter
  Dim 页眉结构_首页 As Struct_HeaderFooter
  Dim 页眉结构_奇数页 As Struct_HeaderFooter
  Dim 页眉结构_偶数页 As Struct_HeaderFooter
  Dim 页脚结构_主页 As Struct_HeaderFooter
  Dim 页脚结构_首页 As Struct_HeaderFooter
  Dim 页脚结构_奇数页 As Struct_HeaderFooter
  Dim 页脚结构_偶数页 As Struct_HeaderFooter
End Structure
