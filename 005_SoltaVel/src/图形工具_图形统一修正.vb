' A modal settings dialog for unifying figures in the locked Word document. 启动界面 stores the shared
' ClsSet and the config path, then shows the form. Load fills the controls from My.Settings and
' shows the counts of inline shapes and tables. OK writes the control values back into
' My.Settings, and the selection-only flag into WFS. Cancel discards edits.
Imports WdFlySet.Win32Api
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports WdFlySet

Public Class 图形工具_图形统一修正

    Friend WFS As ClsSet

    Private Pub_Path_ConfigDB3 As String


    ''' <summary>
    ''' Callers must open the form through this method, because Load reads WFS and the caption
    ''' button passes Pub_Path_ConfigDB3 on.
    ''' </summary>
    Public Sub 启动界面(WFS1 As ClsSet, ByVal 路径 As String)

        WFS = WFS1
        Pub_Path_ConfigDB3 = 路径
        ' ShowDialog blocks until OK or Cancel closes the form, so Dispose only runs after the
        ' dialog has ended.
        Me.ShowDialog()
        Me.Dispose()

    End Sub

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        Dim Setting As My.MySettings = My.Settings

        ' reads the values from the form
        WFS.Chk_限于选定区域 = 限于选定区域CheckBox.Checked

        Setting.VS_图形裁剪_浮动式图形转嵌入式图形 = 浮动式图形转嵌入式图形CheckBox.Checked
        Setting.VS_图形裁剪_自动统一图形前后标题 = 自动统一图形前后标题CheckBox.Checked
        Setting.VS_图形裁剪_自动修剪超大图片 = 自动修剪超大图片CheckBox.Checked
        ' The NumericUpDown Decimal values are narrowed to Single to match the setting types, and
        ' Load converts them back with CDec.
        Setting.VS_图形裁剪_自动修剪超大图片比例 = CSng(超大图片调整比例NumericUpDown.Value)
        Setting.VS_图形裁剪_参与修正的最小图片比例 = CSng(参与修正的最小图片比例NumericUpDown.Value)
        Setting.VS_图形裁剪_自动调整表格内的图片 = 自动调整表格内的图片CheckBox.Checked
        Setting.VS_图形裁剪_表格内图片修整比例 = CSng(表格内图片修整比例NumericUpDown.Value)

        Setting = Nothing
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub 图形工具_图形统一修正_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Controls.Add(addline(Me, 100))

        限于选定区域CheckBox.Enabled = WFS.C_企业化设置.Boolean_是否开启选定区域
        图标题Button.Font = WFS.中文_图标题.Font_中文字体
        图标题Button.ForeColor = WFS.中文_图标题.Color_颜色

        ' If a stored value falls outside a NumericUpDown's Minimum and Maximum, assigning it
        ' throws.
        With My.Settings
            浮动式图形转嵌入式图形CheckBox.Checked = .VS_图形裁剪_浮动式图形转嵌入式图形
            自动统一图形前后标题CheckBox.Checked = .VS_图形裁剪_自动统一图形前后标题
            自动修剪超大图片CheckBox.Checked = .VS_图形裁剪_自动修剪超大图片
            超大图片调整比例NumericUpDown.Value = CDec(.VS_图形裁剪_自动修剪超大图片比例)
            参与修正的最小图片比例NumericUpDown.Value = CDec(.VS_图形裁剪_参与修正的最小图片比例)
            自动调整表格内的图片CheckBox.Checked = .VS_图形裁剪_自动调整表格内的图片
            表格内图片修整比例NumericUpDown.Value = CDec(.VS_图形裁剪_表格内图片修整比例)
        End With


        嵌入式图形数量Label.Text = "锁定文档中共有嵌入式图形：" & WFS.W0.InlineShapes.Count & " 个，表格：" & WFS.W0.Tables.Count & " 个"

    End Sub

    Private Sub 图标题Button_Click(sender As System.Object, e As System.EventArgs) Handles 图标题Button.Click
        Me.TopMost = False
        WFS.Public_当前使用的格式 = WFS.中文_图标题 '进入段落格式的时候会根据这个设定系统当前格式，因为图论文标题不能自己输入标题号，所以需要先进行设置
        Dim CFD = New ClsStyle
        ' The style editor works on the format set just above, and the button's font and colour
        ' are refreshed from it afterwards.
        CFD.字体和段落格式(WFS, Pub_Path_ConfigDB3)
        WFS.Chk_任意序号处理 = False  '参数默认不能修改，防止修改了默认参数以后，输入标题时又会有图论文等特殊参数
        Me.TopMost = True
        图标题Button.Font = WFS.中文_图标题.Font_中文字体
        图标题Button.ForeColor = WFS.中文_图标题.Color_颜色

    End Sub

    ''' <summary>
    ''' The defaults only change the controls; My.Settings is updated only when OK is pressed.
    ''' </summary>
    Private Sub 默认Button_Click(sender As System.Object, e As System.EventArgs) Handles 默认Button.Click
        浮动式图形转嵌入式图形CheckBox.Checked = True
        自动统一图形前后标题CheckBox.Checked = True
        自动修剪超大图片CheckBox.Checked = True
        超大图片调整比例NumericUpDown.Value = 100
        参与修正的最小图片比例NumericUpDown.Value = 75
        自动调整表格内的图片CheckBox.Checked = False
        表格内图片修整比例NumericUpDown.Value = 99

    End Sub
End Class
