' Loads the page-layout settings for four paper variants (A4竖向, A4横向, A3竖向, A3横向) from a SQLite
' database file into the shared C_页面设置 field. DB3读取参数_页面设置 opens the file, creating it if missing.
' It reads the first row of the Page table and looks up each setting's column through
' get_db3value. A setting whose column is not found gets a built-in default. If the Page table
' does not exist, nothing is assigned at all. Any error is shown to the user in a message box
' rather than passed to the caller.
Imports System.Data.SQLite
Imports Microsoft.Office.Interop.Word
Imports Microsoft.Office.Interop.PowerPoint
Imports System.Drawing.Bitmap
Imports System.Drawing.Pen


Partial Public Class ClsSet

#Region "数据类型"

    ''' <summary>
    ''' The reader fills this field one member at a time and never resets it first. Members not
    ''' reached by a successful read therefore keep whatever they held before the call.
    ''' </summary>
    Public C_页面设置 As Struct_页面设置

#End Region

    ''' <summary>
    ''' dir is the path of the SQLite database file. The method returns nothing; its only result is
    ''' the state of C_页面设置, plus an error message box on failure.
    ''' </summary>
    Public Sub DB3读取参数_页面设置(ByVal dir As String)
        Dim m_dbConnection As SQLiteConnection = Nothing
        Try
            ' A missing file is created empty here. Because a new file has no Page table, the
            ' existence check below fails and the call changes nothing in C_页面设置. The built-in
            ' defaults are not applied in that case either.
            If System.IO.File.Exists(dir) = False Then
                SQLiteConnection.CreateFile(dir)
            End If

            Dim cmd1 As SQLiteCommand
            Dim objVal As Object
            Dim Sql表是否存在 As String
            m_dbConnection = New SQLiteConnection("Data Source=" & dir)
            If m_dbConnection.State <> ConnectionState.Open Then
                m_dbConnection.Open()
            End If
            cmd1 = New SQLiteCommand

            cmd1.Connection = m_dbConnection
            ' The query matches any schema object named Page, not only tables, because it does not
            ' filter on the object's type. ExecuteScalar returns Nothing when no such object
            ' exists.
            cmd1.CommandText = "SELECT name FROM sqlite_master WHERE  name='Page'"
            objVal = cmd1.ExecuteScalar()
            Sql表是否存在 = CStr(objVal)
            ' CStr(Nothing) yields an empty string, which VB compares as equal to Nothing, so an
            ' absent table takes this empty branch. Defaults are only applied in the Else branch,
            ' when the table exists but a column is missing.
            If Sql表是否存在 = Nothing Then

            Else
                cmd1.CommandText = "SELECT *  FROM Page"
                ' The adapter loads every row of Page, but only row 0 is ever read. If the table
                ' exists but has no rows, the first found column makes dt.Rows(0) throw, and
                ' control jumps to the Catch.
                Dim da As New SQLiteDataAdapter("select * from Page", m_dbConnection)
                Dim ds As New DataSet
                da.Fill(ds, "Page")
                Dim dt As New DataTable
                dt = ds.Tables("Page")
                ' Despite its name, RowIndex holds the value returned by get_db3value for a column
                ' name. That value is used as a column position within row 0.
                Dim RowIndex As Integer

                'A4竖向
                RowIndex = get_db3value(dt, "A4竖向_纸张高度")
                ' Every setting follows the same rule. A lookup result greater than zero reads
                ' that column from row 0, and anything else, including exactly 0, takes the
                ' default. The block order fixes the read order, which matters when a read fails
                ' partway.
                If RowIndex > 0 Then
                    ' The Object from the row is assigned with an implicit conversion. A DBNull or
                    ' a value that cannot convert to the member's type throws at this point. Every
                    ' later setting is then skipped and keeps its previous value.
                    C_页面设置.A4竖向_纸张高度 = dt.Rows(0).Item(RowIndex)
                Else
                    ' The A4竖向 defaults are 297 by 210, the ISO A4 size in millimetres. With the
                    ' default margins, the usable area is 210 - 30 - 30 = 150 wide and 297 - 25 -
                    ' 30 = 242 high.
                    C_页面设置.A4竖向_纸张高度 = 297
                End If
                RowIndex = get_db3value(dt, "A4竖向_纸张宽度")
                If RowIndex > 0 Then
                    C_页面设置.A4竖向_纸张宽度 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4竖向_纸张宽度 = 210
                End If
                RowIndex = get_db3value(dt, "A4竖向_页面上边距")
                If RowIndex > 0 Then
                    C_页面设置.A4竖向_页面上边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4竖向_页面上边距 = 25
                End If
                RowIndex = get_db3value(dt, "A4竖向_页面下边距")
                If RowIndex > 0 Then
                    C_页面设置.A4竖向_页面下边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4竖向_页面下边距 = 30
                End If
                RowIndex = get_db3value(dt, "A4竖向_页面左边距")
                If RowIndex > 0 Then
                    C_页面设置.A4竖向_页面左边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4竖向_页面左边距 = 30
                End If
                RowIndex = get_db3value(dt, "A4竖向_页面右边距")
                If RowIndex > 0 Then
                    C_页面设置.A4竖向_页面右边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4竖向_页面右边距 = 30
                End If
                RowIndex = get_db3value(dt, "A4竖向_页眉边距")
                If RowIndex > 0 Then
                    C_页面设置.A4竖向_页眉边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4竖向_页眉边距 = 21
                End If
                RowIndex = get_db3value(dt, "A4竖向_页脚边距")
                If RowIndex > 0 Then
                    C_页面设置.A4竖向_页脚边距 = dt.Rows(0).Item(RowIndex)
                Else
                    ' 17.5 is the only fractional default, and it is used for the 页脚边距 of all four
                    ' variants.
                    C_页面设置.A4竖向_页脚边距 = 17.5
                End If
                RowIndex = get_db3value(dt, "A4竖向_文档行网格")
                If RowIndex > 0 Then
                    C_页面设置.A4竖向_文档行网格 = dt.Rows(0).Item(RowIndex)
                Else
                    ' The portrait grid defaults to 26 lines and 32 characters. These apply only
                    ' when their own columns are missing, independently of the other settings.
                    C_页面设置.A4竖向_文档行网格 = 26
                End If
                RowIndex = get_db3value(dt, "A4竖向_文档字符网格")
                If RowIndex > 0 Then
                    C_页面设置.A4竖向_文档字符网格 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4竖向_文档字符网格 = 32
                End If
                RowIndex = get_db3value(dt, "A4竖向_装订线边距")
                If RowIndex > 0 Then
                    C_页面设置.A4竖向_装订线边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4竖向_装订线边距 = 0
                End If
                RowIndex = get_db3value(dt, "A4竖向_分栏间距")
                If RowIndex > 0 Then
                    C_页面设置.A4竖向_分栏间距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4竖向_分栏间距 = 30
                End If
                RowIndex = get_db3value(dt, "A4竖向_使用页面设置")
                If RowIndex > 0 Then
                    C_页面设置.A4竖向_使用页面设置 = dt.Rows(0).Item(RowIndex)
                Else
                    ' The three 使用 flags for 页面设置, 文档行网格 and 文档字符网格 default to True only for A4竖向
                    ' and A3横向. 使用分栏间距 defaults to False for all four variants.
                    C_页面设置.A4竖向_使用页面设置 = True
                End If
                RowIndex = get_db3value(dt, "A4竖向_使用文档行网格")
                If RowIndex > 0 Then
                    C_页面设置.A4竖向_使用文档行网格 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4竖向_使用文档行网格 = True
                End If
                RowIndex = get_db3value(dt, "A4竖向_使用文档字符网格")
                If RowIndex > 0 Then
                    C_页面设置.A4竖向_使用文档字符网格 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4竖向_使用文档字符网格 = True
                End If
                RowIndex = get_db3value(dt, "A4竖向_使用分栏间距")
                If RowIndex > 0 Then
                    C_页面设置.A4竖向_使用分栏间距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4竖向_使用分栏间距 = False
                End If

                'A4横向
                RowIndex = get_db3value(dt, "A4横向_纸张高度")
                ' A4横向 swaps the sheet to 210 high by 297 wide but keeps the portrait margins.
                ' With defaults, that gives a usable area of 297 - 60 = 237 wide and 210 - 55 =
                ' 155 high.
                If RowIndex > 0 Then
                    C_页面设置.A4横向_纸张高度 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4横向_纸张高度 = 210
                End If
                RowIndex = get_db3value(dt, "A4横向_纸张宽度")
                If RowIndex > 0 Then
                    C_页面设置.A4横向_纸张宽度 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4横向_纸张宽度 = 297
                End If
                RowIndex = get_db3value(dt, "A4横向_页面上边距")
                If RowIndex > 0 Then
                    C_页面设置.A4横向_页面上边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4横向_页面上边距 = 25
                End If
                RowIndex = get_db3value(dt, "A4横向_页面下边距")
                If RowIndex > 0 Then
                    C_页面设置.A4横向_页面下边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4横向_页面下边距 = 30
                End If
                RowIndex = get_db3value(dt, "A4横向_页面左边距")
                If RowIndex > 0 Then
                    C_页面设置.A4横向_页面左边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4横向_页面左边距 = 30
                End If
                RowIndex = get_db3value(dt, "A4横向_页面右边距")
                If RowIndex > 0 Then
                    C_页面设置.A4横向_页面右边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4横向_页面右边距 = 30
                End If
                RowIndex = get_db3value(dt, "A4横向_页眉边距")
                If RowIndex > 0 Then
                    C_页面设置.A4横向_页眉边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4横向_页眉边距 = 21
                End If
                RowIndex = get_db3value(dt, "A4横向_页脚边距")
                If RowIndex > 0 Then
                    C_页面设置.A4横向_页脚边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4横向_页脚边距 = 17.5
                End If
                RowIndex = get_db3value(dt, "A4横向_文档行网格")
                If RowIndex > 0 Then
                    C_页面设置.A4横向_文档行网格 = dt.Rows(0).Item(RowIndex)
                Else
                    ' The default line grid drops from 26 in portrait to 16 here, while the
                    ' character grid stays at 32.
                    C_页面设置.A4横向_文档行网格 = 16
                End If
                RowIndex = get_db3value(dt, "A4横向_文档字符网格")
                If RowIndex > 0 Then
                    C_页面设置.A4横向_文档字符网格 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4横向_文档字符网格 = 32
                End If
                RowIndex = get_db3value(dt, "A4横向_装订线边距")
                If RowIndex > 0 Then
                    C_页面设置.A4横向_装订线边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4横向_装订线边距 = 0
                End If
                RowIndex = get_db3value(dt, "A4横向_分栏间距")
                If RowIndex > 0 Then
                    C_页面设置.A4横向_分栏间距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4横向_分栏间距 = 30
                End If
                RowIndex = get_db3value(dt, "A4横向_使用页面设置")
                If RowIndex > 0 Then
                    C_页面设置.A4横向_使用页面设置 = dt.Rows(0).Item(RowIndex)
                Else
                    ' All four A4横向 flags default to False. A missing column therefore switches
                    ' that behaviour off for this variant, unlike A4竖向.
                    C_页面设置.A4横向_使用页面设置 = False
                End If
                RowIndex = get_db3value(dt, "A4横向_使用文档行网格")
                If RowIndex > 0 Then
                    C_页面设置.A4横向_使用文档行网格 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4横向_使用文档行网格 = False
                End If
                RowIndex = get_db3value(dt, "A4横向_使用文档字符网格")
                If RowIndex > 0 Then
                    C_页面设置.A4横向_使用文档字符网格 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4横向_使用文档字符网格 = False
                End If
                RowIndex = get_db3value(dt, "A4横向_使用分栏间距")
                If RowIndex > 0 Then
                    C_页面设置.A4横向_使用分栏间距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A4横向_使用分栏间距 = False
                End If

                'A3竖向
                RowIndex = get_db3value(dt, "A3竖向_纸张高度")
                If RowIndex > 0 Then
                    C_页面设置.A3竖向_纸张高度 = dt.Rows(0).Item(RowIndex)
                Else
                    ' The A3 defaults use the sheet's 297 and 420 sizes. The left and right
                    ' margins are 40 instead of 30. With defaults, the usable width is 297 - 80 =
                    ' 217 and the height is 420 - 55 = 365.
                    C_页面设置.A3竖向_纸张高度 = 420
                End If
                RowIndex = get_db3value(dt, "A3竖向_纸张宽度")
                If RowIndex > 0 Then
                    C_页面设置.A3竖向_纸张宽度 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3竖向_纸张宽度 = 297
                End If
                RowIndex = get_db3value(dt, "A3竖向_页面上边距")
                If RowIndex > 0 Then
                    C_页面设置.A3竖向_页面上边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3竖向_页面上边距 = 25
                End If
                RowIndex = get_db3value(dt, "A3竖向_页面下边距")
                If RowIndex > 0 Then
                    C_页面设置.A3竖向_页面下边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3竖向_页面下边距 = 30
                End If
                RowIndex = get_db3value(dt, "A3竖向_页面左边距")
                If RowIndex > 0 Then
                    C_页面设置.A3竖向_页面左边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3竖向_页面左边距 = 40
                End If
                RowIndex = get_db3value(dt, "A3竖向_页面右边距")
                If RowIndex > 0 Then
                    C_页面设置.A3竖向_页面右边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3竖向_页面右边距 = 40
                End If
                RowIndex = get_db3value(dt, "A3竖向_页眉边距")
                If RowIndex > 0 Then
                    C_页面设置.A3竖向_页眉边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3竖向_页眉边距 = 21
                End If
                RowIndex = get_db3value(dt, "A3竖向_页脚边距")
                If RowIndex > 0 Then
                    C_页面设置.A3竖向_页脚边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3竖向_页脚边距 = 17.5
                End If
                RowIndex = get_db3value(dt, "A3竖向_文档行网格")
                If RowIndex > 0 Then
                    C_页面设置.A3竖向_文档行网格 = dt.Rows(0).Item(RowIndex)
                Else
                    ' A3竖向 defaults to a 36-line, 21-character grid. That differs from both A4
                    ' variants and from A3横向's 26 by 32.
                    C_页面设置.A3竖向_文档行网格 = 36
                End If
                RowIndex = get_db3value(dt, "A3竖向_文档字符网格")
                If RowIndex > 0 Then
                    C_页面设置.A3竖向_文档字符网格 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3竖向_文档字符网格 = 21
                End If
                RowIndex = get_db3value(dt, "A3竖向_装订线边距")
                If RowIndex > 0 Then
                    C_页面设置.A3竖向_装订线边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3竖向_装订线边距 = 0
                End If
                RowIndex = get_db3value(dt, "A3竖向_分栏间距")
                If RowIndex > 0 Then
                    C_页面设置.A3竖向_分栏间距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3竖向_分栏间距 = 30
                End If
                RowIndex = get_db3value(dt, "A3竖向_使用页面设置")
                If RowIndex > 0 Then
                    C_页面设置.A3竖向_使用页面设置 = dt.Rows(0).Item(RowIndex)
                Else
                    ' As with A4横向, every A3竖向 flag defaults to False.
                    C_页面设置.A3竖向_使用页面设置 = False
                End If
                RowIndex = get_db3value(dt, "A3竖向_使用文档行网格")
                If RowIndex > 0 Then
                    C_页面设置.A3竖向_使用文档行网格 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3竖向_使用文档行网格 = False
                End If
                RowIndex = get_db3value(dt, "A3竖向_使用文档字符网格")
                If RowIndex > 0 Then
                    C_页面设置.A3竖向_使用文档字符网格 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3竖向_使用文档字符网格 = False
                End If
                RowIndex = get_db3value(dt, "A3竖向_使用分栏间距")
                If RowIndex > 0 Then
                    C_页面设置.A3竖向_使用分栏间距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3竖向_使用分栏间距 = False
                End If

                'A3横向
                RowIndex = get_db3value(dt, "A3横向_纸张高度")
                If RowIndex > 0 Then
                    C_页面设置.A3横向_纸张高度 = dt.Rows(0).Item(RowIndex)
                Else
                    ' Height and width here default to 297 and 420. The margins are the same as A3
                    ' portrait.
                    C_页面设置.A3横向_纸张高度 = 297
                End If
                RowIndex = get_db3value(dt, "A3横向_纸张宽度")
                If RowIndex > 0 Then
                    C_页面设置.A3横向_纸张宽度 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3横向_纸张宽度 = 420
                End If
                RowIndex = get_db3value(dt, "A3横向_页面上边距")
                If RowIndex > 0 Then
                    C_页面设置.A3横向_页面上边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3横向_页面上边距 = 25
                End If
                RowIndex = get_db3value(dt, "A3横向_页面下边距")
                If RowIndex > 0 Then
                    C_页面设置.A3横向_页面下边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3横向_页面下边距 = 30
                End If
                RowIndex = get_db3value(dt, "A3横向_页面左边距")
                If RowIndex > 0 Then
                    C_页面设置.A3横向_页面左边距 = dt.Rows(0).Item(RowIndex)
                Else
                    ' With the 40 side margins, the default usable area for A3横向 is 420 - 80 = 340
                    ' wide and 297 - 55 = 242 high.
                    C_页面设置.A3横向_页面左边距 = 40
                End If
                RowIndex = get_db3value(dt, "A3横向_页面右边距")
                If RowIndex > 0 Then
                    C_页面设置.A3横向_页面右边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3横向_页面右边距 = 40
                End If
                RowIndex = get_db3value(dt, "A3横向_页眉边距")
                If RowIndex > 0 Then
                    C_页面设置.A3横向_页眉边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3横向_页眉边距 = 21
                End If
                RowIndex = get_db3value(dt, "A3横向_页脚边距")
                If RowIndex > 0 Then
                    C_页面设置.A3横向_页脚边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3横向_页脚边距 = 17.5
                End If
                RowIndex = get_db3value(dt, "A3横向_文档行网格")
                If RowIndex > 0 Then
                    C_页面设置.A3横向_文档行网格 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3横向_文档行网格 = 26
                End If
                RowIndex = get_db3value(dt, "A3横向_文档字符网格")
                If RowIndex > 0 Then
                    C_页面设置.A3横向_文档字符网格 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3横向_文档字符网格 = 32
                End If
                RowIndex = get_db3value(dt, "A3横向_装订线边距")
                If RowIndex > 0 Then
                    C_页面设置.A3横向_装订线边距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3横向_装订线边距 = 0
                End If
                RowIndex = get_db3value(dt, "A3横向_分栏间距")
                If RowIndex > 0 Then
                    C_页面设置.A3横向_分栏间距 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3横向_分栏间距 = 30
                End If
                RowIndex = get_db3value(dt, "A3横向_使用页面设置")
                If RowIndex > 0 Then
                    C_页面设置.A3横向_使用页面设置 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3横向_使用页面设置 = False
                End If
                RowIndex = get_db3value(dt, "A3横向_使用文档行网格")
                If RowIndex > 0 Then
                    C_页面设置.A3横向_使用文档行网格 = dt.Rows(0).Item(RowIndex)
                Else
                    ' A3横向 defaults the line- and character-grid flags to True while 使用页面设置 stays
                    ' False. The grid flags do not follow the page flag's default.
                    C_页面设置.A3横向_使用文档行网格 = True
                End If
                RowIndex = get_db3value(dt, "A3横向_使用文档字符网格")
                If RowIndex > 0 Then
                    C_页面设置.A3横向_使用文档字符网格 = dt.Rows(0).Item(RowIndex)
                Else
                    C_页面设置.A3横向_使用文档字符网格 = True
                End If
                RowIndex = get_db3value(dt, "A3横向_使用分栏间距")
                If RowIndex > 0 Then
                    C_页面设置.A3横向_使用分栏间距 = dt.Rows(0).Item(RowIndex)
                Else
                    ' This is the last setting read. When the block completes without an
                    ' exception, all 60 members of C_页面设置 that this method touches have been set
                    ' from the row or from a default.
                    C_页面设置.A3横向_使用分栏间距 = False
                End If
            End If
        Catch ex As Exception
            ' Any exception, whether from opening the file, a missing row or a failed conversion,
            ' ends up here. The error is shown in a system-modal box and not rethrown, so the
            ' caller cannot tell whether loading succeeded. C_页面设置 may be left partly updated,
            ' with members before the failing read changed and the rest untouched.
            MsgBox(ex.Message & vbLf & "读取页面参数出错，软件已经升级，请另存参数再启动程序，WWW.SAMPLESITE.EXAMPLE！", MsgBoxStyle.SystemModal, "提示")
        Finally
            ' The Finally block releases the connection after both success and failure. The
            ' connection is still Nothing only if the exception came before it was constructed,
            ' for example when the file could not be created.
            If m_dbConnection IsNot Nothing Then
                m_dbConnection.Dispose()
            End If
        End Try
    End Sub

End Class
