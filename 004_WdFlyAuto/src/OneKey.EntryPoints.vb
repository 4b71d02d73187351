Imports WdFlySet

''' <summary>
''' The public entry points of OneKey: the tool command of the worker (任意序号处理) and the one-click
''' steps. Each sets WFS first and copies its VS_ options from the arguments or from My.Settings.
''' </summary>
Partial Public Class OneKey

    Private VS_任意序号处理_限制_段尾无标点 As Boolean

    Private Sub 子程序_读取设置()
        With My.Settings
            VS_格式_段落处理方式 = .VS_格式_段落处理方式
            VS_格式_文档整体格式设置方式 = .VS_格式_文档整体格式设置方式
            VS_表格分页_设置与下段同页 = .VS_表格分页_设置与下段同页
            VS_表格边框及填充_表格外边框颜色 = .VS_表格边框及填充_表格外边框颜色
            VS_表格边框及填充_表格内边框颜色 = .VS_表格边框及填充_表格内边框颜色
            VS_表格边框及填充_表格首行填充颜色 = .VS_表格边框及填充_表格首行填充颜色
            VS_表格边框及填充_表格首列填充颜色 = .VS_表格边框及填充_表格首列填充颜色
            VS_表格边框及填充_表格内容填充颜色 = .VS_表格边框及填充_表格内容填充颜色
        End With
    End Sub

    Public Sub Init_Auto_段落工具_任意序号处理主程序(ByVal WFS1 As ClsSet, ByVal 限制_段尾无标点 As Boolean, ByVal 分割字自定义通配符 As Boolean, ByVal 范围_包括表格 As Boolean, ByVal 范围_包括正文 As Boolean, ByVal 首字符完全匹配 As Boolean, ByVal 限制_首字符长度 As Boolean, ByVal 限制_分隔字符长度 As Boolean, ByVal 数值_首字符长度 As Integer, ByVal 数值_分隔字符长度 As Integer, ByVal 数值_特征字符长度 As Integer, ByVal 首字符 As String, ByVal 分割字符 As String, ByVal 特征字符 As String)
        WFS = WFS1
        子程序_读取设置()
        VS_任意序号处理_限制_段尾无标点 = 限制_段尾无标点
        VS_任意序号处理_分割字自定义通配符 = 分割字自定义通配符
        VS_任意序号处理_范围_包括表格 = 范围_包括表格
        VS_任意序号处理_范围_包括正文 = 范围_包括正文
        VS_任意序号处理_首字符完全匹配 = 首字符完全匹配
        VS_任意序号处理_限制_首字符长度 = 限制_首字符长度
        VS_任意序号处理_限制_分隔字符长度 = 限制_分隔字符长度
        VS_任意序号处理_数值_首字符长度 = 数值_首字符长度
        VS_任意序号处理_数值_分隔字符长度 = 数值_分隔字符长度
        VS_任意序号处理_数值_特征字符长度 = 数值_特征字符长度
        VS_任意序号处理_首字符 = 首字符
        VS_任意序号处理_分割字符 = 分割字符
        VS_任意序号处理_特征字符 = 特征字符
        WFS.设置选择区域()
        Auto_序号工具_任意序号处理主程序()
    End Sub

    Public Sub ClearSeparators(ByVal WFS1 As ClsSet, ByVal 清除分隔符 As Boolean)
        WFS = WFS1
        VS_分隔符_清除分隔符 = 清除分隔符
        Auto_预处理_清除分隔符()
    End Sub

    Public Sub FormatParagraphs(ByVal WFS1 As ClsSet)
        WFS = WFS1
        子程序_读取设置()
        Auto_段落排版主程序()
    End Sub

    Public Sub FormatTables(ByVal WFS1 As ClsSet)
        WFS = WFS1
        子程序_读取设置()
        Auto_表格排版主程序()
    End Sub

    Public Sub FormatInlineShapes(ByVal WFS1 As ClsSet)
        WFS = WFS1
        子程序_读取设置()
        Auto_嵌入式图形排版主程序()
    End Sub

    Public Sub FormatEquations(ByVal WFS1 As ClsSet, ByVal 突出显示 As Boolean, ByVal Equation公式 As Boolean, ByVal OMaths公式 As Boolean)
        WFS = WFS1
        子程序_读取设置()
        Auto_公式调整(突出显示, Equation公式, OMaths公式)
    End Sub

    Public Sub FormatFloatingShapes(ByVal WFS1 As ClsSet)
        WFS = WFS1
        子程序_读取设置()
        Auto_浮动式图形排版主程序()
    End Sub

    Public Sub RepeatTableHeaders(ByVal WFS1 As ClsSet)
        WFS = WFS1
        Auto_表格工具_表格标题行重复设置()
    End Sub

End Class
