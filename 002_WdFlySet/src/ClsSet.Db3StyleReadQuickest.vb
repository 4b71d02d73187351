' Turns one row of a style table into a filled Struct_自定义格式: Chinese and numbering fonts, colour,
' many processing flags, and a Word ParagraphFormat with spacing, line spacing and tab stops. The
' row is found by using the struct's Name as the table's primary key, so the caller must pass a
' struct whose Name is set. Shared state lives in the class fields. Style_字段索引 maps logical field
' numbers to table columns, Pri_BiLi drives the progress reported through mController, and 数字_5Ji
' is the template copied when no row exists. An exception anywhere in the read is shown in a
' message box, and the partly filled struct is returned instead of being rethrown.
Imports Microsoft.Office.Interop
Partial Public Class ClsSet

    ''' <summary>
    ''' Used for status text and progress on every call; if it is Nothing, the first Display throws,
    ''' and the outer Catch only shows a message box.
    ''' </summary>
    Public mController As Background.IController
    ''' <summary>
    ''' Progress counter. Each call made while it is below 100 reports it and then adds 2, so from 0
    ''' it reports 0, 2, … 98 and stops advancing after 50 calls.
    ''' </summary>
    Private Pri_BiLi As Single
    ''' <summary>
    ''' Maps logical field numbers 1 to 79 to column positions in the table. Every read goes through
    ''' it, so if it is Nothing or has fewer than 80 entries, indexing throws into the outer Catch.
    ''' </summary>
    Private Style_字段索引 As Integer()
#Region "结构体——所有处理逐个单个字体段落样式格式的结构"
    ''' <summary>
    ''' Template copied over a style whose name has no row in the table; only Name, Str_特征字符串 and
    ''' Boolean_是否处理 are then overwritten.
    ''' </summary>
    Public 数字_5Ji As Struct_自定义格式

#End Region


#Region "数据——注册表中保存的数据结构体——所有处理逐个单个字体段落样式格式的数据对应的结构"
    ''' <summary>
    ''' The Case labels in the no-row branch use these same six names to pick a fixed Str_特征字符串.
    ''' </summary>
    Public 项目符号1 As Struct_自定义格式
    Public 项目符号2 As Struct_自定义格式
    Public 项目符号3 As Struct_自定义格式
    Public 项目符号4 As Struct_自定义格式
    Public 项目符号5 As Struct_自定义格式
    Public 项目符号6 As Struct_自定义格式

#End Region


#Region "声明——所有处理逐个单个字体段落样式格式的声明"

#End Region


#Region "代码——所有处理逐个单个字体段落样式格式的代码"
    ''' <summary>
    ''' Reads columns 30 to 79 into the struct's font and flag fields, then reads columns 1 to 29
    ''' into a new ParagraphFormat. It returns early on success, and on a missing row or a failure
    ''' it falls through to the final Return.
    ''' </summary>
    Private Function 最快DB3单个字体段落样式读取(ByVal mytable As DataTable, ByVal 格式 As Struct_自定义格式) As Struct_自定义格式
        Try
            ' Rows.Find needs a primary key on mytable. When no row has this key, Find gives
            ' Nothing and IndexOf returns -1, which selects the default branch below.
            Dim 样式所在行 As Integer = mytable.Rows.IndexOf(mytable.Rows.Find(格式.Name))

            ' The label shows the incoming Str_特征字符串, before column 44 replaces it.
            mController.Display("加载格式..." + 格式.Str_特征字符串)
            If Pri_BiLi < 100 Then
                mController.SetPercent(CInt(Pri_BiLi))
                Pri_BiLi = Pri_BiLi + 2
            End If
            Dim Myparagrraph As Word.ParagraphFormat
            '毫无任何节点数据则取全新的作为默认值替代
            If 样式所在行 >= 0 Then
                Dim Str_Font_中文字体 As String
                Dim Str_Font_中文字体_Name As String
                Dim Str_Font_序号中文字体 As String
                Dim Str_Font_序号中文字体_Name As String

                ' The Font converter parses text such as "宋体, 12pt". When the family is not
                ' installed, the resulting Font carries a substitute family name, which the name
                ' comparisons below detect.
                Dim myTypeConverter As System.ComponentModel.TypeConverter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(System.Drawing.Font))


                格式.Color_颜色 = Color.FromArgb(CInt(mytable.Rows(样式所在行)(Style_字段索引(30))))


                格式.Str_Font_西文字体 = mytable.Rows(样式所在行)(Style_字段索引(31)).ToString

                格式.Str_Font_序号西文字体 = mytable.Rows(样式所在行)(Style_字段索引(32)).ToString


                Str_Font_中文字体 = mytable.Rows(样式所在行)(Style_字段索引(33)).ToString

                格式.Font_中文字体 = myTypeConverter.ConvertFromString(Str_Font_中文字体)

                ' Takes the text before the first comma as the family name. If there is no comma,
                ' InStr gives 0, the length becomes -1, Mid throws, and the outer Catch reports
                ' the failure.
                Str_Font_中文字体_Name = Mid(Str_Font_中文字体, 1, InStr(Str_Font_中文字体, ",") - 1)

                ' A mismatch means the family did not resolve, so one alternative is tried. The
                ' _GB2312 and plain forms are swapped both ways, and any other family becomes 宋体.
                ' For example, "仿宋, 16pt" becomes "仿宋_GB2312, 16pt". The second conversion is used
                ' as is, without checking its name again.
                If String.Compare(Str_Font_中文字体_Name, 格式.Font_中文字体.Name) <> 0 Then
                    Select Case Str_Font_中文字体_Name
                        Case "仿宋_GB2312"
                            Str_Font_中文字体 = Str_Font_中文字体.Replace("仿宋_GB2312", "仿宋")
                        Case "楷体_GB2312"
                            Str_Font_中文字体 = Str_Font_中文字体.Replace("楷体_GB2312", "楷体")
                        Case "仿宋"
                            Str_Font_中文字体 = Str_Font_中文字体.Replace("仿宋", "仿宋_GB2312")
                        Case "楷体"
                            Str_Font_中文字体 = Str_Font_中文字体.Replace("楷体", "楷体_GB2312")
                        Case Else
                            Str_Font_中文字体 = Str_Font_中文字体.Replace(Str_Font_中文字体_Name, "宋体")
                    End Select

                    格式.Font_中文字体 = myTypeConverter.ConvertFromString(Str_Font_中文字体)
                End If

                格式.Word_Font = 读取Word字体格式(格式.Font_中文字体, 格式.Color_颜色, 格式.Str_Font_西文字体, 格式)
                ' Same parse and fallback as the main Chinese font, applied to the numbering font
                ' in column 34.
                Str_Font_序号中文字体 = mytable.Rows(样式所在行)(Style_字段索引(34)).ToString

                格式.Font_序号中文字体 = myTypeConverter.ConvertFromString(Str_Font_序号中文字体)

                Str_Font_序号中文字体_Name = Mid(Str_Font_序号中文字体, 1, InStr(Str_Font_序号中文字体, ",") - 1)


                ' Both branches build Word_序号Font the same way; only the mismatch branch re-parses
                ' the font text first.
                If String.Compare(Str_Font_序号中文字体_Name, 格式.Font_序号中文字体.Name) <> 0 Then
                    Select Case Str_Font_序号中文字体_Name
                        Case "仿宋_GB2312"
                            Str_Font_序号中文字体 = Str_Font_序号中文字体.Replace("仿宋_GB2312", "仿宋")
                        Case "楷体_GB2312"
                            Str_Font_序号中文字体 = Str_Font_序号中文字体.Replace("楷体_GB2312", "楷体")
                        Case "仿宋"
                            Str_Font_序号中文字体 = Str_Font_序号中文字体.Replace("仿宋", "仿宋_GB2312")
                        Case "楷体"
                            Str_Font_序号中文字体 = Str_Font_序号中文字体.Replace("楷体", "楷体_GB2312")
                        Case Else
                            Str_Font_序号中文字体 = Str_Font_序号中文字体.Replace(Str_Font_序号中文字体_Name, "宋体")
                    End Select
                    格式.Font_序号中文字体 = myTypeConverter.ConvertFromString(Str_Font_序号中文字体)
                    格式.Word_序号Font = 读取Word字体格式(格式.Font_序号中文字体, 格式.Color_颜色, 格式.Str_Font_序号西文字体, 格式)
                Else
                    格式.Word_序号Font = 读取Word字体格式(格式.Font_序号中文字体, 格式.Color_颜色, 格式.Str_Font_序号西文字体, 格式)
                End If


                格式.Boolean_是否显示 = CBool(mytable.Rows(样式所在行)(Style_字段索引(35)))
                格式.Boolean_是否处理 = CBool(mytable.Rows(样式所在行)(Style_字段索引(36)))

                格式.Boolean_忽略处理 = CBool(mytable.Rows(样式所在行)(Style_字段索引(37)))
                格式.Boolean_模糊处理 = CBool(mytable.Rows(样式所在行)(Style_字段索引(38)))
                格式.Boolean_序号单独处理 = CBool(mytable.Rows(样式所在行)(Style_字段索引(39)))
                格式.Len_判断长度 = CInt(mytable.Rows(样式所在行)(Style_字段索引(40)))
                格式.Boolean_是否分节 = CBool(mytable.Rows(样式所在行)(Style_字段索引(41)))
                格式.Boolean_段落包含域时处理格式 = CBool(mytable.Rows(样式所在行)(Style_字段索引(42)))
                格式.Boolean_与样式关联 = CBool(mytable.Rows(样式所在行)(Style_字段索引(43)))
                格式.Str_特征字符串 = mytable.Rows(样式所在行)(Style_字段索引(44)).ToString


                格式.Boolean_自动修正序号后空格 = CBool(mytable.Rows(样式所在行)(Style_字段索引(45)))

                格式.Str_序号后空格 = mytable.Rows(样式所在行)(Style_字段索引(46)).ToString

                格式.Boolean_修正序号要求分隔符 = CBool(mytable.Rows(样式所在行)(Style_字段索引(47)))
                格式.Boolean_序号连续出现时处理格式 = CBool(mytable.Rows(样式所在行)(Style_字段索引(48)))
                格式.Boolean_段尾有标点时处理格式 = CBool(mytable.Rows(样式所在行)(Style_字段索引(49)))
                格式.Str_段尾标点 = mytable.Rows(样式所在行)(Style_字段索引(50)).ToString
                格式.Boolean_保留上标 = CBool(mytable.Rows(样式所在行)(Style_字段索引(51)))
                格式.Boolean_保留下标 = CBool(mytable.Rows(样式所在行)(Style_字段索引(52)))
                格式.Boolean_保留斜体 = CBool(mytable.Rows(样式所在行)(Style_字段索引(53)))
                格式.Boolean_保留下划线 = CBool(mytable.Rows(样式所在行)(Style_字段索引(54)))
                格式.Boolean_保留加粗 = CBool(mytable.Rows(样式所在行)(Style_字段索引(55)))
                格式.Boolean_保留删除线 = CBool(mytable.Rows(样式所在行)(Style_字段索引(56)))
                格式.Boolean_首个编号分节 = CBool(mytable.Rows(样式所在行)(Style_字段索引(57)))
                格式.Boolean_颜色不同 = CBool(mytable.Rows(样式所在行)(Style_字段索引(58)))
                格式.Boolean_字号不同 = CBool(mytable.Rows(样式所在行)(Style_字段索引(59)))
                格式.Boolean_中文不同 = CBool(mytable.Rows(样式所在行)(Style_字段索引(60)))
                格式.Boolean_段落右对齐不处理 = CBool(mytable.Rows(样式所在行)(Style_字段索引(61)))
                格式.Boolean_段落居中对齐不处理 = CBool(mytable.Rows(样式所在行)(Style_字段索引(62)))
                格式.Boolean_段落小于等于设定字号不处理 = CBool(mytable.Rows(样式所在行)(Style_字段索引(63)))
                格式.Boolean_段落大于等于设定字号不处理 = CBool(mytable.Rows(样式所在行)(Style_字段索引(64)))
                格式.Sng_段落小于等于设定字号值 = CSng(mytable.Rows(样式所在行)(Style_字段索引(65)))
                格式.Sng_段落大于等于设定字号值 = CSng(mytable.Rows(样式所在行)(Style_字段索引(66)))
                格式.Boolean_段落包含1至2级大纲不处理 = CBool(mytable.Rows(样式所在行)(Style_字段索引(67)))

                格式.Style_段落超过长度时处理格式 = CInt(mytable.Rows(样式所在行)(Style_字段索引(68)))

                格式.Style_段尾有标点时处理格式 = CInt(mytable.Rows(样式所在行)(Style_字段索引(69)))
                格式.Style_序号连续出现时处理格式 = CInt(mytable.Rows(样式所在行)(Style_字段索引(70)))
                格式.Style_段落包含域时处理格式 = CInt(mytable.Rows(样式所在行)(Style_字段索引(71)))


                格式.Str_段落制表位位置 = mytable.Rows(样式所在行)(Style_字段索引(72)).ToString
                格式.Str_段落制表位对齐 = mytable.Rows(样式所在行)(Style_字段索引(73)).ToString
                格式.Boolean_段落添加制表位 = CBool(mytable.Rows(样式所在行)(Style_字段索引(74)))
                格式.Boolean_段落为选择题类型 = CBool(mytable.Rows(样式所在行)(Style_字段索引(75)))
                格式.Boolean_序号前修正制表位 = CBool(mytable.Rows(样式所在行)(Style_字段索引(76)))
                格式.Boolean_选择题按长度自动排列 = CBool(mytable.Rows(样式所在行)(Style_字段索引(77)))
                格式.Boolean_选择题强制为一行排列 = CBool(mytable.Rows(样式所在行)(Style_字段索引(78)))
                格式.Boolean_选择题强制为一列排列 = CBool(mytable.Rows(样式所在行)(Style_字段索引(79)))


                ' Filled only from the row and stored in Word_Paragraphs once the With block ends.
                Myparagrraph = New Word.ParagraphFormat
                With Myparagrraph
                    ' Columns 1 to 29 are stored as numbers and assigned straight to Word enum and
                    ' flag properties, with no range check.
                    .Alignment = CInt(mytable.Rows(样式所在行)(Style_字段索引(1)))
                    .OutlineLevel = CInt(mytable.Rows(样式所在行)(Style_字段索引(2)))
                    .BaseLineAlignment = CInt(mytable.Rows(样式所在行)(Style_字段索引(3)))
                    .LeftIndent = CSng(mytable.Rows(样式所在行)(Style_字段索引(4)))
                    .RightIndent = CSng(mytable.Rows(样式所在行)(Style_字段索引(5)))
                    .CharacterUnitLeftIndent = CSng(mytable.Rows(样式所在行)(Style_字段索引(6)))
                    .CharacterUnitRightIndent = CSng(mytable.Rows(样式所在行)(Style_字段索引(7)))
                    .FirstLineIndent = CSng(mytable.Rows(样式所在行)(Style_字段索引(8)))
                    .CharacterUnitFirstLineIndent = CSng(mytable.Rows(样式所在行)(Style_字段索引(9)))

                    ' 9999998 in column 10 switches before-spacing to automatic with both amounts
                    ' zeroed; any other value sets points from column 10 and line units from
                    ' column 12. The test uses CInt, so 6.5 compares as 6 but is still assigned as
                    ' 6.5.
                    If CInt(mytable.Rows(样式所在行)(Style_字段索引(10))) = 9999998 Then
                        .SpaceBefore = 0
                        .LineUnitBefore = 0
                        .SpaceBeforeAuto = True
                    Else
                        .SpaceBefore = CSng(mytable.Rows(样式所在行)(Style_字段索引(10)))
                        .LineUnitBefore = CSng(mytable.Rows(样式所在行)(Style_字段索引(12)))
                        .SpaceBeforeAuto = False
                    End If

                    ' Same sentinel rule for after-spacing: column 11 holds points and column 13
                    ' holds line units.
                    If CInt(mytable.Rows(样式所在行)(Style_字段索引(11))) = 9999998 Then
                        .SpaceAfter = 0
                        .LineUnitAfter = 0
                        .SpaceAfterAuto = True
                    Else
                        .SpaceAfter = CSng(mytable.Rows(样式所在行)(Style_字段索引(11)))
                        .LineUnitAfter = CSng(mytable.Rows(样式所在行)(Style_字段索引(13)))
                        .SpaceAfterAuto = False
                    End If

                    .LineSpacingRule = CInt(mytable.Rows(样式所在行)(Style_字段索引(14)))
                    Try
                        ' Rules 3 and 4 store points as they are. Other rules store a line
                        ' multiple, which Word expects in points at 12 per line, so 1.5 becomes
                        ' 18. An unreadable value falls back to 22 or 12.
                        If .LineSpacingRule = 3 Or .LineSpacingRule = 4 Then
                            .LineSpacing = CSng(mytable.Rows(样式所在行)(Style_字段索引(15)))
                        Else
                            .LineSpacing = CSng(mytable.Rows(样式所在行)(Style_字段索引(15))) * 12
                        End If
                    Catch
                        If .LineSpacingRule = 3 Or .LineSpacingRule = 4 Then
                            .LineSpacing = 22
                        Else
                            .LineSpacing = 12
                        End If
                    End Try
                    ' These columns hold Word's integer form of each on/off setting and are
                    ' assigned without conversion.
                    .AutoAdjustRightIndent = CInt(mytable.Rows(样式所在行)(Style_字段索引(16)))
                    .DisableLineHeightGrid = CInt(mytable.Rows(样式所在行)(Style_字段索引(17)))
                    .WidowControl = CInt(mytable.Rows(样式所在行)(Style_字段索引(18)))
                    .KeepWithNext = CInt(mytable.Rows(样式所在行)(Style_字段索引(19)))
                    .KeepTogether = CInt(mytable.Rows(样式所在行)(Style_字段索引(20)))
                    .PageBreakBefore = CInt(mytable.Rows(样式所在行)(Style_字段索引(21)))
                    .NoLineNumber = CInt(mytable.Rows(样式所在行)(Style_字段索引(22)))
                    .Hyphenation = CInt(mytable.Rows(样式所在行)(Style_字段索引(23)))
                    .FarEastLineBreakControl = CInt(mytable.Rows(样式所在行)(Style_字段索引(24)))
                    .WordWrap = CInt(mytable.Rows(样式所在行)(Style_字段索引(25)))
                    .HangingPunctuation = CInt(mytable.Rows(样式所在行)(Style_字段索引(26)))
                    .HalfWidthPunctuationOnTopOfLine = CInt(mytable.Rows(样式所在行)(Style_字段索引(27)))
                    .AddSpaceBetweenFarEastAndAlpha = CInt(mytable.Rows(样式所在行)(Style_字段索引(28)))
                    .AddSpaceBetweenFarEastAndDigit = CInt(mytable.Rows(样式所在行)(Style_字段索引(29)))
                    Dim Str_段落制表位对齐 As Word.WdTabAlignment
                    Dim arrTemp As String()
                    Dim tabStops As Word.TabStops
                    Dim I As Integer

                    Try
                        ' When the flag is off, existing stops are only cleared. Any failure in
                        ' either path is swallowed, so the paragraph keeps whatever stops it had.
                        If 格式.Boolean_段落添加制表位 Then

                            ' Turns the stored alignment text into WdTabAlignment numbers. "竖线"
                            ' and "条" both give 4, and unknown text gives 0.
                            Select Case 格式.Str_段落制表位对齐
                                Case "左对齐"
                                    Str_段落制表位对齐 = 0
                                Case "居中"
                                    Str_段落制表位对齐 = 1
                                Case "右对齐"
                                    Str_段落制表位对齐 = 2
                                Case "小数点"
                                    Str_段落制表位对齐 = 3
                                Case "竖线"
                                    Str_段落制表位对齐 = 4
                                Case "条"
                                    Str_段落制表位对齐 = 4
                                Case Else
                                    Str_段落制表位对齐 = 0
                            End Select


                            ' Positions are comma-separated centimetres. An entry is added only if
                            ' it is numeric and, after the first, larger than the raw entry just
                            ' before it. For example, "2,4,6" adds stops at 2, 4 and 6 cm and
                            ' leaves Sng_段落制表位最大值 at 6. For "3,1,2", 1 is skipped but 2 is added
                            ' because it exceeds 1.
                            arrTemp = Split(格式.Str_段落制表位位置, ",")
                            tabStops = .TabStops
                            ' Clearing first ensures only the listed positions remain.
                            tabStops.ClearAll()
                            Try
                                ' A failure here, such as CSng on a non-numeric previous entry,
                                ' ends the loop silently and keeps the stops already added.
                                For I = 0 To UBound(arrTemp, 1)
                                    If IsNumeric(arrTemp(I)) Then
                                        If I = 0 Then
                                            格式.Sng_段落制表位最大值 = arrTemp(I)
                                            ' CentimetersToPoints converts through the Word
                                            ' application, so 2 cm becomes about 56.7 points.
                                            tabStops.Add(tabStops.Application.CentimetersToPoints(格式.Sng_段落制表位最大值), Str_段落制表位对齐, 0)
                                        ElseIf CSng(arrTemp(I)) > CSng(arrTemp(I - 1)) Then
                                            格式.Sng_段落制表位最大值 = arrTemp(I)
                                            tabStops.Add(tabStops.Application.CentimetersToPoints(格式.Sng_段落制表位最大值), Str_段落制表位对齐, 0)
                                        End If
                                    End If
                                Next
                            Catch

                            End Try
                            ' Releases the local TabStops reference; the stops stay on
                            ' Myparagrraph.
                            tabStops = Nothing
                        Else
                            Try
                                .TabStops.ClearAll()
                            Catch

                            End Try
                        End If
                    Catch

                    End Try

                End With
                格式.Word_Paragraphs = Myparagrraph
                ' Safe mode is set when any of the six listed preserve or difference flags is on,
                ' or when the alignment read from column 1 equals 9999999.
                If 格式.Boolean_保留下划线 = True Or 格式.Boolean_保留加粗 = True Or 格式.Boolean_保留删除线 = True Or 格式.Boolean_颜色不同 = True Or 格式.Boolean_字号不同 = True Or 格式.Boolean_中文不同 = True Or 格式.Word_Paragraphs.Alignment = 9999999 Then
                    格式.Boolean_触发安全模式 = True
                Else
                    格式.Boolean_触发安全模式 = False
                End If
                ' Only the found-row path returns here; the other outcomes reach the Return at the
                ' end.
                Return 格式
            Else
                With 格式
                    ' The name is read before the template overwrites every field of 格式, then
                    ' written back. Because 格式 is a variable, the With block refers to it, so
                    ' these assignments land in the copied defaults.
                    Dim Mystr As String = .Name
                    格式 = 数字_5Ji
                    .Name = Mystr

                    .Str_特征字符串 = Mystr

                    ' A style with no stored row is always turned off.
                    .Boolean_是否处理 = False
                    ' These six names get a fixed single character as their 特征字符串 instead of their
                    ' name; any other name keeps its name.
                    Select Case Mystr
                        Case "项目符号1"
                            .Str_特征字符串 = ChrW(&HF06C)
                        Case "项目符号2"
                            .Str_特征字符串 = ChrW(&HF06E)
                        Case "项目符号3"
                            .Str_特征字符串 = ChrW(&HF075)
                        Case "项目符号4"
                            .Str_特征字符串 = ChrW(&HF0FC)
                        Case "项目符号5"
                            .Str_特征字符串 = ChrW(&HF0D8)
                        Case "项目符号6"
                            .Str_特征字符串 = ChrW(&HF0B2)
                    End Select
                End With

            End If

        Catch Myerror As Exception
            ' Shows the style name and the exception message, then falls through and returns the
            ' fields assigned before the failure.
            MsgBox(格式.Name & "，单个格式最快加载失败，确保已经用Word打开要处理的文档（不支持WPS打开），并锁定文档，问题持续请联系WWW.SUPPORT.EXAMPLE！" & vbCrLf & Myerror.Message, MsgBoxStyle.Information)
        End Try

        ' Reached by the no-row branch and after any caught exception.
        Return 格式
    End Function



#End Region

End Class
