Imports Microsoft.Office.Interop
Imports Word = Microsoft.Office.Interop.Word
Namespace TelvaNix
Partial Public Class Worker
    Implements Background.IWorker

#Region "自动整理"
#Region "批量处理"
    ''' <summary>
    ''' Each command is bound to its interface member by the Implements clause, not by the method
    ''' name, so a method can be renamed freely but its Implements target must stay. Every routine
    ''' here reaches its tool through App.Workspace.SharedState, so that object and its
    ''' ClassSettings must be set before any command runs.
    ''' </summary>
    Private Sub RunArbitraryNumbering() Implements Background.IWorker.Tools_任意序号处理
        ' Inside this With block each leading-dot member resolves to My.Settings. The thirteen
        ' arguments are the saved values themselves, and the worker checks none of them, so empty
        ' text or zero lengths reach the routine unchanged.
        With My.Settings
            ' This is the only command routed to OneKeyAction rather than ToolBox. The thirteen
            ' settings are passed by position, so their order must match the parameter list of
            ' Init_Auto_段落工具_任意序号处理主程序. Adding, removing or swapping one shifts every later
            ' argument, and settings of the same type would still compile. The values are read
            ' from My.Settings at the moment the command runs, so changes the user made since the
            ' last run are picked up.
            App.Workspace.SharedState.OneKeyAction.Init_Auto_段落工具_任意序号处理主程序(App.Workspace.SharedState.ClassSettings, .VS_任意序号处理_限制_段尾无标点, .VS_任意序号处理_分割字自定义通配符, .VS_任意序号处理_范围_包括表格, .VS_任意序号处理_范围_包括正文, .VS_任意序号处理_首字符完全匹配, .VS_任意序号处理_限制_首字符长度, .VS_任意序号处理_限制_分隔字符长度, .VS_任意序号处理_数值_首字符长度, .VS_任意序号处理_数值_分隔字符长度, .VS_任意序号处理_数值_特征字符长度, .VS_任意序号处理_首字符, .VS_任意序号处理_分割字符, .VS_任意序号处理_特征字符)
        End With
    End Sub

    ''' <summary>
    ''' The method is Private, so outside this class it can be reached only through its
    ''' Background.IWorker member, never through the English method name.
    ''' </summary>
    Private Sub RunToolsTest() Implements Background.IWorker.Tools_批量处理引用_批量操作
        ' This interface member is routed to ToolBox.Tools_测试 rather than to an INIT_ routine like
        ' the other commands.
        App.Workspace.SharedState.ToolBox.Tools_测试(App.Workspace.SharedState.ClassSettings)
    End Sub

#End Region

#Region "专用工具"
    ''' <summary>
    ''' ToolBox and ClassSettings are both read from SharedState at the moment of the call, so a
    ''' command always pairs whatever toolbox and settings object are current at that moment.
    ''' </summary>
    Private Sub InitSingleCharBatchReplace() Implements Background.IWorker.Tools_专用工具_单字符批量替换
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_专用工具_单字符批量替换(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub

    ''' <summary>
    ''' This command has its own INIT_ routine, separate from the single-character batch replace
    ''' above. No argument selects between the two; the interface member that is invoked decides
    ''' which one runs.
    ''' </summary>
    Private Sub InitSingleCharListReplace() Implements Background.IWorker.Tools_专用工具_单字符批量列表替换
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_专用工具_单字符批量列表替换(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub

    ''' <summary>
    ''' If SharedState or its ToolBox is Nothing here, the member access throws
    ''' NullReferenceException. Nothing in this class catches it, so it propagates to whoever
    ''' invoked the interface member, as in every method of this file.
    ''' </summary>
    Private Sub InitSuperscriptSubscript() Implements Background.IWorker.Tools_专用工具_上下标处理
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_专用工具_上下标处理(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub

#End Region

#Region "表格工具"
    ''' <summary>
    ''' Each table command in this region has the same shape: ClassSettings is the only argument,
    ''' and no table or selection is handed over from this side.
    ''' </summary>
    Private Sub RotateCurrentTable() Implements Background.IWorker.Tools_表格工具_旋转当前表格
        App.Workspace.SharedState.ToolBox.INIT_Tools_表格工具_旋转当前表格(App.Workspace.SharedState.ClassSettings)
    End Sub

    ''' <summary>
    ''' This is a separate entry point from RotateCurrentTable. No shared dispatcher or flag chooses
    ''' the operation; each interface member maps to exactly one INIT_ routine.
    ''' </summary>
    Private Sub SwapTableRowsColumns() Implements Background.IWorker.Tools_表格工具_行列转换当前表格
        App.Workspace.SharedState.ToolBox.INIT_Tools_表格工具_行列转换当前表格(App.Workspace.SharedState.ClassSettings)
    End Sub

    ''' <summary>
    ''' Any choice between the table and its surrounding paragraphs is not made here, because no
    ''' option is passed beyond ClassSettings.
    ''' </summary>
    Private Sub SelectTableOrSurroundingParagraphs() Implements Background.IWorker.Tools_表格工具_选中表格或周边段落
        App.Workspace.SharedState.ToolBox.INIT_Tools_表格工具_选中表格或周边段落(App.Workspace.SharedState.ClassSettings)
    End Sub

    Private Sub ClearTableDashedBorders() Implements Background.IWorker.Tools_表格工具_清理表格中多余的虚线边框
        App.Workspace.SharedState.ToolBox.INIT_Tools_表格工具_清理表格中多余的虚线边框(App.Workspace.SharedState.ClassSettings)
    End Sub

    ''' <summary>
    ''' No target path or format is supplied here. Anything the export needs beyond ClassSettings is
    ''' left for ToolBox to obtain.
    ''' </summary>
    Private Sub ExportTable() Implements Background.IWorker.Tools_表格工具_表格导出
        App.Workspace.SharedState.ToolBox.INIT_Tools_表格工具_表格导出(App.Workspace.SharedState.ClassSettings)
    End Sub

    Private Sub RepairTable() Implements Background.IWorker.Tools_表格工具_表格修复
        App.Workspace.SharedState.ToolBox.INIT_Tools_表格工具_表格修复(App.Workspace.SharedState.ClassSettings)
    End Sub

    ''' <summary>
    ''' Adding and removing blank rows share one interface member, and no direction flag is passed
    ''' from this worker.
    ''' </summary>
    Private Sub AddRemoveTableBlankRows() Implements Background.IWorker.Tools_表格工具_表格前后增删空行
        App.Workspace.SharedState.ToolBox.INIT_Tools_表格工具_表格前后增删空行(App.Workspace.SharedState.ClassSettings)
    End Sub

    ''' <summary>
    ''' This is the last of the table commands. Like the others it is a Sub, so no count or status
    ''' comes back to the worker.
    ''' </summary>
    Private Sub ClearTableSpacesAndBlankLines() Implements Background.IWorker.Tools_表格工具_表格内空格空段空行清除
        App.Workspace.SharedState.ToolBox.INIT_Tools_表格工具_表格内空格空段空行清除(App.Workspace.SharedState.ClassSettings)
    End Sub
#End Region

#Region "公式工具"
    ''' <summary>
    ''' Each of the three formula commands passes only ClassSettings. Because they return nothing,
    ''' success or failure is not reported back here.
    ''' </summary>
    Private Sub SelectFormula() Implements Background.IWorker.Tools_公式工具_选中公式
        App.Workspace.SharedState.ToolBox.INIT_Tools_公式工具_选中公式(App.Workspace.SharedState.ClassSettings)
    End Sub

    ''' <summary>
    ''' Like every command in this file, it forwards immediately with no argument checks of its own.
    ''' </summary>
    Private Sub FixOMathFonts() Implements Background.IWorker.Tools_公式工具_OMaths公式字体修复
        App.Workspace.SharedState.ToolBox.INIT_Tools_公式工具_OMaths公式字体修复(App.Workspace.SharedState.ClassSettings)
    End Sub

    Private Sub FixFormulaParagraphAlignment() Implements Background.IWorker.Tools_公式工具_修复公式段落文本对齐方式
        App.Workspace.SharedState.ToolBox.INIT_Tools_公式工具_修复公式段落文本对齐方式(App.Workspace.SharedState.ClassSettings)
    End Sub
#End Region

#Region "专用工具"
    ''' <summary>
    ''' This method sits in a second region with the same 专用工具 label. Regions only group code for
    ''' the editor, so the split does not affect binding or behavior.
    ''' </summary>
    Private Sub FixCircledCharacters() Implements Background.IWorker.Tools_专用工具_圈字修复
        App.Workspace.SharedState.ToolBox.INIT_Tools_专用工具_圈字修复(App.Workspace.SharedState.ClassSettings)
    End Sub

#End Region

#Region "特殊工具"
    ''' <summary>
    ''' The document split and the standard-library comparison below receive no file names from
    ''' here. Any input beyond ClassSettings is left to ToolBox.
    ''' </summary>
    Private Sub SplitDocument() Implements Background.IWorker.Tools_特殊工具_文档拆分
        App.Workspace.SharedState.ToolBox.INIT_Tools_特殊工具_文档拆分(App.Workspace.SharedState.ClassSettings)
    End Sub
    Private Sub CompareStandardLibrary() Implements Background.IWorker.Tools_特殊工具_标准库比对
        App.Workspace.SharedState.ToolBox.INIT_Tools_特殊工具_标准库比对(App.Workspace.SharedState.ClassSettings)
    End Sub

#End Region

#Region "纠错工具"
    ''' <summary>
    ''' The three numbering checks that follow are independent calls. The worker requires no order
    ''' among them and keeps no state between them.
    ''' </summary>
    Private Sub CheckAllNumberingOrder() Implements Background.IWorker.Tools_纠错工具_检查所有编号顺序
        App.Workspace.SharedState.ToolBox.INIT_Tools_纠错工具_检查所有编号顺序(App.Workspace.SharedState.ClassSettings)
    End Sub

    Private Sub CheckTableNumberingOrder() Implements Background.IWorker.Tools_纠错工具_检查表格内编号顺序
        App.Workspace.SharedState.ToolBox.INIT_Tools_纠错工具_检查表格内编号顺序(App.Workspace.SharedState.ClassSettings)
    End Sub

    Private Sub CheckOutlineNumberingOrder() Implements Background.IWorker.Tools_纠错工具_检查大纲编号顺序
        App.Workspace.SharedState.ToolBox.INIT_Tools_纠错工具_检查大纲编号顺序(App.Workspace.SharedState.ClassSettings)
    End Sub
#End Region

#Region "段落工具"
    ''' <summary>
    ''' This region also holds three methods bound to 纠错工具 members, the ones after
    ''' BrowseBulletsAndNumbering. The region label has no bearing on which interface member a
    ''' method implements.
    ''' </summary>
    Private Sub FixFontSpecificSymbols() Implements Background.IWorker.Tools_段落工具_修复特定字体的符号
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_段落工具_修复特定字体的符号(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub

    ''' <summary>
    ''' Only ClassSettings is passed; no individual setting is forwarded from here.
    ''' </summary>
    Private Sub BrowseFields() Implements Background.IWorker.Tools_段落工具_浏览域
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_段落工具_浏览域(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub


    Private Sub BrowseBulletsAndNumbering() Implements Background.IWorker.Tools_段落工具_浏览项目符号和编号
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_段落工具_浏览项目符号和编号(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub

    ''' <summary>
    ''' This one implements a 纠错工具 member even though it sits under 段落工具; only its Implements target
    ''' matters.
    ''' </summary>
    Private Sub CheckDuplicateParagraphsOrChars() Implements Background.IWorker.Tools_纠错工具_检查重复段落或字符
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_纠错工具_检查重复段落或字符(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub

    Private Sub FixHalfFullWidthSymbols() Implements Background.IWorker.Tools_纠错工具_修正半角全角符号
        App.Workspace.SharedState.ToolBox.INIT_Tools_纠错工具_修正半角全角符号(App.Workspace.SharedState.ClassSettings)
    End Sub

    ''' <summary>
    ''' This call passes only ClassSettings, the same shape as its neighbours.
    ''' </summary>
    Private Sub CheckFloatingShapes() Implements Background.IWorker.Tools_纠错工具_浮动式图形检查
        App.Workspace.SharedState.ToolBox.INIT_Tools_纠错工具_浮动式图形检查(App.Workspace.SharedState.ClassSettings)
    End Sub
#End Region

#Region "乱文清理"
    ''' <summary>
    ''' Content cleaning and format cleaning are separate commands with separate routines, and
    ''' nothing here ties one to the other or runs them together.
    ''' </summary>
    Private Sub CleanContent() Implements Background.IWorker.Tools_乱文清理_内容清理
        App.Workspace.SharedState.ToolBox.INIT_Tools_乱文清理_内容清理(App.Workspace.SharedState.ClassSettings)
    End Sub

    Private Sub CleanFormatting() Implements Background.IWorker.Tools_乱文清理_格式清理
        App.Workspace.SharedState.ToolBox.INIT_Tools_乱文清理_格式清理(App.Workspace.SharedState.ClassSettings)
    End Sub
#End Region
#Region "定制工具"
    ''' <summary>
    ''' Adding and checking database rules are independent entry points, so the worker imposes no
    ''' order between them.
    ''' </summary>
    Private Sub AddDatabaseRule() Implements Background.IWorker.Tools_定制工具_数据库规则添加
        App.Workspace.SharedState.ToolBox.INIT_Tools_定制工具_数据库规则添加(App.Workspace.SharedState.ClassSettings)
    End Sub

    Private Sub CheckDatabaseRule() Implements Background.IWorker.Tools_定制工具_数据库规则检查
        App.Workspace.SharedState.ToolBox.INIT_Tools_定制工具_数据库规则检查(App.Workspace.SharedState.ClassSettings)
    End Sub
#End Region
#Region "颜色工具"
    ''' <summary>
    ''' Each of the five color commands in this region hands ClassSettings alone to its own INIT_
    ''' routine.
    ''' </summary>
    Private Sub ReplaceColors() Implements Background.IWorker.Tools_颜色工具_颜色替换
        App.Workspace.SharedState.ToolBox.INIT_Tools_颜色工具_颜色替换(App.Workspace.SharedState.ClassSettings)
    End Sub

    Private Sub ProcessShading() Implements Background.IWorker.Tools_颜色工具_底纹处理
        App.Workspace.SharedState.ToolBox.INIT_Tools_颜色工具_底纹处理(App.Workspace.SharedState.ClassSettings)
    End Sub
    Private Sub ColorAndObject() Implements Background.IWorker.Tools_颜色工具_颜色与对象
        App.Workspace.SharedState.ToolBox.INIT_Tools_颜色工具_颜色与对象(App.Workspace.SharedState.ClassSettings)
    End Sub

    ''' <summary>
    ''' Clearing and selecting colors are distinct members, and neither passes a color value from
    ''' this worker.
    ''' </summary>
    Private Sub ClearAllColors() Implements Background.IWorker.Tools_颜色工具_清除各种颜色
        App.Workspace.SharedState.ToolBox.INIT_Tools_颜色工具_清除各种颜色(App.Workspace.SharedState.ClassSettings)
    End Sub

    Private Sub SelectAllColors() Implements Background.IWorker.Tools_颜色工具_选中各种颜色
        App.Workspace.SharedState.ToolBox.INIT_Tools_颜色工具_选中各种颜色(App.Workspace.SharedState.ClassSettings)
    End Sub
#End Region
#Region "图形工具"
    ''' <summary>
    ''' The shape commands in this region likewise forward only ClassSettings, including those
    ''' wrapped in With blocks.
    ''' </summary>
    Private Sub UnifyShapes() Implements Background.IWorker.Tools_图形工具_图形统一修正
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_图形工具_图形统一修正(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub
    Private Sub BrightnessOrContrast() Implements Background.IWorker.Tools_图形工具_亮度或对比度
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_图形工具_亮度或对比度(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub
    ''' <summary>
    ''' No output location is passed from here for the shape export.
    ''' </summary>
    Private Sub ExportShapes() Implements Background.IWorker.Tools_图形工具_图形导出
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_图形工具_图形导出(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub
    Private Sub AddRemoveInlineShapeBlankRows() Implements Background.IWorker.Tools_图形工具_嵌入式图形前后增删空行
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_图形工具_嵌入式图形前后增删空行(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub

    ''' <summary>
    ''' The conversions in both directions, floating to inline and inline to floating, are separate
    ''' members with separate routines, not one routine with a direction argument.
    ''' </summary>
    Private Sub FloatingToInline() Implements Background.IWorker.Tools_图形工具_浮动式图形转嵌入式图形
        App.Workspace.SharedState.ToolBox.INIT_Tools_图形工具_浮动式图形转嵌入式图形(App.Workspace.SharedState.ClassSettings)
    End Sub

    Private Sub TextBoxToText() Implements Background.IWorker.Tools_图形工具_文本框转文本
        App.Workspace.SharedState.ToolBox.INIT_Tools_图形工具_文本框转文本(App.Workspace.SharedState.ClassSettings)
    End Sub

    Private Sub InlineToFloating() Implements Background.IWorker.Tools_图形工具_嵌入式图形转浮动式图形
        App.Workspace.SharedState.ToolBox.INIT_Tools_图形工具_嵌入式图形转浮动式图形(App.Workspace.SharedState.ClassSettings)
    End Sub

    Private Sub SelectInlineShapesOrSurrounding() Implements Background.IWorker.Tools_图形工具_选中嵌入式图形或周边段落
        App.Workspace.SharedState.ToolBox.INIT_Tools_图形工具_选中嵌入式图形或周边段落(App.Workspace.SharedState.ClassSettings)
    End Sub

    ''' <summary>
    ''' Only ClassSettings is passed; the worker does not read or pass the current selection itself.
    ''' </summary>
    Private Sub SelectRegionPagesToImages() Implements Background.IWorker.Tools_图形工具_选中区域每页转化为图片
        App.Workspace.SharedState.ToolBox.INIT_Tools_图形工具_选中区域每页转化为图片(App.Workspace.SharedState.ClassSettings)
    End Sub

    Private Sub CompressSystemImages() Implements Background.IWorker.Tools_图形工具_系统图片压缩
        App.Workspace.SharedState.ToolBox.INIT_Tools_图形工具_系统图片压缩(App.Workspace.SharedState.ClassSettings)
    End Sub
#End Region


    '--------------------------------分割线-----------------------------------

    Private Sub SelectParagraphs() Implements Background.IWorker.Tools_段落工具_选中各种段落
        ' These paragraph commands come after the last inner region closes, so they sit directly
        ' inside the outer 自动整理 region, which ends after InvertParagraphSelection.
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_段落工具_选中各种段落(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub
    Private Sub AutoFormatPainter() Implements Background.IWorker.Tools_段落工具_自动格式刷
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_段落工具_自动格式刷(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub

    ''' <summary>
    ''' Processing, shifting and filling numbering each have their own interface member and INIT_
    ''' routine, and no shared state passes between them in this class.
    ''' </summary>
    Private Sub ProcessNumbering() Implements Background.IWorker.Tools_段落工具_编号处理
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_段落工具_编号处理(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub

    Private Sub ShiftNumbering() Implements Background.IWorker.Tools_段落工具_编号平移
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_段落工具_编号平移(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub

    Private Sub FillNumbering() Implements Background.IWorker.Tools_段落工具_编号填充
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_段落工具_编号填充(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub

    ''' <summary>
    ''' Like its neighbours, this passes only ClassSettings.
    ''' </summary>
    Private Sub InvertParagraphSelection() Implements Background.IWorker.Tools_段落工具_反向选择
        With My.Settings
            App.Workspace.SharedState.ToolBox.INIT_Tools_段落工具_反向选择(App.Workspace.SharedState.ClassSettings)
        End With
    End Sub


#End Region

#Region "工具箱"
    Private Sub OpenTableBrowser() Implements Background.IWorker.Tools_表格浏览器

        ' The table browser lies outside the 自动整理 region and is called in the same single-argument
        ' way.
        App.Workspace.SharedState.ToolBox.INIT_Tools_表格浏览器(App.Workspace.SharedState.ClassSettings)

    End Sub


#End Region

#Region "工具区对象菜单"

    Private Sub OpenObjectBrowser() Implements Background.IWorker.Tools_任意对象浏览器
        ' The object type comes from shared state at call time, so it must be assigned before this
        ' command runs. Otherwise the browser opens with whatever type an earlier command left
        ' there.
        App.Workspace.SharedState.ToolBox.INIT_Tools_任意对象浏览器(App.Workspace.SharedState.ClassSettings, App.Workspace.SharedState.AnyObjectType)
    End Sub
#End Region

#Region "批量处理"
    ''' <summary>
    ''' Batch commands pass ClassSettings alone, except the text-mode replace and print below, which
    ''' also forward saved settings.
    ''' </summary>
    Private Sub BatchSaveAsPdf() Implements Background.IWorker.Tools_批量处理_批量存为PDF
        App.Workspace.SharedState.ToolBox.INIT_Tools_批量处理_批量存为PDF(App.Workspace.SharedState.ClassSettings)
    End Sub
    ''' <summary>
    ''' No document list is passed from here for the merge.
    ''' </summary>
    Private Sub MergeDocuments() Implements Background.IWorker.Tools_批量处理_合并多个文档
        App.Workspace.SharedState.ToolBox.INIT_Tools_批量处理_合并多个文档(App.Workspace.SharedState.ClassSettings)
    End Sub

    ''' <summary>
    ''' Unlike the text-mode replace below, this Word-mode replace forwards no search or replacement
    ''' strings; only ClassSettings is passed.
    ''' </summary>
    Private Sub BatchWordPatternReplace() Implements Background.IWorker.Tools_批量处理_Word模式替换多个文档
        App.Workspace.SharedState.ToolBox.INIT_Tools_批量处理_Word模式替换多个文档(App.Workspace.SharedState.ClassSettings)
    End Sub
    Private Sub BatchTextPatternReplace() Implements Background.IWorker.Tools_批量处理_文本模式替换多个文档
        With My.Settings
            ' The case, whole-word and half/full-width flags and the old and new text are passed
            ' by position. The two text settings are adjacent, so swapping them would still
            ' compile but would reverse the replacement direction across every document in the
            ' batch.
            App.Workspace.SharedState.ToolBox.INIT_Tools_批量处理_文本模式替换多个文档(App.Workspace.SharedState.ClassSettings, .VS_批量处理_文本模式替换区分大小写, .VS_批量处理_文本模式替换整字匹配, .VS_批量处理_文本模式替换区分半全角, .VS_批量处理_文本模式替换原字符, .VS_批量处理_文本模式替换新字符)
        End With
    End Sub
    Private Sub BatchPrint() Implements Background.IWorker.Tools_批量处理_打印
        With My.Settings
            ' The copy count is the saved setting at call time. The dialog is not consulted here,
            ' so the count must be stored in My.Settings before this command runs.
            App.Workspace.SharedState.ToolBox.INIT_Tools_批量处理_打印(App.Workspace.SharedState.ClassSettings, .VS_批量处理_打印份数)
        End With
    End Sub
    ''' <summary>
    ''' Signing and encryption each take only ClassSettings. No credential or key passes through
    ''' this worker.
    ''' </summary>
    Private Sub BatchSign() Implements Background.IWorker.Tools_批量处理_签名
        App.Workspace.SharedState.ToolBox.INIT_Tools_批量处理_签名(App.Workspace.SharedState.ClassSettings)
    End Sub
    Private Sub BatchEncrypt() Implements Background.IWorker.Tools_批量处理_加密
        App.Workspace.SharedState.ToolBox.INIT_Tools_批量处理_加密(App.Workspace.SharedState.ClassSettings)
    End Sub
#End Region

End Class
End Namespace
