' Holds the settings for processing Word documents in one public structure: enterprise user
' fields, the company edition, feature switches, and option groups for space clearing, one-click
' processing, separator handling, table-of-contents insertion, the final error report and format
' clearing. It has no methods, so it only carries values between the code that fills it and the
' code that reads it. Because it is a structure, assigning it copies it. A new instance starts
' with every Boolean False, every Integer 0 and every String Nothing.
Option Explicit On
Option Strict On


Imports Microsoft.Office.Interop.Word

Public Structure Struct_企业化设置

    ''' <summary>
    ''' 用于企业版的用户名称
    ''' </summary>
    ''' <remarks></remarks>
    Public 用户名称 As String
    Public 用户信息 As String
    Public 用户标志 As String
    Public 参数名称 As String

    ''' <summary>
    ''' 用于判断当前是属于哪个公司版本
    ''' </summary>
    ''' <remarks></remarks>
    Public 当前程序版本 As E_公司


    ''' <summary>
    ''' 用于当前认定测试功能是否开启，
    ''' </summary>
    ''' <remarks></remarks>
    Public Boolean_是否开启选定区域 As Boolean
    ''' <summary>
    ''' 修改格式符处理，在其它部分使用的时候，可以永久激活，
    ''' </summary>
    ''' <remarks></remarks>
    Public Boolean_是否开启修改格式 As Boolean
    ''' <summary>
    ''' InputBox 来设置
    ''' </summary>
    ''' <remarks></remarks>
    Public Boolean_是否开启增值功能 As Boolean


    '''''''''''''清除空格''''''''''''''''''''''''
    Public 清除空格_表格 As Boolean

    Public 清除空格_包括制表符 As Boolean
    '段落尾部是否包括制表符
    Public 清除空格_包括段落尾部 As Boolean
    Public 清除空格_段首全角数字转化为半角数字 As Boolean
    Public 清除空格_段首特殊符号统一 As Boolean

    '''''''''''''一键处理设置''''''''''''''''''''''''
    '检查隐藏文字或白色文字
    Public 一键处理_检查隐藏或白色文字 As Boolean
    ''' <summary>
    ''' These two flags sit next to the combined hidden-or-white check above, but nothing here keeps
    ''' the three in step, so any code that sets one must set the others itself.
    ''' </summary>
    Public 一键处理_检查隐藏文字 As Boolean
    Public 一键处理_检查白色文字 As Boolean

    '清除批注
    Public 一键处理_清除批注 As Boolean
    '接受修订
    Public 一键处理_接受修订 As Boolean


    '空段落清除
    Public 一键处理_空段落清除 As Boolean
    '保留数量
    Public 一键处理_空段落保留数量 As Integer

    ''' <summary>
    ''' 判断空段落时是否真确判断，大于此值则判断为非空行之间有效
    ''' </summary>
    ''' <remarks></remarks>
    Public 一键处理_空段落判断字符 As Integer


    Public 一键处理_浮动式图形转嵌入式图形 As Boolean

    ''' <summary>
    ''' The field and hyperlink groups below follow the same pattern as this one: a master switch
    ''' comes first, then separate table and non-table switches. The structure does not tie the
    ''' three together, so each must be set on its own.
    ''' </summary>
    Public 一键处理_自动编号转文本编号 As Boolean
    Public 一键处理_自动编号转文本编号_表格 As Boolean
    Public 一键处理_自动编号转文本编号_非表格 As Boolean
    Public 一键处理_域转文本 As Boolean
    Public 一键处理_域转文本_表格 As Boolean
    Public 一键处理_域转文本_非表格 As Boolean
    ''' <summary>
    ''' 超过26个该值会出现不对。
    ''' </summary>
    Public 一键处理_域转文本_突出显示颜色 As Integer
    ''' <summary>
    ''' This is held as free text rather than as a Word field-type value, so nothing here limits
    ''' what it may contain.
    ''' </summary>
    Public 一键处理_域转文本_wdField类型 As String


    Public 一键处理_取消超级链接 As Boolean
    Public 一键处理_取消超级链接_表格 As Boolean
    Public 一键处理_取消超级链接_非表格 As Boolean
    ''' <summary>
    ''' This is typed as Integer, not WdColorIndex, so any number can be stored. The limit noted for
    ''' the field highlight colour is not checked here either.
    ''' </summary>
    Public 一键处理_取消超级链接_突出显示颜色 As Integer


    Public 一键处理_清除分隔符 As Boolean

    ''' <summary>
    ''' Each of the four break kinds has its own switch, and the table and heading exceptions after
    ''' them are separate flags.
    ''' </summary>
    Public 分隔符处理_分节符 As Boolean
    Public 分隔符处理_分页符 As Boolean
    Public 分隔符处理_分栏符 As Boolean
    Public 分隔符处理_换行符 As Boolean

    ''' <summary>
    ''' 表格中的分隔符具有特殊的功能，一般是表格列数不同时所设置，先不清除，以后在开发
    ''' </summary>
    Public 分隔符处理_表格 As Boolean


    ''' <summary>
    ''' 标题前的分隔符更有需要，虽然比较少见，建议不处理，
    ''' </summary>
    Public 分隔符处理_不清除标题前合理的分隔符 As Boolean

    ''' <summary>
    ''' 可能不对称，只是加强一点，最好不要处理，对于分隔符
    ''' </summary>
    Public 分隔符处理_不清除断开续前节的分隔符 As Boolean


    Public 一键处理_清除段首尾空格 As Boolean
    Public 一键处理_疑似程序代码时不清除段首空格 As Boolean

    ''' <summary>
    ''' 自动排版设置模式
    ''' </summary>
    ''' <remarks></remarks>
    Public 一键处理_自动排版设置模式 As String


    ''' <summary>
    ''' This mode is kept as a String, like the layout mode above and the format-setting mode at the
    ''' end, so an unset instance holds Nothing rather than any default mode.
    ''' </summary>
    Public 一键处理_文首标题设置模式 As String
    ''' <summary>
    ''' 判断出标题时直接排版
    ''' </summary>
    ''' <remarks></remarks>
    Public 一键处理_正文部分加速设置 As Boolean

    '一键处理的执行设置
    ''' <summary>
    ''' 纯粹的排版，无范围
    ''' </summary>
    ''' <remarks></remarks>
    Public 一键处理_全文处理 As Boolean
    '疑惑
    Public 一键处理_编号开始前不做处理 As Boolean

    Public 一键处理_从当前位置开始处理 As Boolean

    Public 一键处理_清除并设置正文格式 As Boolean
    Public 一键处理_段落排版 As Boolean

    Public 一键处理_表格排版 As Boolean
    Public 一键处理_嵌入式图形及公式排版 As Boolean
    Public 一键处理_浮动式图形排版 As Boolean
    Public 一键处理_修正图文框 As Boolean

    Public 一键处理_处理前清除所有大纲级别设置 As Boolean
    Public 一键处理_页面设置 As Boolean 'Doc.Sections.Item(IntSec).PageSetup
    Public 一键处理_设置脚注 As Boolean
    Public 一键处理_设置目录 As Boolean '目录设置，备用目录，非目录界面设置，各级目录，格式设置，参考附件Word4.1  WITH 目录界面进行格式设置
    Public 一键处理_设置页眉页脚 As Boolean

    Public 插入目录_主目录 As Boolean
    Public 插入目录_图目录 As Boolean
    Public 插入目录_表目录 As Boolean
    Public 插入目录_自定义目录格式 As Boolean
    Public 插入目录_主目录开始于奇数页 As Boolean
    Public 插入目录_目录包含超级链接 As Boolean

    Public 插入目录_检测摘要或关键字 As Boolean


    ''' <summary>
    ''' 节的位置，1：文档开始位置；99：文档末端位置；其他：原始位置
    ''' </summary>
    ''' <remarks></remarks>
    Public 插入目录_节位置 As Integer
    Public 插入目录_直接在当前位置插入目录 As Boolean


    ''' <summary>
    ''' 正文1、2、3级标题 的编号
    ''' </summary>
    ''' <remarks></remarks>
    Public 插入目录_进入主目录的大纲级别 As Integer
    ''' <summary>
    ''' These levels, like the main-directory level above, are plain Integers that read 0 when
    ''' unset.
    ''' </summary>
    Public 插入目录_图目录的大纲级别 As Integer
    Public 插入目录_表目录的大纲级别 As Integer
    ''' <summary>
    ''' 唯一能辨认图表题中的编号，其它的编号按照级别也能辨认，只是有一定的风险
    ''' </summary>
    ''' <remarks></remarks>
    Public 插入目录_使用目次 As Boolean


    '最后的纠错报告
    Public 纠错报告_标准数字编号检查 As Boolean
    Public 纠错报告_标准字母编号检查 As Boolean
    Public 纠错报告_图表编号检查 As Boolean
    Public 纠错报告_中文编号检查 As Boolean
    Public 纠错报告_一般数字编号检查 As Boolean
    Public 纠错报告_一般字母编号检查 As Boolean

    Public 纠错报告_重复标点 As Boolean
    Public 纠错报告_重复标点内容 As String
    Public 纠错报告_重复段落 As Boolean
    Public 纠错报告_重复段落包括表格 As Boolean

    Public 纠错报告_AA型叠字 As Boolean
    Public 纠错报告_ABAB型叠字 As Boolean
    Public 纠错报告_AABB型叠字 As Boolean


    Public 纠错报告_数字间半角统一 As Boolean
    Public 纠错报告_字母间半角统一 As Boolean
    Public 纠错报告_汉字前后全角统一 As Boolean
    Public 纠错报告_段落首部全角统一 As Boolean
    Public 纠错报告_主要标点符号前后有空格提示 As Boolean
    Public 纠错报告_段落首尾有疑似错误标点提示 As Boolean

    Public 纠错报告_半角符号前不是英文字符提示 As Boolean

    ''' <summary>
    ''' Each symbol-value string pairs by name with a check switch above, and a switch can be True
    ''' while its string is still Nothing.
    ''' </summary>
    Public 纠错报告_数字间半角统一符号值 As String
    Public 纠错报告_字母间半角统一符号值 As String
    Public 纠错报告_汉字前后全角统一符号值 As String
    Public 纠错报告_段落首部全角统一符号值 As String
    Public 纠错报告_主要标点符号前后有空格提示符号值 As String
    Public 纠错报告_段落首尾有疑似错误标点提示符号值 As String

    Public 纠错报告_半角符号前不是英文字符提示符号值 As String


    ''' <summary>
    ''' Both scopes start as False, so an unset instance marks neither table nor non-table regions
    ''' for symbol correction.
    ''' </summary>
    Public 纠错报告_符号修正包括表格区域 As Boolean
    Public 纠错报告_符号修正包括非表格区域 As Boolean

    Public 清除设置格式_整体格式设置方式 As String


    ''' <summary>
    ''' 适应于，正文属于其它格式，但是希望整个文档的正文按照校正好的样式设置，删除所有自定义样式，最后将可能采用的样式都转为正文
    ''' </summary>
    ''' <remarks></remarks>
    Public 清除设置格式_文档基准格式统一为正文格式 As Boolean
    '对于样式设置的方法不进行重置，只将正文进行重置，少量标题作为正文，一般是针对论文最后几部分的格式掌握不严，所标注的小标题
    Public 清除设置格式_重置正文样式 As Boolean

    '仅用于方便以后统一设置
    Public 清除设置格式_字体_上标 As Boolean
    ''' <summary>
    ''' These flags, together with the superscript flag above, cover five font attributes and have
    ''' no link to one another.
    ''' </summary>
    Public 清除设置格式_字体_下标 As Boolean
    Public 清除设置格式_字体_斜体 As Boolean
    Public 清除设置格式_字体_下划线 As Boolean
    Public 清除设置格式_字体_加粗 As Boolean

    Public 清除设置格式_突出显示公式 As Boolean
    '以上均为：文档常用设置

End Structure
