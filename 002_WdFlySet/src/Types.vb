Option Explicit On
Option Strict On

Imports Microsoft.Office.Interop.Word



#Disable Warning BC42105 ' 函数无法按所有代码路径都返回值
#Disable Warning BC42105 ' 函数无法按所有代码路径都返回值

Public Enum E_StyleIndex
    忽略处理
    不特定_中文关键字
    不特定_英文关键字
    不特定_自定义
    不特定_项目符号
    正文处理
    正文处理不加粗
    Public_当前使用的格式
    中文_段落
    中文_第X篇
    中文_第X章
    中文_第X节
    数字_2Ji
    数字_3Ji
    数字_4Ji
    数字_2AJi
    数字_3AJi
    数字_4AJi
    中文_一二三
    中文_单圆括号一二三
    中文_双圆括号一二三
    中文_双方括号一二三
    数字_123
    数字_单圆括号123
    数字_双圆括号123
    数字_双方括号123
    英文_ABC
    英文_单圆括号ABC
    英文_双圆括号ABC
    英文_双方括号ABC
    英文_小写abc
    英文_小写单圆括号abc
    英文_小写双圆括号abc
    英文_小写双方括号abc
    特殊字符_圈123
    特殊字符_罗马123
    中文_前言序言引言
    中文_摘要
    英文_Abstract
    中文_关键字
    英文_KeyWords
    英文_Chapter
    中文_参考文献
    英文_References
    中文_附录
    中文_附件
    英文_Appendix
    中文_注注释
    中文_例示例
    中文_日期
    中文_资料数据
    中文_作者
    中文_无编号中文短段落
    浮动式图形
    嵌入式图形
    中文_公式
    中文_图标题
    英文_Fig
    中文_表标题
    英文_Tab
    表格_首行
    表格_内容
    表格_副标题栏2
    表格_副标题栏1
    表格_单位
    表格_制表栏
    表格_续上表
    中文_页眉
    中文_页脚
    中文_脚注
    中文_尾注
    中文_目录
    英文_Contents
    目录_图表标题
    目录_主目录1级
    目录_主目录2级
    目录_主目录3级
    目录_图表目录1级
    目录_英文1级
    目录_英文2级
    目录_英文3级
    自定义1
    自定义2
    自定义3
    自定义4
    自定义5
    自定义6
    自定义7
    自定义8
    自定义9
    自定义10
    自定义11
    自定义12
    自定义13
    自定义14
    自定义15
    自定义扩展1
    自定义扩展2
    自定义扩展3
    自定义扩展4
    自定义扩展5
    自定义扩展6
    自定义扩展7
    自定义扩展8
    自定义扩展9
    自定义扩展10
    自定义扩展11
    自定义扩展12
    自定义扩展13
    自定义扩展14
    自定义扩展15
    自定义扩展16
    自定义扩展17
    自定义扩展18
    自定义扩展19
    自定义扩展20
    自定义扩展21
    自定义扩展22
    自定义扩展23
    自定义扩展24
    自定义扩展25
    自定义扩展26
    自定义扩展27
    自定义扩展28
    自定义扩展29
    自定义扩展30
    项目符号1
    项目符号2
    项目符号3
    项目符号4
    项目符号5
    项目符号6
    项目符号7
    项目符号8
    项目符号9
    项目符号10
    项目符号11
    项目符号12
    歧义编号数字_123低级别
    歧义编号中文_一二三低级别
    歧义编号中文_双圆括号一二三低级别
    歧义编号低级别4
    歧义编号低级别5
    歧义编号低级别6
    歧义编号低级别7
    歧义编号低级别8
    歧义编号低级别9
    公文_正文文本
    公文_密级
    公文_发文机关
    公文_发文号
    公文_文件标题
    公文_主送单位
    公文_摘要
    公文_目录
    公文_附件目录
    公文_附件标题
    公文_附件
    公文_发文日期
    公文_主题词
    公文_抄送及发文机关
    公文_中文一二三
    公文_中文括号一二三
    公文_数字123
    公文_数字括号123
    公文_表标题
    公文_图标题
    公文_表首行
    公文_表内容
    公文_备注
    格式1
    格式2
    格式3
    格式4
    格式5
    格式6
    格式7
    格式8
    格式9
    表格式1
    表格式2
    表格式3
End Enum

Public Structure Struct_Const
    ''' <summary>
    ''' 标题的最大长度为4
    ''' </summary>
    ''' <remarks></remarks>
    Public Const Int_Max标题长度 As Integer = 4 '标题的最大长度
    ''' <summary>
    ''' 最大单一编号为6
    ''' </summary>
    ''' <remarks></remarks>
    Public Const Int_Max单一编号 As Integer = 6
    ''' <summary>
    ''' 最小字符串长度15
    ''' </summary>
    ''' <remarks></remarks>
    Public Const Int_Min字符串长度 As Integer = 15
    ''' <summary>
    ''' 图形的最小高度为42
    ''' </summary>
    ''' <remarks></remarks>
    Public Const Int_Min图形高度 As Integer = 42
    ''' <summary>
    ''' 中文短段落日期的最大长度为12
    ''' </summary>
    ''' <remarks></remarks>
    Public Const Int_Max中文短段落日期 As Integer = 12
    ''' <summary>
    ''' 目录摘要长度不大于8则判定为目录和摘要
    ''' </summary>
    ''' <remarks></remarks>
    Public Const Int_Max目录摘要长度 As Integer = 8
    ''' <summary>
    ''' 图表前后是否与下段同页的字符数
    ''' </summary>
    Public Const Int_Max图表前后与下段同页限制长度 As Integer = 160
    ''' <summary>
    ''' 认定的较为确实的正文文本长度80
    ''' </summary>
    ''' <remarks></remarks>
    Public Const Int_Min较为确定的正文长度 As Integer = 80
    ''' <summary>
    ''' 不允许超过600个单元（10行，60列）
    ''' </summary>
    Public Const Int_Max表格单元 As Integer = 600 '表格的最大单元数

    ''' <summary>
    ''' 不识别的数字，一个较大的数
    ''' </summary>
    Public Const Int_不识别9999999 As Integer = 9999999 '一个较大的数


    ''' <summary>
    ''' 标识颜色的颜色索引值为5，粉红
    ''' </summary>
    ''' <remarks></remarks>
    Public Const Word_标识颜色 As WdColorIndex = WdColorIndex.wdPink
    Public Const Word_上标颜色 As WdColorIndex = WdColorIndex.wdBrightGreen '亮绿色
    Public Const Word_下标颜色 As WdColorIndex = WdColorIndex.wdRed
    Public Const Word_斜体颜色 As WdColorIndex = WdColorIndex.wdYellow
    Public Const Word_加粗颜色 As WdColorIndex = WdColorIndex.wdTeal
    Public Const Word_下划线颜色 As WdColorIndex = WdColorIndex.wdDarkYellow
    Public Const Word_居中颜色 As WdColorIndex = WdColorIndex.wdViolet
    Public Const Word_右对齐颜色 As WdColorIndex = WdColorIndex.wdGray50
    Public Const Word_1级大纲颜色 As WdColorIndex = WdColorIndex.wdDarkRed
    Public Const Word_2级大纲颜色 As WdColorIndex = WdColorIndex.wdGreen
    Public Const Word_3级大纲颜色 As WdColorIndex = WdColorIndex.wdBlue
    Public Const Word_公式颜色 As WdColorIndex = WdColorIndex.wdTurquoise
    Public Const Word_单字符替换颜色 As WdColorIndex = WdColorIndex.wdTurquoise
    Public Const Word_域颜色 As WdColorIndex = WdColorIndex.wdGray25
    Public Const Word_图形颜色 As WdColorIndex = WdColorIndex.wdDarkBlue
    Public Const Word_表格颜色 As WdColorIndex = WdColorIndex.wdGreen


    Public Const Str_收费 As String = "¥ "
    Public Const Str_Reg As String = "Software\BiaoShuV2.0"
    Public Const Str_Reg1 As String = "BS"
    Public Const Str_Reg2 As String = "YanZheng"

    Public Const Str_中文无标点 As String = ""

    Public Const Str_中文含标点 As String = ""
End Structure


''' <summary>
''' 任意对象类型
''' </summary>
Public Enum E_任意对象
    公式Equation
    公式OMath
    域Field
    节Section
    表格Table
    图形BrowseGraphic
    嵌入图形InlineShape
    浮动式图形Shape
    图文框Frame
    自动编号List
    尾注BrowseEndnote
    脚注BrowseFootnote
    批注BrowseComment
    标题BrowseHeading
    编辑位置BrowseEdit
    页BrowsePage
    对象Object
    书签Bookmark
    修订标记Revision
    控件ContentControl
    标签CustomLabel
    语法错误GrammaticalError
    校对错误ProofreadingError
    拼写错误SpellingError
    行Line
    段落Paragraph
    屏幕Screen
    百分比Percent
End Enum



Public Structure Struct_User
    ''' <summary>
    ''' 用户名称
    ''' </summary>
    Dim UserName As String
    ''' <summary>
    ''' 用户类型 0未注册,1定期用户,2永久用户
    ''' </summary>
    Dim UserType As Integer
    ''' <summary>
    ''' 定期用户是否超时
    ''' </summary>
    Dim LtdTimeOut As Boolean
    ''' <summary>
    ''' 定期用户使用次数
    ''' </summary>
    Dim LtdCount As Integer
    ''' <summary>
    ''' 定期用户扣费金额
    ''' </summary>
    Dim LtdMoney As Single
    ''' <summary>
    ''' 是否允许使用批处理
    ''' </summary>
    Dim BatEnabled As Boolean
End Structure

Public Enum E_表格类型
    所有表格
    实线边框表格
    虚线边框表格
    含虚线边框表格
    横向表格
    跨页表格
    单列表格
    单行表格
End Enum


''' <summary>
''' 不同类型的文档可能存在着差异，主要是标题序号编排是否随章节变化的问题，有时候同一标题序号是跨章节编号，如图、表、公式等
''' </summary>
''' <remarks></remarks>
Public Enum E_公司
    ''' <summary>
    ''' 标题序号编号随章节变化，第几章是从1开始编号，非短文档处理，全文处理
    ''' </summary>
    ''' <remarks></remarks>
    随章节变化_奇偶页相同_全文处理
    ''' <summary>
    ''' 标题序号编号随章节变化，第几章是从2开始编号，第1章之前内容不处理，用于短文档处理，或某些毕业论文处理，第1章之前的不处理
    ''' </summary>
    ''' <remarks></remarks>
    随章节变化_奇偶页相同_第1章之前不处理
    随章节变化_奇偶页不同_全文处理
    随章节变化_奇偶页不同_第1章之前不处理
    ''' <summary>
    ''' 标题序号编号不随章节变化，非短文档处理，全文处理
    ''' </summary>
    ''' <remarks></remarks>
    与章节无关_奇偶页相同_全文处理
    ''' <summary>
    ''' 标题序号编号不随章节变化，第几章是从2开始编号，第1章之前内容不处理，用于短文档处理，或某些毕业论文处理，第1章之前的不处理
    ''' </summary>
    ''' <remarks></remarks>
    与章节无关_奇偶页相同_第1章之前不处理
    与章节无关_奇偶页不同_全文处理
    与章节无关_奇偶页不同_第1章之前不处理

    ''' <summary>
    ''' 2016版论文格式
    ''' </summary>
    北京_norlatia2016
    ''' <summary>
    ''' 2016版论文格式，页码居中
    ''' </summary>
    北京_norlatia2016页码居中
    ''' <summary>
    ''' 本科2016版论文格式
    ''' </summary>
    辽宁_沈阳工业大学本科2016
    ''' <summary>
    ''' 硕博2016版论文格式
    ''' </summary>
    辽宁_沈阳工业大学硕博2016

    成都_talrovex
    成都_norlevio
    成都_zentavan
    成都_川大公共管理硕士MPA
    成都_四川师范大学博士硕士
    成都_西华大学硕士
    成都_理工大学本科

    上海_财经大学
    重庆_belmerel
    河南_理工学院
    中石化文件排版系统
    中铁集团文件排版系统
    britero
    奥星集团
    Word标书排版系统
    Word长文档排版系统
    Word长文档排版测试β
    高校论文排版2015
End Enum

''' <summary>
''' 格式刷提取的特殊格式，足6个
''' </summary>
''' <remarks></remarks>
Public Enum E_首字符格式
    上标
    下标
    斜体
    加粗
    下划线
    其它
End Enum

''' <summary>
''' 枚举变量，与书签号相同，为1的时候，代表书签，设置格式首先应该将枚举变量变为1
''' </summary>
''' <remarks></remarks>
Public Enum E_格式_手动排版设置模式
    ''' <summary>
    ''' 默认模式，首先是 删除所有自定义样式，然后将现有样式设置为正文，最后在设置的正文为9磅，不然按照标题设置的时候，可能自动将原来的9磅正文变窄了，设置了标题的间距、大小
    ''' 设置的每一段都可能是标题，也都有可能是正文，视乎窗体的选项是：主要标题、次要标题、全部标题、全部段落就是按照不同的特殊段落类型来设置的
    ''' 需要先设置特殊段落类型
    ''' </summary>
    ''' <remarks></remarks>
    默认模式
    ''' <summary>
    ''' 安全模式，就是将某些可能出错的样式，检查后酌情处理，比如不宜删除的样式，类似于编号自动更新
    ''' 默认模式的每一段都可能是标题，也都有可能是正文，视乎窗体的选项是：主要标题、次要标题、全部标题、全部段落就是按照不同的特殊段落类型来设置的
    ''' 需要先设置特殊段落类型
    ''' </summary>
    ''' <remarks></remarks>
    安全模式
    ''' <summary>
    ''' 首先保留所有符合标题设置的的加粗、字号、颜色、居中等格式，然后清除所有自定义样式
    ''' 可能会保留一些正文的特殊格式，但是首先建立了特殊格式段落类型，可以进行加速
    ''' </summary>
    ''' <remarks></remarks>
    保留加粗等
    ''' <summary>
    ''' 按照目前的样式的设置来进行处理，完全按照样式的编号触发器，以便触发所有文字格式的样式
    ''' ，包括与加粗对立的不加粗，需要分析 样式是否存在 不加粗的情形
    ''' 可分析速度，只按照样式的文字格式，排除样式的格式设置
    ''' </summary>
    ''' <remarks></remarks>
    按样式设置
    ''' <summary>
    ''' 首先清除所有的非样式手动格式，在按照保留加粗等样式处理
    ''' 清除所有不与样式一致的格式，保留具有样式的段落格式，所有采集后的段落都已经被打上标题（或正文，或隐藏正文，）标记
    ''' 正文采用直接清除后设置方式
    ''' 标题排版可以加速，可分析速度，如果有不处理的正文设置，则需要按照保留加粗等样式处理
    ''' </summary>
    ''' <remarks></remarks>
    清除后设置

    ''' <summary>
    ''' 按照默认设置选择特殊段落类型
    ''' </summary>
    ''' <remarks></remarks>
    默认模式_选择

    ''' <summary>
    ''' 按照安全模式选择特殊段落类型，不能那么激进，建议，选择所有段落，以后不再提示，所有标题已经被自动打上标签，就像第1步的时候自动提取摘要和关键字，以免误删除
    ''' </summary>
    ''' <remarks></remarks>
    安全模式_选择

    ''' <summary>
    ''' 先保留所有与标题设置一致的段落格式，否则不做处理，再选择特殊段落类型
    ''' </summary>
    ''' <remarks></remarks>
    保留加粗等_选择

    ''' <summary>
    ''' 按照样式设置的方式，选择特殊段落类型，不处理不一致的段落，寻找所有WdPB的样式，只处理其中没有问题的样式，这些样式设置的方法保留，以后补充的样式不再处理
    ''' 选择所有使用到的 非手动样式 以便清除所有不一致的段落格式，可能导致安全模式的问题段落
    ''' </summary>
    ''' <remarks></remarks>
    按样式设置_选择
    ''' <summary>
    ''' 已经选择了所有使用到的 非手动样式段落，将所有段落转为正文，按照设置方式又可分为：安全模式、保留加粗等、按样式设置，不再选择整个文档，将其所有格式清除
    ''' </summary>
    ''' <remarks></remarks>
    清除后设置_选择

End Enum

Public Enum E_格式_参与排版段落类型
    ''' <summary>
    ''' 按照已经选择好的特殊段落类型
    ''' </summary>
    ''' <remarks></remarks>
    所有段落排版
    ''' <summary>
    ''' 所有标题排版，包括表格内的标题，主要标题，或一二三级标题，或将独立标题、章、节、条排版，不包括表格内的标题
    ''' </summary>
    ''' <remarks></remarks>
    所有标题排版
    ''' <summary>
    ''' 按照主要标题设置格式，第一步主要标题的特殊段落类型已经被确定，就是主要标题编号
    ''' </summary>
    ''' <remarks></remarks>
    主要标题排版

    表格内标题排版
    大纲修复

    参数设置
End Enum

''' <summary>
''' 样式处理方式
''' </summary>
''' <remarks></remarks>
Public Enum E_格式_样式处理方式
    新建或覆盖所有WordPB样式
    删除所有WordPB新建样式
    删除所有没有使用的样式
    删除所有自定义样式
    删除所有样式

    关闭所有样式的自动更新
    开启所有样式的自动更新

End Enum

Public Enum E_格式_自动排版设置模式
    默认模式
    安全模式
    保留加粗等

    按样式设置
    清除后设置
End Enum

Public Enum E_格式_文首标题设置模式
    定制首部标题_无
    定制首部标题_中石化集团文件
    定制首部标题_中豪集团文件
End Enum

Public Enum E_格式_清除格式并重新设置方式
    ''' <summary>
    ''' 最后设置字号时不采用，而是与编号的触发器结合，逐段值处理
    ''' </summary>
    ''' <remarks></remarks>
    安全模式_低风险

    ''' <summary>
    ''' 非编号正文的最低风险设置字号方式，适用于非编号正文的文档，直接使用范围的方式设置字号
    ''' </summary>
    ''' <remarks></remarks>
    直接设置正文格式_中风险

    ''' <summary>
    ''' 最后设置字号时不采用，而是与编号的触发器结合，逐段值处理
    ''' </summary>
    ''' <remarks></remarks>
    清除后设置正文格式_高风险
    不做处理
End Enum

Public Structure Struct_关键字符串
    Public Str_空格 As String
    Public Str_空格和制表符 As String
    '段中白线可取消，段首字符包括英文字母放大一倍
    Public Str_段前特殊字符 As String


    ''' <summary>
    ''' 表名可以有  (  ) ，表题行，如：（ 设计人：，2013年
    ''' </summary>
    ''' <remarks></remarks>
    Public Str_表名排除字符 As String

    ''' <summary>
    ''' 图名可以有  (  ) ，图说明，如：（ 设计人：，2013年
    ''' </summary>
    ''' <remarks></remarks>
    Public Str_图名排除字符 As String

    Public Str_图表前后注释特征 As String
    Public Str_注后排除字符 As String
    Public Str_附后排除字符 As String
    Public Str_例后排除字符 As String
    Public Str_中文后编号特征 As String

    ''' <summary>
    ''' 图表编号纠错分隔符，可识别：需要至少是3个短横组合才识别
    ''' </summary>
    ''' <remarks></remarks>
    Public Str_图表编号纠错分隔符 As String

    Public Str_字母数字符号 As String
    Public Str_字母数字和中文符号 As String
    Public Str_字母符号 As String
    Public Str_数字和中文符号 As String


    Public Str_圈和罗马数字 As String

    Public Str_数学运算符号 As String

    Public Str_常用单位符号 As String

    ''' <summary>
    ''' TextBoxHistory ComboBoxHistory ImageHistoryNoClip ImageHistoryClip MSChartHistory CheckBoxHistory 是系统最常用的图形，表格是系统常用对象
    ''' </summary>
    Public Str_TFAKNC As String

    ''' <summary>
    ''' 核心算法筛选符号常量
    ''' </summary>
    ''' <remarks></remarks>
    Public Str_核心算法筛选符号 As String

    ''' <summary>
    ''' 核心查找的通配符
    ''' </summary>
    Public Str_核心查找通配符 As String

    ''' <summary>
    ''' 歧义中文量词，就是可能存在词汇，少见但存在，需要前后文佐助来定，不能直接用作量词定特殊段落类型
    ''' 如： 一年
    ''' </summary>
    ''' <remarks></remarks>
    Public Str_歧义中文量词 As String


    ''' <summary>
    ''' 常用中文量词
    ''' </summary>
    ''' <remarks></remarks>
    Public Str_常用中文量词 As String

    ''' <summary>
    ''' 全部中文量词
    ''' </summary>
    ''' <remarks></remarks>
    Public Str_全部中文量词 As String
End Structure

Public Structure Struct_R3
    Public L_登录次数 As Integer
    Public L_处理文档总字符数 As Integer
    Public L_处理文档总页数 As Integer
    Public L_处理文档总表格数 As Integer
    Public L_处理后文档总字符数 As Integer
    Public L_处理后文档总页数 As Integer
    Public L_处理后文档总表格数 As Integer

    Public L_一键处理次数 As Integer
    Public L_预处理次数 As Integer
    Public L_清除格式并重新设置次数 As Integer
    Public L_段落或标题排版次数 As Integer
    Public L_段落或标题排版字符数 As Integer
    Public L_段落或标题排版字页数 As Integer

    Public L_大纲修复次数 As Integer
    Public L_任意序号处理次数 As Integer
    Public L_表格次数 As Integer
    Public L_表格数 As Integer

    Public L_嵌入式图形次数 As Integer
    Public L_嵌入式图形数 As Integer
    Public L_浮动式图形次数 As Integer
    Public L_浮动式图形数 As Integer
    Public L_页面设置次数 As Integer

    Public L_检查编号次数 As Integer
    Public L_检查重复标点等次数 As Integer

    '32位
    Public H_登录次数 As Integer
    Public H_一键处理次数 As Integer
    Public H_处理文档总字符数 As Integer
    Public H_处理文档总页数 As Integer
    Public H_预处理次数 As Integer
    Public H_清除格式并重新设置次数 As Integer
    Public H_段落或标题排版次数 As Integer
    Public H_大纲修复次数 As Integer

    Public H_任意序号处理次数 As Integer

    Public H_表格次数 As Integer

    Public H_嵌入式图形次数 As Integer

    Public H_浮动式图形次数 As Integer

    Public H_页面设置次数 As Integer

    Public H_纠错报告 As Integer
    Public H_检查编号次数 As Integer
    Public H_检查重复标点等次数 As Integer
    Public H_检查符号次数 As Integer

    Public Str_All As String '标题序号
    Public Str_第 As String '图表备注例示附录前序引摘关说目参作资数中文编号的续表续图
    Public Str_表 As String '表
    Public Str_图 As String '图 

    Public Str_TFAKNC As String '图表备注例示附录前序引摘关说目参作资数


    Public Str_图表备注例示附录前序引摘关说目参作资数 As String '图表备注例示附录前序引摘关说目参作资数
    Public H_Str As Integer
    Public Len_Str As Integer

    Public H_Key As Integer
    Public Len_Key As Integer

    Public H_Hid As Integer
    Public Len_Hid As Integer
End Structure
#Enable Warning BC42105 ' 函数无法按所有代码路径都返回值
#Enable Warning BC42105 ' 函数无法按所有代码路径都返回值

''' <summary>
''' 页眉页脚文字赋值类型
''' </summary>
''' <remarks></remarks>
Public Enum E_页眉页脚文字
    无文字内容
    固定字符
    固定字符加第I页
    第X章
    节首段内容
    保留现有内容
End Enum

Public Structure Struct_HeaderFooter '页眉页脚
    Public 续前节 As Boolean '否则取消续节
    Public 首页不同 As Integer '值为0时，与前页相同，否则，其它，不与前页相同
    Public 奇偶页不同 As Integer '值为0时，与前页相同，。。
    Public 必须奇数页开始 As Boolean


    Public 文字内容类型 As E_页眉页脚文字
    Public 文字内容 As String


    Public Word_Font As Font
    Public Word_Paragraphs As ParagraphFormat

    ''' <summary>
    ''' 是否包含指定的徽标
    ''' </summary>
    Public 包含图形 As Boolean
    ''' <summary>
    ''' 图形的路径
    ''' </summary>
    Public 图形路径 As String
    ''' <summary>
    ''' 图形的缩放比例 LockAspectRation 为Ture
    ''' </summary>
    Public 图形缩放比例 As Double
    Public 图形在文字前方 As Boolean
    Public 图形前字符 As String
    Public 图形后字符 As String

    Public 上边框类型 As WdLineStyle
    Public 下边框类型 As WdLineStyle
    Public 左边框类型 As WdLineStyle
    Public 右边框类型 As WdLineStyle
    Public 边框粗细 As WdLineWidth
    Public 边框颜色 As WdColorIndex

    Public 页码重新编号 As Boolean
    Public 页码起始页 As Integer
    Public 页码首页显示 As Boolean
    Public 页码对齐 As WdPageNumberAlignment
    Public 页码类型 As WdPageNumberStyle
End Structure

Public Structure Struct_Previous '表格统计专用
    Public Style使用格式 As Struct_自定义格式

    Public Rng范围 As Range
    Public intStep As Integer
    Public intStart As Integer
    Public intDocEnd As Integer

    Public intTableLastRow_Page As Integer
    Public intTableLastRow_Title As Integer

    Public int目录 As Integer '目录节的数量

    Public BolIsStop As Boolean
    Public BolTableLastRow_IsDo As Boolean

    Public Str备注 As String

    Public Bol歧义编号数字_123 As Boolean
    Public Bol歧义编号中文_一二三 As Boolean

    Public Bol歧义编号中文_双圆括号一二三 As Boolean

    Public Rng歧义编号范围 As Range

    Public Int歧义编号长度 As Integer
End Structure



#Region "容器枚举"
''' <summary>
''' 窗体控制方式
''' </summary>
Public Enum E_控制From
    刷新手工设置界面
    刷新菜单界面
    刷新中间状态A
    刷新中间状态B
    刷新中间状态C

    清空排版列表报告
    编号纠错报告
    重复标点及段落纠错报告
    叠字检查报告
    全角半角符号修正报告
    提示启动窗口
    提示结束窗口
End Enum


''' <summary>
''' 参数 的保存方式
''' </summary>
''' <remarks></remarks>
Public Enum E_参数保存方式
    启动
    保存
    加载
    默认
    输出
    提取
End Enum


''' <summary>
''' 突出显示与特殊格式的按钮控制方法，第0位与第偶数位对应突出显示，第奇数位对应添加特殊格式
''' </summary>
Public Enum E_突出显示与特殊格式
    上标加亮绿突出显示 = 0
    亮绿突出显示转上标 = 1
    下标加红色突出显示 = 2
    红色突出显示转下标 = 3
    斜体加黄色突出显示 = 4
    黄色突出显示转斜体 = 5
    加粗加青色突出显示 = 6
    青色突出显示转加粗 = 7
    下划线加深黄突出显示 = 8
    深黄突出显示转下划线 = 9
    居中加紫罗兰突出显示 = 10
    紫罗兰突出显示转居中 = 11
    右对齐加灰色突出显示 = 12
    灰色突出显示转右对齐 = 13
    一级大纲加深红突出显示 = 14
    深红突出显示转1级大纲 = 15
    二级大纲加绿色突出显示 = 16
    绿色突出显示转2级大纲 = 17
    三级大纲加蓝色突出显示 = 18
    蓝色突出显示转3级大纲 = 19
End Enum

#End Region

''' <summary>
''' 边框线型 white
''' </summary>
''' <remarks></remarks>
Public Enum E_边框线型
    ''' <summary>
    ''' 点划线
    ''' </summary>
    ''' <remarks></remarks>
    点划线
    ''' <summary>
    ''' 双点划线
    ''' </summary>
    ''' <remarks></remarks>
    双点划线
    ''' <summary>
    ''' 斜纹点划线
    ''' </summary>
    ''' <remarks></remarks>
    斜纹点划线
    ''' <summary>
    ''' 长间隙划线
    ''' </summary>
    ''' <remarks></remarks>
    长间隙划线
    ''' <summary>
    ''' 短间隙划线
    ''' </summary>
    ''' <remarks></remarks>
    短间隙划线
    点线
    双线
    双波浪
    浮雕3D
    雕刻3D
    内凹
    无
    外凸
    单线
    单波浪

    ''' <summary>
    ''' 厚 薄 大间隙
    ''' </summary>
    ''' <remarks></remarks>
    厚薄大间隙
    ''' <summary>
    ''' 厚 薄 中间隙
    ''' </summary>
    ''' <remarks></remarks>
    厚薄中间隙
    ''' <summary>
    ''' 厚 薄 小间隙
    ''' </summary>
    ''' <remarks></remarks>
    厚薄小间隙
    ''' <summary>
    ''' 薄 厚 大间隙
    ''' </summary>
    ''' <remarks></remarks>
    薄厚大间隙
    ''' <summary>
    ''' 薄 厚 中间隙
    ''' </summary>
    ''' <remarks></remarks>
    薄厚中间隙
    ''' <summary>
    ''' 薄 厚 小间隙
    ''' </summary>
    ''' <remarks></remarks>
    薄厚小间隙
    ''' <summary>
    ''' 薄 厚 薄 大间隙
    ''' </summary>
    ''' <remarks></remarks>
    薄厚薄大间隙
    ''' <summary>
    ''' 薄 厚 薄 中间隙
    ''' </summary>
    ''' <remarks></remarks>
    薄厚薄中间隙
    ''' <summary>
    ''' 薄 厚 薄 小间隙
    ''' </summary>
    ''' <remarks></remarks>
    薄厚薄小间隙
    三倍线
End Enum


Public Enum E_数字编号互换
    主123 = -1
    主123点
    主123顿号
    单括号123
    双括号123
    方括号123
    圈字123
    集成方括号123
End Enum

''' <summary>
''' 表格调整模式 white
''' </summary>
''' <remarks></remarks>
Public Enum E_表格浏览或调整模式
    所有表格
    实线边框表格
    虚线边框表格
    含虚线边框表格

    横向表格
    跨页表格
    单列表格
    单行表格

    前一行

    后一行

    根据第一个表格样式
    固定宽度
    根据窗口调整
    根据内容调整

    平均分布各行
    平均分布各列

    按比例调整


    设置所有表格首行为标题并重复
    设置所有跨页表格首行为标题并重复
    清除所有表格标题行重复
    浏览所有表格标题行重复
End Enum

Public Enum E_表标题对齐
    不处理
    标题居中
    整行对齐
End Enum

''' <summary>
''' 图形类型
''' </summary>
''' <remarks></remarks>
Public Enum E_图形类型
    绘制坐标
    绘图网格
    ''' <summary>
    ''' 文本框作为流程图
    ''' </summary>
    ''' <remarks></remarks>
    文本框_流程图
    ''' <summary>
    ''' 文本框作为流程图，与文本框之间有连接线，适用于垂直布局
    ''' </summary>
    ''' <remarks></remarks>
    文本框_流程图_垂直连线
    ''' <summary>
    ''' 文本框作为流程图，与文本框之间有连接线，适用于水平布局
    ''' </summary>
    ''' <remarks></remarks>
    文本框_流程图_水平连线

    直线_两点式
    直线_斜截式
    直线_点斜式

    三角形_两边和夹角
    三角形_三边
    三角形_三点坐标
    三角形_三点坐标_垂线
    三角形_三点坐标_中线
    三角形_三点坐标_角平分线
    三角形_三点坐标_内切圆
    ''' <summary>
    ''' 三角形的外接圆
    ''' </summary>
    ''' <remarks></remarks>
    三角形_三点坐标_外接圆
    三角形_三点坐标_欧拉线


    ''' <summary>
    ''' 矩形
    ''' </summary>
    ''' <remarks></remarks>
    多边形_矩形
    ''' <summary>
    ''' Word中的矩形功能
    ''' </summary>
    多边形_Word_矩形
    多边形_平行四边形
    ''' <summary>
    ''' 梯形
    ''' </summary>
    ''' <remarks></remarks>
    多边形_等边梯形
    多边形_直角梯形
    ''' <summary>
    ''' 仅加注具有一个夹角的边的长度
    ''' </summary>
    ''' <remarks></remarks>
    多边形_正N边形

    ''' <summary>
    ''' 反比例函数圆的名称
    ''' </summary>
    ''' <remarks></remarks>
    二次曲线_反比例曲线
    ''' <summary>
    ''' 双曲线
    ''' </summary>
    ''' <remarks></remarks>
    二次曲线_双曲线
    二次曲线_一般式
    二次曲线_顶点式
    ''' <summary>
    ''' 弹道曲线
    ''' </summary>
    ''' <remarks></remarks>
    二次曲线_弹道曲线
    三次曲线_一般式

    ''' <summary>
    ''' 调节Word中已有的圆的颜色及线型
    ''' </summary>
    ''' <remarks></remarks>
    圆锥曲线_Word_圆
    ''' <summary>
    ''' 调节Word中已有的椭圆的颜色及线型
    ''' </summary>
    ''' <remarks></remarks>
    圆锥曲线_Word_椭圆

    ''' <summary>
    ''' 圆的坐标、半径、周长、面积
    ''' </summary>
    ''' <remarks></remarks>
    圆锥曲线_圆
    圆锥曲线_椭圆


    ''' <summary>
    ''' 输入弯管直径、角度，绘制弯管投影及展开图，计算等分节点坐标，绘制弯管弯曲的节点管道表。
    ''' </summary>
    ''' <remarks></remarks>
    圆锥曲线_圆柱弯管展开
    圆锥曲线_圆柱正交相贯支管展开

    ''' <summary>
    ''' 主管和支管的直径及交角，给出相贯线坐标。
    ''' </summary>
    ''' <remarks></remarks>
    圆锥曲线_圆柱一般相贯支管展开
    ''' <summary>
    ''' 彩虹或橄榄球图形
    ''' </summary>
    ''' <remarks></remarks>
    圆锥曲线_彩虹
    ''' <summary>
    ''' 正弦曲线,y=sinx
    ''' </summary>
    ''' <remarks></remarks>
    三角函数_正弦
    ''' <summary>
    ''' 余弦曲线
    ''' </summary>
    ''' <remarks></remarks>
    三角函数_余弦
    ''' <summary>
    ''' 正切曲线
    ''' </summary>
    ''' <remarks></remarks>
    三角函数_正切
    三角函数_双曲正弦
    三角函数_双曲余弦
    三角函数_双曲正切
    指数函数
    对数函数

    ''' <summary>
    ''' x=acost,y=asint
    ''' </summary>
    ''' <remarks></remarks>
    螺旋线_渐开线
    ''' <summary>
    ''' x=a(cost+tsint),y=asint-atcos(t)
    ''' </summary>
    ''' <remarks></remarks>
    螺旋线_渐开线2
    ''' <summary>
    ''' (x,y)=(a*θcos(θ),a*θsin(θ))
    ''' </summary>
    ''' <remarks></remarks>
    螺旋线_阿基米德
    ''' <summary>
    ''' 极坐标系(ρ，θ)=(a*e^(k*θ)，θ)
    ''' </summary>
    ''' <remarks></remarks>
    螺旋线_对数螺线
    ''' <summary>
    ''' 极坐标系(a/θ, θ)
    ''' </summary>
    ''' <remarks></remarks>
    螺旋线_双曲螺线
    ''' <summary>
    ''' 连锁螺线
    ''' </summary>
    ''' <remarks></remarks>
    螺旋线_连锁螺线
    ''' <summary>
    ''' 心形线和α有关
    ''' </summary>
    ''' <remarks></remarks>
    螺旋线_心形线
    螺旋线_肾形线
    螺旋线_双弧外摆线
    螺旋线_三叶线
    螺旋线_四叶线
    ''' <summary>
    ''' 蔓叶线
    ''' </summary>
    ''' <remarks></remarks>
    螺旋线_蔓叶线

    ''' <summary>
    ''' 最速曲线及悬链线，由加权平均主求解非线性曲线，
    ''' </summary>
    ''' <remarks></remarks>
    非线性曲线_最速曲线
    ''' <summary>
    ''' 悬链线
    ''' </summary>
    ''' <remarks></remarks>
    非线性曲线_悬链线
    非线性曲线_冯卡门曲线

    ''' <summary>
    ''' X,Y,a,b,k,d,r等，计算
    ''' </summary>
    ''' <remarks></remarks>
    曲线_自定义1
    曲线_自定义2
    曲线_自定义3
    曲线_自定义4
    曲线_自定义5
    曲线_自定义6
    曲线_自定义7
    曲线_自定义8
    曲线_自定义9
    曲线_自定义10


    ''' <summary>
    ''' 中国象棋
    ''' </summary>
    ''' <remarks></remarks>
    游戏_中国象棋
    ''' <summary>
    ''' 六子棋
    ''' </summary>
    ''' <remarks></remarks>
    游戏_六子棋


End Enum

''' <summary>
''' 边框处理方式
''' </summary>
Public Enum E_边框处理方式
    不处理边框
    标准边框
    三线边框_只保留首行
    三线边框_只去除两侧
    三线边框_只去除竖线
    只处理外边框
    只处理内边框
End Enum
