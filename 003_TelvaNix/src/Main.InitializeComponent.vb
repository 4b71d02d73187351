Namespace TelvaNix
''' <summary>
''' Main's designer part: creates the window, its tabs and pages, the tool strips, drop-down menus and
''' context menus (as containers), the list views the controller fills, the status strip, and Main's own
''' crop, border and choice-question controls, joined to their handlers. The command controls and the
''' dialog openers are made by InitializeCommands, InitializeDialogs and InitializeExcelTools.
''' </summary>
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ' The names Main.ChoiceTabStops.vb uses for the designer's controls; each points at the same control as its twin.
    Friend 选择题调整段落制表位TextBox As System.Windows.Forms.TextBox
    Friend 选择题调整段落制表位Button As System.Windows.Forms.Button
    Friend 选择题ABC加各种空格CheckBox As System.Windows.Forms.CheckBox
    Friend 选择题ABC加双侧圆括弧CheckBox As System.Windows.Forms.CheckBox
    Friend 选择题ABC加单侧圆括弧CheckBox As System.Windows.Forms.CheckBox
    Friend 选择题制表位统一ComboBox As System.Windows.Forms.ComboBox
    Friend 选择题制表位修正首行缩进2字符CheckBox As System.Windows.Forms.CheckBox
    Friend 总进程ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>The worker's command controls, joined to IWorker members (Main.Commands.vb).</summary>
    Partial Private Sub InitializeCommands()
    End Sub

    ''' <summary>The controls that open dialogs (Main.Dialogs.vb).</summary>
    Partial Private Sub InitializeDialogs()
    End Sub

    ''' <summary>The Excel and CAD menu items.</summary>
    Partial Private Sub InitializeExcelTools()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me._statusStrip = New System.Windows.Forms.StatusStrip()
        Me._mainStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me._progressBar = New System.Windows.Forms.ToolStripProgressBar()
        Me._percentStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me._totalProgressLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me._statusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me._mainToolStripContainer = New System.Windows.Forms.ToolStripContainer()
        Me.主界面分割容器SplitContainer = New System.Windows.Forms.SplitContainer()
        Me._openDocsListView = New System.Windows.Forms.ListView()
        Me._docContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me._listContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me._mainTabControl = New System.Windows.Forms.TabControl()
        Me._formatQuickTabControl = New System.Windows.Forms.TabControl()
        Me._assistTabControl = New System.Windows.Forms.TabControl()
        Me._autoTabPage = New System.Windows.Forms.TabPage()
        Me.段落TabPage = New System.Windows.Forms.TabPage()
        Me._tableTabPage = New System.Windows.Forms.TabPage()
        Me._graphicTabPage = New System.Windows.Forms.TabPage()
        Me._objectTabPage = New System.Windows.Forms.TabPage()
        Me._excelTabPage = New System.Windows.Forms.TabPage()
        Me._batchTabPage = New System.Windows.Forms.TabPage()
        Me._manualTabPage = New System.Windows.Forms.TabPage()
        Me._assistTabPage = New System.Windows.Forms.TabPage()
        Me._helpTabPage = New System.Windows.Forms.TabPage()
        Me._longDocTabPage = New System.Windows.Forms.TabPage()
        Me._officeTabPage = New System.Windows.Forms.TabPage()
        Me._table1TabPage = New System.Windows.Forms.TabPage()
        Me._table2TabPage = New System.Windows.Forms.TabPage()
        Me._table3TabPage = New System.Windows.Forms.TabPage()
        Me._graphic1TabPage = New System.Windows.Forms.TabPage()
        Me._graphic2TabPage = New System.Windows.Forms.TabPage()
        Me._graphic3TabPage = New System.Windows.Forms.TabPage()
        Me._headerTabPage = New System.Windows.Forms.TabPage()
        Me._footerTabPage = New System.Windows.Forms.TabPage()
        Me._paperTabPage = New System.Windows.Forms.TabPage()
        Me._formatPanelTabPage = New System.Windows.Forms.TabPage()
        Me._otherTabPage = New System.Windows.Forms.TabPage()
        Me._mainMenuStrip = New System.Windows.Forms.ToolStrip()
        Me._paraFormatToolStrip = New System.Windows.Forms.ToolStrip()
        Me._tableToolStrip = New System.Windows.Forms.ToolStrip()
        Me._graphicToolStrip = New System.Windows.Forms.ToolStrip()
        Me._anyObjectToolStrip = New System.Windows.Forms.ToolStrip()
        Me._excelToolStrip = New System.Windows.Forms.ToolStrip()
        Me._batchToolStrip = New System.Windows.Forms.ToolStrip()
        Me._manualDocToolStrip = New System.Windows.Forms.ToolStrip()
        Me._settingsDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me._oneClickDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me._stepDropDownButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me._toolsDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me._pptGraphicToolDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me._bulletNumberDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me._analyzeCharParaDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me._handleNearbyDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me._superFormatPainterDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me._tableBrowseDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me._browseGraphicDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me._graphicToolsDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me._browseObjectDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me._excelToolsDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me._excelSelectToolsDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me._batchOperationDropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me._paragraphLayout = New System.Windows.Forms.TableLayoutPanel()
        Me._tableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me._graphicLayout = New System.Windows.Forms.TableLayoutPanel()
        Me._anyObjectLayout = New System.Windows.Forms.TableLayoutPanel()
        Me._excelTableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me._batchLayout = New System.Windows.Forms.TableLayoutPanel()
        Me._manualLongDocLayout = New System.Windows.Forms.TableLayoutPanel()
        Me._manualOfficeLayout = New System.Windows.Forms.TableLayoutPanel()
        Me._manualTable1Layout = New System.Windows.Forms.TableLayoutPanel()
        Me._manualTable2Layout = New System.Windows.Forms.TableLayoutPanel()
        Me._manualTable3Layout = New System.Windows.Forms.TableLayoutPanel()
        Me._manualGraphic1Layout = New System.Windows.Forms.TableLayoutPanel()
        Me._tableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me._tableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me._manualHeaderLayout = New System.Windows.Forms.TableLayoutPanel()
        Me._manualFooterLayout = New System.Windows.Forms.TableLayoutPanel()
        Me._tableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me._formatPanelTableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me._manualTable4Layout = New System.Windows.Forms.TableLayoutPanel()
        Me._quickLocateLayout = New System.Windows.Forms.TableLayoutPanel()
        Me._leftTableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me._rightTableLayout = New System.Windows.Forms.TableLayoutPanel()
        Me._docWholeLayout = New System.Windows.Forms.TableLayoutPanel()
        Me._docListLayout = New System.Windows.Forms.TableLayoutPanel()
        Me._graphicSplitContainer = New System.Windows.Forms.SplitContainer()
        Me._batchSplitContainer = New System.Windows.Forms.SplitContainer()
        Me._manualFrameSplit = New System.Windows.Forms.SplitContainer()
        Me._gListView1 = New gListviewControl.gListView()
        Me._paragraphGListView = New gListviewControl.gListView()
        Me._tableGListView = New gListviewControl.gListView()
        Me._inlineShapeGListView = New gListviewControl.gListView()
        Me.浮动式图形GListView = New gListviewControl.gListView()
        Me.浏览对象GListView = New gListviewControl.gListView()
        Me._excelListView = New gListviewControl.gListView()
        Me._batchGListView = New gListviewControl.gListView()
        Me._layoutListView = New System.Windows.Forms.ListView()
        Me._batchDocListView = New System.Windows.Forms.ListView()
        Me._helpRichTextBox = New System.Windows.Forms.RichTextBox()
        Me._label48 = New System.Windows.Forms.Label()
        Me.图形裁剪尺寸NumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me._cropTopButton = New System.Windows.Forms.Button()
        Me._cropBottomButton = New System.Windows.Forms.Button()
        Me._cropLeftButton = New System.Windows.Forms.Button()
        Me._cropRightButton = New System.Windows.Forms.Button()
        Me._cropSingleRadio = New System.Windows.Forms.RadioButton()
        Me._cropBySmallRadio = New System.Windows.Forms.RadioButton()
        Me._label31 = New System.Windows.Forms.Label()
        Me._shapeBorderStyleCombo = New System.Windows.Forms.ComboBox()
        Me._label44 = New System.Windows.Forms.Label()
        Me.图形边框粗细ComboBox = New System.Windows.Forms.ComboBox()
        Me._label47 = New System.Windows.Forms.Label()
        Me._shapeBorderColorButton = New System.Windows.Forms.Button()
        Me._shapeSetBorderButton = New System.Windows.Forms.Button()
        Me._shapeDeleteBorderButton = New System.Windows.Forms.Button()
        Me._label53 = New System.Windows.Forms.Label()
        Me._choiceAdjustTabTextBox = New System.Windows.Forms.TextBox()
        Me._choiceAdjustTabButton = New System.Windows.Forms.Button()
        Me._choiceAbcSpacesCheck = New System.Windows.Forms.CheckBox()
        Me._choiceAbcDoubleParenCheck = New System.Windows.Forms.CheckBox()
        Me._choiceAbcSingleParenCheck = New System.Windows.Forms.CheckBox()
        Me._label50 = New System.Windows.Forms.Label()
        Me._choiceTabUnifyCombo = New System.Windows.Forms.ComboBox()
        Me._choiceTabFixIndent2Check = New System.Windows.Forms.CheckBox()
        Me._statusStrip.SuspendLayout()
        Me._mainToolStripContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        ' the names Main.vb, Main.ShapeBorder.vb and Main.ChoiceTabStops.vb use for the designer's controls: one control each
        '
        Me.上部裁剪Button = Me._cropTopButton
        Me.下部裁剪Button = Me._cropBottomButton
        Me.左侧裁剪Button = Me._cropLeftButton
        Me.右侧裁剪Button = Me._cropRightButton
        Me.选中图形以小图为基准裁剪RadioButton = Me._cropBySmallRadio
        Me.图形边框线型ComboBox = Me._shapeBorderStyleCombo
        Me.图形边框颜色Button = Me._shapeBorderColorButton
        Me.选择题调整段落制表位TextBox = Me._choiceAdjustTabTextBox
        Me.选择题调整段落制表位Button = Me._choiceAdjustTabButton
        Me.选择题ABC加各种空格CheckBox = Me._choiceAbcSpacesCheck
        Me.选择题ABC加双侧圆括弧CheckBox = Me._choiceAbcDoubleParenCheck
        Me.选择题ABC加单侧圆括弧CheckBox = Me._choiceAbcSingleParenCheck
        Me.选择题制表位统一ComboBox = Me._choiceTabUnifyCombo
        Me.选择题制表位修正首行缩进2字符CheckBox = Me._choiceTabFixIndent2Check
        Me.总进程ToolStripStatusLabel = Me._totalProgressLabel
        '
        '_statusStrip
        '
        Me._statusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mainStatusLabel, Me._progressBar, Me._percentStatusLabel, Me._totalProgressLabel, Me._statusLabel})
        Me._statusStrip.Name = "_statusStrip"
        Me._mainStatusLabel.Name = "_mainStatusLabel"
        Me._mainStatusLabel.Spring = True
        Me._mainStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._mainStatusLabel.Text = "就绪"
        Me._progressBar.Name = "_progressBar"
        Me._progressBar.Size = New System.Drawing.Size(150, 16)
        Me._percentStatusLabel.Name = "_percentStatusLabel"
        Me._totalProgressLabel.Name = "_totalProgressLabel"
        Me._statusLabel.Name = "_statusLabel"
        '
        '_mainToolStripContainer: the main tool strip on top, the document list beside the tabs
        '
        Me._mainToolStripContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me._mainToolStripContainer.Name = "_mainToolStripContainer"
        Me._mainToolStripContainer.TopToolStripPanel.Controls.Add(Me._mainMenuStrip)
        Me._mainToolStripContainer.ContentPanel.Controls.Add(Me.主界面分割容器SplitContainer)
        Me.主界面分割容器SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.主界面分割容器SplitContainer.Name = "主界面分割容器SplitContainer"
        Me.主界面分割容器SplitContainer.Size = New System.Drawing.Size(1000, 630)
        Me.主界面分割容器SplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.主界面分割容器SplitContainer.SplitterDistance = 200
        Me.主界面分割容器SplitContainer.Panel1.Controls.Add(Me._docListLayout)
        Me.主界面分割容器SplitContainer.Panel2.Controls.Add(Me._mainTabControl)
        Me._docListLayout.Controls.Add(Me._openDocsListView)
        Me._docListLayout.SetColumnSpan(Me._openDocsListView, 4)
        Me._openDocsListView.Name = "_openDocsListView"
        Me._openDocsListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me._openDocsListView.View = System.Windows.Forms.View.List
        Me._openDocsListView.ContextMenuStrip = Me._docContextMenu
        Me._docContextMenu.Name = "_docContextMenu"
        Me._listContextMenu.Name = "_listContextMenu"
        '
        ' tool strips and their drop-down menus (InitializeCommands, InitializeDialogs and InitializeExcelTools add the items)
        '
        Me._mainMenuStrip.Name = "_mainMenuStrip"
        Me._paraFormatToolStrip.Name = "_paraFormatToolStrip"
        Me._paraFormatToolStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me._tableToolStrip.Name = "_tableToolStrip"
        Me._tableToolStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me._graphicToolStrip.Name = "_graphicToolStrip"
        Me._graphicToolStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me._anyObjectToolStrip.Name = "_anyObjectToolStrip"
        Me._anyObjectToolStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me._excelToolStrip.Name = "_excelToolStrip"
        Me._excelToolStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me._batchToolStrip.Name = "_batchToolStrip"
        Me._batchToolStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me._manualDocToolStrip.Name = "_manualDocToolStrip"
        Me._manualDocToolStrip.Dock = System.Windows.Forms.DockStyle.Top
        Me._mainMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._settingsDropDown, Me._oneClickDropDown, Me._stepDropDownButton, Me._toolsDropDown, Me._pptGraphicToolDropDown})
        Me._settingsDropDown.Name = "_settingsDropDown"
        Me._settingsDropDown.Text = "设置"
        Me._oneClickDropDown.Name = "_oneClickDropDown"
        Me._oneClickDropDown.Text = "一键处理"
        Me._stepDropDownButton.Name = "_stepDropDownButton"
        Me._stepDropDownButton.Text = "分步处理"
        Me._toolsDropDown.Name = "_toolsDropDown"
        Me._toolsDropDown.Text = "工具"
        Me._pptGraphicToolDropDown.Name = "_pptGraphicToolDropDown"
        Me._pptGraphicToolDropDown.Text = "图形工具"
        Me._paraFormatToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._bulletNumberDropDown, Me._analyzeCharParaDropDown, Me._handleNearbyDropDown, Me._superFormatPainterDropDown})
        Me._bulletNumberDropDown.Name = "_bulletNumberDropDown"
        Me._bulletNumberDropDown.Text = "项目符号和编号"
        Me._analyzeCharParaDropDown.Name = "_analyzeCharParaDropDown"
        Me._analyzeCharParaDropDown.Text = "分析字符和段落"
        Me._handleNearbyDropDown.Name = "_handleNearbyDropDown"
        Me._handleNearbyDropDown.Text = "处理附近"
        Me._superFormatPainterDropDown.Name = "_superFormatPainterDropDown"
        Me._superFormatPainterDropDown.Text = "超级格式刷"
        Me._tableToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tableBrowseDropDown})
        Me._tableBrowseDropDown.Name = "_tableBrowseDropDown"
        Me._tableBrowseDropDown.Text = "浏览表格"
        Me._graphicToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._browseGraphicDropDown, Me._graphicToolsDropDown})
        Me._browseGraphicDropDown.Name = "_browseGraphicDropDown"
        Me._browseGraphicDropDown.Text = "浏览图形"
        Me._graphicToolsDropDown.Name = "_graphicToolsDropDown"
        Me._graphicToolsDropDown.Text = "图形转换"
        Me._anyObjectToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._browseObjectDropDown})
        Me._browseObjectDropDown.Name = "_browseObjectDropDown"
        Me._browseObjectDropDown.Text = "浏览对象"
        Me._excelToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._excelToolsDropDown, Me._excelSelectToolsDropDown})
        Me._excelToolsDropDown.Name = "_excelToolsDropDown"
        Me._excelToolsDropDown.Text = "Excel工具"
        Me._excelSelectToolsDropDown.Name = "_excelSelectToolsDropDown"
        Me._excelSelectToolsDropDown.Text = "Excel选择"
        Me._batchToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._batchOperationDropDown})
        Me._batchOperationDropDown.Name = "_batchOperationDropDown"
        Me._batchOperationDropDown.Text = "批量操作"
        '
        ' tabs
        '
        Me._mainTabControl.Name = "_mainTabControl"
        Me._mainTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me._mainTabControl.TabPages.AddRange(New System.Windows.Forms.TabPage() {Me._autoTabPage, Me.段落TabPage, Me._tableTabPage, Me._graphicTabPage, Me._objectTabPage, Me._excelTabPage, Me._batchTabPage, Me._manualTabPage, Me._assistTabPage, Me._helpTabPage})
        Me._autoTabPage.Name = "_autoTabPage"
        Me._autoTabPage.Text = "排版"
        Me._autoTabPage.UseVisualStyleBackColor = True
        Me.段落TabPage.Name = "段落TabPage"
        Me.段落TabPage.Text = "段落"
        Me.段落TabPage.UseVisualStyleBackColor = True
        Me._tableTabPage.Name = "_tableTabPage"
        Me._tableTabPage.Text = "表格"
        Me._tableTabPage.UseVisualStyleBackColor = True
        Me._graphicTabPage.Name = "_graphicTabPage"
        Me._graphicTabPage.Text = "图形"
        Me._graphicTabPage.UseVisualStyleBackColor = True
        Me._objectTabPage.Name = "_objectTabPage"
        Me._objectTabPage.Text = "对象"
        Me._objectTabPage.UseVisualStyleBackColor = True
        Me._excelTabPage.Name = "_excelTabPage"
        Me._excelTabPage.Text = "Excel"
        Me._excelTabPage.UseVisualStyleBackColor = True
        Me._batchTabPage.Name = "_batchTabPage"
        Me._batchTabPage.Text = "批量处理"
        Me._batchTabPage.UseVisualStyleBackColor = True
        Me._manualTabPage.Name = "_manualTabPage"
        Me._manualTabPage.Text = "手动"
        Me._manualTabPage.UseVisualStyleBackColor = True
        Me._assistTabPage.Name = "_assistTabPage"
        Me._assistTabPage.Text = "辅助"
        Me._assistTabPage.UseVisualStyleBackColor = True
        Me._helpTabPage.Name = "_helpTabPage"
        Me._helpTabPage.Text = "帮助"
        Me._helpTabPage.UseVisualStyleBackColor = True
        Me._formatQuickTabControl.Name = "_formatQuickTabControl"
        Me._formatQuickTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me._formatQuickTabControl.TabPages.AddRange(New System.Windows.Forms.TabPage() {Me._longDocTabPage, Me._officeTabPage, Me._table1TabPage, Me._table2TabPage, Me._table3TabPage, Me._graphic1TabPage, Me._graphic2TabPage, Me._graphic3TabPage, Me._headerTabPage, Me._footerTabPage})
        Me._longDocTabPage.Name = "_longDocTabPage"
        Me._longDocTabPage.Text = "长文档"
        Me._longDocTabPage.UseVisualStyleBackColor = True
        Me._longDocTabPage.Controls.Add(Me._manualLongDocLayout)
        Me._officeTabPage.Name = "_officeTabPage"
        Me._officeTabPage.Text = "公文"
        Me._officeTabPage.UseVisualStyleBackColor = True
        Me._officeTabPage.Controls.Add(Me._manualOfficeLayout)
        Me._table1TabPage.Name = "_table1TabPage"
        Me._table1TabPage.Text = "表格1"
        Me._table1TabPage.UseVisualStyleBackColor = True
        Me._table1TabPage.Controls.Add(Me._manualTable1Layout)
        Me._table2TabPage.Name = "_table2TabPage"
        Me._table2TabPage.Text = "表格2"
        Me._table2TabPage.UseVisualStyleBackColor = True
        Me._table2TabPage.Controls.Add(Me._manualTable3Layout)
        Me._table3TabPage.Name = "_table3TabPage"
        Me._table3TabPage.Text = "表格3"
        Me._table3TabPage.UseVisualStyleBackColor = True
        Me._table3TabPage.Controls.Add(Me._manualTable2Layout)
        Me._graphic1TabPage.Name = "_graphic1TabPage"
        Me._graphic1TabPage.Text = "图形1"
        Me._graphic1TabPage.UseVisualStyleBackColor = True
        Me._graphic1TabPage.Controls.Add(Me._manualGraphic1Layout)
        Me._graphic2TabPage.Name = "_graphic2TabPage"
        Me._graphic2TabPage.Text = "图形裁剪"
        Me._graphic2TabPage.UseVisualStyleBackColor = True
        Me._graphic2TabPage.Controls.Add(Me._tableLayoutPanel1)
        Me._graphic3TabPage.Name = "_graphic3TabPage"
        Me._graphic3TabPage.Text = "图形边框"
        Me._graphic3TabPage.UseVisualStyleBackColor = True
        Me._graphic3TabPage.Controls.Add(Me._tableLayoutPanel2)
        Me._headerTabPage.Name = "_headerTabPage"
        Me._headerTabPage.Text = "页眉"
        Me._headerTabPage.UseVisualStyleBackColor = True
        Me._headerTabPage.Controls.Add(Me._manualHeaderLayout)
        Me._footerTabPage.Name = "_footerTabPage"
        Me._footerTabPage.Text = "页脚"
        Me._footerTabPage.UseVisualStyleBackColor = True
        Me._footerTabPage.Controls.Add(Me._manualFooterLayout)
        Me._assistTabControl.Name = "_assistTabControl"
        Me._assistTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me._assistTabControl.TabPages.AddRange(New System.Windows.Forms.TabPage() {Me._paperTabPage, Me._formatPanelTabPage, Me._otherTabPage})
        Me._paperTabPage.Name = "_paperTabPage"
        Me._paperTabPage.Text = "试卷"
        Me._paperTabPage.UseVisualStyleBackColor = True
        Me._paperTabPage.Controls.Add(Me._tableLayoutPanel3)
        Me._formatPanelTabPage.Name = "_formatPanelTabPage"
        Me._formatPanelTabPage.Text = "格式板"
        Me._formatPanelTabPage.UseVisualStyleBackColor = True
        Me._formatPanelTabPage.Controls.Add(Me._formatPanelTableLayout)
        Me._otherTabPage.Name = "_otherTabPage"
        Me._otherTabPage.Text = "其他"
        Me._otherTabPage.UseVisualStyleBackColor = True
        Me._otherTabPage.Controls.Add(Me._manualTable4Layout)
        Me._manualTabPage.Controls.Add(Me._manualFrameSplit)
        Me._manualTabPage.Controls.Add(Me._manualDocToolStrip)
        Me._manualFrameSplit.Name = "_manualFrameSplit"
        Me._manualFrameSplit.Dock = System.Windows.Forms.DockStyle.Fill
        Me._manualFrameSplit.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me._manualFrameSplit.Size = New System.Drawing.Size(780, 560)
        Me._manualFrameSplit.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me._manualFrameSplit.SplitterDistance = 120
        Me._manualFrameSplit.Panel1.Controls.Add(Me._quickLocateLayout)
        Me._manualFrameSplit.Panel2.Controls.Add(Me._formatQuickTabControl)
        Me._quickLocateLayout.Controls.Add(Me._leftTableLayout)
        Me._quickLocateLayout.Controls.Add(Me._rightTableLayout)
        Me._quickLocateLayout.Controls.Add(Me._docWholeLayout)
        Me._assistTabPage.Controls.Add(Me._assistTabControl)
        Me._helpTabPage.Controls.Add(Me._helpRichTextBox)
        Me._helpRichTextBox.Name = "_helpRichTextBox"
        Me._helpRichTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me._helpRichTextBox.ReadOnly = True
        '
        ' the pages of the list views: a tool strip above, the list below
        '
        Me.段落TabPage.Controls.Add(Me._paragraphLayout)
        Me._paragraphLayout.Name = "_paragraphLayout"
        Me._paragraphLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._paragraphLayout.ColumnCount = 1
        Me._paragraphLayout.RowCount = 2
        Me._paragraphLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._paragraphLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me._paragraphLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._paragraphLayout.Controls.Add(Me._paraFormatToolStrip, 0, 0)
        Me._tableTabPage.Controls.Add(Me._tableLayout)
        Me._tableLayout.Name = "_tableLayout"
        Me._tableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._tableLayout.ColumnCount = 1
        Me._tableLayout.RowCount = 2
        Me._tableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._tableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me._tableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._tableLayout.Controls.Add(Me._tableToolStrip, 0, 0)
        Me._graphicTabPage.Controls.Add(Me._graphicLayout)
        Me._graphicLayout.Name = "_graphicLayout"
        Me._graphicLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._graphicLayout.ColumnCount = 1
        Me._graphicLayout.RowCount = 2
        Me._graphicLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._graphicLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me._graphicLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._graphicLayout.Controls.Add(Me._graphicToolStrip, 0, 0)
        Me._objectTabPage.Controls.Add(Me._anyObjectLayout)
        Me._anyObjectLayout.Name = "_anyObjectLayout"
        Me._anyObjectLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._anyObjectLayout.ColumnCount = 1
        Me._anyObjectLayout.RowCount = 2
        Me._anyObjectLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._anyObjectLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me._anyObjectLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._anyObjectLayout.Controls.Add(Me._anyObjectToolStrip, 0, 0)
        Me._excelTabPage.Controls.Add(Me._excelTableLayout)
        Me._excelTableLayout.Name = "_excelTableLayout"
        Me._excelTableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._excelTableLayout.ColumnCount = 1
        Me._excelTableLayout.RowCount = 2
        Me._excelTableLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._excelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me._excelTableLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._excelTableLayout.Controls.Add(Me._excelToolStrip, 0, 0)
        Me._batchTabPage.Controls.Add(Me._batchLayout)
        Me._batchLayout.Name = "_batchLayout"
        Me._batchLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._batchLayout.ColumnCount = 1
        Me._batchLayout.RowCount = 2
        Me._batchLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._batchLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me._batchLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me._batchLayout.Controls.Add(Me._batchToolStrip, 0, 0)
        Me._graphicLayout.Controls.Add(Me._graphicSplitContainer, 0, 1)
        Me._batchLayout.Controls.Add(Me._batchSplitContainer, 0, 1)
        Me._graphicSplitContainer.Name = "_graphicSplitContainer"
        Me._graphicSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me._batchSplitContainer.Name = "_batchSplitContainer"
        Me._batchSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me._batchSplitContainer.Panel1.Controls.Add(Me._batchDocListView)
        Me._batchDocListView.Name = "_batchDocListView"
        Me._batchDocListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me._batchDocListView.View = System.Windows.Forms.View.List
        Me._autoTabPage.Controls.Add(Me._layoutListView)
        Me._layoutListView.Name = "_layoutListView"
        Me._layoutListView.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._layoutListView.View = System.Windows.Forms.View.List
        Me._layoutListView.Height = 60
        Me._autoTabPage.Controls.Add(Me._gListView1)
        Me._gListView1.Name = "_gListView1"
        Me._gListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._gListView1.ContextMenuStrip = Me._listContextMenu
        Me._gListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {New System.Windows.Forms.ColumnHeader() With {.Text = "序号", .Width = 50}, New System.Windows.Forms.ColumnHeader() With {.Text = "项目", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "页码", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "内容", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "说明", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "结果", .Width = 120}})
        Me._paragraphLayout.Controls.Add(Me._paragraphGListView, 0, 1)
        Me._paragraphGListView.Name = "_paragraphGListView"
        Me._paragraphGListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me._paragraphGListView.ContextMenuStrip = Me._listContextMenu
        Me._paragraphGListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {New System.Windows.Forms.ColumnHeader() With {.Text = "序号", .Width = 50}, New System.Windows.Forms.ColumnHeader() With {.Text = "项目", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "页码", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "内容", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "说明", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "结果", .Width = 120}})
        Me._tableLayout.Controls.Add(Me._tableGListView, 0, 1)
        Me._tableGListView.Name = "_tableGListView"
        Me._tableGListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me._tableGListView.ContextMenuStrip = Me._listContextMenu
        Me._tableGListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {New System.Windows.Forms.ColumnHeader() With {.Text = "序号", .Width = 50}, New System.Windows.Forms.ColumnHeader() With {.Text = "项目", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "页码", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "内容", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "说明", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "结果", .Width = 120}})
        Me._graphicSplitContainer.Panel1.Controls.Add(Me._inlineShapeGListView)
        Me._inlineShapeGListView.Name = "_inlineShapeGListView"
        Me._inlineShapeGListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me._inlineShapeGListView.ContextMenuStrip = Me._listContextMenu
        Me._inlineShapeGListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {New System.Windows.Forms.ColumnHeader() With {.Text = "序号", .Width = 50}, New System.Windows.Forms.ColumnHeader() With {.Text = "项目", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "页码", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "内容", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "说明", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "结果", .Width = 120}})
        Me._graphicSplitContainer.Panel2.Controls.Add(Me.浮动式图形GListView)
        Me.浮动式图形GListView.Name = "浮动式图形GListView"
        Me.浮动式图形GListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.浮动式图形GListView.ContextMenuStrip = Me._listContextMenu
        Me.浮动式图形GListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {New System.Windows.Forms.ColumnHeader() With {.Text = "序号", .Width = 50}, New System.Windows.Forms.ColumnHeader() With {.Text = "项目", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "页码", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "内容", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "说明", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "结果", .Width = 120}})
        Me._anyObjectLayout.Controls.Add(Me.浏览对象GListView, 0, 1)
        Me.浏览对象GListView.Name = "浏览对象GListView"
        Me.浏览对象GListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.浏览对象GListView.ContextMenuStrip = Me._listContextMenu
        Me.浏览对象GListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {New System.Windows.Forms.ColumnHeader() With {.Text = "序号", .Width = 50}, New System.Windows.Forms.ColumnHeader() With {.Text = "项目", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "页码", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "内容", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "说明", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "结果", .Width = 120}})
        Me._excelTableLayout.Controls.Add(Me._excelListView, 0, 1)
        Me._excelListView.Name = "_excelListView"
        Me._excelListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me._excelListView.ContextMenuStrip = Me._listContextMenu
        Me._excelListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {New System.Windows.Forms.ColumnHeader() With {.Text = "序号", .Width = 50}, New System.Windows.Forms.ColumnHeader() With {.Text = "项目", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "位置", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "图层", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "对象", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "结果", .Width = 120}})
        Me._batchSplitContainer.Panel2.Controls.Add(Me._batchGListView)
        Me._batchGListView.Name = "_batchGListView"
        Me._batchGListView.Dock = System.Windows.Forms.DockStyle.Fill
        Me._batchGListView.ContextMenuStrip = Me._listContextMenu
        Me._batchGListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {New System.Windows.Forms.ColumnHeader() With {.Text = "序号", .Width = 50}, New System.Windows.Forms.ColumnHeader() With {.Text = "项目", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "序列", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "文件", .Width = 120}, New System.Windows.Forms.ColumnHeader() With {.Text = "结果", .Width = 120}})
        '
        ' the panels that hold the buttons of the manual, assist and quick-locate pages: four to a row
        '
        Me._manualLongDocLayout.Name = "_manualLongDocLayout"
        Me._manualLongDocLayout.ColumnCount = 4
        Me._manualLongDocLayout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._manualLongDocLayout.AutoScroll = True
        Me._manualLongDocLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._manualOfficeLayout.Name = "_manualOfficeLayout"
        Me._manualOfficeLayout.ColumnCount = 4
        Me._manualOfficeLayout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._manualOfficeLayout.AutoScroll = True
        Me._manualOfficeLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._manualTable1Layout.Name = "_manualTable1Layout"
        Me._manualTable1Layout.ColumnCount = 4
        Me._manualTable1Layout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._manualTable1Layout.AutoScroll = True
        Me._manualTable1Layout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._manualTable2Layout.Name = "_manualTable2Layout"
        Me._manualTable2Layout.ColumnCount = 4
        Me._manualTable2Layout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._manualTable2Layout.AutoScroll = True
        Me._manualTable2Layout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._manualTable3Layout.Name = "_manualTable3Layout"
        Me._manualTable3Layout.ColumnCount = 4
        Me._manualTable3Layout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._manualTable3Layout.AutoScroll = True
        Me._manualTable3Layout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._manualGraphic1Layout.Name = "_manualGraphic1Layout"
        Me._manualGraphic1Layout.ColumnCount = 4
        Me._manualGraphic1Layout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._manualGraphic1Layout.AutoScroll = True
        Me._manualGraphic1Layout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._tableLayoutPanel1.Name = "_tableLayoutPanel1"
        Me._tableLayoutPanel1.ColumnCount = 4
        Me._tableLayoutPanel1.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._tableLayoutPanel1.AutoScroll = True
        Me._tableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._tableLayoutPanel2.Name = "_tableLayoutPanel2"
        Me._tableLayoutPanel2.ColumnCount = 4
        Me._tableLayoutPanel2.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._tableLayoutPanel2.AutoScroll = True
        Me._tableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._manualHeaderLayout.Name = "_manualHeaderLayout"
        Me._manualHeaderLayout.ColumnCount = 4
        Me._manualHeaderLayout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._manualHeaderLayout.AutoScroll = True
        Me._manualHeaderLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._manualFooterLayout.Name = "_manualFooterLayout"
        Me._manualFooterLayout.ColumnCount = 4
        Me._manualFooterLayout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._manualFooterLayout.AutoScroll = True
        Me._manualFooterLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._tableLayoutPanel3.Name = "_tableLayoutPanel3"
        Me._tableLayoutPanel3.ColumnCount = 4
        Me._tableLayoutPanel3.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._tableLayoutPanel3.AutoScroll = True
        Me._tableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._formatPanelTableLayout.Name = "_formatPanelTableLayout"
        Me._formatPanelTableLayout.ColumnCount = 4
        Me._formatPanelTableLayout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._formatPanelTableLayout.AutoScroll = True
        Me._formatPanelTableLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._manualTable4Layout.Name = "_manualTable4Layout"
        Me._manualTable4Layout.ColumnCount = 4
        Me._manualTable4Layout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._manualTable4Layout.AutoScroll = True
        Me._manualTable4Layout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._quickLocateLayout.Name = "_quickLocateLayout"
        Me._quickLocateLayout.ColumnCount = 4
        Me._quickLocateLayout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._quickLocateLayout.AutoScroll = True
        Me._quickLocateLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me._leftTableLayout.Name = "_leftTableLayout"
        Me._leftTableLayout.ColumnCount = 4
        Me._leftTableLayout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._leftTableLayout.AutoScroll = True
        Me._leftTableLayout.Dock = System.Windows.Forms.DockStyle.Top
        Me._leftTableLayout.AutoSize = True
        Me._rightTableLayout.Name = "_rightTableLayout"
        Me._rightTableLayout.ColumnCount = 4
        Me._rightTableLayout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._rightTableLayout.AutoScroll = True
        Me._rightTableLayout.Dock = System.Windows.Forms.DockStyle.Top
        Me._rightTableLayout.AutoSize = True
        Me._docWholeLayout.Name = "_docWholeLayout"
        Me._docWholeLayout.ColumnCount = 4
        Me._docWholeLayout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._docWholeLayout.AutoScroll = True
        Me._docWholeLayout.Dock = System.Windows.Forms.DockStyle.Top
        Me._docWholeLayout.AutoSize = True
        Me._docListLayout.Name = "_docListLayout"
        Me._docListLayout.ColumnCount = 4
        Me._docListLayout.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddRows
        Me._docListLayout.AutoScroll = True
        Me._docListLayout.Dock = System.Windows.Forms.DockStyle.Fill
        '
        ' 图形裁剪 (Main.vb): crop size, the four crop buttons, single or smallest-picture reference
        '
        Me._label48.Name = "_label48"
        Me._label48.Text = "裁剪尺寸(cm)"
        Me._label48.AutoSize = True
        Me.图形裁剪尺寸NumericUpDown.Name = "图形裁剪尺寸NumericUpDown"
        Me.图形裁剪尺寸NumericUpDown.DecimalPlaces = 2
        Me.图形裁剪尺寸NumericUpDown.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.图形裁剪尺寸NumericUpDown.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me._cropTopButton.Name = "_cropTopButton"
        Me._cropTopButton.Text = "上部裁剪"
        Me._cropTopButton.AutoSize = True
        Me._cropTopButton.UseVisualStyleBackColor = True
        Me._cropBottomButton.Name = "_cropBottomButton"
        Me._cropBottomButton.Text = "下部裁剪"
        Me._cropBottomButton.AutoSize = True
        Me._cropBottomButton.UseVisualStyleBackColor = True
        Me._cropLeftButton.Name = "_cropLeftButton"
        Me._cropLeftButton.Text = "左侧裁剪"
        Me._cropLeftButton.AutoSize = True
        Me._cropLeftButton.UseVisualStyleBackColor = True
        Me._cropRightButton.Name = "_cropRightButton"
        Me._cropRightButton.Text = "右侧裁剪"
        Me._cropRightButton.AutoSize = True
        Me._cropRightButton.UseVisualStyleBackColor = True
        Me._cropSingleRadio.Name = "_cropSingleRadio"
        Me._cropSingleRadio.Text = "各图分别裁剪"
        Me._cropSingleRadio.AutoSize = True
        Me._cropSingleRadio.Checked = True
        Me._cropBySmallRadio.Name = "_cropBySmallRadio"
        Me._cropBySmallRadio.Text = "以小图为基准裁剪"
        Me._cropBySmallRadio.AutoSize = True
        Me._tableLayoutPanel1.Controls.AddRange(New System.Windows.Forms.Control() {Me._label48, Me.图形裁剪尺寸NumericUpDown, Me._cropSingleRadio, Me._cropBySmallRadio, Me._cropTopButton, Me._cropBottomButton, Me._cropLeftButton, Me._cropRightButton})
        '
        ' 图形边框 (Main.ShapeBorder.vb): line style, width and colour of the selected pictures' border
        '
        Me._label31.Name = "_label31"
        Me._label31.Text = "线型"
        Me._label31.AutoSize = True
        Me._shapeBorderStyleCombo.Name = "_shapeBorderStyleCombo"
        Me._shapeBorderStyleCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._shapeBorderStyleCombo.Items.AddRange(New Object() {"单倍线", "双线", "细粗线", "细粗细线", "短线", "无"})
        Me._label44.Name = "_label44"
        Me._label44.Text = "粗细"
        Me._label44.AutoSize = True
        Me.图形边框粗细ComboBox.Name = "图形边框粗细ComboBox"
        Me.图形边框粗细ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._label47.Name = "_label47"
        Me._label47.Text = "颜色"
        Me._label47.AutoSize = True
        Me._shapeBorderColorButton.Name = "_shapeBorderColorButton"
        Me._shapeBorderColorButton.Text = ""
        Me._shapeBorderColorButton.BackColor = System.Drawing.Color.Black
        Me._shapeSetBorderButton.Name = "_shapeSetBorderButton"
        Me._shapeSetBorderButton.Text = "设置边框"
        Me._shapeSetBorderButton.AutoSize = True
        Me._shapeSetBorderButton.UseVisualStyleBackColor = True
        Me._shapeDeleteBorderButton.Name = "_shapeDeleteBorderButton"
        Me._shapeDeleteBorderButton.Text = "清除边框"
        Me._shapeDeleteBorderButton.AutoSize = True
        Me._shapeDeleteBorderButton.UseVisualStyleBackColor = True
        Me._tableLayoutPanel2.Controls.AddRange(New System.Windows.Forms.Control() {Me._label31, Me._shapeBorderStyleCombo, Me._label44, Me.图形边框粗细ComboBox, Me._label47, Me._shapeBorderColorButton, Me._shapeSetBorderButton, Me._shapeDeleteBorderButton})
        '
        ' 试卷 (Main.ChoiceTabStops.vb): tab stops of the choice-question paragraphs
        '
        Me._label53.Name = "_label53"
        Me._label53.Text = "制表位(厘米，以#分隔)"
        Me._label53.AutoSize = True
        Me._choiceAdjustTabTextBox.Name = "_choiceAdjustTabTextBox"
        Me._choiceAdjustTabTextBox.Width = 120
        Me._choiceAdjustTabButton.Name = "_choiceAdjustTabButton"
        Me._choiceAdjustTabButton.Text = "选择题调整段落制表位"
        Me._choiceAdjustTabButton.AutoSize = True
        Me._choiceAdjustTabButton.UseVisualStyleBackColor = True
        Me._choiceAbcSpacesCheck.Name = "_choiceAbcSpacesCheck"
        Me._choiceAbcSpacesCheck.Text = "ABC加各种空格"
        Me._choiceAbcSpacesCheck.AutoSize = True
        Me._choiceAbcDoubleParenCheck.Name = "_choiceAbcDoubleParenCheck"
        Me._choiceAbcDoubleParenCheck.Text = "ABC加双侧圆括弧"
        Me._choiceAbcDoubleParenCheck.AutoSize = True
        Me._choiceAbcSingleParenCheck.Name = "_choiceAbcSingleParenCheck"
        Me._choiceAbcSingleParenCheck.Text = "ABC加单侧圆括弧"
        Me._choiceAbcSingleParenCheck.AutoSize = True
        Me._label50.Name = "_label50"
        Me._label50.Text = "制表位统一"
        Me._label50.AutoSize = True
        Me._choiceTabUnifyCombo.Name = "_choiceTabUnifyCombo"
        Me._choiceTabUnifyCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._choiceTabUnifyCombo.Items.AddRange(New Object() {"1个制表位2等分AB", "2个制表位3等分ABC", "3个制表位4等分ABCD", "4个制表位5等分ABCDE", "5个制表位6等分ABCDEF", "6个制表位7等分ABCDEFG"})
        Me._choiceTabUnifyCombo.Width = 160
        Me._choiceTabFixIndent2Check.Name = "_choiceTabFixIndent2Check"
        Me._choiceTabFixIndent2Check.Text = "制表位修正首行缩进2字符"
        Me._choiceTabFixIndent2Check.AutoSize = True
        Me._tableLayoutPanel3.Controls.AddRange(New System.Windows.Forms.Control() {Me._label53, Me._choiceAdjustTabTextBox, Me._choiceAdjustTabButton, Me._choiceAbcSpacesCheck, Me._choiceAbcDoubleParenCheck, Me._choiceAbcSingleParenCheck, Me._label50, Me._choiceTabUnifyCombo, Me._choiceTabFixIndent2Check})
        '
        ' the handlers of Main.vb, Main.ShapeBorder.vb and Main.ChoiceTabStops.vb
        '
        AddHandler Me._cropTopButton.Click, AddressOf Me.上部裁剪Button_Click
        AddHandler Me._cropBottomButton.Click, AddressOf Me.BottomCropButtonClick
        AddHandler Me._cropLeftButton.Click, AddressOf Me.LeftCropButtonClick
        AddHandler Me._cropRightButton.Click, AddressOf Me.RightCropButtonClick
        AddHandler Me.图形边框粗细ComboBox.SelectedIndexChanged, AddressOf Me.OnBorderWidthChanged
        AddHandler Me._shapeBorderStyleCombo.SelectedIndexChanged, AddressOf Me.OnBorderStyleChanged
        AddHandler Me._shapeBorderColorButton.Click, AddressOf Me.PickBorderColor
        AddHandler Me._shapeSetBorderButton.Click, AddressOf Me.ApplyBorder
        AddHandler Me._shapeDeleteBorderButton.Click, AddressOf Me.ClearBorder
        AddHandler Me._choiceAdjustTabButton.Click, AddressOf Me.ApplyChoiceTabStops
        '
        'Main
        '
        Me.ClientSize = New System.Drawing.Size(1000, 680)
        Me.Controls.Add(Me._mainToolStripContainer)
        Me.Controls.Add(Me._statusStrip)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ThisAddIn.AppName
        Me._statusStrip.ResumeLayout(False)
        Me._statusStrip.PerformLayout()
        Me._mainToolStripContainer.ResumeLayout(False)
        Me._mainToolStripContainer.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
        InitializeCommands()
        InitializeDialogs()
        InitializeExcelTools()
        InitializeManualPresets()
    End Sub
End Class
End Namespace
