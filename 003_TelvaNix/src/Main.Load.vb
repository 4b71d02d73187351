Imports System.IO
Imports Microsoft.Office.Interop.Word
Imports App.Workspace

Namespace TelvaNix
''' <summary>
''' Main's start and its missing members: on load it attaches the program to Word and Excel, makes the
''' controller it owns the settings' progress sink and loads the settings from the config .db3; it shows
''' the controller's rows in its list views (Background.IClient); and it holds the helpers its handlers call
''' (the picture crop and border, the choice-question patterns, the authorization check).
''' </summary>
Partial Public Class Main

    ''' <summary>The level the crop handlers require (all four readers require 3).</summary>
    Private Const VBA As Integer = 3

    ''' <summary>The licence check of the signed-in user.</summary>
    Private ReadOnly n As New 授权

    ' Word wildcard patterns of the choice-question passes (Main.ChoiceTabStops.vb): the separator of several tab
    ' stops, an option letter with or without its bracket, blanks, the punctuation after a letter and
    ' the paragraph mark. A wildcard search matches case, so the letter sets hold both cases.
    Private Const 制表位分隔符_井号 As String = "#"
    Private Const 小写英文 As String = "[A-Za-z]"
    Private Const 小写英文和选项括弧 As String = "[A-Za-z\(\)（）]"
    Private Const 空白符号_空格和制表符 As String = "[ ^t　]{0,}"
    Private Const 单侧选择题标点 As String = "[.．、\)）]"
    Private Const 普通插入符号_回车 As String = "^13"

    ''' <summary>A window's rectangle, as GetWindowRect fills it.</summary>
    Public Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With SharedState.ClassSettings
            .oWORD = CreateObject("Word.Application")
            If .oWORD.Documents.Count > 0 Then .W0 = .oWORD.ActiveDocument
            .oXL = CreateObject("Excel.Application")
            _backgroundController = New Background.Controller(Me)
            .mController = _backgroundController
            If String.IsNullOrEmpty(SharedState.TextValue3) Then SharedState.TextValue3 = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "config.db3")
            .DB3创建默认配置(SharedState.TextValue3)
            .DB3读取全部参数(SharedState.TextValue3)
            .Pub_Path_ConfigDB3 = SharedState.TextValue3
        End With

        图形裁剪尺寸NumericUpDown.Value = Convert.ToDecimal(My.Settings.VS_格式快速设置_图形裁剪尺寸)
        图形边框线型ComboBox.SelectedIndex = 0
        图形边框粗细ComboBox.SelectedIndex = 1
        选择题调整段落制表位TextBox.Text = My.Settings.VS_试卷_选择题调整段落制表位
        选择题制表位统一ComboBox.SelectedIndex = My.Settings.VS_试卷_选择题制表位统一
        选择题制表位修正首行缩进2字符CheckBox.Checked = My.Settings.VS_试卷_选择题制表位修正首行缩进字符
        显示进度(0)
        _mainStatusLabel.Text = If(SharedState.ClassSettings.W0 Is Nothing, "没有打开的Word文档", SharedState.ClassSettings.W0.Name)
    End Sub

#Region "Background.IClient"

    Private Function 列表视图(ByVal 名称 As String) As ListView Implements Background.IClient.列表视图
        Select Case 名称
            Case "段落ListView" : Return _paragraphGListView
            Case "表格ListView" : Return _tableGListView
            Case "ExcelListView" : Return _excelListView
            Case "批量处理ListView" : Return _batchGListView
            Case Else : Return _gListView1
        End Select
    End Function

    Private Sub 显示(ByVal text As String) Implements Background.IClient.Display
        _mainStatusLabel.Text = text
    End Sub

    Private Sub 显示进度(ByVal percent As Double) Implements Background.IClient.SetPercent
        _progressBar.Value = CInt(Math.Max(0, Math.Min(100, percent)))
        _percentStatusLabel.Text = CInt(_progressBar.Value) & "%"
    End Sub

    Private Sub 显示总完成量(ByVal text As String) Implements Background.IClient.设置总完成量
        总进程ToolStripStatusLabel.Text = text
    End Sub

    ''' <summary>A job hands the window back: the texts go to the status bar, and the window comes to the front when asked.</summary>
    Private Sub 控制主窗口(ByVal 模式 As Integer, ByVal 显示 As Boolean, ByVal 文本1 As String, ByVal 文本2 As String, ByVal 时间 As Integer) Implements Background.IClient.后台控制主窗口
        If 文本1 & 文本2 <> "" Then _statusLabel.Text = 文本1 & 文本2
        If 显示 Then Me.Activate()
    End Sub

#End Region

#Region "图形裁剪与边框"

    ''' <summary>
    ''' Crops one picture on the side of the crop button that is running (the handler colours it
    ''' LimeGreen while it runs): by 裁剪尺寸 centimetres, or, when 基准 is above 0 (the smallest-picture
    ''' mode), down to 基准 points of height (top, bottom) or width (left, right). As in Word, a crop
    ''' takes its amount off the picture's size. 提示 is shown in the status bar in the smallest-picture mode.
    ''' </summary>
    Private Sub InlineShapes_Picture_裁剪图形(ByVal 图形 As InlineShape, ByVal 裁剪尺寸 As Single, ByVal 基准 As Single, ByVal 提示 As String)
        Dim 纵向 As Boolean = 上部裁剪Button.BackColor = Color.LimeGreen OrElse 下部裁剪Button.BackColor = Color.LimeGreen
        Dim 量 As Single
        If 基准 > 0 Then
            量 = If(纵向, 图形.Height, 图形.Width) - 基准
            总进程ToolStripStatusLabel.Text = Mid(提示, 2)
        Else
            量 = SharedState.ClassSettings.oWORD.CentimetersToPoints(裁剪尺寸)
        End If
        If 量 <= 0 Then Exit Sub
        With 图形.PictureFormat
            If 上部裁剪Button.BackColor = Color.LimeGreen Then
                .CropTop += 量
            ElseIf 下部裁剪Button.BackColor = Color.LimeGreen Then
                .CropBottom += 量
            ElseIf 左侧裁剪Button.BackColor = Color.LimeGreen Then
                .CropLeft += 量
            Else
                .CropRight += 量
            End If
        End With
    End Sub

    ''' <summary>
    ''' Gives the inline pictures of the selection the border of _cellBorderStyle, _cellBorderWidth and the
    ''' colour button (设置 True), or takes it off (设置 False).
    ''' </summary>
    Private Sub ApplyShapeBorder(ByVal 设置 As Boolean)
        For Each 图形 As InlineShape In SharedState.ClassSettings.oWORD.Selection.Range.InlineShapes
            With 图形.Borders
                If 设置 Then
                    .OutsideLineStyle = _cellBorderStyle
                    .OutsideLineWidth = _cellBorderWidth
                    .OutsideColor = CType(ColorTranslator.ToOle(图形边框颜色Button.BackColor), WdColor)
                Else
                    .OutsideLineStyle = WdLineStyle.wdLineStyleNone
                End If
            End With
        Next
    End Sub

#End Region

End Class

''' <summary>
''' The licence check of Main's paid functions: a function is open to a user whose licence is in force,
''' as the server reported the signed-in user (ClsSet.C_用户, ClsSet.Chk_Valid).
''' </summary>
Friend Class 授权
    Public Function Authorization(ByVal 功能 As Integer) As Boolean
        Return SharedState.ClassSettings.Chk_Valid
    End Function
End Class

''' <summary>The program as the message boxes name it.</summary>
Friend NotInheritable Class ThisAddIn
    Public Shared ReadOnly AppName As String = GetType(ThisAddIn).Assembly.GetName().Name
End Class
End Namespace
