Imports WdFlySet
Imports Word = Microsoft.Office.Interop.Word

''' <summary>Records what a job logs, as the main window's list views would show it; never cancels.</summary>
Public Class RecordingController
    Implements Background.IController

    Public ReadOnly Rows As New List(Of String)

    Public Property Running As Boolean = True Implements Background.IController.Running

    Public Sub Display(text As String) Implements Background.IController.Display
    End Sub
    Public Sub SetPercent(percent As Double) Implements Background.IController.SetPercent
    End Sub
    Public Sub 设置总完成量(text As String) Implements Background.IController.设置总完成量
    End Sub
    Public Sub Completed(cancelled As Boolean) Implements Background.IController.Completed
    End Sub
    Public Sub Failed(ex As Exception) Implements Background.IController.Failed
        Rows.Add("Failed|" & ex.Message)
    End Sub
    Public Sub 排版ListView(ByRef 序号 As Integer, 项目 As String, 页码 As Object, 内容 As String, 说明 As String, Optional 结果 As String = "", Optional 图标 As Integer = 0, Optional 颜色 As Color = Nothing) Implements Background.IController.排版ListView
        序号 += 1
        Rows.Add(项目 & "|" & 内容 & "|" & 说明 & "|" & 结果)
    End Sub
    Public Sub 段落ListView(ByRef 序号 As Integer, 项目 As String, 页码 As Object, 内容 As String, 说明 As String, 结果 As String, 颜色 As Color) Implements Background.IController.段落ListView
        序号 += 1
        Rows.Add(项目 & "|" & 内容 & "|" & 说明 & "|" & 结果)
    End Sub
    Public Sub 表格ListView(ByRef 序号 As Integer, 项目 As String, 页码 As Object, 内容 As String, 说明 As String, 结果 As String, 图标 As Integer, 颜色 As Color) Implements Background.IController.表格ListView
        序号 += 1
        Rows.Add(项目 & "|" & 内容 & "|" & 说明 & "|" & 结果)
    End Sub
    Public Sub ExcelListView(ByRef 序号 As Integer, 项目 As String, 位置 As Object, 图层 As String, 对象 As String, 结果 As String, 图标 As Integer, 颜色 As Color) Implements Background.IController.ExcelListView
    End Sub
    Public Sub 批量处理ListView(ByRef 序号 As Integer, 项目 As String, 序列 As String, 文件 As String, 结果 As String, 图标 As Integer, 颜色 As Color) Implements Background.IController.批量处理ListView
    End Sub
    Public Sub 后台控制主窗口(模式 As Integer, 显示 As Boolean, Optional 文本1 As String = "", Optional 文本2 As String = "", Optional 时间 As Integer = 0) Implements Background.IController.后台控制主窗口
    End Sub
End Class

''' <summary>A small document on the Word stand-in, attached to a ClsSet the way the main window attaches it.</summary>
Public Module TestDocument

    ''' <summary>Opens the lines (the stand-in's file format) as the active document and sets the whole document as the region.</summary>
    Public Function Attach(ParamArray lines As String()) As ClsSet
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "wdflyauto-" & Guid.NewGuid().ToString("N") & ".txt")
        IO.File.WriteAllLines(path, lines, New Text.UTF8Encoding(False))
        Dim app As New Word.Application
        Dim doc = app.Documents.Open(path)
        Dim settings As New ClsSet
        settings.oWORD = app
        settings.W0 = doc
        settings.mController = New RecordingController
        Region(settings)
        Return settings
    End Function

    ''' <summary>The region the layout jobs work on: the whole document.</summary>
    Public Sub Region(settings As ClsSet)
        With settings.C_选择区域
            .Rng_选择范围 = settings.W0.Range
            .Rng_前部范围 = settings.W0.Range(0, 0)
            .Rng_开始点 = settings.W0.Range(0, 0)
            .Rng_结束点 = settings.W0.Range(settings.W0.Range.End, settings.W0.Range.End)
        End With
    End Sub

    ''' <summary>A preset: font name and size, paragraph alignment, processed, no length limit.</summary>
    Public Function Preset(name As String, fontName As String, size As Single, alignment As Word.WdParagraphAlignment) As Struct_自定义格式
        Dim f As New Struct_自定义格式 With {.Name = name, .Str_特征字符串 = name, .Boolean_是否处理 = True, .Color_颜色 = Color.Black}
        f.Word_Font = New Word.Font With {.Name = fontName, .NameAscii = fontName, .NameFarEast = fontName, .Size = size}
        f.Word_Paragraphs = New Word.ParagraphFormat With {.Alignment = alignment}
        f.Font_中文字体 = New Font(FontFamily.GenericSerif, size)
        Return f
    End Function

    Public Function Log(settings As ClsSet) As List(Of String)
        Return DirectCast(settings.mController, RecordingController).Rows
    End Function
End Module
