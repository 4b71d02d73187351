''' <summary>
''' Carries one numbering comparison against a standard library: the library name, match result and
''' hint text, the document's own number and name, and the matched entry's fields.
''' </summary>
Public Structure Struct_标准库比对
  Dim str标准库 As String         '相应的标准库文件的文件名
  Dim str匹配结果 As String       '用于存储文中相应编号的比对结果，分别为：原编号十空格十标准文件中相同编号的序号，没有找到相应序号则为空值
  Dim str匹配提示信息 As String       '用于存储文中相应编号的比对提示信息，主要是后面的标准规范名称是否匹配的对比情况
  ''' <summary>
  ''' A Word COM Range, so copying this structure shares the same range object rather than
  ''' duplicating it.
  ''' </summary>
  Dim rng编号范围 As Microsoft.Office.Interop.Word.Range
  Dim str文中规范名称 As String
  Dim str文中规范编号 As String
  Dim str标准规范序号 As String
  Dim str标准规范编号 As String
  Dim str标准规范名称 As String
  Dim str专业类别 As String
  Dim str备注 As String
  ''' <summary>
  ''' Publication and effective dates are held as String, not Date.
  ''' </summary>
  Dim date发布日期 As String
  Dim date实施日期 As String

  Dim str文中规范名称2 As String   '第2标准库需要用到的变量
  Dim str文中规范编号2 As String
  Dim str标准规范序号2 As String
  Dim str标准规范编号2 As String
  Dim str标准规范名称2 As String
  Dim str专业类别2 As String
  Dim str备注2 As String
  Dim date发布日期2 As String
  Dim date实施日期2 As String

End Structure
