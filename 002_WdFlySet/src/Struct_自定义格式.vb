Option Explicit On
Imports System.Drawing
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
''' <summary>
''' One custom format. The Word.Font, Word.ParagraphFormat, Word.Style and Drawing.Font fields are
''' references shared by copies, while the value fields are copied. Style_Index and the four Style_
''' fallback fields start at E_StyleIndex value 0.
''' </summary>
Public Structure Struct_自定义格式
  Dim Style_Index As E_StyleIndex
  '自定义的格式的名称
  Dim Name As String
  '本格式对应的选择编号中的复选框的背景色，一般是按默认的设置，第一批设置完后会保存后就采用所设置的颜色
  Dim Color_颜色 As Drawing.Color
  '处理时需要特别单独对待
  Dim Boolean_序号单独处理 As Boolean
  '本格式处理时需要判断的段落长度，某些特定的地方会用到，比如脚注处理和回设段落
  Dim Len_判断长度 As Integer
  '处理本格式时，处理范围内是否允许分节
  Dim Boolean_是否分节 As Boolean
  '处理段落是否包含域，一般是指本式之后的，这在脚注时比较有用
  Dim Boolean_段落包含域时处理格式 As Boolean
  '是否使用样式设置段落格式
  Dim Boolean_与样式关联 As Boolean
  '用于识别段落的字符串，一般是指第一个非空格字符
  Dim Str_特征字符串 As String
  '字体前缀用于设置该格式处理时统一的前缀西文字体格式中文字体使用黑体，一般是未定制的态度中使用的，
  '如果已经定制，就使用定制处理中使用的西文字体
  Dim Str_Font_西文字体 As String

  '字体前缀用于设置该格式序号处理时统一的前缀西文字体格式中文字体使用黑体，一般是未定制的态度中使用的，
  '如果已经定制，就使用定制处理中使用的西文字体
  Dim Str_Font_序号西文字体 As String
  '单独设置格式时，不单独处理这个格式，为了达到跟其他格式不选中的效果
  Dim Boolean_是否处理 As Boolean
  '在忽略处理时该选项为真
  Dim Boolean_忽略处理 As Boolean
  '在重复数字1123带分词的编号用于支持用于设置格式板调用的是大纲级别，而不是字符串，主要是在1.1.2这种有多个表示符号的时候识别级别也是按第一个来做的
  Dim Boolean_模糊处理 As Boolean
  '是否为显示的格式
  Dim Boolean_是否显示 As Boolean
  '用于识别时是否要求整字符匹配
  Dim Boolean_整字匹配 As Boolean
  '格式中使用的中文的字体
  Dim Font_中文字体 As Drawing.Font
  '格式中使用的西文的字体，对于序号处理时，也是直接使用的这个对象，没有另外设置之类
  Dim Word_Font As Word.Font
  '段落格式
  Dim Word_Paragraphs As Word.ParagraphFormat

  ''' <summary>
  ''' Separate numbering-font slots next to Font_中文字体 and Word_Font. Both start as Nothing.
  ''' </summary>
  Dim Font_序号中文字体 As Drawing.Font
  Dim Word_序号Font As Word.Font

  '开启修正序号后空格后，就会将本格式后面所有空格都自动改为指定的空格，如果对于有的情况不一样的，就不用
  Dim Boolean_自动修正序号后空格 As Boolean
  '开启修正序号要求分隔符后，就修正序号后面跟_.的情况
  Dim Boolean_修正序号要求分隔符 As Boolean
  '指定修正序号后空格的字符
  Dim Str_序号后空格 As String
  '当前编号，主要在多级编号时使用，如有些多级列表序号连续，但有些不连续，通过该归零，可以一直获得连续的编号
  Dim Int_当前编号 As Integer
  ''' <summary>
  ''' Extra counters beside Int_当前编号. All four start at 0 and are kept separately.
  ''' </summary>
  Dim Int_当前编号2 As Integer
  Dim Int_当前编号3 As Integer
  Dim Int_当前编号4 As Integer
  ' 本属性由用于记录当前识别到的最近出现的特定编号字符串，其失效的时间条件是
  '如果大于本级之下的编号出现，将失去响应，使得被影响不同路径连续识别但中间插入其他杂乱格式板都不会对失效的编号造成影响，从而达到连接条件的
  '目的
  Dim Str_当前编号 As String
  '用于检查后续段落编号是否与本级的编号是否连续
  Dim Boolean_检查当前编号 As Boolean
  '当前对象连续出现时是否处理格式，（一般适用于图片之类，避免两个相邻的图片时最前面的一个也被设置了格式）
  Dim Boolean_序号连续出现时处理格式 As Boolean
  '段尾有标点时是否处理格式，这个主要是参考文献感叹号不能有
  Dim Boolean_段尾有标点时处理格式 As Boolean
  '用于设置的段尾标点，对于一般是”。；！？，“，但是参考文献因为用感叹号断句会不一样
  Dim Str_段尾标点 As String
  '用于记住当前部的上标的情况
  Dim Boolean_保留上标 As Boolean
  '用于记住当前部的下标的情况
  Dim Boolean_保留下标 As Boolean
  '记录斜体的情况
  Dim Boolean_保留斜体 As Boolean
  '记录加粗的情况
  Dim Boolean_保留加粗 As Boolean
  '下划线的情况
  Dim Boolean_保留下划线 As Boolean
  '删除线
  Dim Boolean_保留删除线 As Boolean
  '满足条件下在识别时要使用安全模式，在非安全模式时需要获取正文内容的情况下，如文本框内有同样编号的图时，可能错误的识别到文本框内的编号
  Dim Boolean_触发安全模式 As Boolean
  '首个编号是否分节
  Dim Boolean_首个编号分节 As Boolean
  '在设置中是否设置为已经分节
  Dim Boolean_首个编号分节已经设置 As Boolean
  Dim Boolean_颜色不同 As Boolean
  Dim Boolean_字号不同 As Boolean
  Dim Boolean_中文不同 As Boolean
  Dim Boolean_段落右对齐不处理 As Boolean
  Dim Boolean_段落居中对齐不处理 As Boolean
  Dim Boolean_段落小于等于设定字号不处理 As Boolean
  ''' <summary>A numbered paragraph whose number runs on inside the paragraph is set as body text.</summary>
  Dim Boolean_序号在段落中连续时设为正文 As Boolean
  ''' <summary>A paragraph ending in punctuation is set as body text.</summary>
  Dim Boolean_段尾有标点时设为正文 As Boolean
  ''' <summary>Fields in the paragraph are checked before it is laid out.</summary>
  Dim Boolean_是否检查域 As Boolean
  Dim Boolean_段落大于等于设定字号不处理 As Boolean
  Dim Boolean_段落包含1至2级大纲不处理 As Boolean
  ''' <summary>
  ''' The two size thresholds start at 0 until set. Each pairs with the Boolean of the same wording
  ''' above.
  ''' </summary>
  Dim Sng_段落小于等于设定字号值 As Single
  Dim Sng_段落大于等于设定字号值 As Single
  '段落长度超过段落判断长度后再处理的格式，序号类型，其他选择菜单编号格式类型
  Dim Style_段落超过长度时处理格式 As E_StyleIndex
  '段尾有标点时要处理的格式，最典型的是参考文献字符，指定为英文的逗号，分号（类似的有感叹号，只是为了说明处理方式）
  Dim Style_段尾有标点时处理格式 As E_StyleIndex
  '序号连续出现时处理的格式，可以将第二个处理为中文
  Dim Style_序号连续出现时处理格式 As E_StyleIndex
  '段落包含域时处理格式，主要是用于脚注文本，记得参考文献字符是中文引号”"，脚注中英文引号都有，用该格式可以设置脚注文本处理为英文引号
  Dim Style_段落包含域时处理格式 As E_StyleIndex
  '制表位间距，可以设置好几个制表位，这样处理的段落都按本格式中制表位来设置
  '主要是用于类似于表格那种同时排列单元格，偶尔也会使用空格来制表，这种会有可能出现文字的位置跟空格数量不一致，这时跟第1行对齐的设置格式中的制表位
  Dim Str_段落制表位位置 As String
  '制表位的对齐方式，分别是左对齐，右对齐，分别用0，1来标志，更复杂的没必要了
  Dim Str_段落制表位对齐 As String
  '修正序号前面的制表位，一些格式要求序号前是没有制表位的，这样处理就是删除前面的制表位
  '跟段落添加制表位是反向的
  Dim Boolean_段落添加制表位 As Boolean

  '是否是选择题和其他需要按多列排列的类型的格式，主要用于添加制表位，后面类型和制表位对齐方式会分别设置
  Dim Boolean_段落为选择题类型 As Boolean
  '序号前制表位是否需要修正，主要是可能原来有制表位但用空格，或者直接搞不一致就需要修正
  Dim Boolean_序号前修正制表位 As Boolean
  '选择题是否按照段落长度自动变为单列排列长度和双列是多长，段落长度以段落开始计算到序号结束，序号前不算在内
  Dim Boolean_选择题按长度自动排列 As Boolean
  '是否强制为一行，一般用于1_ABCD的情况，这样只会按按顺序依次排列
  Dim Boolean_选择题强制为一行排列 As Boolean
  '是否强制为每行一个，一般用于无编号时将多个类似的要处理为按同一个样式处理的但不带编号的情况
  Dim Boolean_选择题强制为一列排列 As Boolean
  '用于存储识别到的相同的选择题格式的最大的边界位置，这样使得区域内的每个段落按不同的设置设置
  Dim Sng_段落制表位最大值 As Single
  ''' <summary>
  ''' A Word.Style reference that is Nothing until assigned, separate from Boolean_与样式关联.
  ''' </summary>
  Dim Style As Word.Style
End Structure
