Namespace TelvaNix
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 自动排版_段落排版
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents _splitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents _paragraphTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _parameterSettingsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents 数字_2JiCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _chapterNumberGroup As System.Windows.Forms.GroupBox
    Friend WithEvents 数字_123CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 数字_双圆括号123CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 数字_单圆括号123CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 数字_双方括号123CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 中文_一二三CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 中文_双圆括号一二三CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 中文_单圆括号一二三CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 中文_双方括号一二三CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _levelNumberGroup As System.Windows.Forms.GroupBox
    Friend WithEvents 中文_第X章CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 中文_第X节CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _layoutOptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents _secondTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _chineseChapterButton As System.Windows.Forms.Button
    Friend WithEvents _thirdTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _specialNumberTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _chineseSectionButton As System.Windows.Forms.Button
    Friend WithEvents 数字_2JiButton As System.Windows.Forms.Button
    Friend WithEvents 数字_3JiButton As System.Windows.Forms.Button
    Friend WithEvents _fourLevelNumberButton As System.Windows.Forms.Button
    Friend WithEvents _arabic123Button As System.Windows.Forms.Button
    Friend WithEvents 数字_单圆括号123Button As System.Windows.Forms.Button
    Friend WithEvents _doubleParenNumberButton As System.Windows.Forms.Button
    Friend WithEvents _doubleBracketNumberButton As System.Windows.Forms.Button
    Friend WithEvents _chineseOneTwoThreeButton As System.Windows.Forms.Button
    Friend WithEvents _chineseSingleParenButton As System.Windows.Forms.Button
    Friend WithEvents _chineseDoubleParenButton As System.Windows.Forms.Button
    Friend WithEvents 中文_双方括号一二三Button As System.Windows.Forms.Button
    Friend WithEvents _fifthTableLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents _bodyAccelerationCheck As System.Windows.Forms.CheckBox
    Friend WithEvents _paragraphToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents 开始排版ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _exitToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents _thesisModeButton As System.Windows.Forms.Button
    Friend WithEvents 章节标识分隔符杂项Button As System.Windows.Forms.Button
    Friend WithEvents _parametersDropDown As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents _saveParametersMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _loadParametersMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _extractTemplateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _firstSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 段落排版ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _chinesePartButton As System.Windows.Forms.Button
    Friend WithEvents 中文_第X篇CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _autoLayoutModeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents _figureTitleButton As System.Windows.Forms.Button
    Friend WithEvents _pageSetupButton As System.Windows.Forms.Button
    Friend WithEvents _tableSetupButton As System.Windows.Forms.Button
    Friend WithEvents _embeddedFigureButton As System.Windows.Forms.Button
    Friend WithEvents _customButton As System.Windows.Forms.Button
    Friend WithEvents 正文文本Button As System.Windows.Forms.Button
    Friend WithEvents 正文文本Label As System.Windows.Forms.Label
    Friend WithEvents _tocButton As System.Windows.Forms.Button
    Friend WithEvents _ambiguousNumberButton As System.Windows.Forms.Button
    Friend WithEvents _wholeDocumentRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _startFromNumberedRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _startFromSelectionRadio As System.Windows.Forms.RadioButton
    Friend WithEvents _currentParagraphTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _selectionOnlyRadio As System.Windows.Forms.RadioButton
    Friend WithEvents 限于选定区域段落内容TextBox As System.Windows.Forms.TextBox
    Friend WithEvents _headingModeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents 浮动式图形Button As System.Windows.Forms.Button
    Friend WithEvents _secondSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _outputExampleMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _batchEditMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 数字_3JiCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents 数字_4JiCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _firstLabel As System.Windows.Forms.Label
    Friend WithEvents _secondLabel As System.Windows.Forms.Label
    Friend WithEvents _fourthLabel As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents _sixthLabel As System.Windows.Forms.Label
    Friend WithEvents _seventhLabel As System.Windows.Forms.Label
    Friend WithEvents _eighthLabel As System.Windows.Forms.Label
    Friend WithEvents _ninthLabel As System.Windows.Forms.Label
    Friend WithEvents _tenthLabel As System.Windows.Forms.Label
    Friend WithEvents _eleventhLabel As System.Windows.Forms.Label
    Friend WithEvents _twelfthLabel As System.Windows.Forms.Label
    Friend WithEvents _letterCircleButton As System.Windows.Forms.Button
    Friend WithEvents _thirdLabel As System.Windows.Forms.Label
    Friend WithEvents _thirteenthLabel As System.Windows.Forms.Label
    Friend WithEvents _footnoteEndnoteButton As System.Windows.Forms.Button
    Friend WithEvents _fourteenthLabel As System.Windows.Forms.Label
    Friend WithEvents 项目符号Button As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents _optimizeParametersMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _sixteenthLabel As System.Windows.Forms.Label
    Friend WithEvents _seventeenthLabel As System.Windows.Forms.Label
    Friend WithEvents _eighteenthLabel As System.Windows.Forms.Label

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
