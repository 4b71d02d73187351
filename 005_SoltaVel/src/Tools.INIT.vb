Imports WdFlySet

''' <summary>
''' The entry points the program's worker calls (INIT_Tools_*): each takes the shared settings
''' object, fills the tool's option fields from My.Settings, shows the tool's option dialog where
''' it has one and goes on only when that dialog is confirmed, then runs the tool's job.
''' </summary>
Partial Public Class Tools

    ''' <summary>
    ''' Common start of every tool: keeps the settings object the jobs read through WFS.
    ''' </summary>
    Private Sub 子程序_工具初始化(ByVal WFS1 As ClsSet)
        WFS = WFS1
        VS_批量替换_颜色 = My.Settings.VS_批量替换_颜色
    End Sub

    ''' <summary>
    ''' The region the jobs work in (WFS.设置选择区域), when a document is locked. Set after the option
    ''' dialog, which may change Chk_限于选定区域.
    ''' </summary>
    Private Sub 子程序_设置选择区域()
        If WFS.W0 Is Nothing Then Exit Sub
        WFS.设置选择区域()
    End Sub

#Region "专用工具"
    Public Sub INIT_Tools_专用工具_单字符批量替换(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        Dim 界面 As New 辅助工具_字符批量替换
        界面.启动界面(WFS)
        If 界面.DialogResult <> DialogResult.OK Then Exit Sub
        子程序_设置选择区域()
        子程序_批量替换()
    End Sub

    ''' <summary>
    ''' The list form of the batch replacement: the source string is a list of characters replaced
    ''' in one pass each (批量替换_一次性处理), whatever processing order the dialog names.
    ''' </summary>
    Public Sub INIT_Tools_专用工具_单字符批量列表替换(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        Dim 界面 As New 辅助工具_字符批量替换
        界面.启动界面(WFS)
        If 界面.DialogResult <> DialogResult.OK Then Exit Sub
        子程序_设置选择区域()
        批量替换_一次性处理(My.Settings.VS_批量替换_原字符串, "批量列表替换")
    End Sub

    ''' <summary>
    ''' Chooses the 批量替换_* job that fits the source string set in the 字符批量替换 dialog:
    ''' quotation marks, enclosed numbers, a manual line break, or any other characters (one pass or
    ''' hit by hit, as the dialog's mode says).
    ''' </summary>
    Private Sub 子程序_批量替换()
        Dim Str_原字符串 As String = My.Settings.VS_批量替换_原字符串
        Dim Str_查找字符串 As String
        If Str_原字符串 = """""" Or Str_原字符串 = Chr(-24144) & Chr(-24143) Then
            批量替换_正反引号("[""" & Chr(-24144) & Chr(-24143) & "]", "正反引号")
        ElseIf My.Settings.VS_批量替换_替换字符串 = "*" Then
            批量替换_数字序号("[" & Str_原字符串 & "]", "数字序号")
        ElseIf Str_原字符串 = "^l" Or Str_原字符串 = "^11" Then
            批量替换_手工换行("^11", My.Settings.VS_批量替换_替换字符串, "手工换行")
        ElseIf My.Settings.VS_批量替换模式_依次处理 Then
            If My.Settings.VS_批量替换模式_原字符串不使用通配符 Then
                Str_查找字符串 = ""
                For Each 单字 As Char In Str_原字符串
                    If InStr("()[]{}*&^#?<>-!,@\", 单字) > 0 Then Str_查找字符串 = Str_查找字符串 & "\"
                    Str_查找字符串 = Str_查找字符串 & 单字
                Next
                If My.Settings.VS_批量替换模式_字符串逐个处理 Then Str_查找字符串 = "[" & Str_查找字符串 & "]"
            Else
                Str_查找字符串 = Str_原字符串
            End If
            批量替换_依次处理(Str_查找字符串, "批量替换")
        Else
            批量替换_一次性处理(Str_原字符串, "批量替换")
        End If
    End Sub

    Public Sub INIT_Tools_专用工具_上下标处理(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        Dim 界面 As New 辅助工具_上下标字符
        界面.启动界面(WFS, My.Application.Info.DirectoryPath)
        If 界面.DialogResult <> DialogResult.OK Then Exit Sub
        子程序_设置选择区域()
        Tools_专用工具_上下标处理()
    End Sub

    Public Sub INIT_Tools_专用工具_圈字修复(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        With My.Settings
            VS_圈字修复_文字格式 = .VS_圈字修复_文字格式
            VS_圈字修复_缩小文字 = .VS_圈字修复_缩小文字
            VS_圈字修复_数字二十以下替换为特殊字符 = .VS_圈字修复_数字二十以下替换为特殊字符
            VS_圈字修复_数字十以下替换为纯文本字符 = .VS_圈字修复_数字十以下替换为纯文本字符
            VS_圈字修复_特殊字符 = .VS_圈字修复_特殊字符
            VS_圈字修复_使用格式 = .VS_圈字修复_使用格式
        End With
        子程序_设置选择区域()
        Tools_专用工具_圈字修复()
    End Sub
#End Region

#Region "表格工具"
    Public Sub INIT_Tools_表格工具_旋转当前表格(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_表格工具_旋转当前表格()
    End Sub

    Public Sub INIT_Tools_表格工具_行列转换当前表格(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_表格工具_行列转换当前表格()
    End Sub

    Public Sub INIT_Tools_表格工具_选中表格或周边段落(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        Dim 界面 As New 表格工具_选中表格或周边段落
        界面.启动界面(WFS)
        If 界面.DialogResult <> DialogResult.OK Then Exit Sub
        子程序_设置选择区域()
        Tools_表格工具_选中表格或周边段落()
    End Sub

    Public Sub INIT_Tools_表格工具_清理表格中多余的虚线边框(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_表格工具_清理表格中多余的虚线边框()
    End Sub

    Public Sub INIT_Tools_表格工具_表格导出(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_表格工具_表格导出()
    End Sub

    Public Sub INIT_Tools_表格工具_表格修复(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_表格工具_表格修复()
    End Sub

    Public Sub INIT_Tools_表格工具_表格前后增删空行(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_表格工具_表格前后增删空行()
    End Sub

    Public Sub INIT_Tools_表格工具_表格内空格空段空行清除(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_表格工具_表格内空格空段空行清除()
    End Sub
#End Region

#Region "纠错工具"
    Public Sub INIT_Tools_纠错工具_检查所有编号顺序(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        VS_编号检查_自动修正 = My.Settings.VS_编号检查_自动修正
        子程序_设置选择区域()
        Tools_纠错工具_检查所有编号()
    End Sub

    Public Sub INIT_Tools_纠错工具_检查大纲编号顺序(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        VS_纠错工具_最高大纲级别 = My.Settings.VS_纠错工具_最高大纲级别
        VS_纠错工具_最低大纲级别 = My.Settings.VS_纠错工具_最低大纲级别
        子程序_设置选择区域()
        Tools_纠错工具_检查大纲编号()
    End Sub

    Public Sub INIT_Tools_纠错工具_检查重复段落或字符(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_纠错工具_检查重复段落或字符()
    End Sub

    Public Sub INIT_Tools_纠错工具_修正半角全角符号(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_纠错工具_修正半角全角符号()
    End Sub

    Public Sub INIT_Tools_纠错工具_检查表格内编号顺序(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_纠错工具_检查表格内编号顺序()
    End Sub

    Public Sub INIT_Tools_纠错工具_浮动式图形检查(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_纠错工具_浮动式图形检查()
    End Sub
#End Region

#Region "段落工具"
    Public Sub INIT_Tools_段落工具_修复特定字体的符号(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        With My.Settings
            VS_修复符号_是否限于段前字符 = .VS_修复符号_是否限于段前字符
            VS_修复符号_包括表格内容 = .VS_修复符号_包括表格内容
            VS_修复符号_限于段前字符 = .VS_修复符号_限于段前字符
            VS_修复符号_ASCW字符串 = .VS_修复符号_ASCW字符串
            VS_修复符号_西文字体 = .VS_修复符号_西文字体
        End With
        子程序_设置选择区域()
        Tools_序号工具_修复特定字体的符号()
    End Sub

    Public Sub INIT_Tools_段落工具_编号平移(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        With My.Settings
            VS_编号处理_开始平移 = .VS_编号处理_开始平移
            VS_编号处理_终止平移 = .VS_编号处理_终止平移
            VS_编号处理_平移量 = .VS_编号处理_平移量
        End With
        子程序_设置选择区域()
        Tools_序号工具_编号平移()
    End Sub

    Public Sub INIT_Tools_段落工具_编号处理(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        With My.Settings
            E_原数字编号 = .E_原数字编号
            E_新数字编号 = .E_新数字编号
            VS_数字编号互换同时使用格式 = .VS_数字编号互换同时使用格式
        End With
        子程序_设置选择区域()
        Tools_序号工具_数字编号互换()
    End Sub

    Public Sub INIT_Tools_序号工具_中石化早期编号转化(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        With My.Settings
            VS_中石化早期编号转化_二级 = .VS_中石化早期编号转化_二级
            VS_中石化早期编号转化_三级 = .VS_中石化早期编号转化_三级
            VS_中石化早期编号转化_四级 = .VS_中石化早期编号转化_四级
        End With
        子程序_设置选择区域()
        BAKTools_序号工具_中石化早期编号转化()
    End Sub

    Public Sub INIT_Tools_段落工具_浏览域(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_段落工具_浏览域()
    End Sub

    Public Sub INIT_Tools_段落工具_浏览项目符号和编号(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_段落工具_浏览项目符号和编号()
    End Sub

    Public Sub INIT_Tools_段落工具_选中各种段落(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_段落工具_选中各种段落()
    End Sub

    Public Sub INIT_Tools_段落工具_自动格式刷(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_段落工具_自动格式刷()
    End Sub

    Public Sub INIT_Tools_段落工具_编号填充(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_段落工具_编号填充()
    End Sub

    Public Sub INIT_Tools_段落工具_反向选择(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_段落工具_反向选择()
    End Sub
#End Region

#Region "颜色工具"
    Public Sub INIT_Tools_颜色工具_颜色替换(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        With My.Settings
            VS_颜色替换_原颜色 = .VS_颜色替换_原颜色
            VS_颜色替换_新颜色 = .VS_颜色替换_新颜色
            VS_颜色替换_原目标为颜色 = .VS_颜色替换_原目标为颜色
            VS_颜色替换_新目标为颜色 = .VS_颜色替换_新目标为颜色
            VS_颜色替换_原突出显示 = CType(.VS_颜色替换_原突出显示, Microsoft.Office.Interop.Word.WdColorIndex)
            VS_颜色替换_新突出显示 = CType(.VS_颜色替换_新突出显示, Microsoft.Office.Interop.Word.WdColorIndex)
        End With
        子程序_设置选择区域()
        Tools_颜色工具_颜色替换()
    End Sub

    Public Sub INIT_Tools_颜色工具_底纹处理(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_颜色工具_底纹处理()
    End Sub

    Public Sub INIT_Tools_颜色工具_颜色与对象(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_颜色工具_颜色与对象()
    End Sub

    Public Sub INIT_Tools_颜色工具_清除各种颜色(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_颜色工具_清除各种颜色()
    End Sub

    Public Sub INIT_Tools_颜色工具_选中各种颜色(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_颜色工具_选中各种颜色()
    End Sub
#End Region

#Region "图形工具"
    Public Sub INIT_Tools_图形工具_图形统一修正(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        Dim 界面 As New 图形工具_图形统一修正
        界面.启动界面(WFS, WFS.Pub_Path_ConfigDB3)
        If 界面.DialogResult <> DialogResult.OK Then Exit Sub
        子程序_设置选择区域()
        Tools_图形工具_图形统一修正()
    End Sub

    Public Sub INIT_Tools_图形工具_浮动式图形转嵌入式图形(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_图形工具_浮动式图形转嵌入式图形()
    End Sub

    Public Sub INIT_Tools_图形工具_嵌入式图形转浮动式图形(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_图形工具_嵌入式图形转浮动式图形()
    End Sub

    Public Sub INIT_Tools_图形工具_选中嵌入式图形或周边段落(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        Dim 界面 As New 图形工具_选中嵌入式图形或周边段落
        界面.启动界面(WFS)
        If 界面.DialogResult <> DialogResult.OK Then Exit Sub
        子程序_设置选择区域()
        Tools_图形工具_选中嵌入式图形或周边段落()
    End Sub

    Public Sub INIT_Tools_图形工具_亮度或对比度(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_图形工具_亮度或对比度()
    End Sub

    Public Sub INIT_Tools_图形工具_图形导出(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_图形工具_图形导出()
    End Sub

    Public Sub INIT_Tools_图形工具_嵌入式图形前后增删空行(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_图形工具_嵌入式图形前后增删空行()
    End Sub

    Public Sub INIT_Tools_图形工具_文本框转文本(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_图形工具_文本框转文本()
    End Sub

    Public Sub INIT_Tools_图形工具_选中区域每页转化为图片(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_图形工具_选中区域每页转化为图片()
    End Sub

    Public Sub INIT_Tools_图形工具_系统图片压缩(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_图形工具_系统图片压缩()
    End Sub
#End Region

#Region "书签工具"
    Public Sub INIT_Tools_书签工具_处理与分析书签(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        Dim 界面 As New 书签工具_分析或处理书签
        界面.启动界面(WFS)
        If 界面.DialogResult <> DialogResult.OK Then Exit Sub
        子程序_设置选择区域()
        Tools_书签工具_处理与分析书签(WFS)
    End Sub

    Public Sub INIT_Tools_书签工具_书签与特定格式(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_书签工具_书签与特定格式()
    End Sub
#End Region

#Region "批量处理"
    Public Sub INIT_Tools_批量处理_批量存为PDF(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_批量处理_批量存为PDF()
    End Sub

    Public Sub INIT_Tools_批量处理_合并多个文档(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_批量处理_合并多个文档()
    End Sub

    Public Sub INIT_Tools_批量处理_Word模式替换多个文档(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_批量处理_Word模式替换多个文档()
    End Sub

    Public Sub INIT_Tools_批量处理_文本模式替换多个文档(ByVal WFS1 As ClsSet, ByVal 区分大小写 As Boolean, ByVal 整字匹配 As Boolean, ByVal 区分半全角 As Boolean, ByVal 原字符 As String, ByVal 新字符 As String)
        子程序_工具初始化(WFS1)
        VS_批量处理_文本模式替换区分大小写 = 区分大小写
        VS_批量处理_文本模式替换整字匹配 = 整字匹配
        VS_批量处理_文本模式替换区分半全角 = 区分半全角
        VS_批量处理_文本模式替换原字符 = 原字符
        VS_批量处理_文本模式替换新字符 = 新字符
        子程序_设置选择区域()
        Tools_批量处理_文本模式替换多个文档()
    End Sub

    Public Sub INIT_Tools_批量处理_打印(ByVal WFS1 As ClsSet, ByVal 打印份数 As Integer)
        子程序_工具初始化(WFS1)
        VS_批量处理_打印份数 = 打印份数
        子程序_设置选择区域()
        Tools_批量处理_打印()
    End Sub

    Public Sub INIT_Tools_批量处理_签名(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_批量处理_签名()
    End Sub

    Public Sub INIT_Tools_批量处理_加密(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_批量处理_加密()
    End Sub

    Public Sub INIT_Tools_批量处理_解密(ByVal WFS1 As ClsSet, ByVal 密码 As String)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_批量处理_解密(密码)
    End Sub
#End Region

#Region "公式工具"
    Public Sub INIT_Tools_公式工具_选中公式(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_公式工具_选中公式()
    End Sub

    Public Sub INIT_Tools_公式工具_OMaths公式字体修复(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_公式工具_OMaths公式字体修复()
    End Sub

    Public Sub INIT_Tools_公式工具_修复公式段落文本对齐方式(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_公式工具_修复公式段落文本对齐方式()
    End Sub
#End Region

#Region "特殊工具"
    Public Sub INIT_Tools_特殊工具_文档拆分(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_特殊工具_文档拆分()
    End Sub

    Public Sub INIT_Tools_特殊工具_标准库比对(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_特殊工具_标准库比对()
    End Sub
#End Region

#Region "乱文清理"
    Public Sub INIT_Tools_乱文清理_内容清理(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_乱文清理_内容清理()
    End Sub

    Public Sub INIT_Tools_乱文清理_格式清理(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_乱文清理_格式清理()
    End Sub
#End Region

#Region "定制工具"
    Public Sub INIT_Tools_定制工具_数据库规则添加(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_定制工具_数据库规则添加()
    End Sub

    Public Sub INIT_Tools_定制工具_数据库规则检查(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_定制工具_数据库规则检查()
    End Sub
#End Region

#Region "浏览器"
    Public Sub INIT_Tools_表格浏览器(ByVal WFS1 As ClsSet)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_表格浏览器()
    End Sub

    Public Sub INIT_Tools_任意对象浏览器(ByVal WFS1 As ClsSet, ByVal 对象类型 As E_任意对象)
        子程序_工具初始化(WFS1)
        子程序_设置选择区域()
        Tools_任意对象浏览器(对象类型)
    End Sub
#End Region

End Class
