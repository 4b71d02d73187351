Imports Word = Microsoft.Office.Interop.Word
Imports Excel = Microsoft.Office.Interop.Excel

''' <summary>
''' The run state every part shares through the one ClsSet: the Word and Excel the program is
''' attached to, the selected region, the list-view row counters and colours, and the job flags.
''' </summary>
Partial Public Class ClsSet
    ''' <summary>The Word application the program is attached to, and its document being processed.</summary>
    Public oWORD As Word.Application
    Public W0 As Word.Document
    Public ActiveDocument2 As Word.Document
    ''' <summary>The Excel application for the Excel jobs, and the cells a job works on.</summary>
    Public oXL As Excel.Application
    Public xlRang As Excel.Range

    Public C_选择区域 As Struct_选择区域
    Public C_预处理 As Struct_预处理
    Public PreviousObj As Struct_Previous
    Public C_R3 As Struct_R3

    ''' <summary>Row counters of the list views: layout log, paragraph checks, batch jobs (each ListView call counts its row).</summary>
    Public Cout_PB As Integer
    Public Cout_Par As Integer
    Public Cout_BAT As Integer

    ''' <summary>Row colours of the list views, and the colours that mark superscript, subscript, italic, underlined and bold text.</summary>
    Public Col_默认颜色 As Color = Color.Black
    Public Col_警告颜色 As Color = Color.Red
    Public Col_未处理颜色 As Color = Color.Gray
    Public Col_表格颜色 As Color = Color.Blue
    Public Col_重要颜色 As Color = Color.DarkRed
    Public Col_忽略颜色 As Color = Color.DarkGray
    Public Col_上标颜色 As Color = Color.Blue
    Public Col_下标颜色 As Color = Color.Green
    Public Col_斜体颜色 As Color = Color.DarkCyan
    Public Col_下划线颜色 As Color = Color.Purple
    Public Col_加粗颜色 As Color = Color.Brown

    ''' <summary>Limit the job to the selected text.</summary>
    Public Chk_限于选定区域 As Boolean
    Public Chk_Run As Boolean
    Public Chk_生成纠错报告 As Boolean
    Public Chk_主要标题排版 As Boolean
    Public Chk_所有标题排版 As Boolean
    Public Chk_一键处理 As Boolean
    Public Chk_大纲修复 As Boolean
    Public Chk_段落排版使用样式 As Boolean
    Public Chk_任意序号浏览 As Boolean
    Public Chk_任意序号后标点修复 As Boolean
    Public Chk_任意序号处理 As Boolean
    Public Chk_表格列表显示信息 As Boolean
    Public Chk_自动编号 As Boolean
    Public Chk_典型编号已经开始 As Boolean
    Public Chk_Word2007以上版本 As Boolean
    Public Chk_自定编号转文本编号 As Boolean
    Public Chk_清除提示颜色 As Boolean
    ''' <summary>Set when 自定义13/14/15 were changed in the format dialog.</summary>
    Public Bol_自定义123被修改 As Boolean

    ''' <summary>The files of a batch job.</summary>
    Public Str_文件队列 As String()
    ''' <summary>Header and footer text kept while headers and footers are redone.</summary>
    Public Str_保留页眉内容 As String
    Public Str_保留页脚内容 As String

    ''' <summary>The major version of the attached Word (12 = Word 2007), 0 when none is attached.</summary>
    Public ReadOnly Property Word_Ver As Integer
        Get
            If oWORD Is Nothing Then Return 0
            Return CInt(Val(oWORD.Version))
        End Get
    End Property

    ''' <summary>
    ''' Called by the layout passes at their check points. Nothing in the program shows what it was
    ''' to check, and its callers take nothing back from it, so it changes no state.
    ''' </summary>
    Public Sub Set_中间检测判断过程()
    End Sub

    ''' <summary>
    ''' Sets the region the jobs work in (C_选择区域): the selection when the job is limited to it
    ''' (Chk_限于选定区域) and something is selected, else the whole document; with its start and end
    ''' points and the part before it.
    ''' </summary>
    Public Sub 设置选择区域()
        Dim 选择 As Word.Selection = oWORD.Selection
        With C_选择区域
            .Rng_选择范围 = If(Chk_限于选定区域 AndAlso 选择.Start < 选择.End, W0.Range(选择.Start, 选择.End), W0.Range)
            .Rng_前部范围 = W0.Range(0, .Rng_选择范围.Start)
            .Rng_开始点 = W0.Range(.Rng_选择范围.Start, .Rng_选择范围.Start)
            .Rng_结束点 = W0.Range(.Rng_选择范围.End, .Rng_选择范围.End)
        End With
    End Sub
End Class
