' A modal dialog that edits superscript, subscript and unit-symbol settings held mostly in
' My.Settings. 启动界面 hands in the shared WFS object and the current path, shows the form and
' disposes it afterwards. Load copies the settings into the check boxes, text box and three combo
' boxes, each backed by a ten-slot history array. OK writes them back without calling Save here,
' while each menu handler either pushes combo text onto a history list or restores defaults, and
' saves at once.
Imports WdFlySet.Win32Api

Public Class 辅助工具_上下标字符

    '上下标字符
    Dim WFS As WdFlySet.ClsSet
    Dim 当前路径 As String


    ''' <summary>
    ''' Must be the entry point, because Load reads WFS and 当前路径. Dispose follows ShowDialog since
    ''' closing a modal form does not dispose it.
    ''' </summary>
    Public Sub 启动界面(ByVal WFS1 As WdFlySet.ClsSet, ByVal 当前路径1 As String)


        WFS = WFS1
        当前路径 = 当前路径1

        Me.ShowDialog()
        Me.Dispose()


    End Sub



    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click

        With My.Settings

            ' This option goes to the shared WFS object rather than My.Settings, so the caller
            ' sees it through the same instance.
            WFS.Chk_限于选定区域 = 限于选定区域CheckBox.Checked

            .VS_上下标设置_上标处理 = 上标字符CheckBox.Checked
            .VS_上下标设置_下标处理 = 下标字符CheckBox.Checked
            .VS_上下标设置_参考文献数字处理 = 固定格式CheckBox.Checked
            .VS_上下标设置_专用文件处理 = 专用文件处理CheckBox.Checked

            .VS_上下标设置_区分大小写比对文件 = 区分大小写比对文件CheckBox.Checked
            .VS_上下标设置_区分全半角比对文件 = 区分全半角比对文件CheckBox.Checked

            .VS_上下标设置_区分大小写上标字符 = 区分大小写上标字符CheckBox.Checked
            .VS_上下标设置_区分全半角上标字符 = 区分全半角上标字符CheckBox.Checked

            .VS_上下标设置_区分大小写下标字符 = 区分大小写下标字符CheckBox.Checked
            .VS_上下标设置_区分全半角下标字符 = 区分全半角下标字符CheckBox.Checked

            ' Only slot 0 of the history changes. For example, "m2；m3;x，y" becomes "m2,m3,x,y"
            ' after the three replacements.
            .VS_上下标设置_上标字符(0) = Replace(上标字符ComboBox.Text, "；", ",")
            .VS_上下标设置_上标字符(0) = Replace(.VS_上下标设置_上标字符(0), ";", ",")
            .VS_上下标设置_上标字符(0) = Replace(.VS_上下标设置_上标字符(0), "，", ",") '将中文逗号替换为英文逗号

            .VS_上下标设置_下标字符(0) = Replace(下标字符ComboBox.Text, "；", ",")
            .VS_上下标设置_下标字符(0) = Replace(.VS_上下标设置_下标字符(0), ";", ",")
            .VS_上下标设置_下标字符(0) = Replace(.VS_上下标设置_下标字符(0), "，", ",") '将中文逗号替换为英文逗号


            ' Stored as typed. If it is empty, Load falls back to the default path the next time.
            .VS_上下标设置_专用文件 = 专用文件TextBox.Text


            .VS_统一单位符号_处理 = 统一单位符号CheckBox.Checked
            .VS_统一单位符号_字符(0) = Replace(统一单位符号ComboBox.Text, "；", ",")
            .VS_统一单位符号_字符(0) = Replace(.VS_统一单位符号_字符(0), ";", ",")
            .VS_统一单位符号_字符(0) = Replace(.VS_统一单位符号_字符(0), "，", ",") '将中文逗号替换为英文逗号


        End With

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub


    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub 上下标字符_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Controls.Add(addline(Me, 100))


        限于选定区域CheckBox.Enabled = WFS.C_企业化设置.Boolean_是否开启选定区域

        With My.Settings

            上标字符CheckBox.Checked = .VS_上下标设置_上标处理
            下标字符CheckBox.Checked = .VS_上下标设置_下标处理
            固定格式CheckBox.Checked = .VS_上下标设置_参考文献数字处理
            专用文件处理CheckBox.Checked = .VS_上下标设置_专用文件处理

            区分大小写比对文件CheckBox.Checked = .VS_上下标设置_区分大小写比对文件
            区分全半角比对文件CheckBox.Checked = .VS_上下标设置_区分全半角比对文件

            区分大小写上标字符CheckBox.Checked = .VS_上下标设置_区分大小写上标字符
            区分全半角上标字符CheckBox.Checked = .VS_上下标设置_区分全半角上标字符

            区分大小写下标字符CheckBox.Checked = .VS_上下标设置_区分大小写下标字符
            区分全半角下标字符CheckBox.Checked = .VS_上下标设置_区分全半角下标字符


            ' An empty setting shows the default under the config folder of the current path. The
            ' setting itself stays empty until OK stores the text box value.
            If (.VS_上下标设置_专用文件 = "") Then
                专用文件TextBox.Text = 当前路径 & "\config\上下标文件.doc"
            Else
                专用文件TextBox.Text = .VS_上下标设置_专用文件
            End If


            统一单位符号CheckBox.Checked = .VS_统一单位符号_处理
            统一单位符号ComboBox.Text = .VS_统一单位符号_字符(0)


            上标字符ComboBox.Text = .VS_上下标设置_上标字符(0)
            下标字符ComboBox.Text = .VS_上下标设置_下标字符(0)

            ' Assigning Items(I) replaces an existing item rather than adding one. Each combo must
            ' already hold ten items and each array ten entries, or indexes 0 to 9 go out of
            ' range.
            Dim I As Integer

            For I = 0 To 9
                统一单位符号ComboBox.Items(I) = .VS_统一单位符号_字符(I)
                上标字符ComboBox.Items(I) = .VS_上下标设置_上标字符(I)
                下标字符ComboBox.Items(I) = .VS_上下标设置_下标字符(I)
            Next

        End With


    End Sub

    Private Sub 编辑比对文件Button_Click(sender As System.Object, e As System.EventArgs) Handles 编辑比对文件Button.Click

        ' Editing is refused while a run is in progress.
        If WFS.Chk_Run = True Then
            MsgBox(mGetStr_程序正在运行请先中止处理过程(), Constants.vbExclamation + MsgBoxStyle.SystemModal, vbNullString)
        Else

            With OpenFileDialog1
                .FileName = 专用文件TextBox.Text
                .Filter = "Word 文档 (*.doc)|*.doc"
                .FilterIndex = 1
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Try
                        ' Opening a .doc path starts the program associated with it. Any failure
                        ' is shown as a message. The chosen path is not written back to
                        ' 专用文件TextBox.
                        System.Diagnostics.Process.Start(.FileName)
                    Catch ex As Exception
                        MsgBox(ex.Message, Constants.vbExclamation + MsgBoxStyle.SystemModal, vbNullString)
                    End Try
                End If

            End With

        End If

    End Sub

    Private Sub 保存统一单位符号ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 保存统一单位符号ToolStripMenuItem.Click
        With My.Settings
            Dim I As Integer
            Dim str As String

            ' The text is pushed as typed. Unlike OK, no separators are normalised here.
            str = 统一单位符号ComboBox.Text

            ' Walking down from 9 copies each slot before it is overwritten, and the old slot 9 is
            ' dropped. With history a..j and text x, the list becomes x,a..i. Saving the same text
            ' twice keeps two copies.
            For I = 9 To 1 Step -1
                .VS_统一单位符号_字符(I) = .VS_统一单位符号_字符(I - 1)
                统一单位符号ComboBox.Items(I) = .VS_统一单位符号_字符(I)
            Next

            .VS_统一单位符号_字符(0) = str
            统一单位符号ComboBox.Items(0) = str
            统一单位符号ComboBox.Text = str

            ' Save also persists any other settings already assigned in this session.
            .Save()

        End With
    End Sub

    Private Sub 上标字符ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 上标字符ToolStripMenuItem.Click

        With My.Settings
            Dim I As Integer
            Dim str As String

            str = 上标字符ComboBox.Text

            ' Same downward shift as the unit list: slot 9 is lost and slot 0 takes the typed
            ' text.
            For I = 9 To 1 Step -1
                .VS_上下标设置_上标字符(I) = .VS_上下标设置_上标字符(I - 1)
                上标字符ComboBox.Items(I) = .VS_上下标设置_上标字符(I)
            Next

            .VS_上下标设置_上标字符(0) = str
            上标字符ComboBox.Items(0) = str
            上标字符ComboBox.Text = str

            .Save()

        End With

    End Sub

    Private Sub 保存到下标列表ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 保存到下标列表ToolStripMenuItem.Click

        With My.Settings
            Dim I As Integer
            Dim str As String

            str = 下标字符ComboBox.Text

            ' Same ten-slot shift for the subscript history.
            For I = 9 To 1 Step -1
                .VS_上下标设置_下标字符(I) = .VS_上下标设置_下标字符(I - 1)
                下标字符ComboBox.Items(I) = .VS_上下标设置_下标字符(I)
            Next

            .VS_上下标设置_下标字符(0) = str
            下标字符ComboBox.Items(0) = str
            下标字符ComboBox.Text = str

            .Save()

        End With

    End Sub

    Private Sub 统一单位符号恢复默认ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 统一单位符号恢复默认ToolStripMenuItem.Click

        With My.Settings

            Dim I As Integer

            ' Slots 0 and 1 get full unit lists. The rest get "dB" plus I+1, so I=2 gives "dB3"
            ' and I=9 gives "dB10".
            For I = 0 To 9
                If I = 0 Then
                    .VS_统一单位符号_字符(I) = "kg,km,Pa,kPa,MPa,kW,kV,Hz"
                ElseIf I = 1 Then
                    .VS_统一单位符号_字符(I) = "min,rad,mol,dB,tex,lx,Bq,Gy,Sv,Wb,Bq,eV"
                Else
                    .VS_统一单位符号_字符(I) = "dB" & (I + 1).ToString
                End If
                统一单位符号ComboBox.Items(I) = (.VS_统一单位符号_字符(I))
            Next

            统一单位符号ComboBox.Text = (统一单位符号ComboBox.Items(0))
            统一单位符号ComboBox.Update()

            .Save()

        End With
    End Sub

    Private Sub 上标字符恢复默认ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles 上标字符恢复默认ToolStripMenuItem.Click

        With My.Settings
            Dim I As Integer

            ' Slot 0 becomes "m2,m3" and the others "m" plus I+1, from "m2" at I=1 to "m10" at
            ' I=9.
            For I = 0 To 9
                If I = 0 Then
                    .VS_上下标设置_上标字符(I) = "m2,m3"
                Else
                    .VS_上下标设置_上标字符(I) = "m" & (I + 1).ToString
                End If
                上标字符ComboBox.Items(I) = (.VS_上下标设置_上标字符(I))
            Next

            上标字符ComboBox.Text = (上标字符ComboBox.Items(0))
            区分大小写上标字符CheckBox.Checked = False
            区分全半角上标字符CheckBox.Checked = False

            ' The two cleared check boxes are only form state. Their settings change when OK is
            ' pressed.
            .Save()
        End With

    End Sub

    Private Sub 下标字符恢复默认ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 下标字符恢复默认ToolStripMenuItem.Click

        With My.Settings
            Dim I As Integer

            ' Slot 0 becomes "CO2,H2,O2,SF6" and the others "CO2" through "CO10". The cleared
            ' check boxes reach the settings only through OK.
            For I = 0 To 9
                If I = 0 Then
                    .VS_上下标设置_下标字符(I) = "CO2,H2,O2,SF6"
                Else
                    .VS_上下标设置_下标字符(I) = "CO" & (I + 1).ToString
                End If
                下标字符ComboBox.Items(I) = .VS_上下标设置_下标字符(I)
            Next

            下标字符ComboBox.Text = (下标字符ComboBox.Items(0))
            区分大小写下标字符CheckBox.Checked = False
            区分全半角下标字符CheckBox.Checked = False

            .Save()
        End With

    End Sub

End Class
