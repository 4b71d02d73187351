''' <summary>
''' Declares plain data types with no behaviour: a four-value mode enumeration numbered 0 to 3, a
''' structure bundling the settings and messages for one table, and a structure holding one Boolean
''' switch per Word field type. Both structures are value types, so each assignment or by-value
''' argument copies every field, and a caller must write a modified copy back to keep the change.
''' </summary>
Public Enum E_快速设置模式
    自动模式 = 0
    宏模式 = 1
    清除模式 = 2
    仅复制模式 = 3
End Enum

''' <summary>
''' A new instance starts with numeric fields at zero and Booleans False. The string members are
''' Nothing rather than empty until set, so code reading them should allow for that.
''' </summary>
Public Structure Struct_表格
    Dim 表格宽度 As Integer
    ''' <summary>
    ''' An unset colour equals Color.Empty, which does not compare equal to an explicit Color.Black.
    ''' </summary>
    Dim 提示颜色 As System.Drawing.Color
    Dim 横向表格 As Boolean
    Dim 虚边框表格 As Boolean
    Dim 跨页表格 As Boolean
    Dim ye_start As Integer
    Dim ye_end As Integer
    Dim 标题内容 As String
    Dim 注释内容 As String
    Dim 首行内容 As String
    Dim 提示类型 As String
    Dim 页数信息 As String
    Dim 提示信息 As String
    Dim 提示图标 As Integer

End Structure

''' <summary>
''' A new instance has every switch False, so any field type not explicitly set reads as False. The
''' member names follow Word's own field type names, such as Hyperlink, TOC and MergeField.
''' </summary>
Public Structure Struct_预处理
    Dim 域_FileSize As Boolean
    Dim 域_FootnoteRef As Boolean
    Dim 域_FormDropDown As Boolean
    Dim 域_Formula As Boolean
    Dim 域_GoToButton As Boolean
    Dim 域_Hyperlink As Boolean
    Dim 域_Import As Boolean
    Dim 域_IncludePicture As Boolean
    Dim 域_Index As Boolean
    Dim 域_Info As Boolean
    Dim 域_LastSavedBy As Boolean
    Dim 域_ListNum As Boolean
    Dim 域_MacroButton As Boolean
    Dim 域_MergeField As Boolean
    Dim 域_MergeRec As Boolean
    Dim 域_MergeSeq As Boolean
    Dim 域_Next As Boolean
    Dim 域_NextIf As Boolean
    Dim 域_NoteRef As Boolean
    Dim 域_NumChars As Boolean
    Dim 域_NumPages As Boolean
    Dim 域_NumWords As Boolean
    Dim 域_OCX As Boolean
    Dim 域_Page As Boolean
    Dim 域_PageRef As Boolean
    Dim 域_Print As Boolean
    Dim 域_PrintDate As Boolean
    Dim 域_Private As Boolean
    Dim 域_Quote As Boolean
    Dim 域_Ref As Boolean
    Dim 域_RefDoc As Boolean
    Dim 域_RevisionNum As Boolean
    Dim 域_SaveDate As Boolean
    Dim 域_Section As Boolean
    Dim 域_SectionPages As Boolean
    Dim 域_Sequence As Boolean
    Dim 域_Set As Boolean
    Dim 域_SkipIf As Boolean
    Dim 域_StyleRef As Boolean
    Dim 域_Subject As Boolean
    Dim 域_Subscriber As Boolean
    Dim 域_Symbol As Boolean
    Dim 域_Template As Boolean
    Dim 域_Time As Boolean
    Dim 域_Title As Boolean
    Dim 域_TOA As Boolean
    Dim 域_TOAEntry As Boolean
    Dim 域_TOC As Boolean
    Dim 域_TOCEntry As Boolean
    Dim 域_UserAddress As Boolean
    Dim 域_UserInitials As Boolean
    Dim 域_UserName As Boolean
    Dim 域_Addin As Boolean
    Dim 域_Advance As Boolean
    Dim 域_Ask As Boolean
    Dim 域_Author As Boolean
    Dim 域_AutoNum As Boolean
    Dim 域_AutoNumLegal As Boolean
    Dim 域_AutoNumOutline As Boolean
    Dim 域_AutoText As Boolean
    Dim 域_AutoTextList As Boolean
    Dim 域_BarCode As Boolean
    Dim 域_Comments As Boolean
    Dim 域_Compare As Boolean
    Dim 域_CreateDate As Boolean
    Dim 域_Data As Boolean
    Dim 域_Database As Boolean
    Dim 域_Date As Boolean
    Dim 域_DDE As Boolean
    Dim 域_DDEAuto As Boolean
    Dim 域_DocProperty As Boolean
    Dim 域_DocVariable As Boolean
    Dim 域_EditTime As Boolean
    Dim 域_Embed As Boolean
    Dim 域_Empty As Boolean
    Dim 域_Expression As Boolean
    Dim 域_FileName As Boolean
    Dim 域_FillIn As Boolean
    Dim 域_FormCheckBox As Boolean
    Dim 域_FormTextInput As Boolean
    Dim 域_Glossary As Boolean
    Dim 域_HTMLActiveX As Boolean
    Dim 域_If As Boolean
    Dim 域_Include As Boolean
    Dim 域_IncludeText As Boolean
    Dim 域_IndexEntry As Boolean
    Dim 域_KeyWord As Boolean
    Dim 域_Link As Boolean
End Structure
