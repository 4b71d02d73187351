Option Explicit On
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
''' <summary>
''' Table, graphic and formula options held in one value that is copied on assignment. In a new
''' instance Drawing.Color fields are Color.Empty, Word enum fields are 0 and Strings are Nothing.
''' 允许跨页断行 is an Integer rather than a Boolean, so it can hold more than two states.
''' 表格跨页数超过设置时不处理段落数值 is a Single.
''' </summary>
Public Structure Struct_表格与图形处理
  '设置表格浏览的模式，0字号为主，1宽度为主，2跨列为主，3位置为主，4编号栏，8图
  Dim 表格浏览模式 As E_表格浏览或调整模式
  '设置表格调整的模式，项目跟浏览一样
  Dim 表格调整模式 As E_表格浏览或调整模式
  '设置固定尺寸
  Dim 固定宽度 As Single
  '设置调整宽度时长宽比最佳的理论比例值
  Dim 调整比例 As Single

  '表格处理预设定
  '表格边框的处理程度，只有特定设置，例如无虚边框，只清理单元格边距为0，如无多余的虚边框只清理单元格边距为0和单元格之间的间距为0，综合设置

  Dim 表格边框处理方式 As String
  '用于设置表格的统一的外边框的效果，如0_5，pt，单线，黑色
  Dim 表格外边框粗细 As String
  '用于设置表格的统一的内边框的效果，如0_5，pt，单线，黑色
  '参见：表格边框设置细节.jpg
  Dim 表格内边框粗细 As String
  '用于设置表格的统一的外边框的效果，如0_5，pt，单线，黑色
  Dim 表格外边框线型 As String
  '用于设置表格的统一的内边框的效果，如0_5，pt，单线，黑色
  Dim 表格内边框线型 As String

  ''' <summary>
  ''' Border widths and line styles exist twice, as Strings and as WdLineWidth/WdLineStyle fields.
  ''' Nothing here links the two forms, so both must be set to agree.
  ''' </summary>
  Dim 表格外边框颜色 As Drawing.Color
  Dim 表格内边框颜色 As Drawing.Color

  '表格首行填充颜色，默认白底黑字，
  Dim 表格首行填充颜色 As Drawing.Color
  '表格首列填充颜色
  Dim 表格首列填充颜色 As Drawing.Color
  '表格内容填充颜色，默认白色，表示把非常规地方都给填充为白色，但是有些时候会故意设置一些背景色，这种时候就不用填充了或者设置的时候就是白色的
  '表格内容填充的颜色
  Dim 表格内容填充颜色 As Drawing.Color
  '表格外边框粗细
  Dim Word_表格外边框粗细 As Word.WdLineWidth
  '表格内边框粗细
  Dim Word_表格内边框粗细 As Word.WdLineWidth
  '表格外边框线型
  Dim Word_表格外边框线型 As Word.WdLineStyle
  '表格内边框线型
  Dim Word_表格内边框线型 As Word.WdLineStyle
  '-----------------------------------------------
  '是否智能判断对齐的位置,对齐方式首先会整体全部设置，然后再进行下面的判断
  Dim 表格允许智能对齐 As Boolean
  '单元格内字符数超过多少单独对齐
  Dim 单元格内字符数超过多少单独对齐 As Boolean
  '单元格内字符数超过多少单独对齐数值
  Dim 单元格内字符数超过多少单独对齐数值 As Integer
  '单元格内字符数超过多少单独对齐方式
  Dim 单元格内字符数超过多少单独对齐方式 As Integer
  '单元格内字符数超过多少单独对齐包括首行
  Dim 单元格内字符数超过多少单独对齐包括首行 As Boolean
  '单元格内段落数超过多少单独对齐
  Dim 单元格内段落数超过多少单独对齐 As Boolean
  '单元格内段落数超过多少单独对齐数值
  Dim 单元格内段落数超过多少单独对齐数值 As Integer
  '单元格内段落数超过多少单独对齐方式
  Dim 单元格内段落数超过多少单独对齐方式 As Integer
  '单元格内段落数超过多少单独对齐包括首行
  Dim 单元格内段落数超过多少单独对齐包括首行 As Boolean
  '表格列的第2行为日期或数字时该列单独对齐
  Dim 表格列的第2行为日期或数字时该列单独对齐 As Boolean
  '表格列的第2行为日期或数字时该列单独对齐方式
  Dim 表格列的第2行为日期或数字时该列单独对齐方式 As Integer
  '表格列的第2行大于长度时该列单独对齐
  Dim 表格列的第2行大于长度时该列单独对齐 As Boolean
  '表格列的第2行大于长度时该列单独对齐数值
  Dim 表格列的第2行大于长度时该列单独对齐数值 As Integer
  '表格列的第2行大于长度时该列单独对齐方式
  Dim 表格列的第2行大于长度时该列单独对齐方式 As Integer
  '表格超过多少列所有单元居中
  Dim 表格超过多少列所有单元居中 As Boolean
  '表格超过多少列所有单元居中数值
  Dim 表格超过多少列所有单元居中数值 As Integer
  '--------------------------------------------------
  '是否在表格前插入空行
  Dim 表格前插入空行 As Boolean
  '是否在表格后插入空行
  Dim 表格后插入空行 As Boolean
  '是否在表格前删除空行
  Dim 表格前删除空行 As Boolean
  '是否在表格后删除空行
  Dim 表格后删除空行 As Boolean
  ' 处理时是控字号字体还是控制段落格式,20140827
  Dim 表格处理模式_字体 As Boolean
  ' 处理时是控字号字体还是控制段落格式,20140827
  Dim 表格处理模式_段落 As Boolean
  ' 表格字号小于设置时不处理字号的选项
  Dim 表格字号小于设置时不处理字号 As Boolean
  '表格字号小于设置时不处理字号的选项数值，低于这个值的没必要处理
  Dim 表格字号小于设置时不处理字号数值 As Single
  '表格西文字体强制修复
  Dim 表格西文字体强制修复 As Boolean
  ' 表格跨页数超过设置时不处理段落的选项
  Dim 表格跨页数超过设置时不处理段落 As Boolean
  '表格跨页数超过设置时不处理段落的选项数值
  Dim 表格跨页数超过设置时不处理段落数值 As Single
  '-----------------------------------------------------
  '处理虚边框表格时使用
  '处理虚边框表格的字体和段落
  Dim 处理虚边框表格字体段落和边框 As Boolean
  '处理虚边框表格的单元格边距和间距
  Dim 处理虚边框表格单元格边距和间距 As Boolean
  '处理虚边框表格是否智能对齐
  Dim 处理虚边框表格智能对齐 As Boolean
  '取消虚边框表格文字环绕
  Dim 取消虚边框表格文字环绕 As Boolean
  '虚边框表格自动调整
  Dim 处理虚边框表格自动调整 As Boolean
  ''' <summary>
  ''' A separate Boolean from the four 处理虚边框表格 options above. Each of them can be set on its own.
  ''' </summary>
  Dim 处理虚边框表格 As Boolean
  '处理单列表格
  Dim 处理单列表格 As Boolean
  '处理单行表格
  Dim 处理单行表格 As Boolean
  '表格标题行跨页重复
  Dim 跨页表格标题行重复 As Boolean
  '允许跨页断行
  Dim 允许跨页断行 As Integer
  '自动调整尺寸适应内容
  Dim 自动调整尺寸适应内容 As Boolean
  '自动行高设置
  Dim 自动行高设置 As Boolean
  '允许调整单元格上下左右边距
  Dim 允许调整单元格边距 As Boolean
  '单元格上边距
  Dim 单元格上边距 As Single
  '单元格下边距
  Dim 单元格下边距 As Single
  '单元格左边距
  Dim 单元格左边距 As Single
  '单元格右边距
  Dim 单元格右边距 As Single
  '允许调整单元格间距
  Dim 允许调整单元格间距 As Boolean
  '单元格间距
  Dim 单元格间距 As Single
  ''' <summary>
  ''' Pairs with 首行单元格间距 below, in the same way that 允许调整单元格间距 pairs with 单元格间距.
  ''' </summary>
  Dim 允许单独调整首行单元格间距 As Boolean
  '单独调整首行的单元格间距
  Dim 首行单元格间距 As Single
  '主标题以表结尾时强制居中
  Dim 主标题以表结尾时强制居中 As Boolean
  '表格主标题支持模糊判断
  Dim 表格主标题支持模糊判断 As Boolean
  '主标题以图结尾时强制居中
  Dim 主标题以图结尾时强制居中 As Boolean
  '识别表字结尾的段落
  Dim 识别表字结尾的段落 As Boolean
  '识别图字结尾的段落
  Dim 识别图字结尾的段落 As Boolean
  '查找文本框内的段落
  Dim 查找文本框内的段落 As Boolean
  '查找表格内的段落，如表格间的段落表格头尾的段落等
  Dim 查找表格内的段落 As Boolean
  '边框线型不一致时不做处理
  Dim 边框线型不一致时不做处理 As Boolean
  '表格标题处理时显示段落信息
  Dim 显示表格前后段落信息 As Boolean
  '表格主标题对齐方式
  Dim 表格主标题对齐方式 As String
  '表格副标题1对齐方式，
  Dim 表格副标题1对齐方式 As String
  '表格副标题2对齐方式，
  Dim 表格副标题2对齐方式 As String
  '表格单位对齐方式，
  Dim 表格单位对齐方式 As String
  '表格制表栏对齐方式，
  Dim 表格制表对齐方式 As String
  '是否处理主标题，处理时特殊处理，否则就是套用格式
  Dim Bol_表格主标题处理 As Boolean
  '是否处理副标题1，处理时特殊处理，否则就是套用格式
  Dim Bol_表格副标题1处理 As Boolean
  '是否处理副标题2，处理时特殊处理，否则就是套用格式
  Dim Bol_表格副标题2处理 As Boolean
  '是否处理单位，处理时特殊处理，否则就是套用格式
  Dim Bol_表格单位处理 As Boolean
  '是否处理制表栏，处理时特殊处理，否则就是套用格式
  Dim Bol_表格制表处理 As Boolean
  '表格标题段落智能替换
  Dim 表格标题智能识别 As Boolean
  '表格自动分页同步处理
  Dim 表格自动分页同步处理 As Boolean
  '表格自动分页同步处理时所用的响应的标题
  Dim Bol_表格自动分页标题包含关键字 As Boolean
  ''' <summary>
  ''' The keyword Strings start as Nothing. Str_表格后一行关联关键字内容 has no Boolean switch of its own in
  ''' this structure.
  ''' </summary>
  Dim Str_表格自动分页标题关键字内容 As String
  Dim Str_表格后一行关联关键字内容 As String
  '表格自动分页处理时同步处理的响应的表格标题的最大的段落行数
  Dim Int_表格自动分页标题最大段落数 As Integer
  '表格自动分页处理时响应的标题内容在表格内的设置行数
  Dim Int_表格自动分页表格内设置行数 As Integer
  '嵌入式图形所在段落为固定行距时调整为自动行距
  Dim 嵌入式图形_所在段落为固定行距时调整为自动行距 As Boolean
  ' 图形标题智能识别
  Dim 嵌入式图形_图形标题智能识别 As Boolean
  ' 图形后插入空行
  Dim 嵌入式图形_图形后插入空行 As Boolean
  ' 图形前插入空行
  Dim 嵌入式图形_图形前插入空行 As Boolean
  ' 图形后删除空行
  Dim 嵌入式图形_图形后删除空行 As Boolean
  ' 图形前删除空行
  Dim 嵌入式图形_图形前删除空行 As Boolean
  '嵌入式图形处理时段落文本对齐方式修正为居中
  Dim 嵌入式图形_段落文本对齐方式修正为居中 As Boolean
  '处理表格区域
  Dim 嵌入式图形_表格区域 As Boolean
  '处理非表格区域
  Dim 嵌入式图形_非表格区域 As Boolean
  '处理单个浮动式图形
  Dim 浮动式图形_处理单个浮动式图形 As Boolean
  '图形版式
  Dim 浮动式图形_图形版式 As String
  '处理文本框内文字
  Dim 浮动式图形_处理文本框内文字 As Boolean
  '单行公式的对齐方式
  Dim 公式_对齐方式 As String
  '扩展识别所有段尾带括弧编号的段落
  Dim 公式_扩展识别所有段尾带括弧编号的段落 As Boolean
  '扩展识别所有段尾带括弧编号的段落查找表达式
  Dim 公式_扩展识别所有段尾带括弧编号的段落查找表达式 As String
End Structure
