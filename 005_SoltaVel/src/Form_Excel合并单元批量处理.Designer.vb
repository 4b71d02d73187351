Partial Class Form_Excel合并单元批量处理
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Excel合并单元批量处理))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.刷新标题数据区域Button = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.提示窗口TextBox = New System.Windows.Forms.TextBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.垂直分页HScrollBar = New System.Windows.Forms.HScrollBar()
        Me.开始列号ComboBox = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.空行合并到上一行RadioButton = New System.Windows.Forms.RadioButton()
        Me.行合并优先批量分解合并单元Button = New System.Windows.Forms.Button()
        Me.行合并优先手工复制合并单元Button = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.结束列号ComboBox = New System.Windows.Forms.ComboBox()
        Me.行合并优先批量合并选中单元Button = New System.Windows.Forms.Button()
        Me.空行合并到下一行RadioButton = New System.Windows.Forms.RadioButton()
        Me.空行不处理RadioButton = New System.Windows.Forms.RadioButton()
        Me.行合并优先垂直居中CheckBox = New System.Windows.Forms.CheckBox()
        Me.行合并优先水平居中CheckBox = New System.Windows.Forms.CheckBox()
        Me.行合并优先所有框线CheckBox = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.垂直分页NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.选中地址TextBox = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.批量分解选中单元2Button = New System.Windows.Forms.Button()
        Me.列合并优先手工复制合并单元Button = New System.Windows.Forms.Button()
        Me.列合并优先批量合并选中单元Button = New System.Windows.Forms.Button()
        Me.水平分页VScrollBar = New System.Windows.Forms.VScrollBar()
        Me.行或列合并单元处理TabControl = New System.Windows.Forms.TabControl()
        Me.行合并单元优先TabPage = New System.Windows.Forms.TabPage()
        Me.列合并单元优先TabPage = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.水平分页NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.空列合并到左侧RadioButton = New System.Windows.Forms.RadioButton()
        Me.空列合并到右侧RadioButton = New System.Windows.Forms.RadioButton()
        Me.空列不处理RadioButton = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.开始行号NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.结束行号NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.列合并优先垂直居中CheckBox = New System.Windows.Forms.CheckBox()
        Me.列合并优先水平居中CheckBox = New System.Windows.Forms.CheckBox()
        Me.列合并优先所有框线CheckBox = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.垂直分页NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.行或列合并单元处理TabControl.SuspendLayout()
        Me.行合并单元优先TabPage.SuspendLayout()
        Me.列合并单元优先TabPage.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.水平分页NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.开始行号NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.结束行号NumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.5446!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.4554!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(265, 304)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(197, 36)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(138, 5)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(56, 25)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "退出"
        '
        '刷新标题数据区域Button
        '
        Me.刷新标题数据区域Button.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.刷新标题数据区域Button.Location = New System.Drawing.Point(10, 275)
        Me.刷新标题数据区域Button.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.刷新标题数据区域Button.Name = "刷新标题数据区域Button"
        Me.刷新标题数据区域Button.Size = New System.Drawing.Size(86, 25)
        Me.刷新标题数据区域Button.TabIndex = 67
        Me.刷新标题数据区域Button.Text = "刷新选中区域"
        Me.ToolTip1.SetToolTip(Me.刷新标题数据区域Button, "刷新选中区域")
        Me.刷新标题数据区域Button.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.SystemColors.Window
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.提示窗口TextBox, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox4, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(474, 50)
        Me.TableLayoutPanel2.TabIndex = 62
        '
        '提示窗口TextBox
        '
        Me.提示窗口TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.提示窗口TextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.提示窗口TextBox.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.提示窗口TextBox.Location = New System.Drawing.Point(51, 3)
        Me.提示窗口TextBox.Multiline = True
        Me.提示窗口TextBox.Name = "提示窗口TextBox"
        Me.提示窗口TextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.提示窗口TextBox.Size = New System.Drawing.Size(420, 44)
        Me.提示窗口TextBox.TabIndex = 26
        Me.提示窗口TextBox.Text = "1：主要用于不规则的多个合并单元格处理（分解、合并、复制转移），打开Excel表格，选中要处理" & _
            "的区域，批量分解或合并选定区域单元。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2：如果要转移合并单元到其它的区域（大小相同或不同），先手工" & _
            "复制合并单元（按提示选中位置点），再进行批量合并"
        '
        'PictureBox4
        '
        Me.PictureBox4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Padding = New System.Windows.Forms.Padding(3)
        Me.PictureBox4.Size = New System.Drawing.Size(42, 44)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox4.TabIndex = 59
        Me.PictureBox4.TabStop = False
        '
        '垂直分页HScrollBar
        '
        Me.垂直分页HScrollBar.LargeChange = 1
        Me.垂直分页HScrollBar.Location = New System.Drawing.Point(0, 28)
        Me.垂直分页HScrollBar.Maximum = PRV_单元数量限制
        Me.垂直分页HScrollBar.Minimum = 1
        Me.垂直分页HScrollBar.Name = "垂直分页HScrollBar"
        Me.垂直分页HScrollBar.Size = New System.Drawing.Size(150, 20)
        Me.垂直分页HScrollBar.TabIndex = 64
        Me.ToolTip1.SetToolTip(Me.垂直分页HScrollBar, "滚动显示每页列起止位置")
        Me.垂直分页HScrollBar.Value = 1
        '
        '开始列号ComboBox
        '
        Me.开始列号ComboBox.FormattingEnabled = True
        Me.开始列号ComboBox.Items.AddRange(New Object() {"A列_1", "B列_2", "C列_3", "D列_4", "E列_5", "F列_6", "G列_7", "H列_8", "I列_9", "J列_10", "K列_11", "L列_12", "M列_13", "N列_14", "O列_15", "P列_16", "Q列_17", "R列_18", "S列_19", "T列_20", "U列_21", "V列_22", "W列_23", "X列_24", "Y列_25", "Z列_26", "AA列_27", "AB列_28", "AC列_29", "AD列_30", "AE列_31", "AF列_32", "AG列_33", "AH列_34", "AI列_35", "AJ列_36", "AK列_37", "AL列_38", "AM列_39", "AN列_40", "AO列_41", "AP列_42", "AQ列_43", "AR列_44", "AS列_45", "AT列_46", "AU列_47", "AV列_48", "AW列_49", "AX列_50", "AY列_51", "AZ列_52", "BA列_53", "BB列_54", "BC列_55", "BD列_56", "BE列_57", "BF列_58", "BG列_59", "BH列_60", "BI列_61", "BJ列_62", "BK列_63", "BL列_64", "BM列_65", "BN列_66", "BO列_67", "BP列_68", "BQ列_69", "BR列_70", "BS列_71", "BT列_72", "BU列_73", "BV列_74", "BW列_75", "BX列_76", "BY列_77", "BZ列_78", "CA列_79", "CB列_80", "CC列_81", "CD列_82", "CE列_83", "CF列_84", "CG列_85", "CH列_86", "CI列_87", "CJ列_88", "CK列_89", "CL列_90", "CM列_91", "CN列_92", "CO列_93", "CP列_94", "CQ列_95", "CR列_96", "CS列_97", "CT列_98", "CU列_99", "CV列_100", "CW列_101", "CX列_102", "CY列_103", "CZ列_104", "DA列_105", "DB列_106", "DC列_107", "DD列_108", "DE列_109", "DF列_110", "DG列_111", "DH列_112", "DI列_113", "DJ列_114", "DK列_115", "DL列_116", "DM列_117", "DN列_118", "DO列_119", "DP列_120", "DQ列_121", "DR列_122", "DS列_123", "DT列_124", "DU列_125", "DV列_126", "DW列_127", "DX列_128", "DY列_129", "DZ列_130", "EA列_131", "EB列_132", "EC列_133", "ED列_134", "EE列_135", "EF列_136", "EG列_137", "EH列_138", "EI列_139", "EJ列_140", "EK列_141", "EL列_142", "EM列_143", "EN列_144", "EO列_145", "EP列_146", "EQ列_147", "ER列_148", "ES列_149", "ET列_150", "EU列_151", "EV列_152", "EW列_153", "EX列_154", "EY列_155", "EZ列_156", "FA列_157", "FB列_158", "FC列_159", "FD列_160", "FE列_161", "FF列_162", "FG列_163", "FH列_164", "FI列_165", "FJ列_166", "FK列_167", "FL列_168", "FM列_169", "FN列_170", "FO列_171", "FP列_172", "FQ列_173", "FR列_174", "FS列_175", "FT列_176", "FU列_177", "FV列_178", "FW列_179", "FX列_180", "FY列_181", "FZ列_182", "GA列_183", "GB列_184", "GC列_185", "GD列_186", "GE列_187", "GF列_188", "GG列_189", "GH列_190", "GI列_191", "GJ列_192", "GK列_193", "GL列_194", "GM列_195", "GN列_196", "GO列_197", "GP列_198", "GQ列_199", "GR列_200", "GS列_201", "GT列_202", "GU列_203", "GV列_204", "GW列_205", "GX列_206", "GY列_207", "GZ列_208", "HA列_209", "HB列_210", "HC列_211", "HD列_212", "HE列_213", "HF列_214", "HG列_215", "HH列_216", "HI列_217", "HJ列_218", "HK列_219", "HL列_220", "HM列_221", "HN列_222", "HO列_223", "HP列_224", "HQ列_225", "HR列_226", "HS列_227", "HT列_228", "HU列_229", "HV列_230", "HW列_231", "HX列_232", "HY列_233", "HZ列_234", "IA列_235", "IB列_236", "IC列_237", "ID列_238", "IE列_239", "IF列_240", "IG列_241", "IH列_242", "II列_243", "IJ列_244", "IK列_245", "IL列_246", "IM列_247", "IN列_248", "IO列_249", "IP列_250", "IQ列_251", "IR列_252", "IS列_253", "IT列_254", "IU列_255", "IV列_256"})
        Me.开始列号ComboBox.Location = New System.Drawing.Point(290, 31)
        Me.开始列号ComboBox.Name = "开始列号ComboBox"
        Me.开始列号ComboBox.Size = New System.Drawing.Size(69, 20)
        Me.开始列号ComboBox.TabIndex = 65
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 5
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 175.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.空行合并到上一行RadioButton, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.垂直分页HScrollBar, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.行合并优先批量分解合并单元Button, 3, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.行合并优先手工复制合并单元Button, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label3, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.结束列号ComboBox, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.行合并优先批量合并选中单元Button, 3, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.空行合并到下一行RadioButton, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.空行不处理RadioButton, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.行合并优先垂直居中CheckBox, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.行合并优先水平居中CheckBox, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.行合并优先所有框线CheckBox, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.开始列号ComboBox, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.垂直分页NumericUpDown, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(6, 6)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 6
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(439, 169)
        Me.TableLayoutPanel3.TabIndex = 66
        '
        '空行合并到上一行RadioButton
        '
        Me.空行合并到上一行RadioButton.AutoSize = True
        Me.空行合并到上一行RadioButton.Checked = True
        Me.空行合并到上一行RadioButton.Location = New System.Drawing.Point(3, 79)
        Me.空行合并到上一行RadioButton.Name = "空行合并到上一行RadioButton"
        Me.空行合并到上一行RadioButton.Size = New System.Drawing.Size(119, 16)
        Me.空行合并到上一行RadioButton.TabIndex = 69
        Me.空行合并到上一行RadioButton.TabStop = True
        Me.空行合并到上一行RadioButton.Text = "空行合并到上一行"
        Me.空行合并到上一行RadioButton.UseVisualStyleBackColor = True
        '
        '行合并优先批量分解合并单元Button
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.行合并优先批量分解合并单元Button, 2)
        Me.行合并优先批量分解合并单元Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.行合并优先批量分解合并单元Button.Location = New System.Drawing.Point(289, 106)
        Me.行合并优先批量分解合并单元Button.Margin = New System.Windows.Forms.Padding(2)
        Me.行合并优先批量分解合并单元Button.Name = "行合并优先批量分解合并单元Button"
        Me.行合并优先批量分解合并单元Button.Size = New System.Drawing.Size(150, 24)
        Me.行合并优先批量分解合并单元Button.TabIndex = 67
        Me.行合并优先批量分解合并单元Button.Text = "分解选中单元"
        Me.行合并优先批量分解合并单元Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.行合并优先批量分解合并单元Button, "分解当前选中区域内的所有合并单元格")
        Me.行合并优先批量分解合并单元Button.UseVisualStyleBackColor = True
        '
        '行合并优先手工复制合并单元Button
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.行合并优先手工复制合并单元Button, 2)
        Me.行合并优先手工复制合并单元Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.行合并优先手工复制合并单元Button.Location = New System.Drawing.Point(289, 78)
        Me.行合并优先手工复制合并单元Button.Margin = New System.Windows.Forms.Padding(2)
        Me.行合并优先手工复制合并单元Button.Name = "行合并优先手工复制合并单元Button"
        Me.行合并优先手工复制合并单元Button.Size = New System.Drawing.Size(150, 24)
        Me.行合并优先手工复制合并单元Button.TabIndex = 67
        Me.行合并优先手工复制合并单元Button.Text = "复制选中单元"
        Me.行合并优先手工复制合并单元Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.行合并优先手工复制合并单元Button, "需要先选中数据区域，再选中目标区域，复制后合并单元消失，根据需要进行批量合并")
        Me.行合并优先手工复制合并单元Button.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(365, 3)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Label3.Size = New System.Drawing.Size(44, 18)
        Me.Label3.TabIndex = 66
        Me.Label3.Text = "结束列"
        '
        '结束列号ComboBox
        '
        Me.结束列号ComboBox.FormattingEnabled = True
        Me.结束列号ComboBox.Items.AddRange(New Object() {"A列_1", "B列_2", "C列_3", "D列_4", "E列_5", "F列_6", "G列_7", "H列_8", "I列_9", "J列_10", "K列_11", "L列_12", "M列_13", "N列_14", "O列_15", "P列_16", "Q列_17", "R列_18", "S列_19", "T列_20", "U列_21", "V列_22", "W列_23", "X列_24", "Y列_25", "Z列_26", "AA列_27", "AB列_28", "AC列_29", "AD列_30", "AE列_31", "AF列_32", "AG列_33", "AH列_34", "AI列_35", "AJ列_36", "AK列_37", "AL列_38", "AM列_39", "AN列_40", "AO列_41", "AP列_42", "AQ列_43", "AR列_44", "AS列_45", "AT列_46", "AU列_47", "AV列_48", "AW列_49", "AX列_50", "AY列_51", "AZ列_52", "BA列_53", "BB列_54", "BC列_55", "BD列_56", "BE列_57", "BF列_58", "BG列_59", "BH列_60", "BI列_61", "BJ列_62", "BK列_63", "BL列_64", "BM列_65", "BN列_66", "BO列_67", "BP列_68", "BQ列_69", "BR列_70", "BS列_71", "BT列_72", "BU列_73", "BV列_74", "BW列_75", "BX列_76", "BY列_77", "BZ列_78", "CA列_79", "CB列_80", "CC列_81", "CD列_82", "CE列_83", "CF列_84", "CG列_85", "CH列_86", "CI列_87", "CJ列_88", "CK列_89", "CL列_90", "CM列_91", "CN列_92", "CO列_93", "CP列_94", "CQ列_95", "CR列_96", "CS列_97", "CT列_98", "CU列_99", "CV列_100", "CW列_101", "CX列_102", "CY列_103", "CZ列_104", "DA列_105", "DB列_106", "DC列_107", "DD列_108", "DE列_109", "DF列_110", "DG列_111", "DH列_112", "DI列_113", "DJ列_114", "DK列_115", "DL列_116", "DM列_117", "DN列_118", "DO列_119", "DP列_120", "DQ列_121", "DR列_122", "DS列_123", "DT列_124", "DU列_125", "DV列_126", "DW列_127", "DX列_128", "DY列_129", "DZ列_130", "EA列_131", "EB列_132", "EC列_133", "ED列_134", "EE列_135", "EF列_136", "EG列_137", "EH列_138", "EI列_139", "EJ列_140", "EK列_141", "EL列_142", "EM列_143", "EN列_144", "EO列_145", "EP列_146", "EQ列_147", "ER列_148", "ES列_149", "ET列_150", "EU列_151", "EV列_152", "EW列_153", "EX列_154", "EY列_155", "EZ列_156", "FA列_157", "FB列_158", "FC列_159", "FD列_160", "FE列_161", "FF列_162", "FG列_163", "FH列_164", "FI列_165", "FJ列_166", "FK列_167", "FL列_168", "FM列_169", "FN列_170", "FO列_171", "FP列_172", "FQ列_173", "FR列_174", "FS列_175", "FT列_176", "FU列_177", "FV列_178", "FW列_179", "FX列_180", "FY列_181", "FZ列_182", "GA列_183", "GB列_184", "GC列_185", "GD列_186", "GE列_187", "GF列_188", "GG列_189", "GH列_190", "GI列_191", "GJ列_192", "GK列_193", "GL列_194", "GM列_195", "GN列_196", "GO列_197", "GP列_198", "GQ列_199", "GR列_200", "GS列_201", "GT列_202", "GU列_203", "GV列_204", "GW列_205", "GX列_206", "GY列_207", "GZ列_208", "HA列_209", "HB列_210", "HC列_211", "HD列_212", "HE列_213", "HF列_214", "HG列_215", "HH列_216", "HI列_217", "HJ列_218", "HK列_219", "HL列_220", "HM列_221", "HN列_222", "HO列_223", "HP列_224", "HQ列_225", "HR列_226", "HS列_227", "HT列_228", "HU列_229", "HV列_230", "HW列_231", "HX列_232", "HY列_233", "HZ列_234", "IA列_235", "IB列_236", "IC列_237", "ID列_238", "IE列_239", "IF列_240", "IG列_241", "IH列_242", "II列_243", "IJ列_244", "IK列_245", "IL列_246", "IM列_247", "IN列_248", "IO列_249", "IP列_250", "IQ列_251", "IR列_252", "IS列_253", "IT列_254", "IU列_255", "IV列_256"})
        Me.结束列号ComboBox.Location = New System.Drawing.Point(365, 31)
        Me.结束列号ComboBox.Name = "结束列号ComboBox"
        Me.结束列号ComboBox.Size = New System.Drawing.Size(71, 20)
        Me.结束列号ComboBox.TabIndex = 65
        '
        '行合并优先批量合并选中单元Button
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.行合并优先批量合并选中单元Button, 2)
        Me.行合并优先批量合并选中单元Button.Image = CType(resources.GetObject("行合并优先批量合并选中单元Button.Image"), System.Drawing.Image)
        Me.行合并优先批量合并选中单元Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.行合并优先批量合并选中单元Button.Location = New System.Drawing.Point(289, 134)
        Me.行合并优先批量合并选中单元Button.Margin = New System.Windows.Forms.Padding(2)
        Me.行合并优先批量合并选中单元Button.Name = "行合并优先批量合并选中单元Button"
        Me.行合并优先批量合并选中单元Button.Size = New System.Drawing.Size(150, 24)
        Me.行合并优先批量合并选中单元Button.TabIndex = 67
        Me.行合并优先批量合并选中单元Button.Text = "批量合并选中单元"
        Me.行合并优先批量合并选中单元Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.行合并优先批量合并选中单元Button, "行合并单元优先，智能合并选中区域的单元格（按照选中区域边界智能判断合并位置）")
        Me.行合并优先批量合并选中单元Button.UseVisualStyleBackColor = True
        '
        '空行合并到下一行RadioButton
        '
        Me.空行合并到下一行RadioButton.AutoSize = True
        Me.空行合并到下一行RadioButton.Location = New System.Drawing.Point(3, 107)
        Me.空行合并到下一行RadioButton.Name = "空行合并到下一行RadioButton"
        Me.空行合并到下一行RadioButton.Size = New System.Drawing.Size(119, 16)
        Me.空行合并到下一行RadioButton.TabIndex = 69
        Me.空行合并到下一行RadioButton.Text = "空行合并到下一行"
        Me.空行合并到下一行RadioButton.UseVisualStyleBackColor = True
        '
        '空行不处理RadioButton
        '
        Me.空行不处理RadioButton.AutoSize = True
        Me.空行不处理RadioButton.Location = New System.Drawing.Point(3, 135)
        Me.空行不处理RadioButton.Name = "空行不处理RadioButton"
        Me.空行不处理RadioButton.Size = New System.Drawing.Size(83, 16)
        Me.空行不处理RadioButton.TabIndex = 69
        Me.空行不处理RadioButton.Text = "空行不处理"
        Me.空行不处理RadioButton.UseVisualStyleBackColor = True
        '
        '行合并优先垂直居中CheckBox
        '
        Me.行合并优先垂直居中CheckBox.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.行合并优先垂直居中CheckBox, 2)
        Me.行合并优先垂直居中CheckBox.Location = New System.Drawing.Point(178, 79)
        Me.行合并优先垂直居中CheckBox.Name = "行合并优先垂直居中CheckBox"
        Me.行合并优先垂直居中CheckBox.Size = New System.Drawing.Size(72, 16)
        Me.行合并优先垂直居中CheckBox.TabIndex = 69
        Me.行合并优先垂直居中CheckBox.Text = "垂直居中"
        Me.行合并优先垂直居中CheckBox.UseVisualStyleBackColor = True
        '
        '行合并优先水平居中CheckBox
        '
        Me.行合并优先水平居中CheckBox.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.行合并优先水平居中CheckBox, 2)
        Me.行合并优先水平居中CheckBox.Location = New System.Drawing.Point(178, 107)
        Me.行合并优先水平居中CheckBox.Name = "行合并优先水平居中CheckBox"
        Me.行合并优先水平居中CheckBox.Size = New System.Drawing.Size(72, 16)
        Me.行合并优先水平居中CheckBox.TabIndex = 69
        Me.行合并优先水平居中CheckBox.Text = "水平居中"
        Me.行合并优先水平居中CheckBox.UseVisualStyleBackColor = True
        '
        '行合并优先所有框线CheckBox
        '
        Me.行合并优先所有框线CheckBox.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.行合并优先所有框线CheckBox, 2)
        Me.行合并优先所有框线CheckBox.Location = New System.Drawing.Point(178, 135)
        Me.行合并优先所有框线CheckBox.Name = "行合并优先所有框线CheckBox"
        Me.行合并优先所有框线CheckBox.Size = New System.Drawing.Size(72, 16)
        Me.行合并优先所有框线CheckBox.TabIndex = 69
        Me.行合并优先所有框线CheckBox.Text = "所有框线"
        Me.行合并优先所有框线CheckBox.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(290, 3)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Label2.Size = New System.Drawing.Size(44, 18)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "开始列"
        '
        '垂直分页NumericUpDown
        '
        Me.垂直分页NumericUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.垂直分页NumericUpDown.Location = New System.Drawing.Point(178, 31)
        Me.垂直分页NumericUpDown.Maximum = New Decimal(New Integer() {PRV_单元数量限制, 0, 0, 0})
        Me.垂直分页NumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.垂直分页NumericUpDown.Name = "垂直分页NumericUpDown"
        Me.垂直分页NumericUpDown.Size = New System.Drawing.Size(57, 21)
        Me.垂直分页NumericUpDown.TabIndex = 67
        Me.垂直分页NumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(178, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Label1.Size = New System.Drawing.Size(56, 18)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "垂直分页"
        '
        '选中地址TextBox
        '
        Me.选中地址TextBox.BackColor = System.Drawing.SystemColors.Control
        Me.选中地址TextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.选中地址TextBox.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.选中地址TextBox.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.选中地址TextBox.Location = New System.Drawing.Point(102, 278)
        Me.选中地址TextBox.Name = "选中地址TextBox"
        Me.选中地址TextBox.Size = New System.Drawing.Size(209, 16)
        Me.选中地址TextBox.TabIndex = 67
        Me.选中地址TextBox.Text = "请先选中Excel表格内区域并刷新"
        Me.ToolTip1.SetToolTip(Me.选中地址TextBox, "刷新表更新选中区域")
        '
        '批量分解选中单元2Button
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.批量分解选中单元2Button, 2)
        Me.批量分解选中单元2Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.批量分解选中单元2Button.Location = New System.Drawing.Point(286, 106)
        Me.批量分解选中单元2Button.Margin = New System.Windows.Forms.Padding(2)
        Me.批量分解选中单元2Button.Name = "批量分解选中单元2Button"
        Me.批量分解选中单元2Button.Size = New System.Drawing.Size(150, 24)
        Me.批量分解选中单元2Button.TabIndex = 67
        Me.批量分解选中单元2Button.Text = "分解选中单元"
        Me.批量分解选中单元2Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.批量分解选中单元2Button, "分解当前选中区域内的所有合并单元格")
        Me.批量分解选中单元2Button.UseVisualStyleBackColor = True
        '
        '列合并优先手工复制合并单元Button
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.列合并优先手工复制合并单元Button, 2)
        Me.列合并优先手工复制合并单元Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.列合并优先手工复制合并单元Button.Location = New System.Drawing.Point(286, 78)
        Me.列合并优先手工复制合并单元Button.Margin = New System.Windows.Forms.Padding(2)
        Me.列合并优先手工复制合并单元Button.Name = "列合并优先手工复制合并单元Button"
        Me.列合并优先手工复制合并单元Button.Size = New System.Drawing.Size(150, 24)
        Me.列合并优先手工复制合并单元Button.TabIndex = 67
        Me.列合并优先手工复制合并单元Button.Text = "复制选中单元"
        Me.列合并优先手工复制合并单元Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.列合并优先手工复制合并单元Button, "需要先选中数据区域，再选中目标区域，复制后合并单元消失，根据需要进行批量合并")
        Me.列合并优先手工复制合并单元Button.UseVisualStyleBackColor = True
        '
        '列合并优先批量合并选中单元Button
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.列合并优先批量合并选中单元Button, 2)
        Me.列合并优先批量合并选中单元Button.Image = CType(resources.GetObject("列合并优先批量合并选中单元Button.Image"), System.Drawing.Image)
        Me.列合并优先批量合并选中单元Button.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.列合并优先批量合并选中单元Button.Location = New System.Drawing.Point(286, 134)
        Me.列合并优先批量合并选中单元Button.Margin = New System.Windows.Forms.Padding(2)
        Me.列合并优先批量合并选中单元Button.Name = "列合并优先批量合并选中单元Button"
        Me.列合并优先批量合并选中单元Button.Size = New System.Drawing.Size(150, 24)
        Me.列合并优先批量合并选中单元Button.TabIndex = 67
        Me.列合并优先批量合并选中单元Button.Text = "批量合并选中单元"
        Me.列合并优先批量合并选中单元Button.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.列合并优先批量合并选中单元Button, "列合并单元优先，智能合并选中区域的单元格（按照选中区域边界智能判断合并位置）")
        Me.列合并优先批量合并选中单元Button.UseVisualStyleBackColor = True
        '
        '水平分页VScrollBar
        '
        Me.水平分页VScrollBar.LargeChange = 1
        Me.水平分页VScrollBar.Location = New System.Drawing.Point(10, 0)
        Me.水平分页VScrollBar.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.水平分页VScrollBar.Maximum = 65535
        Me.水平分页VScrollBar.Minimum = 1
        Me.水平分页VScrollBar.Name = "水平分页VScrollBar"
        Me.TableLayoutPanel4.SetRowSpan(Me.水平分页VScrollBar, 5)
        Me.水平分页VScrollBar.Size = New System.Drawing.Size(20, 132)
        Me.水平分页VScrollBar.TabIndex = 69
        Me.ToolTip1.SetToolTip(Me.水平分页VScrollBar, "滚动显示每页行起止位置")
        Me.水平分页VScrollBar.Value = 1
        '
        '行或列合并单元处理TabControl
        '
        Me.行或列合并单元处理TabControl.Controls.Add(Me.行合并单元优先TabPage)
        Me.行或列合并单元处理TabControl.Controls.Add(Me.列合并单元优先TabPage)
        Me.行或列合并单元处理TabControl.Location = New System.Drawing.Point(3, 56)
        Me.行或列合并单元处理TabControl.Name = "行或列合并单元处理TabControl"
        Me.行或列合并单元处理TabControl.SelectedIndex = 0
        Me.行或列合并单元处理TabControl.Size = New System.Drawing.Size(459, 209)
        Me.行或列合并单元处理TabControl.TabIndex = 68
        '
        '行合并单元优先TabPage
        '
        Me.行合并单元优先TabPage.Controls.Add(Me.TableLayoutPanel3)
        Me.行合并单元优先TabPage.Location = New System.Drawing.Point(4, 22)
        Me.行合并单元优先TabPage.Name = "行合并单元优先TabPage"
        Me.行合并单元优先TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.行合并单元优先TabPage.Size = New System.Drawing.Size(451, 183)
        Me.行合并单元优先TabPage.TabIndex = 0
        Me.行合并单元优先TabPage.Text = "行合并单元优先"
        Me.行合并单元优先TabPage.UseVisualStyleBackColor = True
        '
        '列合并单元优先TabPage
        '
        Me.列合并单元优先TabPage.Controls.Add(Me.TableLayoutPanel4)
        Me.列合并单元优先TabPage.Location = New System.Drawing.Point(4, 22)
        Me.列合并单元优先TabPage.Name = "列合并单元优先TabPage"
        Me.列合并单元优先TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.列合并单元优先TabPage.Size = New System.Drawing.Size(451, 183)
        Me.列合并单元优先TabPage.TabIndex = 1
        Me.列合并单元优先TabPage.Text = "列合并单元优先"
        Me.列合并单元优先TabPage.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 6
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 134.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 98.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.批量分解选中单元2Button, 4, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.列合并优先手工复制合并单元Button, 4, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.列合并优先批量合并选中单元Button, 4, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.水平分页NumericUpDown, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label6, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.空列合并到左侧RadioButton, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.空列合并到右侧RadioButton, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.空列不处理RadioButton, 1, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.Label5, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label4, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.开始行号NumericUpDown, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.结束行号NumericUpDown, 4, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.水平分页VScrollBar, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.列合并优先垂直居中CheckBox, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.列合并优先水平居中CheckBox, 2, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.列合并优先所有框线CheckBox, 2, 5)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(6, 7)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 6
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(439, 169)
        Me.TableLayoutPanel4.TabIndex = 67
        '
        '水平分页NumericUpDown
        '
        Me.水平分页NumericUpDown.BackColor = System.Drawing.SystemColors.Control
        Me.水平分页NumericUpDown.Location = New System.Drawing.Point(52, 31)
        Me.水平分页NumericUpDown.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.水平分页NumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.水平分页NumericUpDown.Name = "水平分页NumericUpDown"
        Me.水平分页NumericUpDown.Size = New System.Drawing.Size(57, 21)
        Me.水平分页NumericUpDown.TabIndex = 67
        Me.水平分页NumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(52, 3)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Label6.Size = New System.Drawing.Size(56, 18)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = "水平分页"
        '
        '空列合并到左侧RadioButton
        '
        Me.空列合并到左侧RadioButton.AutoSize = True
        Me.空列合并到左侧RadioButton.Checked = True
        Me.空列合并到左侧RadioButton.Location = New System.Drawing.Point(52, 79)
        Me.空列合并到左侧RadioButton.Name = "空列合并到左侧RadioButton"
        Me.空列合并到左侧RadioButton.Size = New System.Drawing.Size(107, 16)
        Me.空列合并到左侧RadioButton.TabIndex = 69
        Me.空列合并到左侧RadioButton.TabStop = True
        Me.空列合并到左侧RadioButton.Text = "空列合并到左侧"
        Me.空列合并到左侧RadioButton.UseVisualStyleBackColor = True
        '
        '空列合并到右侧RadioButton
        '
        Me.空列合并到右侧RadioButton.AutoSize = True
        Me.空列合并到右侧RadioButton.Location = New System.Drawing.Point(52, 107)
        Me.空列合并到右侧RadioButton.Name = "空列合并到右侧RadioButton"
        Me.空列合并到右侧RadioButton.Size = New System.Drawing.Size(107, 16)
        Me.空列合并到右侧RadioButton.TabIndex = 69
        Me.空列合并到右侧RadioButton.Text = "空列合并到右侧"
        Me.空列合并到右侧RadioButton.UseVisualStyleBackColor = True
        '
        '空列不处理RadioButton
        '
        Me.空列不处理RadioButton.AutoSize = True
        Me.空列不处理RadioButton.Location = New System.Drawing.Point(52, 135)
        Me.空列不处理RadioButton.Name = "空列不处理RadioButton"
        Me.空列不处理RadioButton.Size = New System.Drawing.Size(83, 16)
        Me.空列不处理RadioButton.TabIndex = 69
        Me.空列不处理RadioButton.Text = "空列不处理"
        Me.空列不处理RadioButton.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(234, 3)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Label5.Size = New System.Drawing.Size(44, 18)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "开始行"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(234, 31)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Label4.Size = New System.Drawing.Size(44, 18)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "结束行"
        '
        '开始行号NumericUpDown
        '
        Me.开始行号NumericUpDown.Location = New System.Drawing.Point(287, 3)
        Me.开始行号NumericUpDown.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.开始行号NumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.开始行号NumericUpDown.Name = "开始行号NumericUpDown"
        Me.开始行号NumericUpDown.Size = New System.Drawing.Size(67, 21)
        Me.开始行号NumericUpDown.TabIndex = 70
        Me.开始行号NumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '结束行号NumericUpDown
        '
        Me.结束行号NumericUpDown.Location = New System.Drawing.Point(287, 31)
        Me.结束行号NumericUpDown.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.结束行号NumericUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.结束行号NumericUpDown.Name = "结束行号NumericUpDown"
        Me.结束行号NumericUpDown.Size = New System.Drawing.Size(67, 21)
        Me.结束行号NumericUpDown.TabIndex = 70
        Me.结束行号NumericUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '列合并优先垂直居中CheckBox
        '
        Me.列合并优先垂直居中CheckBox.AutoSize = True
        Me.TableLayoutPanel4.SetColumnSpan(Me.列合并优先垂直居中CheckBox, 2)
        Me.列合并优先垂直居中CheckBox.Location = New System.Drawing.Point(186, 79)
        Me.列合并优先垂直居中CheckBox.Name = "列合并优先垂直居中CheckBox"
        Me.列合并优先垂直居中CheckBox.Size = New System.Drawing.Size(72, 16)
        Me.列合并优先垂直居中CheckBox.TabIndex = 69
        Me.列合并优先垂直居中CheckBox.Text = "垂直居中"
        Me.列合并优先垂直居中CheckBox.UseVisualStyleBackColor = True
        '
        '列合并优先水平居中CheckBox
        '
        Me.列合并优先水平居中CheckBox.AutoSize = True
        Me.TableLayoutPanel4.SetColumnSpan(Me.列合并优先水平居中CheckBox, 2)
        Me.列合并优先水平居中CheckBox.Location = New System.Drawing.Point(186, 107)
        Me.列合并优先水平居中CheckBox.Name = "列合并优先水平居中CheckBox"
        Me.列合并优先水平居中CheckBox.Size = New System.Drawing.Size(72, 16)
        Me.列合并优先水平居中CheckBox.TabIndex = 69
        Me.列合并优先水平居中CheckBox.Text = "水平居中"
        Me.列合并优先水平居中CheckBox.UseVisualStyleBackColor = True
        '
        '列合并优先所有框线CheckBox
        '
        Me.列合并优先所有框线CheckBox.AutoSize = True
        Me.TableLayoutPanel4.SetColumnSpan(Me.列合并优先所有框线CheckBox, 2)
        Me.列合并优先所有框线CheckBox.Location = New System.Drawing.Point(186, 135)
        Me.列合并优先所有框线CheckBox.Name = "列合并优先所有框线CheckBox"
        Me.列合并优先所有框线CheckBox.Size = New System.Drawing.Size(72, 16)
        Me.列合并优先所有框线CheckBox.TabIndex = 69
        Me.列合并优先所有框线CheckBox.Text = "所有框线"
        Me.列合并优先所有框线CheckBox.UseVisualStyleBackColor = True
        '
        'Form_Excel合并单元批量处理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(474, 351)
        Me.Controls.Add(Me.刷新标题数据区域Button)
        Me.Controls.Add(Me.行或列合并单元处理TabControl)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.选中地址TextBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Excel合并单元批量处理"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Excel合并单元批量处理"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.垂直分页NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.行或列合并单元处理TabControl.ResumeLayout(False)
        Me.行合并单元优先TabPage.ResumeLayout(False)
        Me.列合并单元优先TabPage.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.水平分页NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.开始行号NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.结束行号NumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
