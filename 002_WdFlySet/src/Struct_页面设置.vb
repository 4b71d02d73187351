' Holds page setup for four layouts, A4 and A3 each in portrait and landscape, as four blocks of
' eighteen fields in the same order: paper size, four margins, header and footer distances,
' text-area size, line and character grid counts as Integer, gutter and column spacing, then four
' Boolean switches for the page setup, each grid and the column spacing.
Option Explicit On
Public Structure Struct_页面设置  '第二版结构
    Dim A4竖向_纸张宽度 As Single
    Dim A4竖向_纸张高度 As Single
    Dim A4竖向_页面上边距 As Single
    Dim A4竖向_页面下边距 As Single
    Dim A4竖向_页面左边距 As Single
    Dim A4竖向_页面右边距 As Single
    Dim A4竖向_页眉边距 As Single
    Dim A4竖向_页脚边距 As Single
    ''' <summary>
    ''' Text-area width and height are separate fields, not derived from paper size and margins, so
    ''' changing a margin leaves them as they were.
    ''' </summary>
    Dim A4竖向_版心宽度 As Single
    Dim A4竖向_版心高度 As Single
    Dim A4竖向_文档行网格 As Integer
    Dim A4竖向_文档字符网格 As Integer
    Dim A4竖向_装订线边距 As Single
    Dim A4竖向_分栏间距 As Single
    ''' <summary>
    ''' The four switches of each block default to False, so a freshly declared value has none of
    ''' this layout's settings switched on.
    ''' </summary>
    Dim A4竖向_使用页面设置 As Boolean
    Dim A4竖向_使用文档行网格 As Boolean
    Dim A4竖向_使用文档字符网格 As Boolean
    Dim A4竖向_使用分栏间距 As Boolean

    Dim A4横向_纸张宽度 As Single
    Dim A4横向_纸张高度 As Single
    Dim A4横向_页面上边距 As Single
    Dim A4横向_页面下边距 As Single
    Dim A4横向_页面左边距 As Single
    Dim A4横向_页面右边距 As Single
    Dim A4横向_页眉边距 As Single
    Dim A4横向_页脚边距 As Single
    Dim A4横向_版心宽度 As Single
    Dim A4横向_版心高度 As Single
    Dim A4横向_文档行网格 As Integer
    Dim A4横向_文档字符网格 As Integer
    Dim A4横向_装订线边距 As Single
    Dim A4横向_分栏间距 As Single
    Dim A4横向_使用页面设置 As Boolean
    Dim A4横向_使用文档行网格 As Boolean
    Dim A4横向_使用文档字符网格 As Boolean
    Dim A4横向_使用分栏间距 As Boolean

    ''' <summary>
    ''' The A3 blocks repeat the A4 blocks' eighteen-field order name for name, differing only in
    ''' prefix.
    ''' </summary>
    Dim A3竖向_纸张宽度 As Single
    Dim A3竖向_纸张高度 As Single
    Dim A3竖向_页面上边距 As Single
    Dim A3竖向_页面下边距 As Single
    Dim A3竖向_页面左边距 As Single
    Dim A3竖向_页面右边距 As Single
    Dim A3竖向_页眉边距 As Single
    Dim A3竖向_页脚边距 As Single
    Dim A3竖向_版心宽度 As Single
    Dim A3竖向_版心高度 As Single
    Dim A3竖向_文档行网格 As Integer
    Dim A3竖向_文档字符网格 As Integer
    Dim A3竖向_装订线边距 As Single
    Dim A3竖向_分栏间距 As Single
    Dim A3竖向_使用页面设置 As Boolean
    Dim A3竖向_使用文档行网格 As Boolean
    Dim A3竖向_使用文档字符网格 As Boolean
    Dim A3竖向_使用分栏间距 As Boolean

    Dim A3横向_纸张宽度 As Single
    Dim A3横向_纸张高度 As Single
    Dim A3横向_页面上边距 As Single
    Dim A3横向_页面下边距 As Single
    Dim A3横向_页面左边距 As Single
    Dim A3横向_页面右边距 As Single
    Dim A3横向_页眉边距 As Single
    Dim A3横向_页脚边距 As Single
    Dim A3横向_版心宽度 As Single
    Dim A3横向_版心高度 As Single
    Dim A3横向_文档行网格 As Integer
    Dim A3横向_文档字符网格 As Integer
    Dim A3横向_装订线边距 As Single
    Dim A3横向_分栏间距 As Single
    Dim A3横向_使用页面设置 As Boolean
    Dim A3横向_使用文档行网格 As Boolean
    Dim A3横向_使用文档字符网格 As Boolean
    Dim A3横向_使用分栏间距 As Boolean
End Structure
