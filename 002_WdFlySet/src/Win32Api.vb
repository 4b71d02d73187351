Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Word
Partial Public Class Win32Api
    Private Shared WFS As ClsSet
    Private Shared Pri_Find_RangeObj
    ''' <summary>
    ''' P/Invoke declarations for kernel32 and user32 exports. The "A" aliases bind the ANSI entry
    ''' points, so string arguments such as lpLibFileName are marshalled as ANSI text. Every handle
    ''' and address is typed Long, which is 64-bit in Visual Basic .NET.
    ''' </summary>
    Declare Function FreeLibrary Lib "kernel32" (ByVal hLibModule As Long) As Long
    Declare Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As Long
    Declare Function GetProcAddress Lib "kernel32" (ByVal hModule As Long, ByVal lpProcName As String) As Long
    ''' <summary>
    ''' CallWindowProcA forwards a message to the window procedure whose address is passed in
    ''' lpPrevWndFunc. Msg, wParam and lParam are passed as 32-bit Integers.
    ''' </summary>
    Declare Function CallWindowProc Lib "user32" Alias "CallWindowProcA" (ByVal lpPrevWndFunc As Long, ByVal hWnd As Long, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Long

#Region "添加分割线"
    ''' <summary>
    ''' Builds a 2-pixel-high label at y = weizhi that spans the full width of frm and serves as a
    ''' horizontal separator. It is only returned: the caller must add it to a Controls collection
    ''' before it shows. Its width is read once, so it does not follow later resizes of the form.
    ''' </summary>
    Shared Function addline(ByVal frm As Form, ByVal weizhi As Integer) As Label

        Dim line1 As New Label
        line1.Location = New Point(0, weizhi)
        line1.Size = New Size(frm.Width, 2)
        line1.BorderStyle = BorderStyle.Fixed3D
        ' The colour is taken by name from the system colour set, so the strip matches the normal
        ' control background, and only the Fixed3D border draws the etched line.
        line1.BackColor = System.Drawing.Color.FromName("control")
        line1.Text = ""
        Return line1

    End Function
    ''' <summary>
    ''' Same separator as addline, but sized to the width of the TabControl and filled with solid
    ''' blue instead of the system control colour.
    ''' </summary>
    Shared Function addline2(ByVal tab As TabControl, ByVal weizhi As Integer) As Label
        Dim line1 As New Label
        line1.Location = New Point(0, weizhi)
        line1.Size = New Size(tab.Width, 2)
        line1.BorderStyle = BorderStyle.Fixed3D
        line1.BackColor = System.Drawing.Color.Blue
        line1.Text = ""
        Return line1
    End Function
#End Region

    ''' <summary>
    ''' Configures a ClassStrSetting with the letter and digit tables from the two methods below and
    ''' a KeyChars value of 32. It returns whatever Generate produces from those settings.
    ''' </summary>
    Shared Function 随机数() As String
        Dim CSS As New ClassStrSetting
        CSS.KeyLetters = mGetString_KeyLetters()
        CSS.KeyNumbers = mGetString_KeyNumbers()
        CSS.KeyChars = 32
        Dim s1 As String = CSS.Generate
        Return s1
    End Function
    ''' <summary>
    ''' Decodes a fixed UTF-8 byte table on every call. The closing zero byte is decoded too, so the
    ''' returned string ends with a U+0000 character that becomes part of the key-letter set handed
    ''' to ClassStrSetting.
    ''' </summary>
    Public Shared Function mGetString_KeyLetters() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&H41, &H42, &H43, &H44, &H45, &H46, &H47, &H48, &H49, &H4A, &H4B, &H4C, &H4D, &H4E, &H4F, &H50, &H51, &H52, &H53, &H54, &H55, &H56, &H57, &H58, &H59, &H5A, &H61, &H62, &H63, &H64, &H65, &H66, &H67, &H68, &H69, &H6A, &H6B, &H6C, &H6D, &H6E, &H6F, &H70, &H0})

    End Function
    ''' <summary>
    ''' Decodes the digit table the same way. The table repeats its characters, so a consumer that
    ''' picks characters from the string by position sees some of them more than once; like the
    ''' letter table, it ends with a U+0000 character.
    ''' </summary>
    Public Shared Function mGetString_KeyNumbers() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&H30, &H31, &H32, &H33, &H34, &H35, &H36, &H37, &H38, &H39, &H30, &H31, &H32, &H33, &H34, &H35, &H36, &H37, &H38, &H39, &H30, &H31, &H32, &H33, &H34, &H35, &H36, &H37, &H38, &H39, &H30, &H31, &H32, &H33, &H34, &H35, &H36, &H37, &H38, &H39, &H30, &H31, &H0})

    End Function
#Region "软件提示信息"
    ''' <summary>
    ''' Each message getter below rebuilds its text from a UTF-8 byte array on every call instead of
    ''' holding a literal. Every array ends in a zero byte, so each returned string carries a
    ''' trailing U+0000 character. Callers that compare, concatenate or measure these strings see
    ''' that extra character.
    ''' </summary>
    Public Shared Function mGetStr_没有注册受到限制() As String
        '未注册，受到限制！
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE6, &H9C, &HAA, &HE6, &HB3, &HA8, &HE5, &H86, &H8C, &HEF, &HBC, &H8C, &HE5, &H8F, &H97, &HE5, &H88, &HB0, &HE9, &H99, &H90, &HE5, &H88, &HB6, &HEF, &HBC, &H81, &H0})
    End Function
    Public Shared Function mGetStr_程序正在运行请先中止处理过程() As String
        '程序正在运行，请先中止处理过程！
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE7, &HA8, &H8B, &HE5, &HBA, &H8F, &HE6, &HAD, &HA3, &HE5, &H9C, &HA8, &HE8, &HBF, &H90, &HE8, &HA1, &H8C, &HEF, &HBC, &H8C, &HE8, &HAF, &HB7, &HE5, &H85, &H88, &HE4, &HB8, &HAD, &HE6, &HAD, &HA2, &HE5, &HA4, &H84, &HE7, &H90, &H86, &HE8, &HBF, &H87, &HE7, &HA8, &H8B, &HEF, &HBC, &H81, &H0})
    End Function
    Public Shared Function mGetStr_请打开要处理的Word文档或重新锁定文档() As String
        '请打开要处理的Word文档或重新锁定文档！
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE8, &HAF, &HB7, &HE6, &H89, &H93, &HE5, &HBC, &H80, &HE8, &HA6, &H81, &HE5, &HA4, &H84, &HE7, &H90, &H86, &HE7, &H9A, &H84, &H57, &H6F, &H72, &H64, &HE6, &H96, &H87, &HE6, &HA1, &HA3, &HE6, &H88, &H96, &HE9, &H87, &H8D, &HE6, &H96, &HB0, &HE9, &H94, &H81, &HE5, &HAE, &H9A, &HE6, &H96, &H87, &HE6, &HA1, &HA3, &HEF, &HBC, &H81, &H0})
    End Function
    Public Shared Function mGetString_发生错误可以将文档分成几部分单独处理联系程序供应商() As String
        '发生错误，可以：1.将文档分成几部分，单独处理；2.联系程序供应商
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE5, &H8F, &H91, &HE7, &H94, &H9F, &HE9, &H94, &H99, &HE8, &HAF, &HAF, &HEF, &HBC, &H8C, &HE5, &H8F, &HAF, &HE4, &HBB, &HA5, &HEF, &HBC, &H9A, &H31, &H2E, &HE5, &HB0, &H86, &HE6, &H96, &H87, &HE6, &HA1, &HA3, &HE5, &H88, &H86, &HE6, &H88, &H90, &HE5, &H87, &HA0, &HE9, &H83, &HA8, &HE5, &H88, &H86, &HEF, &HBC, &H8C, &HE5, &H8D, &H95, &HE7, &H8B, &HAC, &HE5, &HA4, &H84, &HE7, &H90, &H86, &HEF, &HBC, &H9B, &H32, &H2E, &HE8, &H81, &H94, &HE7, &HB3, &HBB, &HE7, &HA8, &H8B, &HE5, &HBA, &H8F, &HE4, &HBE, &H9B, &HE5, &HBA, &H94, &HE5, &H95, &H86, &H0})
    End Function
    Public Shared Function mGetString_就绪时间() As String
        '就绪,时间：
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE5, &HB0, &HB1, &HE7, &HBB, &HAA, &H2C, &HE6, &H97, &HB6, &HE9, &H97, &HB4, &HEF, &HBC, &H9A, &H0})
    End Function
    ''' <summary>
    ''' The byte array here is identical to the one in the next method, so both methods return equal
    ''' strings.
    ''' </summary>
    Public Shared Function mGetStr_1付费功能确定后不可取消() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE7, &HA1, &HAE, &HE5, &HAE, &H9A, &HE5, &H90, &H8E, &HE4, &HB8, &H8D, &HE5, &H8F, &HAF, &HE5, &H8F, &H96, &HE6, &HB6, &H88, &HEF, &HBC, &H8C, &HE5, &HA6, &H82, &HE6, &H9E, &H9C, &HE5, &H85, &H85, &HE5, &H80, &HBC, &HE6, &HAC, &HA1, &HE6, &H95, &HB0, &HE4, &HB8, &H8D, &HE8, &HB6, &HB3, &HE7, &H82, &HB9, &HE5, &H87, &HBB, &HE7, &HA1, &HAE, &HE5, &HAE, &H9A, &HE6, &H8C, &H89, &HE9, &H92, &HAE, &HE8, &HBF, &H9B, &HE5, &H85, &HA5, &HE5, &H85, &H85, &HE5, &H80, &HBC, &HE7, &H95, &H8C, &HE9, &H9D, &HA2, &HEF, &HBC, &H8C, &HE8, &HBD, &HAF, &HE4, &HBB, &HB6, &HE5, &H9C, &HA8, &HE7, &HBA, &HBF, &HE6, &H97, &HB6, &HE9, &H97, &HB4, &HE8, &HBF, &H87, &HE9, &H95, &HBF, &HE8, &HAF, &HB7, &HE9, &H87, &H8D, &HE6, &H96, &HB0, &HE7, &H99, &HBB, &HE5, &HBD, &H95, &H0})
    End Function
    Public Shared Function mGetStr_2确定后不可取消如果充值次数不足点击确定按钮进入充值界面软件在线时间过长请重新登录() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE7, &HA1, &HAE, &HE5, &HAE, &H9A, &HE5, &H90, &H8E, &HE4, &HB8, &H8D, &HE5, &H8F, &HAF, &HE5, &H8F, &H96, &HE6, &HB6, &H88, &HEF, &HBC, &H8C, &HE5, &HA6, &H82, &HE6, &H9E, &H9C, &HE5, &H85, &H85, &HE5, &H80, &HBC, &HE6, &HAC, &HA1, &HE6, &H95, &HB0, &HE4, &HB8, &H8D, &HE8, &HB6, &HB3, &HE7, &H82, &HB9, &HE5, &H87, &HBB, &HE7, &HA1, &HAE, &HE5, &HAE, &H9A, &HE6, &H8C, &H89, &HE9, &H92, &HAE, &HE8, &HBF, &H9B, &HE5, &H85, &HA5, &HE5, &H85, &H85, &HE5, &H80, &HBC, &HE7, &H95, &H8C, &HE9, &H9D, &HA2, &HEF, &HBC, &H8C, &HE8, &HBD, &HAF, &HE4, &HBB, &HB6, &HE5, &H9C, &HA8, &HE7, &HBA, &HBF, &HE6, &H97, &HB6, &HE9, &H97, &HB4, &HE8, &HBF, &H87, &HE9, &H95, &HBF, &HE8, &HAF, &HB7, &HE9, &H87, &H8D, &HE6, &H96, &HB0, &HE7, &H99, &HBB, &HE5, &HBD, &H95, &H0})
    End Function
    ''' <summary>
    ''' Decodes its bytes like the other getters, including the trailing zero byte.
    ''' </summary>
    Public Shared Function mGetStr_3充值请登录WWWTelvaNixCom() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&H33, &HEF, &HBC, &H9A, &HE5, &H85, &H85, &HE5, &H80, &HBC, &HE8, &HAF, &HB7, &HE7, &H99, &HBB, &HE5, &HBD, &H95, &H77, &H77, &H77, &H2E, &H73, &H68, &H6F, &H70, &H2E, &H65, &H78, &H61, &H6D, &H70, &H6C, &H65, &H0})
    End Function
    Public Shared Function mGetStr_注文档字符数在Word审阅字符统计中查看() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE6, &HB3, &HA8, &HEF, &HBC, &H9A, &HE6, &H96, &H87, &HE6, &HA1, &HA3, &HE5, &HAD, &H97, &HE7, &HAC, &HA6, &HE6, &H95, &HB0, &HE5, &H9C, &HA8, &H57, &H6F, &H72, &H64, &H20, &HE5, &HAE, &HA1, &HE9, &H98, &H85, &HE2, &H86, &H92, &HE5, &HAD, &H97, &HE7, &HAC, &HA6, &HE7, &HBB, &H9F, &HE8, &HAE, &HA1, &H20, &HE4, &HB8, &HAD, &HE6, &H9F, &HA5, &HE7, &H9C, &H8B, &H0})
    End Function
    Public Shared Function mGetStr_支付确认() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE6, &H94, &HAF, &HE4, &HBB, &H98, &HE7, &HA1, &HAE, &HE8, &HAE, &HA4, &H0})
    End Function
    Public Shared Function mGetStr_文档名称() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE6, &H96, &H87, &HE6, &HA1, &HA3, &HE5, &H90, &H8D, &HE7, &HA7, &HB0, &H0})
    End Function
    Public Shared Function mGetStr_处理过程() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE5, &HA4, &H84, &HE7, &H90, &H86, &HE8, &HBF, &H87, &HE7, &HA8, &H8B, &H0})
    End Function
    Public Shared Function mGetStr_字数() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE5, &HAD, &H97, &HE6, &H95, &HB0, &HEF, &HBC, &H88, &H4B, &HEF, &HBC, &H89, &H0})
    End Function
    Public Shared Function mGetStr_使用次数() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE4, &HBD, &HBF, &HE7, &H94, &HA8, &HE6, &HAC, &HA1, &HE6, &H95, &HB0, &H0})
    End Function
    Public Shared Function mGetStr_使用充值() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE4, &HBD, &HBF, &HE7, &H94, &HA8, &HE5, &H85, &H85, &HE5, &H80, &HBC, &H0})
    End Function
    Public Shared Function mGetStr_次数余额() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE6, &HAC, &HA1, &HE6, &H95, &HB0, &HE4, &HBD, &H99, &HE9, &HA2, &H9D, &H0})
    End Function
    Public Shared Function mGetStr_充值余额() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE5, &H85, &H85, &HE5, &H80, &HBC, &HE4, &HBD, &H99, &HE9, &HA2, &H9D, &H0})
    End Function
    Public Shared Function mGetStr_用户终止支付或账户余额不足免费功能不受限制() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE7, &HBB, &H88, &HE6, &HAD, &HA2, &HE6, &H94, &HAF, &HE4, &HBB, &H98, &HE6, &H88, &H96, &HE4, &HBD, &H99, &HE9, &HA2, &H9D, &HE4, &HB8, &H8D, &HE8, &HB6, &HB3, &H21, &HEF, &HBC, &H88, &HE8, &HAF, &HB7, &HE5, &HB0, &H9D, &HE8, &HAF, &H95, &HE9, &H87, &H8D, &HE6, &H96, &HB0, &HE7, &H99, &HBB, &HE5, &HBD, &H95, &HEF, &HBC, &H8C, &HE5, &H85, &H8D, &HE8, &HB4, &HB9, &HE5, &H8A, &H9F, &HE8, &H83, &HBD, &HE4, &HB8, &H8D, &HE5, &H8F, &H97, &HE9, &H99, &H90, &HEF, &HBC, &H89, &H0})
    End Function
    Public Shared Function mGetStr_网络服务器连接出错请稍后重试() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE7, &HBD, &H91, &HE7, &HBB, &H9C, &HE6, &H9C, &H8D, &HE5, &H8A, &HA1, &HE5, &H99, &HA8, &HE8, &HBF, &H9E, &HE6, &H8E, &HA5, &HE5, &H87, &HBA, &HE9, &H94, &H99, &HEF, &HBC, &H8C, &HE8, &HAF, &HB7, &HE7, &HA8, &H8D, &HE5, &H90, &H8E, &HE9, &H87, &H8D, &HE8, &HAF, &H95, &HEF, &HBC, &H81, &H0})
    End Function
    Public Shared Function mGetStr_从服务器端初始化数据失败() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE4, &HBB, &H8E, &HE6, &H9C, &H8D, &HE5, &H8A, &HA1, &HE5, &H99, &HA8, &HE7, &HAB, &HAF, &HE5, &H88, &H9D, &HE5, &HA7, &H8B, &HE5, &H8C, &H96, &HE6, &H95, &HB0, &HE6, &H8D, &HAE, &HE5, &HA4, &HB1, &HE8, &HB4, &HA5, &HEF, &HBC, &H81, &H0})
    End Function
    Public Shared Function mGetStr_网络登录失败新用户请用邮箱注册账号() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE7, &HBD, &H91, &HE7, &HBB, &H9C, &HE7, &H99, &HBB, &HE5, &HBD, &H95, &HE5, &HA4, &HB1, &HE8, &HB4, &HA5, &HEF, &HBC, &H8C, &HE6, &H96, &HB0, &HE7, &H94, &HA8, &HE6, &H88, &HB7, &HE8, &HAF, &HB7, &HE7, &H94, &HA8, &HE9, &H82, &HAE, &HE7, &HAE, &HB1, &HE6, &HB3, &HA8, &HE5, &H86, &H8C, &HE8, &HB4, &HA6, &HE5, &H8F, &HB7, &HEF, &HBC, &H81, &H0})
    End Function
    Public Shared Function mGetStr_请输入账号密码() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE8, &HAF, &HB7, &HE8, &HBE, &H93, &HE5, &H85, &HA5, &HE8, &HB4, &HA6, &HE5, &H8F, &HB7, &HE5, &HAF, &H86, &HE7, &HA0, &H81, &HEF, &HBC, &H9A, &H0})
    End Function
    Public Shared Function mGetStr_软件版本太旧点击此处下载最新版本() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE8, &HBD, &HAF, &HE4, &HBB, &HB6, &HE7, &H89, &H88, &HE6, &H9C, &HAC, &HE5, &HA4, &HAA, &HE6, &H97, &HA7, &HEF, &HBC, &H8C, &HE7, &H82, &HB9, &HE5, &H87, &HBB, &HE6, &HAD, &HA4, &HE5, &HA4, &H84, &HE4, &HB8, &H8B, &HE8, &HBD, &HBD, &HE6, &H9C, &H80, &HE6, &H96, &HB0, &HE7, &H89, &H88, &HE6, &H9C, &HAC, &HEF, &HBC, &H81, &H0})
    End Function
    Public Shared Function mGetStr_客户端异常无法使用() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE5, &HAE, &HA2, &HE6, &H88, &HB7, &HE7, &HAB, &HAF, &HE5, &HBC, &H82, &HE5, &HB8, &HB8, &H2C, &HE6, &H97, &HA0, &HE6, &HB3, &H95, &HE4, &HBD, &HBF, &HE7, &H94, &HA8, &H2E, &H2E, &H2E, &H0})
    End Function
    ''' <summary>
    ''' Private, so it can be reached only from inside this class, unlike the public getters around
    ''' it.
    ''' </summary>
    Private Shared Function mGetStr_正确1() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE6, &HAD, &HA3, &HE7, &HA1, &HAE, &H0})
    End Function
    ''' <summary>
    ''' This method and mGetStr_R3供应商密码 decode identical byte arrays and so return equal strings.
    ''' </summary>
    Public Shared Function mGetString_重要提示信息R3() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&H43, &H48, &H41, &H4E, &H47, &H45, &H4D, &H45, &H0})
    End Function
    Public Shared Function mGetStr_R3供应商密码() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&H43, &H48, &H41, &H4E, &H47, &H45, &H4D, &H45, &H0})
    End Function
    ''' <summary>
    ''' Decodes with ASCII rather than UTF-8. Every byte in the table is below &amp;H80, where both
    ''' encodings agree, and the trailing zero byte again ends up as a final U+0000 character.
    ''' </summary>
    Public Shared Function mGetStr_R3内8000数据比对() As String
        Return System.Text.Encoding.ASCII.GetString(New Byte() {&H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H30, &H0})
    End Function
    Public Shared Function mGetStr_当前用户只能查看格式不具备修改权限() As String
        Return System.Text.Encoding.UTF8.GetString(New Byte() {&HE5, &HBD, &H93, &HE5, &H89, &H8D, &HE7, &H94, &HA8, &HE6, &H88, &HB7, &HE5, &H8F, &HAA, &HE8, &H83, &HBD, &HE6, &H9F, &HA5, &HE7, &H9C, &H8B, &HE6, &HA0, &HBC, &HE5, &HBC, &H8F, &HEF, &HBC, &H8C, &HE4, &HB8, &H8D, &HE5, &H85, &HB7, &HE5, &HA4, &H87, &HE4, &HBF, &HAE, &HE6, &H94, &HB9, &HE6, &H9D, &H83, &HE9, &H99, &H90, &HEF, &HBC, &H81, &H0})
    End Function
#End Region

    ''' <summary>
    ''' Swaps the characters "!", "[" and "]" in the input for entries 0, 20 and 21 of
    ''' KeyWords.Str_核心查找通配符 of the given settings. It also stores those settings in the shared WFS
    ''' field, so later shared calls see this caller's ClsSet.
    ''' </summary>
    Public Shared Function 替换特定加密字符并返回原字符串(ByVal WFS1 As ClsSet, ByVal 原字符串 As String) As String
        WFS = WFS1

        ' The replacements run in order "!", then "[", then "]", each over the output of the
        ' previous step. If entry 0 or 20 itself contains a bracket, that bracket is replaced
        ' again by a later step. For "a[b]" the result is "a" & entry 20 & "b" & entry 21.
        With WFS
            原字符串 = Replace(原字符串, "!", .KeyWords.Str_核心查找通配符(0))
            原字符串 = Replace(原字符串, "[", .KeyWords.Str_核心查找通配符(20))
            原字符串 = Replace(原字符串, "]", .KeyWords.Str_核心查找通配符(21))
        End With
        Return 原字符串
    End Function
#Region "【字符——颜色转换函数】"

    ''' <summary>
    ''' Maps a highlight colour from the WinForms side to its Chinese display name. It covers the
    ''' fifteen colours that 突出显示Word颜色转系统颜色 produces for Word's highlight indices, plus Transparent
    ''' for no highlight.
    ''' </summary>
    Public Shared Function 突出显示系统颜色转文本(ByVal 颜色 As System.Drawing.Color) As String

        Dim strReturn As String

        ' Select Case compares with Color equality, which checks the colour's name state as well
        ' as its ARGB value. Only the named known-colour instances, like those returned by
        ' 突出显示Word颜色转系统颜色, can match. A colour built by FromArgb with the same value as Yellow
        ' falls through to Case Else.
        Select Case 颜色
            Case System.Drawing.Color.Yellow
                strReturn = "黄色"
            Case System.Drawing.Color.Lime
                strReturn = "鲜绿"
            Case System.Drawing.Color.Turquoise
                strReturn = "青绿"
            Case System.Drawing.Color.Fuchsia
                strReturn = "粉红"
            Case System.Drawing.Color.Blue
                strReturn = "蓝色"
            Case System.Drawing.Color.Red
                strReturn = "红色"
            Case System.Drawing.Color.DarkBlue
                strReturn = "深蓝"
            Case System.Drawing.Color.Teal
                strReturn = "青色"
            Case System.Drawing.Color.Green
                strReturn = "绿色"
            Case System.Drawing.Color.Purple
                strReturn = "紫罗兰"
            Case System.Drawing.Color.DarkRed
                strReturn = "深红"
            Case System.Drawing.Color.Olive
                strReturn = "深黄"
            Case System.Drawing.Color.Gray
                strReturn = "灰色50"
            Case System.Drawing.Color.LightGray
                strReturn = "灰色25"
            Case System.Drawing.Color.Black
                strReturn = "黑色"
            Case System.Drawing.Color.Transparent
                strReturn = "无"
            Case Else
                strReturn = "全部" '其他颜色
        End Select
        Return strReturn
    End Function
    ''' <summary>
    ''' Translates a Word highlight index into the named System.Drawing colour used on the form
    ''' side. 突出显示系统颜色转Word颜色 holds the inverse table, so a known index makes a round trip
    ''' unchanged.
    ''' </summary>
    Public Shared Function 突出显示Word颜色转系统颜色(ByVal Word颜色 As Integer) As System.Drawing.Color

        Dim objColor As System.Drawing.Color

        Try
            Select Case Word颜色

                Case WdColorIndex.wdYellow
                    objColor = Color.Yellow
                Case WdColorIndex.wdBrightGreen
                    objColor = Color.Lime
                Case WdColorIndex.wdTurquoise
                    objColor = Color.Turquoise
                Case WdColorIndex.wdPink
                    objColor = Color.Fuchsia
                Case WdColorIndex.wdBlue
                    objColor = Color.Blue
                Case WdColorIndex.wdRed
                    objColor = Color.Red
                Case WdColorIndex.wdDarkBlue
                    objColor = Color.DarkBlue
                Case WdColorIndex.wdTeal
                    objColor = Color.Teal
                Case WdColorIndex.wdGreen
                    objColor = Color.Green
                Case WdColorIndex.wdViolet
                    objColor = Color.Purple
                Case WdColorIndex.wdDarkRed
                    objColor = Color.DarkRed
                Case WdColorIndex.wdDarkYellow
                    objColor = Color.Olive
                Case WdColorIndex.wdGray50
                    objColor = Color.Gray
                Case WdColorIndex.wdGray25
                    objColor = Color.LightGray
                Case WdColorIndex.wdBlack
                    objColor = Color.Black
                Case WdColorIndex.wdNoHighlight
                    objColor = Color.Transparent
                ' wdUndefined is what Word reports when a range mixes highlight colours. It is
                ' mapped to Color.Snow, a colour no real highlight uses, so the reverse function
                ' can turn Snow back into wdUndefined.
                Case WdConstants.wdUndefined
                    objColor = Color.Snow
                ' Unlisted indices become Lime, which the reverse table maps to wdBrightGreen. An
                ' unknown index therefore comes back from a round trip as bright green, not as its
                ' original value.
                Case Else
                    objColor = Color.Lime '其他颜色
            End Select
        Catch
            ' When an exception is caught, the message box is shown and objColor keeps its default
            ' value, Color.Empty, which matches none of the cases in the other two colour
            ' functions.
            MsgBox("请打开Word并锁定文档！", MsgBoxStyle.SystemModal, "提示")
        End Try

        Return objColor
    End Function
    ''' <summary>
    ''' Inverse of 突出显示Word颜色转系统颜色. It returns a WdColorIndex value (or wdUndefined) as an Integer,
    ''' suitable for a Word highlight property.
    ''' </summary>
    Public Shared Function 突出显示系统颜色转Word颜色(ByVal Word颜色 As System.Drawing.Color) As Integer

        Dim objColorIndex As Integer

        Try
            Select Case Word颜色


                Case System.Drawing.Color.Yellow
                    objColorIndex = WdColorIndex.wdYellow
                Case System.Drawing.Color.Lime
                    objColorIndex = WdColorIndex.wdBrightGreen
                Case System.Drawing.Color.Turquoise
                    objColorIndex = WdColorIndex.wdTurquoise
                Case System.Drawing.Color.Fuchsia
                    objColorIndex = WdColorIndex.wdPink
                Case System.Drawing.Color.Blue
                    objColorIndex = WdColorIndex.wdBlue
                Case System.Drawing.Color.Red
                    objColorIndex = WdColorIndex.wdRed
                Case System.Drawing.Color.DarkBlue
                    objColorIndex = WdColorIndex.wdDarkBlue
                Case System.Drawing.Color.Teal
                    objColorIndex = WdColorIndex.wdTeal
                Case System.Drawing.Color.Green
                    objColorIndex = WdColorIndex.wdGreen
                Case System.Drawing.Color.Purple
                    objColorIndex = WdColorIndex.wdViolet
                Case System.Drawing.Color.DarkRed
                    objColorIndex = WdColorIndex.wdDarkRed
                Case System.Drawing.Color.Olive
                    objColorIndex = WdColorIndex.wdDarkYellow
                Case System.Drawing.Color.Gray
                    objColorIndex = WdColorIndex.wdGray50
                Case System.Drawing.Color.LightGray
                    objColorIndex = WdColorIndex.wdGray25
                Case System.Drawing.Color.Black
                    objColorIndex = WdColorIndex.wdBlack
                Case System.Drawing.Color.Transparent
                    objColorIndex = WdColorIndex.wdNoHighlight
                Case System.Drawing.Color.Snow
                    objColorIndex = WdConstants.wdUndefined
                ' Any other colour, including one built by FromArgb with a known colour's value,
                ' becomes wdBrightGreen.
                Case Else
                    objColorIndex = WdColorIndex.wdBrightGreen '其他颜色
            End Select
        Catch
            ' If the Select throws, the result is "no highlight", so callers always get a usable
            ' index.
            objColorIndex = WdColorIndex.wdNoHighlight
        End Try
        Return objColorIndex

    End Function
#End Region

#Region "【字符——Word字体 转为 WdFly中的Font及字符串的转换函数】"

    ''' <summary>
    ''' Converts a Word Font into a System.Drawing.Font. It assembles a FontConverter string of the
    ''' form "name, size pt, style=..." and parses it. For example, a bold, underlined 12-point 宋体
    ''' yields "宋体, 12pt, style=Bold, Underline".
    ''' </summary>
    Public Shared Function WordFont转系统Font(ByVal WordFont As Microsoft.Office.Interop.Word.Font) As System.Drawing.Font

        Dim Fnt As System.Drawing.Font
        Dim strFont = ""
        '中文字体应该放在NameFarEast里面如果有的话，否则Font.Name
        Select Case WordFont.NameFarEast
            ' The two GB2312-suffixed Word font names are shortened to the plain names 仿宋 and 楷体
            ' before the string is built.
            Case "仿宋_GB2312"
                strFont = "仿宋"
            Case "楷体_GB2312"
                strFont = "楷体"


            ' An empty NameFarEast means no East Asian font is set, so the Latin font name is used
            ' instead.
            Case ""
                strFont = WordFont.Name
            Case Else
                strFont = WordFont.NameFarEast
        End Select

        ' Both names can be empty (for example, on a range with mixed fonts), so 宋体 is the last
        ' fallback that keeps the converter string valid.
        If strFont = "" Then
            strFont = "宋体"
        End If
        ' Fractional sizes are snapped to nearby standard sizes: 7, 7.25 and 7.75 become 7.5pt,
        ' and 13.5, 13.75 and 14.25 become 14pt. Sizes not listed are written unchanged.
        Select Case WordFont.Size
            Case 7, 7.25, 7.75
                strFont = strFont & ", 7.5pt"
            Case 8.75, 9.25, 9.5
                strFont = strFont & ", 9pt"

            Case 12.25, 12.5
                strFont = strFont & ", 12pt"
            Case 13.5, 13.75, 14.25
                strFont = strFont & ", 14pt"
            Case 14.5, 14.75, 15.25
                strFont = strFont & ", 15pt"
            Case 15.5, 15.75
                strFont = strFont & ", 16pt"
            Case 17.25, 17.5, 17.75
                strFont = strFont & ", 18pt"
            Case 21.25, 21.5, 21.75
                strFont = strFont & ", 22pt"

            ' The size is appended with ordinary string conversion, so a 10.5-point font gives
            ' "10.5pt".
            Case Else
                strFont = strFont & ", " & WordFont.Size & "pt"
        End Select

        ' The interop flags are numeric and tested for truth, so any nonzero value counts as set.
        If WordFont.Bold Then
            strFont = strFont & ", style=Bold"
        End If

        ' Only the first style flag writes "style="; later flags are appended as ", Italic" or ",
        ' Underline" so the converter reads them as one combined style. Italic alone gives
        ' "style=Italic", while bold plus italic gives "style=Bold, Italic".
        If InStr(strFont, "style=") > 0 Then
            If WordFont.Italic Then
                strFont = strFont & ", Italic"
            End If
        Else
            If WordFont.Italic Then
                strFont = strFont & ", style=Italic"
            End If
        End If

        ' Every underline kind other than none is nonzero, so double or wavy underlines also
        ' become plain Underline.
        If InStr(strFont, "style=") > 0 Then
            If WordFont.Underline Then
                strFont = strFont & ", Underline"
            End If
        Else
            If WordFont.Underline Then
                strFont = strFont & ", style=Underline"
            End If
        End If

        ' The string is parsed by the type converter registered for System.Drawing.Font, so the
        ' "name, size, style=" layout built above has to stay in the form that converter reads.
        With System.ComponentModel.TypeDescriptor.GetConverter(GetType(System.Drawing.Font))
            Fnt = CType(.ConvertFromString(strFont), System.Drawing.Font)
        End With

        Return Fnt

    End Function

#End Region

#Region "【字符——参数名称获取参数值】"

    ''' <summary>
    ''' Extracts the value that follows 参数名称 in a format string such as "颜色=红, 粗体". It reads from
    ''' just after the first occurrence of the name up to a delimiter, trimmed. 优先检测逗号 picks whether
    ''' a comma or a space ends the value first. The result is String.Empty when the name does not
    ''' occur.
    ''' </summary>
    Public Shared Function 参数名称获取参数值(ByVal 格式字符串 As String, ByVal 参数名称 As String, ByVal 优先检测逗号 As Boolean) As String

        Dim strReturn As String = String.Empty

        Dim iStartNum As Integer
        Dim iEndNum As Integer

        ' InStr returns the start position for an empty search string, so an empty 参数名称 matches at
        ' position 1 and the value is read from the beginning.
        If InStr(格式字符串, 参数名称) > 0 Then
            iStartNum = InStr(格式字符串, 参数名称) + 参数名称.Length

            ' Comma-first mode. The value runs to the next comma. Without a comma, it ends only at
            ' a space that is followed by an ASCII letter or digit, so spaces inside Chinese text
            ' stay part of the value.
            If 优先检测逗号 Then
                iEndNum = InStr(iStartNum, 格式字符串, ",")
                If iEndNum = 0 Then
                    iEndNum = InStr(iStartNum + 1, 格式字符串, " ")
                    ' Chars is zero-based while InStr is one-based, so Chars(iEndNum) is the
                    ' character after the space found. For "颜色=红 Bold" with name "颜色=", iStartNum
                    ' is 4 and the space is at 5. Chars(5) is "B", so the loop stops and the value
                    ' is "红". For "颜色=红 粗体", no space qualifies and the whole "红 粗体" is returned.
                    Do While iEndNum > 0 And iEndNum < 格式字符串.Length
                        If InStr("abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789", 格式字符串.Chars(iEndNum)) > 0 Then
                            Exit Do
                        End If
                        iEndNum = InStr(iEndNum + 1, 格式字符串, " ")
                    Loop
                End If
            Else
                ' Space-first mode. The search starts one past iStartNum, so a space directly
                ' after the name is skipped. For "A= x y" with name "A=", the value is Mid(s, 3,
                ' 2) = " x", trimmed to "x". A comma ends the value only if no such space exists.
                iEndNum = InStr(iStartNum + 1, 格式字符串, " ")
                If iEndNum = 0 Then
                    iEndNum = InStr(iStartNum + 1, 格式字符串, ",")
                End If
            End If

            ' With no delimiter found, the value runs to the end of the string, so iEndNum is set
            ' one past the last character.
            If iEndNum = 0 Then
                iEndNum = 格式字符串.Length + 1
            End If

            ' The length iEndNum - iStartNum excludes the delimiter itself, and Trim removes the
            ' spaces the searches may leave at either end.
            strReturn = Mid(格式字符串, iStartNum, iEndNum - iStartNum).Trim

        End If

        Return strReturn
    End Function

#End Region

#Region "【颜色——参数名称获取参数值】"

    ''' <summary>
    ''' Reads a colour stored as a signed 32-bit ARGB integer after 参数名称, using comma, then space,
    ''' then end of string as the delimiter. A missing name or a non-numeric value gives
    ''' Color.Transparent.
    ''' </summary>
    Public Shared Function 参数名称获取颜色值(ByVal 格式字符串 As String, ByVal 参数名称 As String) As System.Drawing.Color

        Dim objColor As System.Drawing.Color = System.Drawing.Color.Transparent
        Dim strColor As String
        Dim iColor As Integer

        Dim iStartNum As Integer
        Dim iEndNum As Integer

        If InStr(格式字符串, 参数名称) > 0 Then
            iStartNum = InStr(格式字符串, 参数名称) + 参数名称.Length

            iEndNum = InStr(iStartNum, 格式字符串, ",")
            If iEndNum = 0 Then
                iEndNum = InStr(iStartNum + 1, 格式字符串, " ")
            End If
            If iEndNum = 0 Then
                iEndNum = 格式字符串.Length + 1
            End If

            strColor = Mid(格式字符串, iStartNum, iEndNum - iStartNum).Trim

            ' The integer is unpacked as AARRGGBB. "-65536" is &HFFFF0000, opaque red, while "255"
            ' has alpha 0 and comes back fully transparent blue. Text that is numeric but beyond
            ' the Integer range passes IsNumeric and then makes CInt throw OverflowException.
            If IsNumeric(strColor) Then
                iColor = CInt(strColor)
                objColor = System.Drawing.Color.FromArgb(iColor)
            End If
        End If

        Return objColor
    End Function

#End Region

#Region "【字符——确认字符参数是否存在】"

    ''' <summary>
    ''' Tells which parameter keyword occurs in a format string. 参数名称 may list alternatives joined
    ''' by "|", tested left to right, and the first one found is returned trimmed. The result is
    ''' String.Empty when none occurs.
    ''' </summary>
    Public Shared Function 确认字符参数是否存在(ByVal 格式字符串 As String, ByVal 参数名称 As String) As String

        Const sSplitChar As String = "|"
        Dim strReturn As String = String.Empty

        If InStr(参数名称, sSplitChar) > 0 Then
            '多条件"|"并列,并且只能两个中的一个触发,依次序检测
            '返回 参数名称 中依次序第一个出现在格式里的部份
            Dim ary() As String

            ary = Split(参数名称, sSplitChar)

            ' Each alternative is searched untrimmed. In "粗体 | 斜体" the first item is "粗体 " with
            ' its trailing space, which matches only where the format string also has that space.
            ' An empty item, as in "a||b", matches at position 1 and returns String.Empty, which
            ' looks like "not found".
            For Each itm As String In ary
                If InStr(格式字符串, itm) > 0 Then
                    Return itm.Trim
                End If
            Next
        ElseIf InStr(格式字符串, 参数名称) > 0 Then
            ' Without a "|", the whole name is searched as given and only the returned copy is
            ' trimmed.
            Return 参数名称.Trim
        End If

        Return strReturn
    End Function

#End Region

#Region "【布尔——确认布尔参数是否存在】"

    ''' <summary>
    ''' Reads a three-state option from a format string. The positive keyword wins, so the result is
    ''' Checked whenever 参数名称 occurs, even if the negative keyword also occurs. If 参数名称 is a
    ''' substring of 非参数名称 (such as "粗体" inside "非粗体"), the presence of the negative keyword alone
    ''' already yields Checked.
    ''' </summary>
    Public Shared Function 确认布尔参数是否存在(ByVal 格式字符串 As String, ByVal 参数名称 As String, ByVal 非参数名称 As String) As CheckState
        Dim RelVal As CheckState = CheckState.Indeterminate
        If InStr(格式字符串, 参数名称) > 0 Then
            Return CheckState.Checked
        Else
            ' The length check stops an empty 非参数名称 from matching at position 1 and turning every
            ' missing option into Unchecked. With an empty negative keyword, the result is
            ' Indeterminate.
            If InStr(格式字符串, 非参数名称) > 0 And 非参数名称.Length > 0 Then
                Return CheckState.Unchecked
            Else
                Return RelVal
            End If
        End If
    End Function

#End Region

#Region "【Word文档对象——Find对象后期绑定辅助】"

    ''' <summary>
    ''' Prepares the Find object of the given range for a search or replace. It stores the range and
    ''' settings in the shared fields and clears old formatting. It then applies the optional find
    ''' and replacement styles, and finally sets texts and match flags. The actual search is left to
    ''' the caller.
    ''' </summary>
    Public Shared Sub FindRangeSetVal(ByVal WFS1 As ClsSet, ByVal FindRange As Object, ByVal 快捷配置名称 As String, _
                                     ByVal Str_查找字符串 As String, ByVal Str_查找格式 As String, _
                                     ByVal Str_替换字符串 As String, ByVal Str_替换格式 As String, _
                                     ByVal 包含格式 As Boolean, ByVal 整字匹配 As Boolean, ByVal 区分大小写 As Boolean, ByVal 区分全半角 As Boolean, ByVal 使用通配符 As Boolean)
        ' Both shared fields are set before the style calls below run. A later call to this method
        ' replaces them.
        WFS = WFS1
        Pri_Find_RangeObj = FindRange

        With Pri_Find_RangeObj.Find
            '先全部清空格式，避免错误
            .ClearFormatting()
            .Replacement.ClearFormatting()

            Try
                ' A format string of zero or one character counts as no format. Any longer one
                ' forces 包含格式 on, whatever the caller passed.
                If Str_查找格式.Length > 1 Then
                    包含格式 = True
                    FindStyle(Str_查找格式)
                End If
                If Str_替换格式.Length > 1 Then
                    包含格式 = True
                    ReplacementStyle(Str_替换格式)
                End If
            Catch ex As Exception
                ' If applying a style throws, the user is told and setup continues. The search is
                ' then configured with whatever formatting was applied before the failure, and
                ' 包含格式 may already be True.
                MsgBox(ex.Message & vbCrLf & "请重新设置格式（可以先取消格式限制）", MsgBoxStyle.SystemModal, "提示")
            End Try

            '再设置查找文本格式内容

            .Text = Str_查找字符串
            ' Set after the styles so that the texts and flags below are applied last, whatever
            ' the style calls left behind.
            .Replacement.Text = Str_替换字符串

            ' Searching forward with wdFindStop ends at the end of the range instead of wrapping
            ' around to its start.
            .Forward = True
            .Wrap = WdFindWrap.wdFindStop

            ' Format is the flag that makes Word honour the formatting set on Find and
            ' Replacement. When it is False, those styles are ignored.
            .Format = 包含格式
            .MatchWholeWord = 整字匹配
            .MatchCase = 区分大小写
            .MatchByte = 区分全半角
            ' MatchAllWordForms and MatchSoundsLike are always forced off, so only whole word,
            ' case, width and wildcard matching follow the arguments.
            .MatchAllWordForms = False
            .MatchSoundsLike = False
            .MatchWildcards = 使用通配符
        End With

    End Sub
#End Region


#Region "Word系统颜色号码(索引号)==> .Net颜色"

    ''' <summary>
    ''' Turns a Word colour index (1 to 16, per the comments on each case) into an opaque
    ''' System.Drawing colour. The result is built from RGB values, not named colours, so it never
    ''' matches the named-colour cases in 突出显示系统颜色转文本.
    ''' </summary>
    Public Shared Function ColorIndexToRGB(ByVal ColorIndex As Integer) As Color
        'Word里面的颜色是个数字，对应 == .Net颜色
        Dim WordColor As Color
        Select Case ColorIndex
            Case 1 '黑色
                ' RGB packs the values as red + green*256 + blue*65536, the Win32 COLORREF layout
                ' that ColorTranslator.FromWin32 unpacks. For example, RGB(0, 0, 128) is 8388608
                ' and becomes a colour with B = 128.
                WordColor = ColorTranslator.FromWin32(RGB(0, 0, 0))
            Case 2 '蓝色
                WordColor = ColorTranslator.FromWin32(RGB(0, 0, 255))
            Case 4 '绿色
                WordColor = ColorTranslator.FromWin32(RGB(0, 255, 0))
            Case 9 '深蓝色
                WordColor = ColorTranslator.FromWin32(RGB(0, 0, 128))
            Case 13 '深红色
                WordColor = ColorTranslator.FromWin32(RGB(128, 0, 0))
            Case 14 '深黄色
                WordColor = ColorTranslator.FromWin32(RGB(128, 128, 0))
            Case 16 '浅灰色
                WordColor = ColorTranslator.FromWin32(RGB(192, 192, 192))
            Case 15 '灰色
                WordColor = ColorTranslator.FromWin32(RGB(128, 128, 128))
            Case 11 '绿色A
                WordColor = ColorTranslator.FromWin32(RGB(0, 128, 0))
            Case 5 '紫色A
                WordColor = ColorTranslator.FromWin32(RGB(255, 0, 255))
            Case 6 '红色
                WordColor = ColorTranslator.FromWin32(RGB(255, 0, 0))
            Case 10 '青色A
                WordColor = ColorTranslator.FromWin32(RGB(0, 128, 128))
            Case 3 '蓝色A
                WordColor = ColorTranslator.FromWin32(RGB(0, 255, 255))
            Case 12 '紫色A
                WordColor = ColorTranslator.FromWin32(RGB(128, 0, 128))
            Case 8 '白色
                WordColor = ColorTranslator.FromWin32(RGB(255, 255, 255))
            Case 7 '黄色
                WordColor = ColorTranslator.FromWin32(RGB(255, 255, 0))
            ' Index 0 and any value above 16 fall back to white, the same as index 8.
            Case Else '白色
                WordColor = ColorTranslator.FromWin32(RGB(255, 255, 255))
        End Select
        Return WordColor
    End Function
#End Region

#Region "【集合——定义怎么获取指定集合】"
    ''' <summary>
    ''' Fills the table fields of C_选择区域 for later processing: Obj_Tables, Count_Tables_前部 and
    ''' Count_Tables_范围. When Chk_限于选定区域 is off, or when reading the selection fails, these describe
    ''' W0.Range as a whole. The eleven methods below follow the same pattern for other Word
    ''' collections.
    ''' </summary>
    Public Shared Sub C_选择区域_Tables(ByVal WFS1 As ClsSet)
        With WFS1
            ' The selection path reads Rng_选择范围 and Rng_前部范围, so both must be set in C_选择区域 before
            ' this runs.
            If WFS1.Chk_限于选定区域 Then
                Try
                    ' The stored selection can end beyond the end of W0.Range, for example after
                    ' text was deleted. Trimming its end keeps W0.Range(0, End) below within
                    ' bounds.
                    If .C_选择区域.Rng_选择范围.End > WFS1.W0.Range.End Then
                        .C_选择区域.Rng_选择范围.SetRange(.C_选择区域.Rng_选择范围.Start, WFS1.W0.Range.End)
                    End If
                    ' Count_Tables_前部 counts the tables inside Rng_前部范围, whatever span that range
                    ' was given when it was set.
                    .C_选择区域.Count_Tables_前部 = .C_选择区域.Rng_前部范围.Tables.Count '<修改>表格
                    ' This count starts at position 0 of W0.Range, so it includes the tables
                    ' before the selection as well as those in it. If Rng_前部范围 holds 2 tables and
                    ' the span up to the selection end holds 3, 前部 is 2 and 范围 is 3.
                    .C_选择区域.Count_Tables_范围 = WFS1.W0.Range(0, .C_选择区域.Rng_选择范围.End).Tables.Count '<修改>表格
                    .C_选择区域.Obj_Tables = .C_选择区域.Rng_选择范围.Tables '<修改>表格
                    ' If nothing is counted from the start up to the selection end, the count of
                    ' the selection's own collection is used instead.
                    If .C_选择区域.Count_Tables_范围 = 0 Then
                        .C_选择区域.Count_Tables_范围 = .C_选择区域.Obj_Tables.Count
                    End If
                Catch
                    ' On any error, everything falls back to W0.Range: the selection range is
                    ' replaced, 前部 becomes 0 and 范围 is the total. This matches the unlimited case,
                    ' so callers need no separate error path.
                    .C_选择区域.Rng_选择范围 = WFS1.W0.Range
                    .C_选择区域.Count_Tables_前部 = 0 '<修改>表格
                    .C_选择区域.Count_Tables_范围 = WFS1.W0.Range.Tables.Count '<修改>表格
                    .C_选择区域.Obj_Tables = WFS1.W0.Range.Tables
                End Try
            Else
                ' With no selection limit, 前部 is 0 and 范围 is the count for W0.Range. "范围"
                ' therefore always means the items counted from the start up to the end of the
                ' processed span.
                .C_选择区域.Count_Tables_前部 = 0 '<修改>表格
                .C_选择区域.Count_Tables_范围 = WFS1.W0.Range.Tables.Count '<修改>表格
                .C_选择区域.Obj_Tables = WFS1.W0.Range.Tables '<修改>表格
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same scheme as C_选择区域_Tables, applied to inline shapes, which are counted and collected
    ''' through Range.InlineShapes.
    ''' </summary>
    Public Shared Sub C_选择区域_InlineShapes(ByVal WFS1 As ClsSet)
        With WFS1
            If WFS1.Chk_限于选定区域 Then
                Try
                    If .C_选择区域.Rng_选择范围.End > WFS1.W0.Range.End Then
                        .C_选择区域.Rng_选择范围.SetRange(.C_选择区域.Rng_选择范围.Start, WFS1.W0.Range.End)
                    End If
                    .C_选择区域.Count_InlineShapes_前部 = .C_选择区域.Rng_前部范围.InlineShapes.Count '<修改>标准图形
                    .C_选择区域.Count_InlineShapes_范围 = WFS1.W0.Range(0, .C_选择区域.Rng_选择范围.End).InlineShapes.Count '<修改>标准图形
                    .C_选择区域.Obj_InlineShapes = .C_选择区域.Rng_选择范围.InlineShapes '<修改>标准图形
                    If .C_选择区域.Count_InlineShapes_范围 = 0 Then
                        .C_选择区域.Count_InlineShapes_范围 = .C_选择区域.Obj_InlineShapes.Count
                    End If
                Catch
                    .C_选择区域.Rng_选择范围 = WFS1.W0.Range
                    .C_选择区域.Count_InlineShapes_前部 = 0 '<修改>标准图形
                    .C_选择区域.Count_InlineShapes_范围 = WFS1.W0.Range.InlineShapes.Count '<修改>标准图形
                    .C_选择区域.Obj_InlineShapes = WFS1.W0.Range.InlineShapes '<修改>标准图形
                End Try
            Else
                .C_选择区域.Count_InlineShapes_前部 = 0 '<修改>标准图形
                .C_选择区域.Count_InlineShapes_范围 = WFS1.W0.Range.InlineShapes.Count '<修改>标准图形
                .C_选择区域.Obj_InlineShapes = WFS1.W0.Range.InlineShapes '<修改>标准图形
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same scheme for floating shapes. ShapeRange on a range returns the shapes whose anchors lie
    ''' in that range.
    ''' </summary>
    Public Shared Sub C_选择区域_Shapes(ByVal WFS1 As ClsSet)
        With WFS1
            If WFS1.Chk_限于选定区域 Then
                Try
                    If .C_选择区域.Rng_选择范围.End > WFS1.W0.Range.End Then
                        .C_选择区域.Rng_选择范围.SetRange(.C_选择区域.Rng_选择范围.Start, WFS1.W0.Range.End)
                    End If
                    ' Unlike the other collections, this count and the Obj_Shapes value come from
                    ' ShapeRange, so Obj_Shapes holds a ShapeRange object.
                    .C_选择区域.Count_Shapes_前部 = .C_选择区域.Rng_前部范围.ShapeRange.Count '<修改>浮动图形
                    .C_选择区域.Count_Shapes_范围 = WFS1.W0.Range(0, .C_选择区域.Rng_选择范围.End).ShapeRange.Count '<修改>浮动图形
                    .C_选择区域.Obj_Shapes = .C_选择区域.Rng_选择范围.ShapeRange '<修改>浮动图形
                    If .C_选择区域.Count_Shapes_范围 = 0 Then
                        .C_选择区域.Count_Shapes_范围 = .C_选择区域.Obj_Shapes.Count
                    End If
                Catch
                    .C_选择区域.Rng_选择范围 = WFS1.W0.Range
                    .C_选择区域.Count_Shapes_前部 = 0 '<修改>浮动图形
                    .C_选择区域.Count_Shapes_范围 = WFS1.W0.Range.ShapeRange.Count '<修改>浮动图形
                    .C_选择区域.Obj_Shapes = WFS1.W0.Range.ShapeRange '<修改>浮动图形
                End Try
            Else
                .C_选择区域.Count_Shapes_前部 = 0 '<修改>浮动图形
                .C_选择区域.Count_Shapes_范围 = WFS1.W0.Range.ShapeRange.Count '<修改>浮动图形
                .C_选择区域.Obj_Shapes = WFS1.W0.Range.ShapeRange '<修改>浮动图形
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same scheme for sections. A Word range always lies in at least one section, so these counts
    ''' are at least 1 whenever the calls succeed.
    ''' </summary>
    Public Shared Sub C_选择区域_Sections(ByVal WFS1 As ClsSet)
        With WFS1
            If WFS1.Chk_限于选定区域 Then
                Try
                    If .C_选择区域.Rng_选择范围.End > WFS1.W0.Range.End Then
                        .C_选择区域.Rng_选择范围.SetRange(.C_选择区域.Rng_选择范围.Start, WFS1.W0.Range.End)
                    End If
                    .C_选择区域.Count_Sections_前部 = .C_选择区域.Rng_前部范围.Sections.Count '<修改>节
                    .C_选择区域.Count_Sections_范围 = WFS1.W0.Range(0, .C_选择区域.Rng_选择范围.End).Sections.Count '<修改>节
                    .C_选择区域.Obj_Sections = .C_选择区域.Rng_选择范围.Sections '<修改>节
                    If .C_选择区域.Count_Sections_范围 = 0 Then
                        .C_选择区域.Count_Sections_范围 = .C_选择区域.Obj_Sections.Count
                    End If
                Catch
                    .C_选择区域.Rng_选择范围 = WFS1.W0.Range
                    .C_选择区域.Count_Sections_前部 = 0 '<修改>节
                    .C_选择区域.Count_Sections_范围 = WFS1.W0.Range.Sections.Count '<修改>节
                    .C_选择区域.Obj_Sections = WFS1.W0.Range.Sections '<修改>节
                End Try
            Else
                .C_选择区域.Count_Sections_前部 = 0 '<修改>节
                .C_选择区域.Count_Sections_范围 = WFS1.W0.Range.Sections.Count '<修改>节
                .C_选择区域.Obj_Sections = WFS1.W0.Range.Sections '<修改>节
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same scheme for fields, counted through Range.Fields.
    ''' </summary>
    Public Shared Sub C_选择区域_Fields(ByVal WFS1 As ClsSet)
        With WFS1
            If WFS1.Chk_限于选定区域 Then
                Try
                    If .C_选择区域.Rng_选择范围.End > WFS1.W0.Range.End Then
                        .C_选择区域.Rng_选择范围.SetRange(.C_选择区域.Rng_选择范围.Start, WFS1.W0.Range.End)
                    End If
                    .C_选择区域.Count_Fields_前部 = .C_选择区域.Rng_前部范围.Fields.Count '<修改>域
                    .C_选择区域.Count_Fields_范围 = WFS1.W0.Range(0, .C_选择区域.Rng_选择范围.End).Fields.Count '<修改>域
                    .C_选择区域.Obj_Fields = .C_选择区域.Rng_选择范围.Fields '<修改>域
                    If .C_选择区域.Count_Fields_范围 = 0 Then
                        .C_选择区域.Count_Fields_范围 = .C_选择区域.Obj_Fields.Count
                    End If
                Catch
                    .C_选择区域.Rng_选择范围 = WFS1.W0.Range
                    .C_选择区域.Count_Fields_前部 = 0 '<修改>域
                    .C_选择区域.Count_Fields_范围 = WFS1.W0.Range.Fields.Count '<修改>域
                    .C_选择区域.Obj_Fields = WFS1.W0.Range.Fields '<修改>域
                End Try
            Else
                .C_选择区域.Count_Fields_前部 = 0 '<修改>域
                .C_选择区域.Count_Fields_范围 = WFS1.W0.Range.Fields.Count '<修改>域
                .C_选择区域.Obj_Fields = WFS1.W0.Range.Fields '<修改>域
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same scheme for hyperlinks, counted through Range.Hyperlinks.
    ''' </summary>
    Public Shared Sub C_选择区域_Hyperlinks(ByVal WFS1 As ClsSet)
        With WFS1
            If WFS1.Chk_限于选定区域 Then
                Try
                    If .C_选择区域.Rng_选择范围.End > WFS1.W0.Range.End Then
                        .C_选择区域.Rng_选择范围.SetRange(.C_选择区域.Rng_选择范围.Start, WFS1.W0.Range.End)
                    End If
                    .C_选择区域.Count_Hyperlinks_前部 = .C_选择区域.Rng_前部范围.Hyperlinks.Count '<修改>超链接
                    .C_选择区域.Count_Hyperlinks_范围 = WFS1.W0.Range(0, .C_选择区域.Rng_选择范围.End).Hyperlinks.Count '<修改>超链接
                    .C_选择区域.Obj_Hyperlinks = .C_选择区域.Rng_选择范围.Hyperlinks '<修改>超链接
                    If .C_选择区域.Count_Hyperlinks_范围 = 0 Then
                        .C_选择区域.Count_Hyperlinks_范围 = .C_选择区域.Obj_Hyperlinks.Count
                    End If
                Catch
                    .C_选择区域.Rng_选择范围 = WFS1.W0.Range
                    .C_选择区域.Count_Hyperlinks_前部 = 0 '<修改>超链接
                    .C_选择区域.Count_Hyperlinks_范围 = WFS1.W0.Range.Hyperlinks.Count '<修改>超链接
                    .C_选择区域.Obj_Hyperlinks = WFS1.W0.Range.Hyperlinks '<修改>超链接
                End Try
            Else
                .C_选择区域.Count_Hyperlinks_前部 = 0 '<修改>超链接
                .C_选择区域.Count_Hyperlinks_范围 = WFS1.W0.Range.Hyperlinks.Count '<修改>超链接
                .C_选择区域.Obj_Hyperlinks = WFS1.W0.Range.Hyperlinks '<修改>超链接
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same scheme for frames, counted through Range.Frames.
    ''' </summary>
    Public Shared Sub C_选择区域_Frames(ByVal WFS1 As ClsSet)
        With WFS1
            If WFS1.Chk_限于选定区域 Then
                Try
                    If .C_选择区域.Rng_选择范围.End > WFS1.W0.Range.End Then
                        .C_选择区域.Rng_选择范围.SetRange(.C_选择区域.Rng_选择范围.Start, WFS1.W0.Range.End)
                    End If
                    .C_选择区域.Count_Frames_前部 = .C_选择区域.Rng_前部范围.Frames.Count '<修改>文本框
                    .C_选择区域.Count_Frames_范围 = WFS1.W0.Range(0, .C_选择区域.Rng_选择范围.End).Frames.Count '<修改>文本框
                    .C_选择区域.Obj_Frames = .C_选择区域.Rng_选择范围.Frames '<修改>文本框
                    If .C_选择区域.Count_Frames_范围 = 0 Then
                        .C_选择区域.Count_Frames_范围 = .C_选择区域.Obj_Frames.Count
                    End If
                Catch
                    .C_选择区域.Rng_选择范围 = WFS1.W0.Range
                    .C_选择区域.Count_Frames_前部 = 0 '<修改>文本框
                    .C_选择区域.Count_Frames_范围 = WFS1.W0.Range.Frames.Count '<修改>文本框
                    .C_选择区域.Obj_Frames = WFS1.W0.Range.Frames '<修改>文本框
                End Try
            Else
                .C_选择区域.Count_Frames_前部 = 0 '<修改>文本框
                .C_选择区域.Count_Frames_范围 = WFS1.W0.Range.Frames.Count '<修改>文本框
                .C_选择区域.Obj_Frames = WFS1.W0.Range.Frames '<修改>文本框
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same scheme for footnotes. Range.Footnotes holds the notes whose reference marks lie in the
    ''' range.
    ''' </summary>
    Public Shared Sub C_选择区域_Footnotes(ByVal WFS1 As ClsSet)
        With WFS1
            If WFS1.Chk_限于选定区域 Then
                Try
                    If .C_选择区域.Rng_选择范围.End > WFS1.W0.Range.End Then
                        .C_选择区域.Rng_选择范围.SetRange(.C_选择区域.Rng_选择范围.Start, WFS1.W0.Range.End)
                    End If
                    .C_选择区域.Count_Footnotes_前部 = .C_选择区域.Rng_前部范围.Footnotes.Count '<修改>脚注
                    .C_选择区域.Count_Footnotes_范围 = WFS1.W0.Range(0, .C_选择区域.Rng_选择范围.End).Footnotes.Count '<修改>脚注
                    .C_选择区域.Obj_Footnotes = .C_选择区域.Rng_选择范围.Footnotes '<修改>脚注
                    If .C_选择区域.Count_Footnotes_范围 = 0 Then
                        .C_选择区域.Count_Footnotes_范围 = .C_选择区域.Obj_Footnotes.Count
                    End If
                Catch
                    .C_选择区域.Rng_选择范围 = WFS1.W0.Range
                    .C_选择区域.Count_Footnotes_前部 = 0 '<修改>脚注
                    .C_选择区域.Count_Footnotes_范围 = WFS1.W0.Range.Footnotes.Count '<修改>脚注
                    .C_选择区域.Obj_Footnotes = WFS1.W0.Range.Footnotes '<修改>脚注
                End Try
            Else
                .C_选择区域.Count_Footnotes_前部 = 0 '<修改>脚注
                .C_选择区域.Count_Footnotes_范围 = WFS1.W0.Range.Footnotes.Count '<修改>脚注
                .C_选择区域.Obj_Footnotes = WFS1.W0.Range.Footnotes '<修改>脚注
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same scheme for endnotes, taken from Range.Endnotes.
    ''' </summary>
    Public Shared Sub C_选择区域_Endnotes(ByVal WFS1 As ClsSet)
        With WFS1
            If WFS1.Chk_限于选定区域 Then
                Try
                    If .C_选择区域.Rng_选择范围.End > WFS1.W0.Range.End Then
                        .C_选择区域.Rng_选择范围.SetRange(.C_选择区域.Rng_选择范围.Start, WFS1.W0.Range.End)
                    End If
                    .C_选择区域.Count_Endnotes_前部 = .C_选择区域.Rng_前部范围.Endnotes.Count '<修改>尾注
                    .C_选择区域.Count_Endnotes_范围 = WFS1.W0.Range(0, .C_选择区域.Rng_选择范围.End).Endnotes.Count '<修改>尾注
                    .C_选择区域.Obj_Endnotes = .C_选择区域.Rng_选择范围.Endnotes '<修改>尾注
                    If .C_选择区域.Count_Endnotes_范围 = 0 Then
                        .C_选择区域.Count_Endnotes_范围 = .C_选择区域.Obj_Endnotes.Count
                    End If
                Catch
                    .C_选择区域.Rng_选择范围 = WFS1.W0.Range
                    .C_选择区域.Count_Endnotes_前部 = 0 '<修改>尾注
                    .C_选择区域.Count_Endnotes_范围 = WFS1.W0.Range.Endnotes.Count '<修改>尾注
                    .C_选择区域.Obj_Endnotes = WFS1.W0.Range.Endnotes '<修改>尾注
                End Try
            Else
                .C_选择区域.Count_Endnotes_前部 = 0 '<修改>尾注
                .C_选择区域.Count_Endnotes_范围 = WFS1.W0.Range.Endnotes.Count '<修改>尾注
                .C_选择区域.Obj_Endnotes = WFS1.W0.Range.Endnotes '<修改>尾注
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same scheme for list paragraphs. Range.ListParagraphs includes only paragraphs formatted as
    ''' list items, not all paragraphs.
    ''' </summary>
    Public Shared Sub C_选择区域_ListParagraphs(ByVal WFS1 As ClsSet)
        With WFS1
            If WFS1.Chk_限于选定区域 Then
                Try
                    If .C_选择区域.Rng_选择范围.End > WFS1.W0.Range.End Then
                        .C_选择区域.Rng_选择范围.SetRange(.C_选择区域.Rng_选择范围.Start, WFS1.W0.Range.End)
                    End If
                    .C_选择区域.Count_ListParagraphs_前部 = .C_选择区域.Rng_前部范围.ListParagraphs.Count '<修改>段落
                    .C_选择区域.Count_ListParagraphs_范围 = WFS1.W0.Range(0, .C_选择区域.Rng_选择范围.End).ListParagraphs.Count '<修改>段落
                    .C_选择区域.Obj_ListParagraphs = .C_选择区域.Rng_选择范围.ListParagraphs '<修改>段落
                    If .C_选择区域.Count_ListParagraphs_范围 = 0 Then
                        .C_选择区域.Count_ListParagraphs_范围 = .C_选择区域.Obj_ListParagraphs.Count
                    End If
                Catch
                    .C_选择区域.Rng_选择范围 = WFS1.W0.Range
                    .C_选择区域.Count_ListParagraphs_前部 = 0 '<修改>段落
                    .C_选择区域.Count_ListParagraphs_范围 = WFS1.W0.Range.ListParagraphs.Count '<修改>段落
                    .C_选择区域.Obj_ListParagraphs = WFS1.W0.Range.ListParagraphs '<修改>段落
                End Try
            Else
                .C_选择区域.Count_ListParagraphs_前部 = 0 '<修改>段落
                .C_选择区域.Count_ListParagraphs_范围 = WFS1.W0.Range.ListParagraphs.Count '<修改>段落
                .C_选择区域.Obj_ListParagraphs = WFS1.W0.Range.ListParagraphs '<修改>段落
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same scheme for comments, counted through Range.Comments.
    ''' </summary>
    Public Shared Sub C_选择区域_Comments(ByVal WFS1 As ClsSet)
        With WFS1
            If WFS1.Chk_限于选定区域 Then
                Try
                    If .C_选择区域.Rng_选择范围.End > WFS1.W0.Range.End Then
                        .C_选择区域.Rng_选择范围.SetRange(.C_选择区域.Rng_选择范围.Start, WFS1.W0.Range.End)
                    End If
                    .C_选择区域.Count_Comments_前部 = .C_选择区域.Rng_前部范围.Comments.Count '<修改>批注
                    .C_选择区域.Count_Comments_范围 = WFS1.W0.Range(0, .C_选择区域.Rng_选择范围.End).Comments.Count '<修改>批注
                    .C_选择区域.Obj_Comments = .C_选择区域.Rng_选择范围.Comments '<修改>批注
                    If .C_选择区域.Count_Comments_范围 = 0 Then
                        .C_选择区域.Count_Comments_范围 = .C_选择区域.Obj_Comments.Count
                    End If
                Catch
                    .C_选择区域.Rng_选择范围 = WFS1.W0.Range
                    .C_选择区域.Count_Comments_前部 = 0 '<修改>批注
                    .C_选择区域.Count_Comments_范围 = WFS1.W0.Range.Comments.Count '<修改>批注
                    .C_选择区域.Obj_Comments = WFS1.W0.Range.Comments '<修改>批注
                End Try
            Else
                .C_选择区域.Count_Comments_前部 = 0 '<修改>批注
                .C_选择区域.Count_Comments_范围 = WFS1.W0.Range.Comments.Count '<修改>批注
                .C_选择区域.Obj_Comments = WFS1.W0.Range.Comments '<修改>批注
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same scheme for tracked revisions, counted through Range.Revisions.
    ''' </summary>
    Public Shared Sub C_选择区域_Revisions(ByVal WFS1 As ClsSet)
        With WFS1
            If WFS1.Chk_限于选定区域 Then
                Try
                    If .C_选择区域.Rng_选择范围.End > WFS1.W0.Range.End Then
                        .C_选择区域.Rng_选择范围.SetRange(.C_选择区域.Rng_选择范围.Start, WFS1.W0.Range.End)
                    End If
                    .C_选择区域.Count_Revisions_前部 = .C_选择区域.Rng_前部范围.Revisions.Count '<修改>修订
                    .C_选择区域.Count_Revisions_范围 = WFS1.W0.Range(0, .C_选择区域.Rng_选择范围.End).Revisions.Count '<修改>修订
                    .C_选择区域.Obj_Revisions = .C_选择区域.Rng_选择范围.Revisions '<修改>修订
                    If .C_选择区域.Count_Revisions_范围 = 0 Then
                        .C_选择区域.Count_Revisions_范围 = .C_选择区域.Obj_Revisions.Count
                    End If
                Catch
                    .C_选择区域.Rng_选择范围 = WFS1.W0.Range
                    .C_选择区域.Count_Revisions_前部 = 0 '<修改>修订
                    .C_选择区域.Count_Revisions_范围 = WFS1.W0.Range.Revisions.Count '<修改>修订
                    .C_选择区域.Obj_Revisions = WFS1.W0.Range.Revisions '<修改>修订
                End Try
            Else
                .C_选择区域.Count_Revisions_前部 = 0 '<修改>修订
                .C_选择区域.Count_Revisions_范围 = WFS1.W0.Range.Revisions.Count '<修改>修订
                .C_选择区域.Obj_Revisions = WFS1.W0.Range.Revisions '<修改>修订
            End If
        End With
    End Sub
#End Region

#Region "段落文字使标题部分居中（参阅C_录入设置33.vb）"
    ''' <summary>
    ''' Pads the last whitespace run of a one-line paragraph so that, with right alignment, the text
    ''' before the gap starts at the left margin and the text after it ends at the right margin.
    ''' Spaces are added one at a time until the line would wrap, then one is taken back. It relies
    ''' on the Selection of oWORD, because line numbers are read from whatever is selected.
    ''' </summary>
    Public Shared Sub 段落中间插入空格整行居中(ByVal WFS1 As ClsSet, ByVal 待处理段落 As Microsoft.Office.Interop.Word.Range)
        Dim iFirstSpaceNum As Integer  '第一个空格出现的序号
        Dim iNumDelet As Integer
        Dim sngParagraph As Microsoft.Office.Interop.Word.Range
        Dim bol插入过空格 As Boolean
        Dim iStartEnd As Integer, iStartEndFront As Integer, i As Integer
        With 待处理段落
            'Delet Front Space空格符
            Do While InStr(WFS1.KeyWords.Str_空格和制表符, .Characters.First.Text) > 0
                ' Leading characters found in Str_空格和制表符 are deleted one at a time, and the loop
                ' re-reads the new first character each pass.
                .Characters.First.Text = ""
            Loop

            'Delet back Space空格符
            Do While InStr(WFS1.KeyWords.Str_空格和制表符, .Characters.Last.Previous.Text) > 0
                ' Characters.Last is the paragraph mark, so the check looks one character back and
                ' only trailing whitespace before the mark is removed.
                .Characters.Last.Previous.Text = ""
            Loop

            '取得句中第一个空格的位置
            For i = .Characters.Count - 1 To 2 Step -1
                If InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(i).Text) > 0 Then
                    iFirstSpaceNum = i
                    iNumDelet = 1
                    ' iNumDelet becomes the length of that whitespace run, so iFirstSpaceNum -
                    ' iNumDelet + 1 is the run's first character. For "标题  页码¶" the scan stops at
                    ' 4, iNumDelet becomes 2, and the run starts at character 3.
                    Do While InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(i - iNumDelet).Text) > 0
                        iNumDelet = iNumDelet + 1
                    Loop
                    Exit For
                End If
            Next
            '从第一个空格处插入空格使行尾左右对称
            If iFirstSpaceNum > 1 And iFirstSpaceNum < .Characters.Count - 1 Then
                ' A paragraph without inner whitespace leaves iFirstSpaceNum at 0 and is not
                ' touched. After the trimming above, any run that is found lies strictly inside
                ' the text.
                .ParagraphFormat.Alignment = Word.WdParagraphAlignment.wdAlignParagraphRight
                ' With WordWrap off, Word may not break Latin words across lines, so added spaces
                ' change the line layout in predictable steps.
                .ParagraphFormat.WordWrap = False
                ' sngParagraph is a scratch range. It starts on the last whitespace character and
                ' is later reset to the text before the gap.
                sngParagraph = WFS1.W0.Range(.Start + iFirstSpaceNum - 1, .End - 1)

                ' The first character is selected to read its line number, then the paragraph mark
                ' is selected. That mark stays selected, so the later reads report the line of the
                ' paragraph's end.
                .Characters.First.Select()
                iStartEndFront = WFS1.oWORD.Selection.Information(WdInformation.wdFirstCharacterLineNumber)
                .Characters.Last.Select()
                iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdFirstCharacterLineNumber)
                i = 0
                bol插入过空格 = False
                ' Spaces are added after the run's first character while the paragraph end stays
                ' on the first line and the paragraph counts one line. The loop is capped at 100
                ' insertions.
                Do While iStartEnd = iStartEndFront And .ComputeStatistics(WdStatistic.wdStatisticLines) = 1 And i < 100
                    .Characters(iFirstSpaceNum - iNumDelet + 1).InsertAfter(Space(1))
                    iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdFirstCharacterLineNumber)
                    bol插入过空格 = True
                    i = i + 1
                Loop
                If bol插入过空格 Then
                    ' The last inserted space pushed the end onto a new line, so one space is
                    ' deleted to bring the paragraph back to a single line that fills the width.
                    .Characters(iFirstSpaceNum - iNumDelet + 2).Text = String.Empty
                Else
                    ' This branch is reached when no space was added because the paragraph already
                    ' spans two lines. The gap is then shrunk, but only if it is at least two
                    ' characters wide.
                    If iStartEnd <> iStartEndFront And InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(iFirstSpaceNum - 1).Text) > 0 Then
                        Do While iStartEnd <> iStartEndFront And .ComputeStatistics(WdStatistic.wdStatisticLines) > 1
                            ' While a second whitespace character remains, one is deleted from the
                            ' gap and iFirstSpaceNum moves left by one. Once only one space
                            ' remains, the double spaces in the text before the gap are reduced
                            ' instead.
                            If InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(iFirstSpaceNum - 2).Text) > 0 Then
                                .Characters(iFirstSpaceNum - 1).Select()
                                .Characters(iFirstSpaceNum - 1).Text = String.Empty
                                iFirstSpaceNum = iFirstSpaceNum - 1
                            Else
                                If iStartEnd <> iStartEndFront Then
                                    ' sngParagraph is reset to cover the text before the gap. Its
                                    ' character count then bounds a backward scan that deletes one
                                    ' space from each pair of adjacent whitespace characters. The
                                    ' scan stops as soon as the paragraph fits on one line, and
                                    ' the outer loop ends after it.
                                    sngParagraph.SetRange(.Start, .Start + iFirstSpaceNum - 2)
                                    For i = sngParagraph.Characters.Count To 2 Step -1
                                        If InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(i).Text) > 0 And InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(i - 1).Text) > 0 Then
                                            .Characters(i).Text = String.Empty
                                            iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdFirstCharacterLineNumber)
                                            If iStartEnd = iStartEndFront Or .ComputeStatistics(WdStatistic.wdStatisticLines) = 1 Then
                                                Exit For
                                            End If
                                        End If
                                    Next
                                End If
                                Exit Do
                            End If
                            iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdFirstCharacterLineNumber)
                        Loop
                    End If
                End If
                sngParagraph = Nothing
            End If
        End With
        待处理段落 = Nothing
    End Sub

    ''' <summary>
    ''' Centres the text before the last whitespace gap within the printed width by padding the gap
    ''' of a right-aligned paragraph. Each added space pushes the front text left. Positions are
    ''' read in points from the page's left edge through the current Selection, and they are
    ''' truncated to whole points because the variables are Integers.
    ''' </summary>
    Public Shared Sub 段落中间插入空格使前部标题居中(ByVal WFS1 As ClsSet, ByVal 待处理段落 As Microsoft.Office.Interop.Word.Range)
        Dim iFirstSpaceNum As Integer  '第一个空格出现的序号
        Dim iNumDelet As Integer
        Dim sngParagraph As Microsoft.Office.Interop.Word.Range
        Dim iStartEnd As Integer  '标题左端距页边有多远
        Dim iStartEndFront As Integer  '标题左端距页边有多远
        Dim 页面中部与结尾差 As Single  '标题左端距页面中部有多远
        Dim i As Integer
        Dim bol插入过空格 As Boolean
        Dim sngS As Single
        Dim sngC11 As Single
        Dim sngPageLeftMargin As Single
        Dim sngPageRightMargin As Single
        With 待处理段落
            'Delet Front Space空格符
            Do While InStr(WFS1.KeyWords.Str_空格和制表符, .Characters.First.Text) > 0
                .Characters.First.Text = ""
            Loop

            'Delet back Space空格符
            Do While InStr(WFS1.KeyWords.Str_空格和制表符, .Characters.Last.Previous.Text) > 0
                .Characters.Last.Previous.Text = ""
            Loop

            '取得句中第一个空格的位置
            For i = .Characters.Count - 1 To 2 Step -1
                If InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(i).Text) > 0 Then
                    iFirstSpaceNum = i
                    iNumDelet = 1
                    Do While InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(i - iNumDelet).Text) > 0
                        iNumDelet = iNumDelet + 1
                    Loop
                    Exit For
                End If
            Next

            '从第一个空格处插入空格使行尾左右对称
            If iFirstSpaceNum > 1 And iFirstSpaceNum < .Characters.Count - 1 Then
                ' Alignment 2 is wdAlignParagraphRight, the value the previous method sets by
                ' name.
                .ParagraphFormat.Alignment = 2
                .ParagraphFormat.WordWrap = False
                sngParagraph = WFS1.W0.Range(.Start + iFirstSpaceNum - 1, .End - 1)

                ' iStartEndFront is the left edge of the front text, and iStartEnd is the position
                ' of the gap's first character, which is where the front text ends. That gap
                ' character stays selected while spaces are inserted after it.
                .Characters.First.Select()
                iStartEndFront = WFS1.oWORD.Selection.Information(WdInformation.wdHorizontalPositionRelativeToPage)
                .Characters(iFirstSpaceNum - iNumDelet + 1).Select()
                iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdHorizontalPositionRelativeToPage)
                i = 0
                bol插入过空格 = False
                ' Despite its name, sngPageLeftMargin holds the full page width.
                sngPageLeftMargin = WFS1.oWORD.Selection.Sections(1).PageSetup.PageWidth
                ' sngS is the measured width of the front text, the distance from its first
                ' character to the start of the gap.
                sngS = iStartEnd - iStartEndFront  '页面全部文字的字符长度
                If WFS1.oWORD.Selection.Sections(1).PageSetup.TextColumns.Count = 1 Then
                    ' sngC11 is half the margin difference, the distance the centre of the text
                    ' area lies from the page centre. The target end position is PageWidth/2 +
                    ' sngS/2 + sngC11. On A4 (595.3pt) with both margins 90pt and a 100pt title,
                    ' this is 297.65 + 50 = 347.65.
                    sngC11 = (WFS1.oWORD.Selection.Sections(1).PageSetup.LeftMargin - WFS1.oWORD.Selection.Sections(1).PageSetup.RightMargin) / 2
                    ' Spaces go in after the gap's first character until the title end reaches the
                    ' target. The loop is capped at 100 insertions.
                    Do While iStartEnd > (sngPageLeftMargin / 2 + sngS / 2 + sngC11) And i < 100
                        .Characters(iFirstSpaceNum - iNumDelet + 1).InsertAfter(Space(1))
                        iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdHorizontalPositionRelativeToPage)
                        bol插入过空格 = True
                        i = i + 1
                    Loop
                    ' When the title already ends left of the target, gap spaces are removed,
                    ' moving it right. This stops once the target is reached or the gap is down to
                    ' a single space, so the two parts never touch.
                    If bol插入过空格 = False And InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(iFirstSpaceNum - iNumDelet + 1).Text) > 0 Then
                        Do While iStartEnd < (sngPageLeftMargin / 2 + sngS / 2 + sngC11)
                            If InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(iFirstSpaceNum - iNumDelet + 2).Text) > 0 Then
                                .Characters(iFirstSpaceNum - iNumDelet + 1).Text = String.Empty
                                iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdHorizontalPositionRelativeToPage)
                            Else
                                Exit Do
                            End If
                        Loop
                    End If
                ElseIf WFS1.oWORD.Selection.Sections(1).PageSetup.TextColumns.Count = 2 Then
                    页面中部与结尾差 = (WFS1.oWORD.Selection.Sections(1).PageSetup.LeftMargin / 2) - (WFS1.oWORD.Selection.Sections(1).PageSetup.TextColumns.Spacing / 4)
                    ' For two equal columns, both targets are measured from the page width. The
                    ' left column uses PageWidth/4 + LeftMargin/2 - Spacing/4, and the right
                    ' column uses 3*PageWidth/4 - RightMargin/2 + Spacing/4. With A4, margins of
                    ' 90pt and 21pt spacing, the centres are 188.6 and 406.7, which are the column
                    ' middles when both margins are equal.
                    sngPageRightMargin = (WFS1.oWORD.Selection.Sections(1).PageSetup.RightMargin / 2) - (WFS1.oWORD.Selection.Sections(1).PageSetup.TextColumns.Spacing / 4)
                    '语句段落第一个空格字符长度超过页面宽度的一半
                    If iStartEndFront > (sngPageLeftMargin / 2) Then
                        ' A paragraph whose first character lies past the middle of the page is
                        ' treated as being in the right column, and its title end aims at that
                        ' column's centre plus half the title width. This loop allows up to 101
                        ' insertions.
                        Do While iStartEnd > (sngPageLeftMargin * 3 / 4 + sngS / 2 - sngPageRightMargin)
                            .Characters(iFirstSpaceNum - iNumDelet + 1).InsertAfter(Space(1))
                            iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdHorizontalPositionRelativeToPage)
                            bol插入过空格 = True
                            i = i + 1
                            If i > 100 Then
                                Exit Do
                            End If
                        Loop
                        If bol插入过空格 = False And InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(iFirstSpaceNum - iNumDelet + 1).Text) > 0 Then
                            Do While iStartEnd < (sngPageLeftMargin * 3 / 4 + sngS / 2 - sngPageRightMargin)
                                If InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(iFirstSpaceNum - iNumDelet + 2).Text) > 0 Then
                                    .Characters(iFirstSpaceNum - iNumDelet + 1).Text = String.Empty
                                    iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdHorizontalPositionRelativeToPage)
                                Else
                                    Exit Do
                                End If
                            Loop
                        End If
                    Else '  语句段落第一个空格字符长度未超过页面宽度的一半
                        ' Otherwise the paragraph is treated as being in the left column, with the
                        ' same insert-then-trim scheme aimed at that column's centre. Sections
                        ' with more than two columns take neither branch and are left unpadded.
                        Do While iStartEnd > (sngPageLeftMargin * 1 / 4 + sngS / 2 + 页面中部与结尾差)
                            .Characters(iFirstSpaceNum - iNumDelet + 1).InsertAfter(Space(1))
                            iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdHorizontalPositionRelativeToPage)
                            bol插入过空格 = True
                            i = i + 1
                            If i > 100 Then
                                Exit Do
                            End If
                        Loop
                        If bol插入过空格 = False And InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(iFirstSpaceNum - iNumDelet + 1).Text) > 0 Then
                            Do While iStartEnd < (sngPageLeftMargin * 1 / 4 + sngS / 2 + 页面中部与结尾差)
                                If InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(iFirstSpaceNum - iNumDelet + 2).Text) > 0 Then
                                    .Characters(iFirstSpaceNum - iNumDelet + 1).Text = String.Empty
                                    iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdHorizontalPositionRelativeToPage)
                                Else
                                    Exit Do
                                End If
                            Loop
                        End If
                    End If
                End If
                sngParagraph = Nothing
            End If
        End With

        待处理段落 = Nothing
    End Sub

    ''' <summary>
    ''' Mirror of the front-title method. The paragraph is left-aligned, and padding the last gap
    ''' pushes the text after it rightward until that text is centred in the text area or column.
    ''' The paragraph mark stays selected, and its position is re-read after every change.
    ''' </summary>
    Public Shared Sub 段落中间插入空格使后部标题居中(ByVal WFS1 As ClsSet, ByVal 待处理段落 As Microsoft.Office.Interop.Word.Range)
        Dim iFirstSpaceNum As Integer  '第一个空格出现的序号
        Dim iNumDelet As Integer
        Dim sngParagraph As Microsoft.Office.Interop.Word.Range
        Dim iStartEnd As Integer  '标题左端距页边有多远
        Dim iStartEndFront As Integer  '标题左端距页边有多远
        Dim 页面中部与结尾差 As Single  '标题左端距页面中部有多远
        Dim i As Integer
        Dim bol插入过空格 As Boolean

        Dim sngS As Single
        Dim sngC11 As Single
        Dim sngPageLeftMargin As Single
        Dim sngPageRightMargin As Single
        With 待处理段落
            'Delet Front Space空格符
            Do While InStr(WFS1.KeyWords.Str_空格和制表符, .Characters.First.Text) > 0

                Try
                    ' Whitespace is stripped only while the character carries no shapes. Stripping
                    ' stops at the first character that has shapes or whose check throws, so
                    ' anchored graphics and the characters around them stay in place.
                    If .Characters.First.ShapeRange.Count > 0 Then
                        Exit Do
                    Else
                        .Characters.First.Text = String.Empty '对于联机情况，有浮动图形或标准图形即，ShapeRange.Count >=1
                    End If
                Catch
                    Exit Do
                End Try

            Loop

            'Delet back Space空格符
            Do While InStr(WFS1.KeyWords.Str_空格和制表符, .Characters.Last.Previous.Text) > 0
                Try
                    ' At the end, the shape test reads the paragraph mark, Characters.Last, while
                    ' the character it deletes is the one before it.
                    If .Characters.Last.ShapeRange.Count > 0 Then
                        Exit Do
                    Else
                        .Characters.Last.Previous.Text = String.Empty '对于联机情况，有浮动图形或标准图形即，ShapeRange.Count >=1
                    End If
                Catch
                    Exit Do
                End Try
            Loop

            '取得句中第一个空格的位置
            For i = .Characters.Count - 1 To 2 Step -1
                If InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(i).Text) > 0 Then
                    iFirstSpaceNum = i
                    iNumDelet = 1
                    Do While InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(i - iNumDelet).Text) > 0
                        iNumDelet = iNumDelet + 1
                    Loop
                    Exit For
                End If
            Next

            '从第一个空格处插入空格使行尾左右对称
            If iFirstSpaceNum > 1 And iFirstSpaceNum < .Characters.Count - 1 Then
                ' Alignment 0 is wdAlignParagraphLeft, so the front text stays at the margin and
                ' added spaces push the rear text to the right.
                .ParagraphFormat.Alignment = 0
                .ParagraphFormat.WordWrap = False
                sngParagraph = WFS1.W0.Range(.Start + iFirstSpaceNum - 1, .End - 1)
                ' sngParagraph starts at character iFirstSpaceNum, the last whitespace of the gap.
                ' Its x position is taken as the left edge of the rear text, and the paragraph
                ' mark gives its right edge.
                sngParagraph.Characters.First.Select()
                iStartEndFront = WFS1.oWORD.Selection.Information(WdInformation.wdHorizontalPositionRelativeToPage)
                .Characters.Last.Select()
                iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdHorizontalPositionRelativeToPage)
                i = 0
                bol插入过空格 = False
                sngPageLeftMargin = WFS1.oWORD.Selection.Sections(1).PageSetup.PageWidth
                ' sngS is the rear text's width, measured from the gap's last whitespace character
                ' to the paragraph mark.
                sngS = iStartEnd - iStartEndFront  '页面全部文字的字符长度
                If WFS1.oWORD.Selection.Sections(1).PageSetup.TextColumns.Count = 1 Then
                    sngC11 = (WFS1.oWORD.Selection.Sections(1).PageSetup.LeftMargin - WFS1.oWORD.Selection.Sections(1).PageSetup.RightMargin) / 2
                    ' The comparisons are reversed from the front-title method: spaces go in while
                    ' the rear text ends left of the target, up to 100 times. If none were added,
                    ' gap spaces are removed while it ends right of the target, again keeping at
                    ' least one.
                    Do While iStartEnd < (sngPageLeftMargin / 2 + sngS / 2 + sngC11) And i < 100
                        .Characters(iFirstSpaceNum - iNumDelet + 1).InsertAfter(Space(1))
                        iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdHorizontalPositionRelativeToPage)
                        bol插入过空格 = True
                        i = i + 1
                    Loop
                    If bol插入过空格 = False And InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(iFirstSpaceNum - iNumDelet + 1).Text) > 0 Then
                        Do While iStartEnd > (sngPageLeftMargin / 2 + sngS / 2 + sngC11)
                            If InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(iFirstSpaceNum - iNumDelet + 2).Text) > 0 Then
                                .Characters(iFirstSpaceNum - iNumDelet + 1).Text = String.Empty
                                iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdHorizontalPositionRelativeToPage)
                            Else
                                Exit Do
                            End If
                        Loop
                    End If
                ElseIf WFS1.oWORD.Selection.Sections(1).PageSetup.TextColumns.Count = 2 Then
                    页面中部与结尾差 = (WFS1.oWORD.Selection.Sections(1).PageSetup.LeftMargin / 2) - (WFS1.oWORD.Selection.Sections(1).PageSetup.TextColumns.Spacing / 4)
                    sngPageRightMargin = (WFS1.oWORD.Selection.Sections(1).PageSetup.RightMargin / 2) - (WFS1.oWORD.Selection.Sections(1).PageSetup.TextColumns.Spacing / 4)
                    '语句段落第一个空格字符长度超过页面宽度的一半
                    If iStartEndFront > (sngPageLeftMargin / 2) Then
                        ' Right-column case, using the same target formula as the front-title
                        ' method but approached from the left. This loop is capped after 101
                        ' insertions.
                        Do While iStartEnd < (sngPageLeftMargin * 3 / 4 + sngS / 2 - sngPageRightMargin)
                            .Characters(iFirstSpaceNum - iNumDelet + 1).InsertAfter(Space(1))
                            iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdHorizontalPositionRelativeToPage)
                            bol插入过空格 = True
                            i = i + 1
                            If i > 100 Then
                                Exit Do
                            End If
                        Loop
                        'AAA 每行只会0000000bbbbbb 0cccccc  如果多一个空格，到下一行变成0000000bbbbbb oCCCCCC
                        If bol插入过空格 = False And InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(iFirstSpaceNum - iNumDelet + 1).Text) > 0 Then
                            Do While iStartEnd > (sngPageLeftMargin * 3 / 4 + sngS / 2 - sngPageRightMargin)
                                If InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(iFirstSpaceNum - iNumDelet + 2).Text) > 0 Then
                                    .Characters(iFirstSpaceNum - iNumDelet + 1).Text = String.Empty
                                    iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdHorizontalPositionRelativeToPage)
                                Else
                                    Exit Do
                                End If
                            Loop
                        End If
                    Else ' '后部标题文字居中  语句段落第一个空格字符长度小于页面宽度的一半
                        ' Left-column case, using the left column's centre as the target.
                        Do While iStartEnd < (sngPageLeftMargin * 1 / 4 + sngS / 2 + 页面中部与结尾差)
                            .Characters(iFirstSpaceNum - iNumDelet + 1).InsertAfter(Space(1))
                            iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdHorizontalPositionRelativeToPage)
                            bol插入过空格 = True
                            i = i + 1
                            If i > 100 Then
                                Exit Do
                            End If
                        Loop
                        If bol插入过空格 = False And InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(iFirstSpaceNum - iNumDelet + 1).Text) > 0 Then
                            Do While iStartEnd > (sngPageLeftMargin * 1 / 4 + sngS / 2 + 页面中部与结尾差)
                                If InStr(WFS1.KeyWords.Str_空格和制表符, .Characters(iFirstSpaceNum - iNumDelet + 2).Text) > 0 Then
                                    .Characters(iFirstSpaceNum - iNumDelet + 1).Text = String.Empty
                                    iStartEnd = WFS1.oWORD.Selection.Information(WdInformation.wdHorizontalPositionRelativeToPage)
                                Else
                                    Exit Do
                                End If
                            Loop
                        End If
                    End If

                End If
                sngParagraph = Nothing
            End If
        End With

        待处理段落 = Nothing
    End Sub
    ''' <summary>
    ''' Returns comma-separated tab positions in centimetres that split the text width (page width
    ''' minus both margins) into 2 to 7 equal parts, according to the label in str等分方式. An unknown
    ''' label gives the halfway point only.
    ''' </summary>
    Public Shared Function 获取版心制表位等分位置(ByVal WFS1 As ClsSet, ByVal str等分方式 As String, ByVal bol修正首行缩进2字符 As Boolean) As String

        Dim strReturn As String
        Dim sngOffset As Double
        Dim sngTextLength As Single

        With WFS1.oWORD.Selection.Sections(1).PageSetup
            ' The width comes from the first section of the current Selection of oWORD, so the
            ' result follows whichever section the cursor is in. PointsToCentimeters turns the
            ' point measure into centimetres, the unit of the returned positions.
            sngTextLength = WFS1.oWORD.Application.PointsToCentimeters(.PageWidth - .LeftMargin - .RightMargin) '页面全部文字的长度
        End With

        sngOffset = 0.0#
        ' The 0.74 cm offset, added when 首行缩进 is corrected by 2 characters, shifts every position
        ' by the same amount.
        If bol修正首行缩进2字符 Then sngOffset = 0.74

        Select Case str等分方式
            Case "1个制表位2等分AB"
                ' For A4 with both margins at 90pt, the width is 415.3pt, about 14.65cm.
                ' "2个制表位3等分ABC" then yields "4.9,9.8", or "5.6,10.5" with the indent offset.
                strReturn = 子函数_小数取1位(sngTextLength / 2 + sngOffset)
            Case "2个制表位3等分ABC"
                strReturn = 子函数_小数取1位(sngTextLength / 3 + sngOffset) & "," & 子函数_小数取1位(2 * sngTextLength / 3 + sngOffset)
            Case "3个制表位4等分ABCD"
                strReturn = 子函数_小数取1位(sngTextLength / 4 + sngOffset) & "," & 子函数_小数取1位(2 * sngTextLength / 4 + sngOffset) & "," & 子函数_小数取1位(3 * sngTextLength / 4 + sngOffset)
            Case "4个制表位5等分ABCDE"
                strReturn = 子函数_小数取1位(sngTextLength / 5 + sngOffset) & "," & 子函数_小数取1位(2 * sngTextLength / 5 + sngOffset) & "," & 子函数_小数取1位(3 * sngTextLength / 5 + sngOffset) & "," & 子函数_小数取1位(4 * sngTextLength / 5 + sngOffset)
            Case "5个制表位6等分ABCDEF"
                strReturn = 子函数_小数取1位(sngTextLength / 6 + sngOffset) & "," & 子函数_小数取1位(2 * sngTextLength / 6 + sngOffset) & "," & 子函数_小数取1位(3 * sngTextLength / 6 + sngOffset) & "," & 子函数_小数取1位(4 * sngTextLength / 6 + sngOffset) & "," & 子函数_小数取1位(5 * sngTextLength / 6 + sngOffset)
            Case "6个制表位7等分ABCDEFG"
                strReturn = 子函数_小数取1位(sngTextLength / 7 + sngOffset) & "," & 子函数_小数取1位(2 * sngTextLength / 7 + sngOffset) & "," & 子函数_小数取1位(3 * sngTextLength / 7 + sngOffset) & "," & 子函数_小数取1位(4 * sngTextLength / 7 + sngOffset) & "," & 子函数_小数取1位(5 * sngTextLength / 7 + sngOffset) & "," & 子函数_小数取1位(6 * sngTextLength / 7 + sngOffset)
            Case Else
                ' Any other label falls back to the single midpoint, the same as "1个制表位2等分AB".
                strReturn = 子函数_小数取1位(sngTextLength / 2 + sngOffset)
        End Select

        Return strReturn
    End Function

    ''' <summary>
    ''' Rounds to one decimal place and returns the text. CInt rounds halves to even, so 0.25 gives
    ''' 2.5, which rounds to 2, then 0.2. Str always writes a period as the decimal separator and
    ''' puts a leading space before non-negative numbers, which Trim removes; 4.883 becomes "4.9".
    ''' </summary>
    Private Shared Function 子函数_小数取1位(ByVal dbl小数 As Double) As String
        Dim str小数 As String

        str小数 = Trim(Str(CInt(dbl小数 * 10) / 10))
        Return str小数
    End Function
#End Region

    ''' <summary>
    ''' Moves the Selection of oWORD up one window unit and records where the paragraph before it
    ''' starts. It then moves down one window unit and records where the paragraph after it ends. It
    ''' selects and returns the range between the two points, so the caller's selection is replaced
    ''' by this range.
    ''' </summary>
    Public Shared Function 获取当前窗口附近范围(ByVal WFS1 As ClsSet) As Microsoft.Office.Interop.Word.Range
        With WFS1.oWORD.Selection

            .MoveUp(Unit:=WdUnits.wdWindow, Count:=1)
            Dim iStartChar As Long
            Try
                ' At the start of the document, Previous yields Nothing and reading its Range
                ' throws. The catch then uses the selection's own start, so the range begins at
                ' the first visible paragraph.
                iStartChar = .Paragraphs.First.Previous.Range.Start
            Catch
                iStartChar = .Start
            End Try

            ' Moving back down one window unit sets the far end. If there is no following
            ' paragraph, the selection's end is used instead.
            .MoveDown(Unit:=WdUnits.wdWindow, Count:=1)

            Dim iEndChar As Long
            Try
                iEndChar = .Paragraphs.Last.Next.Range.End
            Catch
                iEndChar = .End
            End Try

            Dim sngRange As Microsoft.Office.Interop.Word.Range
            ' Both positions are kept in Long variables and narrowed with CInt for the Range call.
            ' The range is built on ActiveDocument, so it belongs to whichever document is active
            ' at that moment.
            sngRange = WFS1.oWORD.ActiveDocument.Range(CInt(iStartChar), CInt(iEndChar))
            sngRange.Select()
            Return sngRange
        End With
    End Function
End Class
